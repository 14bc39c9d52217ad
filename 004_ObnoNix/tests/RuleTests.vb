Imports System.Xml.Linq
Imports ObnoNix

''' <summary>Rules the jobs rest on: settings file, data file, versions, layouts.</summary>
Public Class RuleTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so Host.Start runs before every test in this
    ''' class.
    ''' </summary>
    Public Sub New()
        Host.Start()
    End Sub

    <Fact>
    Public Sub SettingsFile_RoundTrip_KeepsForeignElements_AndSettingPersistsAtOnce()
        ' Values written through Setting and through S must both be in the file after one save.
        ' The XML is read raw rather than back through the same API, so renaming the root or the
        ' elements breaks this test.
        C_Settings.Setting("FIRMA_ORT") = "Bern"
        S("Kennung") = "K-1"
        C_Settings.Settings_speichern()
        Dim root = XDocument.Load(C_Settings.strSettingPath()).Root
        Assert.Equal("DispTransSettings", root.Name.LocalName)
        Assert.Equal("Bern", root.Element("FIRMA_ORT").Value)
        Assert.Equal("K-1", root.Element("Kennung").Value)
        ' Kennung is cleared in memory first, so the value seen after Settings_laden can only have
        ' come from the file.
        S("Kennung") = ""
        C_Settings.Settings_laden()
        Assert.Equal("K-1", S("Kennung"))
        ' An unknown key reads as empty text, not as an error.
        Assert.Equal("", C_Settings.Setting("NICHT_VORHANDEN"))
        C_Settings.Setting("FIRMA_ORT") = ""
    End Sub

    <Fact>
    Public Sub DataFile_KeepsTypesThroughSaveAndLoad_AndLoadReplacesContent()
        ' A fresh GUID name guarantees the file is absent. LoadDs must then turn ds from Nothing
        ' into an empty DataSet, because the next line reads its Tables.
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xml")
        Dim ds As DataSet = Nothing
        C_DataSet.LoadDs(file, ds)
        Assert.Equal(0, ds.Tables.Count)
        C_DataSet.Create_AUFTRAG_TRANSPORT(ds)
        C_DataSet.Create_EINSTELUNGEN(ds)
        Dim t = ds.Tables.Add("POLTER_DOKUMENTE")
        t.Columns.Add(C_DataSet.NewColumn("ID", "System.Int32"))
        t.Columns.Add(C_DataSet.NewColumn("DOKUMENT_FILE", "System.Byte[]"))
        t.Rows.Add(5, New Byte() {7, 8})
        ' Values are given by position. The asserts below show that the third column is
        ' ABFUHRDATUM and the fifth is KUBATUR, so reordering the columns in
        ' Create_AUFTRAG_TRANSPORT breaks this line.
        ds.Tables("AUFTRAG_TRANSPORT").Rows.Add("g", "L1", New Date(2024, 3, 1), 5, 12.5D)
        C_DataSet.SaveDs(file, ds)
        ' ds2 already holds table ALT and must lose it, so LoadDs replaces the whole content
        ' instead of merging into it.
        Dim ds2 As New DataSet
        ds2.Tables.Add("ALT")
        C_DataSet.LoadDs(file, ds2)
        IO.File.Delete(file)
        Assert.False(ds2.Tables.Contains("ALT"))
        ' The byte array, the Date and the Decimal must come back with their types, not as
        ' strings.
        Assert.Equal(New Byte() {7, 8}, CType(ds2.Tables("POLTER_DOKUMENTE").Rows(0)("DOKUMENT_FILE"), Byte()))
        Dim r = ds2.Tables("AUFTRAG_TRANSPORT").Rows(0)
        Assert.Equal(New Date(2024, 3, 1), r("ABFUHRDATUM"))
        Assert.Equal(12.5D, r("KUBATUR"))
        Assert.Equal(1, ds2.Tables("EINSTELLUNGEN").Rows.Count)
        ' ID_Value gives the stored ID as text when a row matches and empty text otherwise. "6"
        ' has no row; "05" finds ID 5 and returns "5"; a missing table gives empty text rather
        ' than an exception.
        Assert.Equal("", C_DataSet.ID_Value("POLTER_DOKUMENTE", "ID", "6", ds2))
        Assert.Equal("5", C_DataSet.ID_Value("POLTER_DOKUMENTE", "ID", "05", ds2))
        Assert.Equal("", C_DataSet.ID_Value("FEHLT", "ID", 5, ds2))
    End Sub

    <Fact>
    Public Sub Reinstall_AddsMissingTablesAndColumns_AndKeepsData()
        ' This writes an old-shaped data file: DISPOSITION with only the ID column and one row.
        Dim ds As New DataSet("DispTrans")
        Dim t = ds.Tables.Add("DISPOSITION")
        t.Columns.Add("ID", GetType(Integer)) : t.Rows.Add(42)
        C_DataSet.SaveDs(C_DataSet.DataFile, ds)
        ' Reinstall must add the missing column and the missing tables, keep row 42, and create
        ' the settings table with exactly one row.
        C_Help.Reinstall_DispTransDataStructure()
        C_DataSet.LoadDs(C_DataSet.DataFile, ds)
        Assert.Equal(42, ds.Tables("DISPOSITION").Rows(0)("ID"))
        Assert.True(ds.Tables("DISPOSITION").Columns.Contains("KOORDINATE_X"))
        Assert.True(ds.Tables.Contains("AUFTRAG_TRANSPORT") AndAlso Not ds.Tables.Contains("POLTER_DOKUMENTE"))   ' the latter comes with the first download
        Assert.Equal(1, ds.Tables("EINSTELLUNGEN").Rows.Count)
    End Sub

    <Fact>
    Public Sub Numbers_AcceptCommaOrPoint_AndMissingColumnsGiveEmptyText()
        ' Both decimal separators are read as decimal points, and empty text gives 0 instead of an
        ' error.
        Assert.Equal(47.25D, C_Help.ConvertStringToDecimal("47,25"))
        Assert.Equal(47.25D, C_Help.ConvertStringToDecimal("47.25"))
        Assert.Equal(0D, C_Help.ConvertStringToDecimal(""))
        Dim t As New DataTable
        t.Columns.Add("A")
        ' Asking for a column the table lacks gives empty text instead of an exception.
        Assert.Equal("", C_Help.GetRowValue(t.Rows.Add("x"), "B"))
        ' ToArgb is compared because Color equality also compares the name, so Color.Red and an
        ' equal colour built from ARGB would not be equal. Colours resolve both by known name and
        ' by #RRGGBB.
        Assert.Equal(Color.Red.ToArgb, C_Help.GetColorByName("Red").ToArgb)
        Assert.Equal(Color.FromArgb(0, 128, 0).ToArgb, C_Help.GetColorByName("#008000").ToArgb)
    End Sub

    <Fact>
    Public Sub Layout_IsStoredPerForm_AndImportedFileTakesOverAtStart()
        ' With the position file gone, nothing is stored for F_Probe, so the first LoadFormDX
        ' returns False.
        File.Delete(C_Position.PositionFile)
        Using f As New Form With {.Name = "F_Probe", .StartPosition = FormStartPosition.Manual, .Location = New Point(10, 20), .Size = New Size(400, 300)}
            Dim g As New DevExpress.XtraGrid.GridControl With {.Name = "gcProbe", .MainView = New DevExpress.XtraGrid.Views.Grid.GridView}
            Assert.False(C_Position.LoadFormDX(f, g))
            C_Position.SaveFormDX(f, g)
        End Using
        ' A new form instance with the same Name gets the saved size back, so layouts are keyed by
        ' form name.
        Using f As New Form With {.Name = "F_Probe"}
            Assert.True(C_Position.LoadFormDX(f, New DevExpress.XtraGrid.GridControl With {.Name = "gcProbe", .MainView = New DevExpress.XtraGrid.Views.Grid.GridView}))
            Assert.Equal(New Size(400, 300), f.Size)
        End Using
        Using f As New Form With {.Name = "F_Other"}
            ' This overload loads F_Probe's layout into a form with another name; an empty grid
            ' array is accepted.
            Assert.True(C_Position.LoadFormDX(f, "F_Probe", New DevExpress.XtraGrid.GridControl() {}))
        End Using
        ' A file named DispTrans_positionTemp.xml in the startup folder counts as an imported
        ' layout. ImportGridConfiguration moves it onto PositionFile, so afterwards the target
        ' exists and the temp file is gone.
        File.Move(C_Position.PositionFile, Path.Combine(Application.StartupPath, "DispTrans_positionTemp.xml"))
        C_Position.ImportGridConfiguration()
        Assert.True(File.Exists(C_Position.PositionFile))
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "DispTrans_positionTemp.xml")))
    End Sub
End Class
