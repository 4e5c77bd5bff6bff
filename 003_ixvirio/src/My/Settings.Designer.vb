Option Strict On
Option Explicit On


Namespace My

<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

    Public Shared ReadOnly Property [Default]() As MySettings
        Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CLOCKENABLED() As Boolean
        Get
            Return CType(Me("CLOCKENABLED"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("CLOCKENABLED") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property INPORT() As Integer
        Get
            Return CType(Me("INPORT"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("INPORT") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property OUT1PORT() As Integer
        Get
            Return CType(Me("OUT1PORT"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("OUT1PORT") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property OUT2PORT() As Integer
        Get
            Return CType(Me("OUT2PORT"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("OUT2PORT") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property OUT2ENABLED() As Boolean
        Get
            Return CType(Me("OUT2ENABLED"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("OUT2ENABLED") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property THRU1() As Boolean
        Get
            Return CType(Me("THRU1"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("THRU1") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property THRU2() As Boolean
        Get
            Return CType(Me("THRU2"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("THRU2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property PLAYPADS() As Boolean
        Get
            Return CType(Me("PLAYPADS"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("PLAYPADS") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property WAVPATH() As String
        Get
            Return CType(Me("WAVPATH"), String)
        End Get
        Set(ByVal value As String)
            Me("WAVPATH") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property SENDSYX() As Boolean
        Get
            Return CType(Me("SENDSYX"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("SENDSYX") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property SENDTRIGGER() As Boolean
        Get
            Return CType(Me("SENDTRIGGER"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("SENDTRIGGER") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property SYXPATH() As String
        Get
            Return CType(Me("SYXPATH"), String)
        End Get
        Set(ByVal value As String)
            Me("SYXPATH") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property TRIGGERCHANNEL10() As Boolean
        Get
            Return CType(Me("TRIGGERCHANNEL10"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("TRIGGERCHANNEL10") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property AUTOSYSEX() As Boolean
        Get
            Return CType(Me("AUTOSYSEX"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("AUTOSYSEX") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property LASTLOADPATH() As String
        Get
            Return CType(Me("LASTLOADPATH"), String)
        End Get
        Set(ByVal value As String)
            Me("LASTLOADPATH") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property PULSECHANNEL() As Integer
        Get
            Return CType(Me("PULSECHANNEL"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("PULSECHANNEL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property IN2ENABLED() As Boolean
        Get
            Return CType(Me("IN2ENABLED"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("IN2ENABLED") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property IN2PORT() As Integer
        Get
            Return CType(Me("IN2PORT"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("IN2PORT") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property AllMIDITOPULSE() As Boolean
        Get
            Return CType(Me("AllMIDITOPULSE"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("AllMIDITOPULSE") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property FILTERCHANNEL() As Integer
        Get
            Return CType(Me("FILTERCHANNEL"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("FILTERCHANNEL") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property AUTOLEARN() As Boolean
        Get
            Return CType(Me("AUTOLEARN"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("AUTOLEARN") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property USEADVANCEDRANDOMEIZER() As Boolean
        Get
            Return CType(Me("USEADVANCEDRANDOMEIZER"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("USEADVANCEDRANDOMEIZER") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property REMEMBERPATCHVOLEMES() As Boolean
        Get
            Return CType(Me("REMEMBERPATCHVOLEMES"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("REMEMBERPATCHVOLEMES") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property USEALTDPI() As Boolean
        Get
            Return CType(Me("USEALTDPI"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("USEALTDPI") = value
        End Set
    End Property
End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace
