Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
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
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6, 52")>  _
        Public Property frmMainLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmMainLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmMainLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("823, 522")>  _
        Public Property frmMainClientSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmMainClientSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmMainClientSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("26, 107")>  _
        Public Property frmTerminalLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmTerminalLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmTerminalLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("651, 419")>  _
        Public Property frmTerminalClientSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmTerminalClientSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmTerminalClientSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("481, 126")>  _
        Public Property frmSTRemoteLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmSTRemoteLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmSTRemoteLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("175, 139")>  _
        Public Property frmCP310Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmCP310Location"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmCP310Location") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("593, 477")>  _
        Public Property frmCP310ClientSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmCP310ClientSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmCP310ClientSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("StageParam.ini")>  _
        Public ReadOnly Property STAGE_PARAMETER_FILE_NAME() As String
            Get
                Return CType(Me("STAGE_PARAMETER_FILE_NAME"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("113, 58")>  _
        Public Property frmAutoSettingLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmAutoSettingLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmAutoSettingLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("585, 484")>  _
        Public Property frmAutoSettingClientSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmAutoSettingClientSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmAutoSettingClientSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400")>  _
        Public ReadOnly Property PROGRAM_QUERY_TIME() As Integer
            Get
                Return CType(Me("PROGRAM_QUERY_TIME"),Integer)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property frmAxesSettingLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmAxesSettingLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("frmAxesSettingLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("331, 307")>  _
        Public Property frmAxesSettingClientSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmAxesSettingClientSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("frmAxesSettingClientSize") = value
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
        Friend ReadOnly Property Settings() As Global.CP700Tool.My.MySettings
            Get
                Return Global.CP700Tool.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
