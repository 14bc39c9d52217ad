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
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Anhang() As String
            Get
                Return CType(Me("Anhang"),String)
            End Get
            Set
                Me("Anhang") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AnhangPolter() As String
            Get
                Return CType(Me("AnhangPolter"),String)
            End Get
            Set
                Me("AnhangPolter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BMLiNamePflicht() As String
            Get
                Return CType(Me("BMLiNamePflicht"),String)
            End Get
            Set
                Me("BMLiNamePflicht") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Benutzer() As String
            Get
                Return CType(Me("Benutzer"),String)
            End Get
            Set
                Me("Benutzer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CaptionLieferplatz() As String
            Get
                Return CType(Me("CaptionLieferplatz"),String)
            End Get
            Set
                Me("CaptionLieferplatz") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CheckVersion() As String
            Get
                Return CType(Me("CheckVersion"),String)
            End Get
            Set
                Me("CheckVersion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DesktopMode() As String
            Get
                Return CType(Me("DesktopMode"),String)
            End Get
            Set
                Me("DesktopMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FahrerLogin() As String
            Get
                Return CType(Me("FahrerLogin"),String)
            End Get
            Set
                Me("FahrerLogin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FahrerLoginName() As String
            Get
                Return CType(Me("FahrerLoginName"),String)
            End Get
            Set
                Me("FahrerLoginName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FormHeightMinus() As String
            Get
                Return CType(Me("FormHeightMinus"),String)
            End Get
            Set
                Me("FormHeightMinus") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FormWidthMinus() As String
            Get
                Return CType(Me("FormWidthMinus"),String)
            End Get
            Set
                Me("FormWidthMinus") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GMap() As String
            Get
                Return CType(Me("GMap"),String)
            End Get
            Set
                Me("GMap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GMapCacheZoom() As String
            Get
                Return CType(Me("GMapCacheZoom"),String)
            End Get
            Set
                Me("GMapCacheZoom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GMapLabel() As String
            Get
                Return CType(Me("GMapLabel"),String)
            End Get
            Set
                Me("GMapLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GMapLargeIcon() As String
            Get
                Return CType(Me("GMapLargeIcon"),String)
            End Get
            Set
                Me("GMapLargeIcon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GMapToolTip() As String
            Get
                Return CType(Me("GMapToolTip"),String)
            End Get
            Set
                Me("GMapToolTip") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GMapToolTip_Show() As String
            Get
                Return CType(Me("GMapToolTip_Show"),String)
            End Get
            Set
                Me("GMapToolTip_Show") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSBaudRate() As String
            Get
                Return CType(Me("GPSBaudRate"),String)
            End Get
            Set
                Me("GPSBaudRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSInterval() As String
            Get
                Return CType(Me("GPSInterval"),String)
            End Get
            Set
                Me("GPSInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSPort() As String
            Get
                Return CType(Me("GPSPort"),String)
            End Get
            Set
                Me("GPSPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSTrack() As String
            Get
                Return CType(Me("GPSTrack"),String)
            End Get
            Set
                Me("GPSTrack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSTrackInterval() As String
            Get
                Return CType(Me("GPSTrackInterval"),String)
            End Get
            Set
                Me("GPSTrackInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSTrackLog() As String
            Get
                Return CType(Me("GPSTrackLog"),String)
            End Get
            Set
                Me("GPSTrackLog") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GPSTrackUploadInterval() As String
            Get
                Return CType(Me("GPSTrackUploadInterval"),String)
            End Get
            Set
                Me("GPSTrackUploadInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GmapAccessMode() As String
            Get
                Return CType(Me("GmapAccessMode"),String)
            End Get
            Set
                Me("GmapAccessMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GmapPoiDrag() As String
            Get
                Return CType(Me("GmapPoiDrag"),String)
            End Get
            Set
                Me("GmapPoiDrag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property GmapRefresh() As String
            Get
                Return CType(Me("GmapRefresh"),String)
            End Get
            Set
                Me("GmapRefresh") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property InstallVersion() As String
            Get
                Return CType(Me("InstallVersion"),String)
            End Get
            Set
                Me("InstallVersion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Karten() As String
            Get
                Return CType(Me("Karten"),String)
            End Get
            Set
                Me("Karten") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Karten2() As String
            Get
                Return CType(Me("Karten2"),String)
            End Get
            Set
                Me("Karten2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property KaufNrPflicht() As String
            Get
                Return CType(Me("KaufNrPflicht"),String)
            End Get
            Set
                Me("KaufNrPflicht") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Kennung() As String
            Get
                Return CType(Me("Kennung"),String)
            End Get
            Set
                Me("Kennung") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LKWNR() As String
            Get
                Return CType(Me("LKWNR"),String)
            End Get
            Set
                Me("LKWNR") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LagerplatzPflicht() As String
            Get
                Return CType(Me("LagerplatzPflicht"),String)
            End Get
            Set
                Me("LagerplatzPflicht") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_Nr() As String
            Get
                Return CType(Me("Last_Nr"),String)
            End Get
            Set
                Me("Last_Nr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Licence_Service() As String
            Get
                Return CType(Me("Licence_Service"),String)
            End Get
            Set
                Me("Licence_Service") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LieferscheinCalcMenge() As String
            Get
                Return CType(Me("LieferscheinCalcMenge"),String)
            End Get
            Set
                Me("LieferscheinCalcMenge") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LieferscheinCreateMulti() As String
            Get
                Return CType(Me("LieferscheinCreateMulti"),String)
            End Get
            Set
                Me("LieferscheinCreateMulti") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LieferscheinFertig() As String
            Get
                Return CType(Me("LieferscheinFertig"),String)
            End Get
            Set
                Me("LieferscheinFertig") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LieferscheinKopfCopy() As String
            Get
                Return CType(Me("LieferscheinKopfCopy"),String)
            End Get
            Set
                Me("LieferscheinKopfCopy") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LieferscheinSync() As String
            Get
                Return CType(Me("LieferscheinSync"),String)
            End Get
            Set
                Me("LieferscheinSync") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ListePflicht() As String
            Get
                Return CType(Me("ListePflicht"),String)
            End Get
            Set
                Me("ListePflicht") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogiballExportFields() As String
            Get
                Return CType(Me("LogiballExportFields"),String)
            End Get
            Set
                Me("LogiballExportFields") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogiballName() As String
            Get
                Return CType(Me("LogiballName"),String)
            End Get
            Set
                Me("LogiballName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogiballPfad() As String
            Get
                Return CType(Me("LogiballPfad"),String)
            End Get
            Set
                Me("LogiballPfad") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogiballPolterDetails() As String
            Get
                Return CType(Me("LogiballPolterDetails"),String)
            End Get
            Set
                Me("LogiballPolterDetails") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LogiballPolterName() As String
            Get
                Return CType(Me("LogiballPolterName"),String)
            End Get
            Set
                Me("LogiballPolterName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Login() As String
            Get
                Return CType(Me("Login"),String)
            End Get
            Set
                Me("Login") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ME_FM() As String
            Get
                Return CType(Me("ME_FM"),String)
            End Get
            Set
                Me("ME_FM") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ME_RM() As String
            Get
                Return CType(Me("ME_RM"),String)
            End Get
            Set
                Me("ME_RM") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ME_SRM() As String
            Get
                Return CType(Me("ME_SRM"),String)
            End Get
            Set
                Me("ME_SRM") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MailFrom() As String
            Get
                Return CType(Me("MailFrom"),String)
            End Get
            Set
                Me("MailFrom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MailInhalt() As String
            Get
                Return CType(Me("MailInhalt"),String)
            End Get
            Set
                Me("MailInhalt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MailSend() As String
            Get
                Return CType(Me("MailSend"),String)
            End Get
            Set
                Me("MailSend") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MailSendWB() As String
            Get
                Return CType(Me("MailSendWB"),String)
            End Get
            Set
                Me("MailSendWB") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MailSubject() As String
            Get
                Return CType(Me("MailSubject"),String)
            End Get
            Set
                Me("MailSubject") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MailTo() As String
            Get
                Return CType(Me("MailTo"),String)
            End Get
            Set
                Me("MailTo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Map() As String
            Get
                Return CType(Me("Map"),String)
            End Get
            Set
                Me("Map") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MarkierungFarbe() As String
            Get
                Return CType(Me("MarkierungFarbe"),String)
            End Get
            Set
                Me("MarkierungFarbe") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Markierungspunkt() As String
            Get
                Return CType(Me("Markierungspunkt"),String)
            End Get
            Set
                Me("Markierungspunkt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NET_SECURITY_PROTOKOL() As String
            Get
                Return CType(Me("NET_SECURITY_PROTOKOL"),String)
            End Get
            Set
                Me("NET_SECURITY_PROTOKOL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NaviPOI() As String
            Get
                Return CType(Me("NaviPOI"),String)
            End Get
            Set
                Me("NaviPOI") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Nummernkreis() As String
            Get
                Return CType(Me("Nummernkreis"),String)
            End Get
            Set
                Me("Nummernkreis") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NummernkreisBis() As String
            Get
                Return CType(Me("NummernkreisBis"),String)
            End Get
            Set
                Me("NummernkreisBis") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NummernkreisIgnor() As String
            Get
                Return CType(Me("NummernkreisIgnor"),String)
            End Get
            Set
                Me("NummernkreisIgnor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NummernkreisVon() As String
            Get
                Return CType(Me("NummernkreisVon"),String)
            End Get
            Set
                Me("NummernkreisVon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Passwort() As String
            Get
                Return CType(Me("Passwort"),String)
            End Get
            Set
                Me("Passwort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PathPDF() As String
            Get
                Return CType(Me("PathPDF"),String)
            End Get
            Set
                Me("PathPDF") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Proxy_Address() As String
            Get
                Return CType(Me("Proxy_Address"),String)
            End Get
            Set
                Me("Proxy_Address") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Proxy_Pass() As String
            Get
                Return CType(Me("Proxy_Pass"),String)
            End Get
            Set
                Me("Proxy_Pass") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Proxy_Port() As String
            Get
                Return CType(Me("Proxy_Port"),String)
            End Get
            Set
                Me("Proxy_Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Proxy_Use() As String
            Get
                Return CType(Me("Proxy_Use"),String)
            End Get
            Set
                Me("Proxy_Use") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Proxy_User() As String
            Get
                Return CType(Me("Proxy_User"),String)
            End Get
            Set
                Me("Proxy_User") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RepTemplate() As String
            Get
                Return CType(Me("RepTemplate"),String)
            End Get
            Set
                Me("RepTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RepTemplatePrint() As String
            Get
                Return CType(Me("RepTemplatePrint"),String)
            End Get
            Set
                Me("RepTemplatePrint") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RibbonExpButton() As String
            Get
                Return CType(Me("RibbonExpButton"),String)
            End Get
            Set
                Me("RibbonExpButton") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RibbonStyle() As String
            Get
                Return CType(Me("RibbonStyle"),String)
            End Get
            Set
                Me("RibbonStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SMTP_FromMail() As String
            Get
                Return CType(Me("SMTP_FromMail"),String)
            End Get
            Set
                Me("SMTP_FromMail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SMTP_Host() As String
            Get
                Return CType(Me("SMTP_Host"),String)
            End Get
            Set
                Me("SMTP_Host") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SMTP_Port() As String
            Get
                Return CType(Me("SMTP_Port"),String)
            End Get
            Set
                Me("SMTP_Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SMTP_Psw() As String
            Get
                Return CType(Me("SMTP_Psw"),String)
            End Get
            Set
                Me("SMTP_Psw") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SMTP_SSL() As String
            Get
                Return CType(Me("SMTP_SSL"),String)
            End Get
            Set
                Me("SMTP_SSL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SMTP_USE_CUSTOM() As String
            Get
                Return CType(Me("SMTP_USE_CUSTOM"),String)
            End Get
            Set
                Me("SMTP_USE_CUSTOM") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SMTP_User() As String
            Get
                Return CType(Me("SMTP_User"),String)
            End Get
            Set
                Me("SMTP_User") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Sortierung() As String
            Get
                Return CType(Me("Sortierung"),String)
            End Get
            Set
                Me("Sortierung") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property StartDetailForm() As String
            Get
                Return CType(Me("StartDetailForm"),String)
            End Get
            Set
                Me("StartDetailForm") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property StuckPflicht() As String
            Get
                Return CType(Me("StuckPflicht"),String)
            End Get
            Set
                Me("StuckPflicht") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SwissMap() As String
            Get
                Return CType(Me("SwissMap"),String)
            End Get
            Set
                Me("SwissMap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField0() As String
            Get
                Return CType(Me("SwissMapField0"),String)
            End Get
            Set
                Me("SwissMapField0") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField1() As String
            Get
                Return CType(Me("SwissMapField1"),String)
            End Get
            Set
                Me("SwissMapField1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField2() As String
            Get
                Return CType(Me("SwissMapField2"),String)
            End Get
            Set
                Me("SwissMapField2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField3() As String
            Get
                Return CType(Me("SwissMapField3"),String)
            End Get
            Set
                Me("SwissMapField3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField4() As String
            Get
                Return CType(Me("SwissMapField4"),String)
            End Get
            Set
                Me("SwissMapField4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField5() As String
            Get
                Return CType(Me("SwissMapField5"),String)
            End Get
            Set
                Me("SwissMapField5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField6() As String
            Get
                Return CType(Me("SwissMapField6"),String)
            End Get
            Set
                Me("SwissMapField6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField7() As String
            Get
                Return CType(Me("SwissMapField7"),String)
            End Get
            Set
                Me("SwissMapField7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SwissMapField8() As String
            Get
                Return CType(Me("SwissMapField8"),String)
            End Get
            Set
                Me("SwissMapField8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SyncNLDownload() As String
            Get
                Return CType(Me("SyncNLDownload"),String)
            End Get
            Set
                Me("SyncNLDownload") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SyncNLInterval() As String
            Get
                Return CType(Me("SyncNLInterval"),String)
            End Get
            Set
                Me("SyncNLInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SyncNLUpload() As String
            Get
                Return CType(Me("SyncNLUpload"),String)
            End Get
            Set
                Me("SyncNLUpload") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Top50MDB() As String
            Get
                Return CType(Me("Top50MDB"),String)
            End Get
            Set
                Me("Top50MDB") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Top50Map() As String
            Get
                Return CType(Me("Top50Map"),String)
            End Get
            Set
                Me("Top50Map") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Top50Version() As String
            Get
                Return CType(Me("Top50Version"),String)
            End Get
            Set
                Me("Top50Version") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TouchDevice() As String
            Get
                Return CType(Me("TouchDevice"),String)
            End Get
            Set
                Me("TouchDevice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property XOLPath() As String
            Get
                Return CType(Me("XOLPath"),String)
            End Get
            Set
                Me("XOLPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Zeit() As String
            Get
                Return CType(Me("Zeit"),String)
            End Get
            Set
                Me("Zeit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Zoom() As String
            Get
                Return CType(Me("Zoom"),String)
            End Get
            Set
                Me("Zoom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property midetorSkinMetro() As String
            Get
                Return CType(Me("midetorSkinMetro"),String)
            End Get
            Set
                Me("midetorSkinMetro") = value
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
