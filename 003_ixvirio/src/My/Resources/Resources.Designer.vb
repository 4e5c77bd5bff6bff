Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ixvirio.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property alpha() As String
            Get
                Return ResourceManager.GetString("alpha", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property BLANK() As String
            Get
                Return ResourceManager.GetString("BLANK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CCLIST() As String
            Get
                Return ResourceManager.GetString("CCLIST", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DOWNLOADBANK() As String
            Get
                Return ResourceManager.GetString("DOWNLOADBANK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property helpdata() As String
            Get
                Return ResourceManager.GetString("helpdata", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property HELPURL() As String
            Get
                Return ResourceManager.GetString("HELPURL", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property HOMEPAGE() As String
            Get
                Return ResourceManager.GetString("HOMEPAGE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property HOMEPAGE_DEBUG() As String
            Get
                Return ResourceManager.GetString("HOMEPAGE_DEBUG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MIDICC() As String
            Get
                Return ResourceManager.GetString("MIDICC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property screwhead() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("screwhead", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vents() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vents", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VERSIONTEXT() As String
            Get
                Return ResourceManager.GetString("VERSIONTEXT", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property wordlist() As String
            Get
                Return ResourceManager.GetString("wordlist", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
