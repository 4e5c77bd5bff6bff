Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MidiServices.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  すべてについて、現在のスレッドの CurrentUICulture プロパティをオーバーライドします
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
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
        
        '''<summary>
        '''  MIDIERR_BADOPENMODE に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_BADOPENMODE() As String
            Get
                Return ResourceManager.GetString("MIDIERR_BADOPENMODE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MIDIERR_DONT_CONTINUE に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_DONT_CONTINUE() As String
            Get
                Return ResourceManager.GetString("MIDIERR_DONT_CONTINUE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MIDIERR_INVALIDSETUP に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_INVALIDSETUP() As String
            Get
                Return ResourceManager.GetString("MIDIERR_INVALIDSETUP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MIDIERR_NODEVICE に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_NODEVICE() As String
            Get
                Return ResourceManager.GetString("MIDIERR_NODEVICE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MIDIERR_NOMAP に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_NOMAP() As String
            Get
                Return ResourceManager.GetString("MIDIERR_NOMAP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MIDIERR_NOTREADY に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_NOTREADY() As String
            Get
                Return ResourceManager.GetString("MIDIERR_NOTREADY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MIDIERR_STILLPLAYING に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_STILLPLAYING() As String
            Get
                Return ResourceManager.GetString("MIDIERR_STILLPLAYING", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MIDIERR_UNPREPARED に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MIDIERR_UNPREPARED() As String
            Get
                Return ResourceManager.GetString("MIDIERR_UNPREPARED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_ALLOCATED に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_ALLOCATED() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_ALLOCATED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_BADDB に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_BADDB() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_BADDB", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_BADDEVICEID に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_BADDEVICEID() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_BADDEVICEID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_BADERRNUM に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_BADERRNUM() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_BADERRNUM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_DELETEERROR に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_DELETEERROR() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_DELETEERROR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_ERROR に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_ERROR() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_ERROR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_HANDLEBUSY に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_HANDLEBUSY() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_HANDLEBUSY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_INVALFLAG に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_INVALFLAG() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_INVALFLAG", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_INVALHANDLE に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_INVALHANDLE() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_INVALHANDLE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_INVALIDALIAS に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_INVALIDALIAS() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_INVALIDALIAS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_INVALPARAM に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_INVALPARAM() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_INVALPARAM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_KEYNOTFOUND に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_KEYNOTFOUND() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_KEYNOTFOUND", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_NODRIVER に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_NODRIVER() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_NODRIVER", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_NODRIVERCB に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_NODRIVERCB() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_NODRIVERCB", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_NOERROR に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_NOERROR() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_NOERROR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_NOMEM に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_NOMEM() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_NOMEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_NOTENABLED に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_NOTENABLED() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_NOTENABLED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_NOTSUPPORTED に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_NOTSUPPORTED() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_NOTSUPPORTED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_READERROR に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_READERROR() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_READERROR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_VALNOTFOUND に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_VALNOTFOUND() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_VALNOTFOUND", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  MMSYSERR_WRITEERROR に類似したローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property MMSYSERR_WRITEERROR() As String
            Get
                Return ResourceManager.GetString("MMSYSERR_WRITEERROR", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
