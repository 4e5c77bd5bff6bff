''' <summary>
''' Holds randomizer settings: two flags and a table of named parameter groups, each switched on by
''' the constructor, marked serializable so it can be stored whole.
''' </summary>
<Serializable()>
Public Class RandomizerParams
    Public AutoTune As Boolean = True
    Public InitializeBefore As Boolean = True
    Public Params As New Dictionary(Of String, Boolean)
    Sub New()
        ' test/sample only
        ' will be stored as serialized settings.user object 
        Params.Add("PITCH", True)
        Params.Add("OSC", True)
        Params.Add("MOD", True)
        Params.Add("EGA", True)
        Params.Add("EGF", True)
        Params.Add("VCA", True)
        Params.Add("VCF", True)
        Params.Add("LFO", True)
        Params.Add("GLIDE", True)

    End Sub


End Class
