' Backs a ribbon dialog for entering and editing transport lines of a delivery note, optionally
' prefilled from one or more dispositions. Run loads the dataset, applies settings-driven captions
' and flags, fills the grid, sets the button state and then shows the form modally. EnableButtons
' switches between browse mode (True) and edit mode (False). LockFiedls locks and blanks per-line
' fields when several dispositions arrive at once. Form-level flags such as bolNewLieferschein,
' bolMultiLine and ID_DISP are set in Run and read by the other methods.
Imports DevExpress.XtraBars
Imports PelviRio.O_CONST
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports System.Math
Imports DevExpress
Imports PelviRio
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports System.Data.SqlClient
Imports System.IO.File
Imports DevExpress.XtraPivotGrid

Partial Public Class F_AuftragTransp
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(ByVal _LieferscheinNr As String, ByVal _IDs_Disp As String) As Boolean
        Run = False

        ds = New DataSet
        ' The XML file is read from the application's startup folder, so it must sit next to the
        ' executable.
        C_DataSet.LoadDs(System.Windows.Forms.Application.StartupPath.ToString & "\Data_DispTrans.xml", ds)
        If _LieferscheinNr = "" Then
            C_DataSet.Create_AUFTRAG_TRANSPORT(ds)
        End If
        C_Help.SetFormProperties(Me, True)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiNeu)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiBearbeiten)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiSpeichern)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiAbbrechen)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiLoschen)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiDruck)
        rcLieferschein.Toolbar.ItemLinks.Add(bbiClose)

        Dim arrayIDs_Disp() As String
        Me.LieferscheinNr = _LieferscheinNr
        ' Split on an empty string yields one element holding "", so index 0 always exists; for
        ' "12,15" ID_DISP becomes "12".
        arrayIDs_Disp = Split(_IDs_Disp, ",")
        ID_DISP = arrayIDs_Disp(0)

        bolNewLieferschein = (_LieferscheinNr = "")
        uctBahnhof.ValueCaption = My.Settings.CaptionLieferplatz
        lcBahnhofCaption.Text = uctBahnhof.ValueCaption
        ucnStuck.ValueRequired = IIf(My.Settings.StuckPflicht = "1", True, False)
        bciFertig.Visibility = IIf(My.Settings.LieferscheinFertig = "1", BarItemVisibility.Always, BarItemVisibility.Never)
        bciSync.Visibility = IIf(My.Settings.LieferscheinSync = "1", BarItemVisibility.Always, BarItemVisibility.Never)
        ' When quantities are recalculated, the tab order puts the remaining volume first, then
        ' the piece count, then the volume.
        bolRecalculMenge = (My.Settings.LieferscheinCalcMenge = "1")
        If bolRecalculMenge Then
            ucnRest.TabIndex = 0
            ucnStuck.TabIndex = 1
            ucnKubatur.TabIndex = 2
        End If
        ValueData()
        ' EnableButtons reads gvTransport.DataRowCount, so the grid is refreshed before it runs.
        RefreshGrid()

        ModifyReportsList()
        EnableButtons(True)

        If bolNewLieferschein Then
            CreateNewTransport()
            ' Several ids, such as "12,15", make this a multi-line entry: the grid is prefilled,
            ' edit mode starts and the per-line fields are locked.
            bolMultiLine = (arrayIDs_Disp.Count > 1)
            If bolMultiLine Then
                PrefillGrid(_IDs_Disp)
                EnableButtons(False)
                LockFiedls()
                bbiNeu.Tag = "NEW"
            End If
        Else
            ' An existing note with dispositions to add opens directly in edit mode.
            If _LieferscheinNr <> "" And _IDs_Disp <> "" Then
                EnableButtons(False)
                bbiNeu.Tag = "NEW"
                AddDisposition(_IDs_Disp)
            End If
        End If

        C_Position.LoadFormDX(Me, gcTransport)

        ShowDialog()

        ' ShowDialog blocks until the form closes, so the result reflects bolChange at that point.
        Run = bolChange

    End Function

    Private Sub LockFiedls()
        ' With a single disposition the fields are unlocked and keep their values; with several
        ' they are locked and cleared.
        ucnKubatur.ValueLock = bolMultiLine
        ucnRest.ValueLock = bolMultiLine
        ucnStuck.ValueLock = bolMultiLine
        ucnMengeWerk.ValueLock = bolMultiLine
        uchEinhWerk.ValueLock = bolMultiLine
        uctBemerkung.ValueLock = bolMultiLine
        If bolMultiLine Then
            ucnKubatur.Value = ""
            ucnRest.Value = ""
            ucnStuck.Value = ""
            ucnMengeWerk.Value = ""
            uchEinhWerk.ValueID = ""
            uchEinhWerk.Value = ""
            uctBemerkung.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' True means browse mode: the group boxes are disabled and navigation and print buttons are
    ''' enabled. False means edit mode, where only Save and Cancel are active.
    ''' </summary>
    Private Sub EnableButtons(ByVal value As Boolean)

        C_Layout.EnabledGroupBoxDX(Not value, gcTransp)
        C_Layout.EnabledGroupBoxDX(Not value, gcKopf)
        ' New, Edit and Delete need at least one grid row.
        bbiNeu.Enabled = value And gvTransport.DataRowCount > 0
        bbiBearbeiten.Enabled = value And gvTransport.DataRowCount > 0
        bbiAbbrechen.Enabled = Not value
        bbiSpeichern.Enabled = Not value
        bbiLoschen.Enabled = value And gvTransport.DataRowCount > 0
        bbiDruck.Enabled = value
        bbiClose.Enabled = value
        bbiExport.Enabled = value
        bbiAusdruck.Enabled = value
        bbiPrint.Enabled = value
        bbiCamera.Enabled = bbiBearbeiten.Enabled
        bciFertig.Enabled = bbiSpeichern.Enabled
        bciSync.Enabled = bbiSpeichern.Enabled

        ' Once the grid holds more than one line, the date and delivery note number are locked.
        ucdAbfuhrdatum.ValueLock = gvTransport.DataRowCount > 1
        uctLieferschein.ValueLock = gvTransport.DataRowCount > 1

        ' The purchase number becomes visible and required only when that setting is "1" and there
        ' is no disposition id ("0" or empty). It is never hidden again here.
        If My.Settings.KaufNrPflicht = "1" And (ID_DISP = "0" Or ID_DISP = "") Then
            uctKaufNr.Visible = True
            uctKaufNr.ValueRequired = True
        End If

        If value Then
            gcTransp.Focus()
        End If

    End Sub

    Private Sub ValueData()

    End Sub

    ''' <summary>
    ''' Builds an empty table with fixed TRANS_ columns, then appends every disposition column. Only
    ''' the volume and quantity columns are Double and the date is DateTime; all others default to
    ''' String.
    ''' </summary>
    Private Function GetGridStructure(ByVal dtDisposition As System.Data.DataTable) As System.Data.DataTable
        Dim dt As New System.Data.DataTable

        dt.Columns.Add("TRANS_GUID")
        dt.Columns.Add("TRANS_KUBATUR", Type.GetType("System.Double"))
        dt.Columns.Add("TRANS_REST_KUBATUR", Type.GetType("System.Double"))
        dt.Columns.Add("TRANS_STUCK")
        dt.Columns.Add("TRANS_ABFUHRDATUM", Type.GetType("System.DateTime"))
        dt.Columns.Add("TRANS_WAGGON_NR")
        dt.Columns.Add("TRANS_LIEFERSCHEIN_NR")
        dt.Columns.Add("TRANS_BAHNHOF")
        dt.Columns.Add("TRANS_BEMERKUNG")
        dt.Columns.Add("TRANS_ID_ADR_SW")
        dt.Columns.Add("TRANS_ID_WALDLAGER")
        dt.Columns.Add("TRANS_ID_VERTRAG_SW")
        dt.Columns.Add("TRANS_LKWNR")
        dt.Columns.Add("TRANS_NR_PROT")
        dt.Columns.Add("TRANS_MENGE_WERKMASS", Type.GetType("System.Double"))
        dt.Columns.Add("TRANS_ID_T_EINHEIT_WERKMASS")
        dt.Columns.Add("TRANS_FREITEXT1")
        dt.Columns.Add("TRANS_FREITEXT2")
        dt.Columns.Add("TRANS_FREITEXT3")
        dt.Columns.Add("TRANS_FREITEXT4")
        dt.Columns.Add("TRANS_FERTIG")
        dt.Columns.Add("TRANS_SYNC")
        dt.Columns.Add("ID_HELP")
        dt.Columns.Add("ID_DISPOSITION")


        For iCount As Integer = 0 To dtDisposition.Columns.Count - 1
            ' Each disposition column keeps its own type. A column name that already exists makes
            ' DataTable throw DuplicateNameException.
            dt.Columns.Add(dtDisposition.Columns.Item(iCount).ColumnName, dtDisposition.Columns.Item(iCount).DataType)
        Next
        Return dt
    End Function

End Class
