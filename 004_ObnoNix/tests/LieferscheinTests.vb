Imports System.Diagnostics
Imports System.IO.Compression
Imports System.Reflection
Imports System.Threading
Imports ObnoNix

''' <summary>
''' The service stand-in (stubs/MidetorService, started by Host.Start) as the tests use it: its data
''' folder SvcData, which each test fills with what it needs.
''' </summary>
Public Module Stand
    ''' <summary>
    ''' A new folder name for each run, built from a GUID without hyphens, so files left by an
    ''' earlier run are not read as this run's. Every test in the run shares it.
    ''' </summary>
    Public Dir As String = Path.Combine(Path.GetTempPath(), "obnonix-liefer-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' ServiceData writes Disp_Trans.xml here. The tests read uploads from its received folder and
    ''' serve pile attachments from documents/POLTER/&lt;PID&gt; below it.
    ''' </summary>
    Public SvcData As String = Path.Combine(Dir, "service")
    ''' <summary>
    ''' WasOpened looks in this file for paths handed to the desktop. A test deletes it first when
    ''' only its own openings should count.
    ''' </summary>
    Public Opened As String = Path.Combine(Dir, "opened.txt")

    ''' <summary>
    ''' The test assembly's folder, where the schema Data_DispTrans.xsd, the importer, the interface
    ''' library and the navigator's record file are looked for.
    ''' </summary>
    Public ReadOnly Property Bin As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>Start-up steps, the stand-in's dispositions and its user in My.Settings until the job ends.</summary>
    Public Sub Job(act As Action, Optional onForm As Func(Of Form, String) = Nothing, Optional setup As Action = Nothing)
        Host.Start()
        ' FillDefaultPaths is non-public and static, so it is reached by reflection on the type
        ' looked up by name in the program's assembly. It is invoked with no target and no
        ' arguments.
        GetType(C_Settings).Assembly.GetType("ObnoNix.AppMgr").GetMethod("FillDefaultPaths", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        ' Three piles (PIDs 4, 9, 15) are the base every job starts from. A setup may call
        ' ServiceData again to offer more.
        ServiceData(3)
        File.Delete(C_DataSet.DataFile)   ' each job begins with the data file as a first start leaves it
        C_Help.Reinstall_DispTransDataStructure()
        Dim keep = {"Service", "Benutzer", "Passwort", "LKWNR", "SyncNLDownload", "SyncNLInterval", "LieferscheinCreateMulti", "LogiballPfad", "XOLPath", "SwissMap", "Top50Map", "GPSTrack", "GPSPort", "GPSBaudRate", "GPSTrackInterval", "GMap", "LieferscheinFertig", "LieferscheinSync"}.ToDictionary(Function(k) k, Function(k) S(k))
        ' A fixed user for every job. The sync test looks for "fahrer" in what the service
        ' received, and the wrong-password case changes the password only inside its act.
        S("Benutzer") = "fahrer" : S("Passwort") = "geheim" : S("LKWNR") = "LKW 7"
        ' setup runs after the defaults above, so it can override them. It runs before the Try,
        ' before any window exists.
        If setup IsNot Nothing Then setup()
        Try
            RunUi(Sub()
                      Dim ds As New DataSet
                      ' The web service settings are stored into a new data set, and LoadData must
                      ' succeed on it before act runs. If that assertion fails, the job ends, and
                      ' the Finally still restores the settings.
                      C_DataSet.WebServiceSettings_Save(ds)
                      Assert.True(C_DataSet.LoadData(ds))
                      act()
                  End Sub, onForm)
        Finally
            ' Restores each snapshotted key, whether act passed, failed or threw.
            For Each k In keep : S(k.Key) = k.Value : Next
        End Try
    End Sub

    ''' <summary>The delivery list shown modally; act runs on it once it is up.</summary>
    Public Function List(act As Action(Of F_Lieferschein), Optional onOther As Func(Of Form, String) = Nothing, Optional pid As String = "", Optional setup As Action = Nothing) As List(Of String)
        ' One entry per form other than the delivery list, as "TypeName: text". Tests search these
        ' entries for messages such as "nicht gefunden".
        Dim seen As New List(Of String)
        Job(Sub()
                Dim f As New F_Lieferschein
                ' With a PID, the list opens on that pile. With a PID it does not hold, a message
                ' comes up and the list is not shown.
                f.Run(pid)
                ' Disposed after Run returns, so each List call builds and frees its own form.
                f.Dispose()
            End Sub, Function(f)
                         ' When the delivery list comes up, act runs on it and "" is returned.
                         ' Every other form is recorded before onOther runs, so it is listed even
                         ' when onOther closes it.
                         If TypeOf f Is F_Lieferschein Then act(CType(f, F_Lieferschein)) : Return ""
                         seen.Add(f.GetType.Name & ": " & Texts(f))
                         ' Without onOther, "" goes back. Otherwise its answer (the tests use
                         ' "keep") is passed on unchanged.
                         Return If(onOther Is Nothing, "", onOther(f))
                     End Function, setup)
        Return seen
    End Function

    ''' <summary>
    ''' The service's dispositions: n piles with PIDs 4, 9, 15, 21, ...: 4 in degrees and overdue,
    ''' 9 in Swiss grid, 15 without a position but urgent, and an attachment for the disposition of 4.
    ''' </summary>
    Public Sub ServiceData(n As Integer)
        Dim schema As New DataSet
        ' Only the schema is read from the test folder, so the columns and their types match the
        ' program's own file.
        schema.ReadXmlSchema(Path.Combine(Bin, "Data_DispTrans.xsd"))
        Dim ds As New DataSet("DispTrans")
        ' Clone copies each table's structure without rows. Tables.Add needs tables that belong to
        ' no other data set, which the clones are.
        Dim t = schema.Tables("DISPOSITION").Clone(), d = schema.Tables("DISPOSITION_DOKUMENTE").Clone()
        ds.Tables.Add(t) : ds.Tables.Add(d)
        ' n must be 1 to 5. The PID and position lists below hold five entries, and n of 6 would
        ' index past them.
        For i = 0 To n - 1
            ' Row i gets PID 4, 9, 15, 21 or 30. IDs run 10 + i, so pile 4 has disposition ID 10,
            ' the one the attachment and the tests' notes point to.
            Dim pid = {4, 9, 15, 21, 30}(i)
            ' X and Y sit in pairs at 2i and 2i+1. Pile 4 is in degrees (8.5/47.3), pile 9 in grid
            ' values (600000/200000) and pile 15 is empty. Pile 21 is a whole degree (8 with
            ' 47.05), and pile 30 has values written with commas.
            Dim xy = {"8.5", "47.3", "600000", "200000", "", "", "8", "47.05", "9,1", "46,8"}
            Dim r = t.NewRow
            ' Fields every pile shares, written as "column=value" pairs. They are split on spaces
            ' and then on "=", so no value may hold a space or an "=".
            For Each c In "ID_WEBFIRMA_OWNER=1 POLTERNUMMER=P LISTE=L1 LOS=1 AUFTRAG=A7 HA=Fi GKL=2b STKL=L2 STK=12 LANGE=4 KUBATUR=20 REST_KUBATUR=20 EINHEIT=fm ORT=Wald WALDORT=Hang BAHNHOF=Bhf FARBE=Blue DIREKTION=00 GESPRITZT=false ADR_WALDTELEFON=0711 V_SWNAME=SaegeV ZERTIFIZIERUNG=PEFC".Split(" "c)
                r(c.Split("="c)(0)) = c.Split("="c)(1)
            Next
            ' Set after the common fields, so POLTERNUMMER becomes "P" & PID. Only i = 2 (PID 15)
            ' is urgent, and every pile starts two days ago.
            r("ID") = 10 + i : r("PID") = pid : r("POLTERNUMMER") = "P" & pid : r("URGENT") = i = 2 : r("VON") = Date.Today.AddDays(-2)
            ' Only the first two piles get an end date. PID 4 ended yesterday, so it is overdue;
            ' PID 9 ends in five days; 15 and later have none.
            If i < 2 Then r("BIS") = Date.Today.AddDays(If(i = 0, -1, 5))
            ' An empty X leaves both coordinate columns unset, which is how pile 15 has no
            ' position.
            If xy(2 * i) <> "" Then r("KOORDINATE_X") = xy(2 * i) : r("KOORDINATE_Y") = xy(2 * i + 1)
            ' The PID in ADR_WALD and BEMERKUNG lets exports and the PDF text be checked for
            ' values such as "Bem 15".
            r("ADR_SW") = "Säge Muster; AG" : r("ADR_WALD") = "Waldbesitzer " & pid : r("BEMERKUNG") = "Bem " & pid
            t.Rows.Add(r)
        Next
        Dim doc = d.NewRow
        ' ID_DISPOSITION 10 ties the single attachment to pile 4's disposition. Its bytes are the
        ' UTF-8 text "Lieferung 4", which a test later reads back from the print folder.
        doc("ID") = 1 : doc("ID_DISPOSITION") = 10 : doc("DOKUMENT") = "lieferung.txt" : doc("DOKUMENT_FILE") = Text.Encoding.UTF8.GetBytes("Lieferung 4")
        d.Rows.Add(doc)
        ' WriteSchema puts the schema into the file, so a reader using XmlReadMode.ReadSchema
        ' restores the column types. Each call overwrites the file.
        ds.WriteXml(Path.Combine(SvcData, "Disp_Trans.xml"), XmlWriteMode.WriteSchema)
    End Sub

    Public Function Grid(f As F_Lieferschein) As DataTable
        ' The DataTable behind the list's grid control, taken from its DataSource as it stands, so
        ' rows added by a sync are seen at once.
        Return CType(M(f, "gcLieferschein"), DevExpress.XtraGrid.GridControl).DataSource
    End Function

    Public Function Row(f As F_Lieferschein, pid As Integer) As DataRow
        ' Select returns the rows matching "PID = n". Indexing with (0) throws when the list has
        ' no such pile.
        Return Grid(f).Select("PID = " & pid)(0)
    End Function

    ''' <summary>A user's click on the tick box of each pile (a pile named twice is ticked and unticked).</summary>
    Public Sub Tick(f As F_Lieferschein, ParamArray pids As Integer())
        ' Each PID clicks the AUSWAHL cell once, so a PID named twice cancels out. For example,
        ' Tick(f, 4, 15, 9, 15) leaves 4 and 9 ticked and 15 unticked.
        For Each p In pids : ClickCell(f, p, "AUSWAHL") : Next
    End Sub

    ''' <summary>
    ''' A user's click (clicks 2: double-click) on the cell of the pile's field, in its middle or on its right edge (where a
    ''' cell's button is): the grid scrolled there by its bar, the pointer moved there, and the mouse events in the order
    ''' WinForms raises them on the control under the pointer (the grid, or an editor it opened there).
    ''' </summary>
    Public Sub ClickCell(f As F_Lieferschein, pid As Integer, field As String, Optional clicks As Integer = 1, Optional right As Boolean = False)
        ' The grid control is searched for the DataGridView it holds; its rows, cells and scroll
        ' bar are reached through it.
        Dim g = CType(M(f, "gcLieferschein"), Control).Controls.OfType(Of DataGridView).First
        ' Row and column are found by the bound PID and the DataPropertyName, not by position, so
        ' sorting or column order does not change the cell clicked. First throws when either is
        ' missing.
        Dim r = g.Rows.Cast(Of DataGridViewRow).First(Function(x) CInt(CType(x.DataBoundItem, DataRowView)("PID")) = pid)
        Dim c = g.Columns.Cast(Of DataGridViewColumn).First(Function(x) x.DataPropertyName = field)
        ' With cutOverflow False the rectangle is not clipped, so a cell running past the right
        ' edge shows a Right beyond the client width.
        Dim rc = g.GetCellDisplayRectangle(c.Index, r.Index, False)
        If rc.Right > g.ClientSize.Width Then
            Dim bar = g.Controls.OfType(Of HScrollBar).First
            ' The assertion fails if the bar has not become visible within ten seconds.
            Assert.True(WaitFor(Function() bar.Visible, 10))   ' the grid sets up its bar once it is laid out
            ' Scrolls by the cell's distance from the row headers, capped at Maximum − LargeChange
            ' + 1, the highest value a user can reach on a scroll bar. For example, Value 0, cell
            ' X 700 and headers 41 give 659, unless the cap is lower.
            Dim v = Math.Min(bar.Value + rc.X - g.RowHeadersWidth, bar.Maximum - bar.LargeChange + 1)
                bar.Value = v
            ' Setting Value does not raise Scroll, so OnScroll is called with the same position
            ' for the grid's Scroll handling. The rectangle is then measured again.
            CallM(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, v))
            rc = g.GetCellDisplayRectangle(c.Index, r.Index, False)
        End If
        ' The point is in screen coordinates: the middle of the cell, or four pixels inside its
        ' right edge, where a cell button sits.
        Dim at = g.PointToScreen(New Point(If(right, rc.Right - 4, rc.X + rc.Width \ 2), rc.Y + rc.Height \ 2))
        ' Moving the real pointer lets code that reads Cursor.Position see the same place as the
        ' event arguments.
        Cursor.Position = at
        For i = 1 To clicks
            ' The search for the target starts over on each click, because the first click can
            ' open an editor over the cell, and that editor must get the second click.
            Dim target As Control = g
            ' Walks down to the deepest child under the point. GetChildAtPoint takes coordinates
            ' of the control asked, so the point is converted at each level.
            Do While target.GetChildAtPoint(target.PointToClient(at)) IsNot Nothing
                target = target.GetChildAtPoint(target.PointToClient(at))
            Loop
            Dim p = target.PointToClient(at)
            ' The click count is i, so the second pass carries 2, the count a double-click has.
            Dim e As New MouseEventArgs(MouseButtons.Left, i, p.X, p.Y, 0)
            CallM(target, "OnMouseDown", e)
            ' The second pass raises DoubleClick and MouseDoubleClick in place of Click and
            ' MouseClick.
            CallM(target, If(i = 1, "OnClick", "OnDoubleClick"), e)
            CallM(target, If(i = 1, "OnMouseClick", "OnMouseDoubleClick"), e)
            CallM(target, "OnMouseUp", e)
        Next
        ' Pumps pending messages so work posted by the handlers is done before the caller goes on.
        Application.DoEvents()
    End Sub

    Public Sub Click(f As Object, item As String)
        ' The named member must be a bar item; the cast fails on anything else.
        CType(M(f, item), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    Public Function CallM(o As Object, name As String, ParamArray args As Object()) As Object
        Dim t = o.GetType
        ' Walks up from the object's type to the first type that declares the method itself.
        ' DeclaredOnly with NonPublic also reaches private methods of base classes, which a lookup
        ' on the derived type does not return. If no type declares the name, t ends as Nothing and
        ' the lookup throws. Two overloads on one type make GetMethod throw as ambiguous.
        Do Until t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly) IsNot Nothing
            t = t.BaseType
        Loop
        ' Arguments are passed by position and must match that declaration. An exception thrown by
        ' the method arrives wrapped in a TargetInvocationException.
        Return t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).Invoke(o, args)
    End Function

    ''' <summary>Waits (bounded, pumping messages) until cond holds.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), seconds As Integer) As Boolean
        Dim t0 = Date.Now
        ' cond is checked before any wait, so a condition already true returns at once. Otherwise
        ' it is polled about every 50 ms, with messages pumped in between so UI timers and
        ' handlers keep running.
        Do Until cond()
            ' After the given seconds it returns False and leaves the assertion to the caller.
            If (Date.Now - t0).TotalSeconds > seconds Then Return False
            Application.DoEvents() : Thread.Sleep(50)
        Loop
        Return True
    End Function

    ''' <summary>True when the file was handed to the desktop to open (bounded wait).</summary>
    Public Function WasOpened(name As String) As Boolean
        ' The name is matched after a "/", so "plan4.txt" or "xolDX/DispTrans.ovl" is found inside
        ' a full path. It waits up to ten seconds for the file to appear and contain it.
        Return WaitFor(Function() File.Exists(Opened) AndAlso File.ReadAllText(Opened).Contains("/" & name), 10)
    End Function

    Public Function Local() As DataSet
        Dim ds As New DataSet
        ' Reads the data file in the program's start folder with its embedded schema. It gives
        ' what was saved to disk rather than what an open form holds.
        ds.ReadXml(Path.Combine(Application.StartupPath, "Data_DispTrans.xml"), XmlReadMode.ReadSchema)
        Return ds
    End Function
End Module

Public Class LieferscheinTests

    <Fact> Public Sub ListShowsDispositionsWithAttachmentsAndOverdueColours()
        Dim colours As New Dictionary(Of Integer, Color)
        Dim dt As DataTable = Nothing
        List(Sub(f)
                 dt = Grid(f)
                 Dim gv = M(f, "gvLieferschein")
                 For h = 0 To dt.Rows.Count - 1
                     ' Each row handle gets its own event arguments, passed to the view's RowStyle
                     ' handler. The colour checked is therefore what the handler sets, not what
                     ' happens to be painted.
                     Dim e As New DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs(h)
                     CallM(f, "gvLieferschein_RowStyle", gv, e)
                     colours(CInt(gv.GetDataRow(h)("PID"))) = e.Appearance.BackColor
                 Next
             End Sub, setup:=Sub()
                                 ' setup runs after Job wrote the three piles, so this change to
                                 ' pile 4's WALDLAGER_KOORDINATE_Y is what the list loads.
                                 ' KOORDINATE_Y stays 47.3.
                                 Dim svc As New DataSet, file = Path.Combine(SvcData, "Disp_Trans.xml")
                                 svc.ReadXml(file, XmlReadMode.ReadSchema)
                                 svc.Tables("DISPOSITION").Rows(0)("WALDLAGER_KOORDINATE_Y") = "47.31"
                                 svc.WriteXml(file, XmlWriteMode.WriteSchema)
                             End Sub)
        Assert.Equal({4, 9, 15}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("PID"))).ToArray)
        Assert.Equal({True, False, False}, dt.Rows.Cast(Of DataRow).Select(Function(r) CBool(r("IST_ANHANG"))).ToArray)
        Assert.Equal(47.3D, dt.Select("PID = 4")(0)("KOORDINATE_Y"))
        Assert.Equal(47.31D, dt.Select("PID = 4")(0)("WALDLAGER_KOORDINATE_Y"))
        Assert.Equal(Color.Salmon, colours(4))     ' BIS passed
        Assert.NotEqual(Color.Salmon, colours(9))  ' BIS ahead
        Assert.Equal(Color.Salmon, colours(15))    ' no date, urgent
        ' A PID from the navigator that the list does not hold: message, no list.
        Dim seen = List(Sub(f) Throw New Exception("shown"), pid:="77")
        Assert.Contains("nicht gefunden", String.Join(" ", seen))
    End Sub

    <Fact> Public Sub NewNoteFromTickedPilesOneFormOrOneEach()
        ' With "1", one note form is expected for all ticked piles; with "0", one form per pile.
        For Each multi In {"1", "0"}
            Dim forms As Integer = 0
            Dim title As String = ""
            Dim m = multi
            List(Sub(f)
                     ' Set inside act, after Job took its snapshot, so the value is restored after
                     ' each pass.
                     S("LieferscheinCreateMulti") = m
                     ' 15 is named twice, so it ends unticked and only piles 4 and 9 are taken.
                     Tick(f, 4, 15, 9, 15)
                     Click(f, "bbiNeu")
                 End Sub, Function(o)
                              If TypeOf o Is F_AuftragTransp Then forms += 1 : title = o.Text
                              Return ""
                          End Function)
            Assert.Equal(If(multi = "1", 1, 2), forms)
            ' Piles 4 and 9 each have REST_KUBATUR 20, so one form for both shows 20 + 20 = 40,00.
            If multi = "1" Then Assert.Contains("Menge: 40,00", title)   ' both piles' rest
        Next
    End Sub

    <Fact> Public Sub SyncByButtonAndTimer()
        Dim before, afterButton As Integer
        List(Sub(f)
                 ' Three rows, from Job's ServiceData(3).
                 before = Grid(f).Rows.Count
                 ' The service now offers a fourth pile (21); only a sync can bring it into the
                 ' list.
                 ServiceData(4)
                 C_DataSet.Create_AUFTRAG_TRANSPORT(f.myDataSet)
                 ' The values fill the columns in the order Create_AUFTRAG_TRANSPORT defines them.
                 ' This note, L-1, is the one the sync must send.
                 f.myDataSet.Tables("AUFTRAG_TRANSPORT").Rows.Add("L-1", "L-1", Date.Today, 10, 5D)
                 Click(f, "bbiSync")
                 afterButton = Grid(f).Rows.Count
             End Sub)
        Assert.Equal(3, before)
        Assert.Equal(4, afterButton)
        ' What went up: the user in EINSTELLUNGEN and the note, stored by the service.
        Dim up As New DataSet
        ' File names are sorted, and the last one is read as the latest upload.
        up.ReadXml(Directory.GetFiles(Path.Combine(SvcData, "received")).OrderBy(Function(x) x).Last, XmlReadMode.ReadSchema)
        Assert.Equal("fahrer", up.Tables("EINSTELLUNGEN").Rows(0)("BENUTZERNAME"))
        Assert.Equal({"L-1"}, up.Tables("AUFTRAG_TRANSPORT").Rows.Cast(Of DataRow).Select(Function(r) r("LIEFERSCHEIN_NR").ToString).ToArray)
        ' By the timer (every second): the fifth pile arrives without a click.
        Dim byTimer As Boolean
        List(Sub(f)
                 ServiceData(5)
                 ' No click here: only the timer, set to every second by setup, can bring in the
                 ' fifth pile (30) within 20 seconds.
                 byTimer = WaitFor(Function() Grid(f).Rows.Count = 5, 20)
             End Sub, setup:=Sub()
                                 S("SyncNLDownload") = "1" : S("SyncNLInterval") = "1"
                             End Sub)
        Assert.True(byTimer)
        ' A wrong password: the service's error is shown, the list stays.
        Dim rows As Integer
        Dim seen = List(Sub(f)
                            ' The password changes only after the list has loaded with the right
                            ' one. The failure therefore comes from the sync, and the three rows
                            ' must stay.
                            S("Passwort") = "falsch"
                            ServiceData(4)
                            Click(f, "bbiSync")
                            rows = Grid(f).Rows.Count
                        End Sub)
        Assert.Equal(3, rows)
        Assert.Contains("Passwort ungültig", String.Join(" ", seen))
    End Sub

    <Fact> Public Sub PileAddedToAnExistingNote()
        Dim chooser, forms As Integer
        List(Sub(f)
                 C_DataSet.Create_AUFTRAG_TRANSPORT(f.myDataSet)
                 Dim at = f.myDataSet.Tables("AUFTRAG_TRANSPORT").NewRow
                 ' An existing note, L-100, for disposition 10 (pile 4) with 5 fm and 3 pieces on
                 ' truck "LKW 7".
                 at("GUID") = Guid.NewGuid.ToString : at("LIEFERSCHEIN_NR") = "L-100" : at("ID_DISPOSITION") = 10 : at("KUBATUR") = 5 : at("STUCK") = 3 : at("LKWNR") = "LKW 7" : at("ABFUHRDATUM") = Date.Today
                 f.myDataSet.Tables("AUFTRAG_TRANSPORT").Rows.Add(at)
                 ' Saved to the data file before EnableButtons, so the note exists on disk when
                 ' the pile is added.
                 C_DataSet.SaveDs(C_DataSet.DataFile, f.myDataSet)
                 CallM(f, "EnableButtons", True)
                 ' Row handle 1 is pile 9, the pile added to the note.
                 M(f, "gvLieferschein").FocusedRowHandle = 1
                 Click(f, "bbiAddPolter")
             End Sub, Function(o)
                          ' The note chooser is confirmed with its preselection; exactly one
                          ' chooser must come up.
                          If TypeOf o Is F_GridHelp Then chooser += 1 : Click(o, "bbiOK") : Return "keep"
                          If TypeOf o Is F_AuftragTransp Then
                              forms += 1
                              ' A head field set once in the form must reach both rows of the
                              ' note.
                              M(o, "uctBahnhof").Value = "Bhf Süd"
                              Click(o, "bbiSpeichern")
                          End If
                          Return ""
                      End Function, setup:=Sub() S("LieferscheinFertig") = "0")
        Assert.Equal(1, chooser)
        Assert.Equal(1, forms)
        ' head fields and flags on both rows of the note
        Assert.Equal({"Bhf Süd 1", "Bhf Süd 1"}, Local().Tables("AUFTRAG_TRANSPORT").Rows.Cast(Of DataRow).Select(Function(r) r("BAHNHOF") & " " & r("FERTIG")).ToArray)
    End Sub

    <Fact> Public Sub ManualSyncSendsTheChosenNotesOnly()
        Dim ticks As Boolean() = Nothing
        List(Sub(f)
                 C_DataSet.Create_AUFTRAG_TRANSPORT(f.myDataSet)
                 For Each n In {"L-1", "L-2"}
                     Dim at = f.myDataSet.Tables("AUFTRAG_TRANSPORT").NewRow
                     ' L-1 is marked as synced and L-2 is not; both are unfinished.
                     at("GUID") = Guid.NewGuid.ToString : at("LIEFERSCHEIN_NR") = n : at("ID_DISPOSITION") = 10 : at("KUBATUR") = 5 : at("FERTIG") = 0 : at("SYNC") = If(n = "L-1", 1, 0)
                     f.myDataSet.Tables("AUFTRAG_TRANSPORT").Rows.Add(at)
                 Next
                 Click(f, "bbiSync")
             End Sub, Function(o)
                          If Not TypeOf o Is F_GridHelp Then Return ""
                          Dim dt As DataTable = CType(M(o, "gcHelp"), DevExpress.XtraGrid.GridControl).DataSource
                          ' The ticks as the chooser presets them, read before they are changed.
                          ticks = dt.Rows.Cast(Of DataRow).Select(Function(r) CBool(r("AUSWAHL"))).ToArray
                          ' Assumes the chooser lists L-1 then L-2. L-1 is unticked, and L-2 is
                          ' ticked and marked finished.
                          dt.Rows(0)("AUSWAHL") = False
                          dt.Rows(1)("AUSWAHL") = True : dt.Rows(1)("TRANS_FERTIG") = True
                          Click(o, "bbiOK")
                          Return "keep"
                      End Function, setup:=Sub()
                                             S("LieferscheinSync") = "1" : S("LieferscheinFertig") = "1"
                                         End Sub)
        Assert.Equal({True, False}, ticks)   ' preset from SYNC
        Dim up As New DataSet
        up.ReadXml(Directory.GetFiles(Path.Combine(SvcData, "received")).OrderBy(Function(x) x).Last, XmlReadMode.ReadSchema)
        Assert.Equal({"L-2"}, up.Tables("AUFTRAG_TRANSPORT").Rows.Cast(Of DataRow).Select(Function(r) r("LIEFERSCHEIN_NR").ToString).ToArray)
        ' In the saved file, L-1 stays unsent with SYNC 0 and FERTIG 0, while L-2 is sent and
        ' finished.
        Assert.Equal({"L-1 0 0", "L-2 1 1"}, Local().Tables("AUFTRAG_TRANSPORT").Rows.Cast(Of DataRow).Select(Function(r) r("LIEFERSCHEIN_NR") & " " & r("SYNC") & " " & r("FERTIG")).ToArray)
    End Sub

    <Fact> Public Sub PileAttachmentsDownloadedAndOpened()
        ' Pile 4 gets a zip and pile 9 a plain file; pile 15 gets no folder.
        Dim doc = Path.Combine(SvcData, "documents", "POLTER")
        Directory.CreateDirectory(Path.Combine(doc, "4")) : Directory.CreateDirectory(Path.Combine(doc, "9"))
        ' ZipFile.Open in Create mode fails on an existing file, and the folder lasts for the
        ' whole run, so an earlier zip is removed first.
        File.Delete(Path.Combine(doc, "4", "plan.zip"))
        Using z = ZipFile.Open(Path.Combine(doc, "4", "plan.zip"), ZipArchiveMode.Create)
            Using w As New StreamWriter(z.CreateEntry("plan4.txt").Open()) : w.Write("Plan Polter 4") : End Using
        End Using
        File.WriteAllText(Path.Combine(doc, "9", "foto9.txt"), "Foto 9")
        Dim flags As Boolean() = Nothing
        Dim seen = List(Sub(f)
                            Click(f, "bbiPolterDocSync")
                            ' Read right after the download: only piles with a folder are flagged.
                            flags = {4, 9, 15}.Select(Function(p) CBool(Row(f, p)("IST_ANHANG_POL"))).ToArray
                            ' A double-click on pile 4's attachment cell opens that pile's
                            ' attachment list.
                            ClickCell(f, 4, "ANHANG_POL", clicks:=2)
                            ' right:=True clicks at the cell's right edge, where the button for
                            ' the disposition's attachments is.
                            ClickCell(f, 4, "ANHANG", right:=True)
                        End Sub, Function(o)
                                     ' Each attachment list that opens has its file opened.
                                     If TypeOf o Is F_DispDokumenten Then Click(o, "bbiOpen")
                                     Return ""
                                 End Function)
        Assert.Equal({True, True, False}, flags)
        Assert.DoesNotContain(seen, Function(x) x.Contains("erneut"))   ' the first download asks nothing
        Assert.Equal({4, 9}, Local().Tables("POLTER_DOKUMENTE").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("ID_POLTER"))).ToArray)
        ' A double-click on the pile's attachment cell opens its list: the zip is unpacked and its file opened. The button of
        ' the disposition's attachment cell opens its list.
        Assert.Equal("Plan Polter 4", File.ReadAllText(Path.Combine(C_Help.GetDruckDirectory, "plan4.txt")))
        ' Takes "<number> POLTER" or "<number> DISP" from each list's texts: pile 4 first, then
        ' disposition 10.
        Assert.Equal({"4 POLTER", "10 DISP"}, seen.Where(Function(x) x.StartsWith("F_DispDokumenten")).Select(Function(x) Text.RegularExpressions.Regex.Match(x, "\d+ (POLTER|DISP)").Value).ToArray)
        Assert.Equal("Lieferung 4", File.ReadAllText(Path.Combine(C_Help.GetDruckDirectory, "lieferung.txt")))
        Assert.True(WasOpened("plan4.txt") AndAlso WasOpened("lieferung.txt"))
    End Sub

    <Fact> Public Sub PileDetailBackAndForward()
        Dim pids As New List(Of String)
        List(Sub(f)
                 ' Row 0 is pile 4.
                 M(f, "gvLieferschein").FocusedRowHandle = 0
                 CallM(CType(M(f, "gcLieferschein"), Control).Controls.OfType(Of DataGridView).First, "OnDoubleClick", EventArgs.Empty)
             End Sub, Function(o)
                          If TypeOf o Is F_DetailPolter Then
                              pids.Add(M(o, "uctPID").Value)
                              ' Forward twice from pile 4 goes through 9 to 15, and Back returns
                              ' to 9.
                              Click(o, "bbiForward") : pids.Add(M(o, "uctPID").Value)
                              Click(o, "bbiForward") : pids.Add(M(o, "uctPID").Value)
                              Click(o, "bbiBack") : pids.Add(M(o, "uctPID").Value)
                          End If
                          Return ""
                      End Function)
        Assert.Equal({"4", "9", "15", "9"}, pids.ToArray)
    End Sub

    <Fact> Public Sub PrintPreviewAndTheSevenExports()
        Dim druck = C_Help.GetDruckDirectory
        Dim seen = List(Sub(f)
                            Click(f, "bbiDruck")
                            ' Each format after the preview. The files are expected in the print
                            ' folder as Export.<ext>, and "Text" yields "txt".
                            For Each x In {"PDF", "XLSX", "HTML", "Text", "MHT", "XLS", "RTF"}
                                Click(f, "bbiExportTo" & x)
                            Next
                        End Sub)
        Assert.NotEmpty(seen)   ' the preview
        For Each ext In {"pdf", "xlsx", "html", "txt", "mht", "xls", "rtf"}
            ' "P9" is pile 9's POLTERNUMMER, so every export must hold the list's rows.
            Assert.True(FileText(Path.Combine(druck, "Export." & ext)).Contains("P9"), ext)
        Next
        ' The PDF (OptionsPrint.AutoWidth False): the columns keep their widths and go on over further pages, each value whole.
        Dim pdf = Process.Start(New ProcessStartInfo("pdftotext", """" & Path.Combine(druck, "Export.pdf") & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before WaitForExit, so a full pipe cannot stall the process.
        Dim text = pdf.StandardOutput.ReadToEnd()
        pdf.WaitForExit()
        ' Pages are separated by form feeds (character 12). More than three parts means the
        ' columns ran on over further pages.
        Assert.True(text.Split(ChrW(12)).Length > 3, text)
        For Each v In {"PolterNr", "P15", "Bem 15", "SaegeV", "PEFC", "0711"}
            Assert.Contains(v, text)
        Next
        Assert.True({"pdf", "xlsx", "html", "txt", "mht", "xls", "rtf"}.All(Function(x) WasOpened("Export." & x)))
    End Sub

    <Fact> Public Sub GoogleEarthTop50AndSwissMap()
        Dim xol = Path.Combine(Stand.Dir, "xol")
        Directory.CreateDirectory(xol)
        Dim swiss = Path.Combine(Stand.Dir, "swissmap.sh")
        ' The script's only effect is writing swiss & ".ran", which is polled below to prove it
        ' was started.
        File.WriteAllText(swiss, "#!/bin/sh" & vbLf & "echo started > """ & swiss & ".ran""" & vbLf)
        Process.Start("chmod", "+x """ & swiss & """").WaitForExit()
        ' The KML is written in the current folder, so the old one is removed to make sure the
        ' file read comes from this run.
        File.Delete("googleEarth.kml")
        List(Sub(f)
                 ' Row 1 is pile 9, the pile the overlay is centred on.
                 M(f, "gvLieferschein").FocusedRowHandle = 1
                 Click(f, "bbiGoogleEarth")
                 Click(f, "bbiTop50")
                 Click(f, "bbiSwissMap")
             End Sub, setup:=Sub()
                                 S("XOLPath") = xol : S("Top50Map") = "top50" : S("SwissMap") = swiss
                             End Sub)
        Dim kml = Xml.Linq.XDocument.Load("googleEarth.kml").Descendants.Where(Function(e) e.Name.LocalName = "Placemark").ToList
        Assert.Equal(2, kml.Count)   ' the piles with a position
        ' kml(1) is pile 9, whose grid values 600000/200000 must come out as about 7.4386 /
        ' 46.9511.
        Dim c9 = kml(1).Descendants.First(Function(e) e.Name.LocalName = "coordinates").Value.Split(","c)
        ' Val reads a period as the decimal point in any culture, unlike CDbl.
        Assert.Equal(7.4386, CDbl(Val(c9(0))), 3)
        Assert.Equal(46.9511, CDbl(Val(c9(1))), 3)
        Dim ovl = File.ReadAllText(Path.Combine(xol, "DispTrans.ovl"))
        Assert.Contains("Symbols=4", ovl)
        Assert.Contains("CenterLat=46.951", ovl)     ' centred on the focused pile 9
        Assert.Contains("Col=1" & vbCrLf & "Zoom=1" & vbCrLf & "Size=106" & vbCrLf & "Art=1" & vbCrLf & "Punkte=1" & vbCrLf & "XKoord=7.43", ovl)
        Assert.True(WaitFor(Function() File.Exists(swiss & ".ran"), 10))
        Assert.True(WasOpened("googleEarth.kml") AndAlso WasOpened("DispTrans.ovl"))
        ' Swiss Map not where the settings say: a message.
        Dim seen = List(Sub(f) Click(f, "bbiSwissMap"), setup:=Sub() S("SwissMap") = swiss & ".missing")
        Assert.Contains("nicht installiert", String.Join(" ", seen))
        ' pile 21 in degrees on a whole degree (8) is not taken for Swiss grid values
        List(Sub(f) Click(f, "bbiGoogleEarth"), setup:=Sub() ServiceData(4))
        Dim c21 = Xml.Linq.XDocument.Load("googleEarth.kml").Descendants.Where(Function(e) e.Name.LocalName = "coordinates").Last.Value
        Assert.StartsWith("8,47.05", c21)
    End Sub

    <Fact> Public Sub PilesOnTheMapWithMarkerClickAndTooltips()
        Dim markers As List(Of GMap.NET.WindowsForms.GMapMarker) = Nothing
        Dim focused As Integer
        List(Sub(f)
                 ' Checking the map item turns the map on before the overlay is read.
                 CType(M(f, "bbiGmap"), DevExpress.XtraBars.BarCheckItem).Checked = True
                 ' Only markers with a non-empty Tag are kept; the Tag holds the PID.
                 markers = CType(M(f, "MyOverlay"), GMap.NET.WindowsForms.GMapOverlay).Markers.Where(Function(x) x.Tag.ToString <> "").ToList
                 M(f, "gvLieferschein").FocusedRowHandle = 0
                 Dim map As GMap.NET.WindowsForms.GMapControl = M(f, "gmcMap")
                 map.Refresh()   ' drawn, the markers know their place
                 ' LocalArea is in the map's own coordinates, so the click point below needs no
                 ' conversion.
                 Dim at = markers.First(Function(x) x.Tag = "9").LocalArea
                 CallM(map, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, at.X + at.Width \ 2, at.Y + at.Height \ 2, 0))
                 ' Expected to be 1, pile 9's row, after the click moved the focus from row 0.
                 focused = M(f, "gvLieferschein").FocusedRowHandle
             End Sub, setup:=Sub() S("GMap") = "OpenStreetMap")
        Assert.Equal({"4", "9"}, markers.Select(Function(x) x.Tag.ToString).ToArray)
        Assert.Equal(47.3, markers(0).Position.Lat, 6)
        Assert.Equal(46.9511, markers(1).Position.Lat, 3)
        Assert.Contains("47", markers(0).ToolTipText)
        Assert.Equal(1, focused)
    End Sub

    <Fact> Public Sub AddressSearchOnTheMap()
        Dim found As GMap.NET.PointLatLng
        Dim seen = List(Sub(f)
                            CType(M(f, "bbiGmap"), DevExpress.XtraBars.BarCheckItem).Checked = True
                            ' The search box is opened before each search.
                            CallM(M(f, "peSearch"), "OnClick", EventArgs.Empty)   ' the search box opens
                            M(f, "uctSerach").Value = "bern"
                            CType(M(f, "sbSerach"), Button).PerformClick()
                            ' Read before the second search, so a failed search cannot change what
                            ' is checked.
                            found = M(f, "gmcMap").Position
                            CallM(M(f, "peSearch"), "OnClick", EventArgs.Empty)
                            M(f, "uctSerach").Value = "Atlantis"
                            CType(M(f, "sbSerach"), Button).PerformClick()
                        End Sub, setup:=Sub() S("GMap") = "OpenStreetMap")
        Assert.Equal(46.948, found.Lat, 3)      ' Bern in the stand-in's places file
        Assert.Equal(7.4474, found.Lng, 3)
        Assert.Contains("Koordinaten können nicht gefunden", String.Join(" ", seen))
    End Sub

    <Fact> Public Sub MapMenuTicksAllNoneThePileAndTheStartPile()
        Dim ticks As New List(Of String), green As New List(Of Boolean)
        List(Sub(f)
                 Dim gv = M(f, "gvLieferschein")
                 ' PIDs with AUSWAHL True, joined by commas in row order, such as "4,9,15".
                 Dim ticked = Function() String.Join(",", Grid(f).Rows.Cast(Of DataRow).Where(Function(r) r("AUSWAHL").Equals(True)).Select(Function(r) r("PID")))
                 Click(f, "bbiGmap")   ' the map on: "Zoom Polter" is enabled with it
                 Click(f, "bbiAlleMarkieren") : ticks.Add(ticked())
                 Click(f, "bbiKeineMarkieren") : ticks.Add(ticked())
                 ' Row 2 is pile 15.
                 gv.FocusedRowHandle = 2
                 Click(f, "bbiPolterZoom") : ticks.Add(ticked())
                 ' The focused ticked pile becomes the start (its row green); chosen again, it is no longer.
                 Tick(f, 4, 9)
                 gv.FocusedRowHandle = 1
                 Dim dgv = CType(M(f, "gcLieferschein"), Control).Controls.OfType(Of DataGridView).First
                 For i = 1 To 2
                     Click(f, "bbiStartPolter")
                     ' Forces a repaint before row 1's style is read.
                     dgv.Refresh()
                     ' The first click makes pile 9 the start (green); the second takes it back.
                     green.Add(dgv.Rows(1).DefaultCellStyle.BackColor = Color.LawnGreen)
                 Next
             End Sub, setup:=Sub() S("GMap") = "OpenStreetMap")
        Assert.Equal({"4,9,15", "", "15"}, ticks)
        Assert.Equal({True, False}, green)
        ' the Disposition page zooms to a pile without a position: no marker, the map stays
        Dim markers As Integer = -1
        DispoPage(Sub(uc, v)
                      Click(uc, "bbiGmap")
                      ' Row 2 is pile 15, which has no position.
                      M(uc, "gvLieferschein").FocusedRowHandle = 2
                      Click(uc, "bbiPolterZoom")
                      markers = CType(M(uc, "MyOverlay"), GMap.NET.WindowsForms.GMapOverlay).Markers.Count
                  End Sub, Sub() S("GMap") = "OpenStreetMap")
        Assert.Equal(0, markers)
    End Sub

    <Fact> Public Sub TileCacheOfTheMarkedAreaInServerAndCacheModeOnly()
        ' GmapAccessMode is not in Job's list, so it is saved here and restored after the job.
        Dim mode As String = "", keep = S("GmapAccessMode")
        Dim cleared As Boolean
        Dim seen = List(Sub(f)
                            Click(f, "bbiGmap")
                            Click(f, "bbiCache")
                            ' Read right after bbiCache, before bbiServerCache changes the mode.
                            mode = S("GmapAccessMode")
                            Click(f, "bbiAddCache")      ' offline only: refused
                            Click(f, "bbiServerCache")
                            Click(f, "bbiAddCache")      ' no area marked
                            Dim map As GMap.NET.WindowsForms.GMapControl = M(f, "gmcMap")
                            ' The zoom is set before the area; the cache messages count from this
                            ' zoom upward.
                            map.Zoom = 12
                            ' RectLatLng takes latitude, longitude, width and height, giving a
                            ' 0.2-degree square.
                            map.SelectedArea = New GMap.NET.RectLatLng(47.4, 8.4, 0.2, 0.2)   ' as Alt-drag marks it
                            Click(f, "bbiAddCache")
                            cleared = map.SelectedArea.IsEmpty
                        End Sub, setup:=Sub() S("GMap") = "OpenStreetMap")
        S("GmapAccessMode") = keep
        Assert.Equal("CACHE", mode)
        Assert.Equal(4, seen.Count)
        Assert.Contains("nur in der Zugriffsmodus", seen(0))
        Assert.Contains("Markieren Sie", seen(1))
        Assert.Contains("zoom 12", seen(2)) : Assert.Contains("zoom 14", seen(3))   ' from the current zoom up: 10 is left out
        Assert.True(cleared)
    End Sub

    <Fact> Public Sub TickedPilesSentToTheNavigator()
        Dim nav = Path.Combine(Stand.Dir, "navigator")
        ' The navigator folder with its Data and UserData subfolders. The import is expected to
        ' write DispTrans.lpd into UserData.
        Directory.CreateDirectory(Path.Combine(nav, "Data")) : Directory.CreateDirectory(Path.Combine(nav, "UserData"))
        ' The navigator's import script hands the POI file to its importer (001_LBPoiImporter).
        File.WriteAllText(Path.Combine(nav, "LogiballImport.cmd"), "#!/bin/sh" & vbLf & "cd """ & nav & """ && MONO_IOMAP=all mono """ & Path.Combine(Bin, "LBPoiImporter.exe") & """ -oDispTrans DispTrans.csv > import.log" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(nav, "LogiballImport.cmd") & """").WaitForExit()
        ' As the settings do: the navigator's interface library beside the program.
        File.Copy(Path.Combine(Bin, "LBInterface.dll"), Path.Combine(Application.StartupPath, "LBInterface.dll"), True)
        Dim record = Path.Combine(Bin, "LBNavigator.txt")
        ' The record is cleared so only this run's commands are read.
        File.Delete(record)
        Dim seen As List(Of String) = Nothing
        Try
            seen = List(Sub(f)
                            Click(f, "bbiLogiballImport")          ' nothing ticked
                            Tick(f, 4, 9, 15)                      ' 15 has no position
                            Click(f, "bbiLogiballImport")
                        End Sub, setup:=Sub() S("LogiballPfad") = nav)
        Finally
            File.Delete(Path.Combine(Application.StartupPath, "LBInterface.dll"))
        End Try
        Assert.Contains("Keine Polter", String.Join(" ", seen))
        ' Lines from the first NAVIGATETON on.
        Dim sent = File.ReadAllLines(record).SkipWhile(Function(l) Not l.StartsWith("NAVIGATETON")).ToArray
        ' Pile 4's 8.5/47.3 arrives as millionths (8500000 47300000), followed by pile 9's
        ' converted grid position. Pile 15 has no position and is not sent.
        Assert.Equal({"NAVIGATETON 0 0 0 0,1,0 2", "STATION 8500000 47300000", "STATION 7438637 46951081"}, sent)
        Assert.Contains("COUNT 2", File.ReadAllText(Path.Combine(nav, "UserData", "DispTrans.lpd")))
        ' the Disposition page sends the same stations for the same piles (to the navigator now connected)
        File.Delete(record)
        DispoPage(Sub(uc, v)
                      ' Ticks piles 4 and 9 by setting AUSWAHL on the data rows directly.
                      For Each r As DataRow In CType(M(uc, "gcLieferschein").DataSource, DataTable).Select("PID IN (4, 9)") : r("AUSWAHL") = True : Next
                      Click(uc, "bbiLogiballImport")
                  End Sub)
        Assert.Equal(sent, File.ReadAllLines(record))
    End Sub

    ''' <summary>The main window's Disposition page (ucLieferscheinDX); act runs on it.</summary>
    Private Shared Sub DispoPage(act As Action(Of Control, DevExpress.XtraBars.Docking2010.Views.WindowsUI.WindowsUIView), Optional setup As Action = Nothing)
        Job(Sub()
                Dim t As New F_Tiles("")
                t.Show()
                Dim v = t.WindowsUIView
                ' Activates the second content container, whose first document is expected to
                ' become the Disposition page.
                v.Controller.Activate(v.ContentContainers(1))
                ' Waits up to ten seconds, pumping messages, for the page to be created.
                Assert.True(WaitFor(Function() TypeOf v.Documents(0).Control Is ucLieferscheinDX, 10))
                act(v.Documents(0).Control, v)
                ' Closed inside the job, so the settings are restored only after the page is gone.
                t.Close()
            End Sub, setup:=setup)
    End Sub

    <Fact> Public Sub FilesOpenedFromTheDispositionPageAndFromANote()
        ' Cleared so only the openings from this test are found.
        File.Delete(Stand.Opened)
        Dim xol = Path.Combine(Stand.Dir, "xolDX")
        Directory.CreateDirectory(xol)
        DispoPage(Sub(uc, v)
                      ' Row 1 is pile 9.
                      M(uc, "gvLieferschein").FocusedRowHandle = 1
                      Click(uc, "bbiGoogleEarth")
                      Click(uc, "bbiTop50")
                  End Sub, Sub() S("XOLPath") = xol)
        ' a note's file, opened from the note's photos and files
        Job(Sub()
                Dim ds = Local()
                Dim png As New MemoryStream
                ' A 4 × 4 PNG in memory; ToArray below copies its bytes.
                Using b As New Bitmap(4, 4) : b.Save(png, Imaging.ImageFormat.Png) : End Using
                ' Values are filled by column order: a picture named foto9.png, stored as Base64,
                ' for note L-9 under key T1.
                ds.Tables("TRANSPORT_DOKUMENTE").Rows.Add("T1", "L-9", Guid.NewGuid.ToString, "foto9.png", Convert.ToBase64String(png.ToArray))
                ' Saved before F_TransDoc opens, so it finds the file.
                C_DataSet.SaveDs(C_DataSet.DataFile, ds)
                Dim d As New F_TransDoc
                d.Run("L-9", "T1")
                d.Dispose()
            End Sub, Function(o)
                         If TypeOf o Is F_TransDoc Then Click(o, "bbiOpen")
                         Return ""
                     End Function)
        ' The folder part of "xolDX/DispTrans.ovl" confirms that the page wrote its overlay to its
        ' own XOLPath.
        Assert.True(WasOpened("googleEarth.kml") AndAlso WasOpened("xolDX/DispTrans.ovl") AndAlso WasOpened("foto9.png"))
    End Sub

End Class
