Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.8.0.0"),  _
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
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MyParameter() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("MyParameter"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("MyParameter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CurrentPsList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("CurrentPsList"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("CurrentPsList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NewPsList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("NewPsList"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("NewPsList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RmList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RmList"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("RmList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Service() As String
            Get
                Return CType(Me("Service"),String)
            End Get
            Set
                Me("Service") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZipList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ZipList"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ZipList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TraService() As String
            Get
                Return CType(Me("TraService"),String)
            End Get
            Set
                Me("TraService") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UpdFilSync() As Boolean
            Get
                Return CType(Me("UpdFilSync"),Boolean)
            End Get
            Set
                Me("UpdFilSync") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UpdFilDef() As Boolean
            Get
                Return CType(Me("UpdFilDef"),Boolean)
            End Get
            Set
                Me("UpdFilDef") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PsList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("PsList"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("PsList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PsListIp() As String
            Get
                Return CType(Me("PsListIp"),String)
            End Get
            Set
                Me("PsListIp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PsComVZ() As String
            Get
                Return CType(Me("PsComVZ"),String)
            End Get
            Set
                Me("PsComVZ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PsFreLevVZ() As String
            Get
                Return CType(Me("PsFreLevVZ"),String)
            End Get
            Set
                Me("PsFreLevVZ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PsFreLevTPVZ() As String
            Get
                Return CType(Me("PsFreLevTPVZ"),String)
            End Get
            Set
                Me("PsFreLevTPVZ") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PsList_Rc() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("PsList_Rc"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("PsList_Rc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RmList_Rc() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RmList_Rc"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("RmList_Rc") = value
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
        Friend ReadOnly Property Settings() As Global.ObnoNix.My.MySettings
            Get
                Return Global.ObnoNix.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
