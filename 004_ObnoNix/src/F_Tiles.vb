Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking2010.Views.WindowsUI
Imports DevExpress.XtraSplashScreen

''' <summary>
''' Main window: a WindowsUIView with the tiles of the program. Documents: 0 ucLieferscheinDX,
''' 1 ucSettings, 2 ucDetailPolter (ucLieferscheinDX shows a pile there through Documents(2).Tag
''' and ContentContainers(2)). The other tiles open the delivery list F_Lieferschein (with the PID
''' of the command line), the sync, the update and the logins.
''' </summary>
Public Class F_Tiles
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Container that owns dmMain and WindowsUIView, so the single components.Dispose call in
    ''' Dispose releases both of them together with the form.
    ''' </summary>
    Private components As New System.ComponentModel.Container
    Private dmMain As New DocumentManager(components)
    Public WithEvents WindowsUIView As New WindowsUIView(components)
    Private tcHome As New TileContainer With {.Name = "tcHome", .Caption = "DispTrans"}
    ''' <summary>
    ''' Holds the trimmed command-line argument. If it is not empty when the form is shown, the
    ''' delivery list opens at once with it. It is cleared after the first LIEFERSCHEIN job, so
    ''' later clicks on that tile open the list with an empty PID.
    ''' </summary>
    Private strPID As String

    Public Sub New(ByVal strCmdArg As String)
        ' The splash appears before the tiles are built and stays up until F_Tiles_Shown closes
        ' it.
        SplashScreenManager.ShowForm(Me, GetType(F_Splash), True, True)
        strPID = Trim(strCmdArg)
        Text = "DispTrans        Version: " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        WindowState = FormWindowState.Maximized
        WindowsUIView.Caption = "DispTrans"

        ' Each ControlName must match a case in WindowsUIView_QueryControl, or the document gets
        ' no control. The order of AddRange below fixes the Documents indexes 0, 1 and 2.
        Dim docLiefer As New Document With {.Caption = "Disposition", .ControlName = "ucLieferscheinDX"}
        Dim docSettings As New Document With {.Caption = "Einstellungen", .ControlName = "ucSettings"}
        Dim docDetail As New Document With {.Caption = "Polter Detail", .ControlName = "ucDetailPolter"}
        WindowsUIView.Documents.AddRange({docLiefer, docSettings, docDetail})

        Dim pgLiefer As New Page With {.Name = "pgLieferschein", .Caption = docLiefer.Caption, .Document = docLiefer, .Parent = tcHome}
        ' The detail page has pgLiefer as its Parent rather than tcHome, so it sits below the
        ' Disposition page in the view's page hierarchy.
        Dim pgDetail As New Page With {.Name = "pgDetailPolter", .Caption = docDetail.Caption, .Document = docDetail, .Parent = pgLiefer}
        Dim pgSettings As New Page With {.Name = "pgSettings", .Caption = docSettings.Caption, .Document = docSettings, .Parent = tcHome}
        WindowsUIView.ContentContainers.AddRange({tcHome, pgLiefer, pgDetail, pgSettings})

        ' There are two kinds of tile. Those with a job tag and no target are handled by RunJob
        ' through TileClick. Those with an empty tag and a page navigate to that page.
        tcHome.Items.AddRange({NewTile("LIEFERSCHEIN", "Lieferscheine", ResourceTiles.Baum, Nothing),
                               NewTile("", "Disposition", ResourceTiles.navigation, pgLiefer),
                               NewTile("SYNC", "Synchronisation", ResourceTiles.Synchronisation4, Nothing),
                               NewTile("", "Einstellungen", ResourceTiles.Einstellungen2, pgSettings),
                               NewTile("SETTINGS", "Einstellungen bearbeiten", ResourceTiles.System, Nothing),
                               NewTile("UPDATE", "Aktualisierung", ResourceTiles.update, Nothing),
                               NewTile("LOGIN", "Anmelden", ResourceTiles.UserManagment, Nothing),
                               NewTile("LOGIN_LOCAL", "Fahrer", ResourceTiles.UserManagment, Nothing)})
        ' The tiles are registered with the view as well as placed in tcHome.
        WindowsUIView.Tiles.AddRange(tcHome.Items.ToArray)

        dmMain.View = WindowsUIView
        ' Attaching the manager to this form makes the view fill the form.
        dmMain.ContainerControl = Me
    End Sub

    Private Function NewTile(ByVal strJob As String, ByVal strCaption As String, ByVal img As Image, ByVal target As Page) As Tile
        ' The tile shares its target page's document, so activating it opens that document. Job
        ' tiles get Nothing for both.
        Dim t As New Tile With {.Tag = strJob, .ActivationTarget = target, .Document = If(target IsNot Nothing, target.Document, Nothing)}
        t.Elements.Add(New TileItemElement With {.Text = strCaption, .Image = img})
        Return t
    End Function

    Private Sub WindowsUIView_QueryControl(sender As Object, e As QueryControlEventArgs) Handles WindowsUIView.QueryControl
        ' The view raises this when a document needs its control. A ControlName not listed here
        ' leaves e.Control unset.
        Select Case e.Document.ControlName
            Case "ucLieferscheinDX" : e.Control = New ucLieferscheinDX
            Case "ucSettings" : e.Control = New ucSettings
            Case "ucDetailPolter" : e.Control = New ucDetailPolter
        End Select
    End Sub

    'Das Modul der aktivierten Seite laden (Tag = PID bei ucDetailPolter)
    Private Sub WindowsUIView_NavigatedTo(sender As Object, e As NavigationEventArgs) Handles WindowsUIView.NavigatedTo
        ' Controls that are not a BaseModule are skipped. The document's Tag is passed on
        ' unchanged, even when it is Nothing.
        If e.Document IsNot Nothing AndAlso TypeOf e.Document.Control Is BaseModule Then
            CType(e.Document.Control, BaseModule).ShowModule(e.Document.Tag)
        End If
    End Sub

    Private Sub WindowsUIView_TileClick(sender As Object, e As TileClickEventArgs) Handles WindowsUIView.TileClick
        ' An empty tag marks a navigation tile. Returning without setting Handled lets the view
        ' activate its target page.
        If e.Tile.Tag.ToString = "" Then Exit Sub
        ' Marks the click as handled by this code before RunJob runs the job.
        e.Handled = True
        RunJob(e.Tile.Tag.ToString)
    End Sub

    ''' <summary>
    ''' Each job creates its form fresh and disposes it as soon as Run returns. An unknown job
    ''' string does nothing.
    ''' </summary>
    Friend Sub RunJob(ByVal strJob As String)
        Select Case strJob
            Case "LIEFERSCHEIN"
                Dim f As New F_Lieferschein
                f.Run(strPID)
                f.Dispose()
                strPID = ""
            Case "SYNC"
                Dim ds As New DataSet
                ' Synchronisation loads the data file into a new DataSet and saves the web service
                ' settings from it, then loads the data. Success is reported only when LoadData
                ' returns True; on False this job shows nothing.
                C_DataSet.LoadDs(C_DataSet.DataFile, ds)
                C_DataSet.WebServiceSettings_Save(ds)
                If C_DataSet.LoadData(ds) Then C_MssgBox.ucMssgBox("Synchronisation war erfolgreich.", C_MssgBox.ucMssgBoxTyp.Info)
            Case "SETTINGS"
                Dim f As New F_Settings
                f.Run()
                f.Dispose()
            Case "UPDATE"
                Dim upgLink As String = ""
                ' upgLink starts empty, and whatever it holds after CheckUpgrade is passed to the
                ' upgrade form.
                If C_Upgrade.CheckUpgrade(upgLink) Then
                    Dim f As New F_UpgradeDisp
                    f.Run(upgLink)
                    f.Dispose()
                Else
                    C_MssgBox.ucMssgBox("Keine neue Version vorhanden.", C_MssgBox.ucMssgBoxTyp.Info)
                End If
            Case "LOGIN"
                Dim f As New F_Login
                f.Run()
                f.Dispose()
            Case "LOGIN_LOCAL"
                Dim f As New F_LoginLocal
                f.Run()
                f.Dispose()
        End Select
    End Sub

    Private Sub F_Tiles_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The splash is closed first, so that it does not stay over the delivery list opened next.
        SplashScreenManager.CloseForm(False)
        'Mit einer PID (Logiball Navigator) gleich die Lieferscheinliste öffnen
        If strPID <> "" Then RunJob("LIEFERSCHEIN")
    End Sub

    ''' <summary>
    ''' Disposes the owned components only on an explicit Dispose, not during finalization.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
