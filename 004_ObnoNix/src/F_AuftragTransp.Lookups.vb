' Two lookup handlers, both wired to Click, let the user pick uchSagewerk or uchVertragSW from a
' single-select grid (IxreTro.GridHelp) filled by a helper for the owner firm; the chosen ID and
' its looked-up name are written back. uchWaldlager_ValueChanged shares the ValueLock state with
' them: a non-empty uchWaldlager ID locks and clears six fields, which also blocks these lookups.
Partial Public Class F_AuftragTransp
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub lcSagewerk_DoubleClick(sender As Object, e As EventArgs) Handles lcSagewerk.Click
        ' The lookup opens only while bbiSpeichern is enabled and the field's ValueLock is off;
        ' uchWaldlager_ValueChanged sets that lock.
        If bbiSpeichern.Enabled AndAlso uchSagewerk.ValueLock = False Then
            uchSagewerk.Focus()
            Dim CHelp As New IxreTro.GridHelp
            CHelp.ValueMultiselect = False
            CHelp.ValueCaptionbOK = "Ok"
            CHelp.ValueCaptionbCancel = "Abbrechen"
            Dim Values As New DataTable
            ' Empty IDs are passed as 0, so the helper and the grid always get a start value;
            ' ID_WEBFIRMA_OWNER is handled the same way.
            Dim ValueID As Object = IIf(uchSagewerk.ValueID = "", 0, uchSagewerk.ValueID)
            Dim web As Integer = IIf(ID_WEBFIRMA_OWNER = "", 0, ID_WEBFIRMA_OWNER)
            ADR_SW_Help(web, ValueID, Values)
            ' If the helper returns no rows, the grid is not shown and the field keeps its value.
            If Values.Rows.Count > 0 Then
                If CHelp.Run("DE", lcSagewerk.Text, ValueID, Values, , Left, Top, 200, 800, , , 140) Then
                    uchSagewerk.ValueID = CHelp.ValueID
                    ' The "0" prefix keeps the lookup key non-empty: an empty CHelp.ValueID
                    ' becomes "0".
                    uchSagewerk.Value = C_DataSet.ID_Value("ADR_SW", "SWNAME", "0" & CHelp.ValueID, ds)
                    ' The Enter key goes to the field focused above.
                    SendKeys.Send("{ENTER}")
                End If
            End If
        End If
    End Sub

    Private Sub lcVertragSW_DoubleClick(sender As Object, e As EventArgs) Handles lcVertragSW.Click
        If bbiSpeichern.Enabled AndAlso uchVertragSW.ValueLock = False Then
            uchVertragSW.Focus()
            Dim CHelp As New IxreTro.GridHelp
            CHelp.ValueMultiselect = False
            CHelp.ValueCaptionbOK = "Ok"
            CHelp.ValueCaptionbCancel = "Abbrechen"
            Dim Values As New DataTable
            Dim ValueID As Object = IIf(uchVertragSW.ValueID = "", 0, uchVertragSW.ValueID)
            Dim web As Integer = IIf(ID_WEBFIRMA_OWNER = "", 0, ID_WEBFIRMA_OWNER)
            ' Same flow as the sawmill lookup, with rows from Vertrag_SW_Help and the name from
            ' VERTRAG_SW.VERTRAGNAME.
            Vertrag_SW_Help(web, ValueID, Values)
            If Values.Rows.Count > 0 Then
                If CHelp.Run("DE", lcVertragSW.Text, ValueID, Values, , Left, Top, 200, 800, , , 140) Then
                    uchVertragSW.ValueID = CHelp.ValueID
                    uchVertragSW.Value = C_DataSet.ID_Value("VERTRAG_SW", "VERTRAGNAME", "0" & CHelp.ValueID, ds)
                    SendKeys.Send("{ENTER}")
                End If
            End If
        End If
    End Sub


    Private Sub uchWaldlager_ValueChanged() Handles uchWaldlager.ValueChanged
        ' A non-empty uchWaldlager ID locks each of the six fields; an empty one unlocks them.
        uctProtokoll.ValueLock = IIf(uchWaldlager.ValueID = "", False, True)
        uctWaggon.ValueLock = IIf(uchWaldlager.ValueID = "", False, True)
        uchSagewerk.ValueLock = IIf(uchWaldlager.ValueID = "", False, True)
        uchVertragSW.ValueLock = IIf(uchWaldlager.ValueID = "", False, True)
        uchEinhWerk.ValueLock = IIf(uchWaldlager.ValueID = "", False, True)
        ucnMengeWerk.ValueLock = IIf(uchWaldlager.ValueID = "", False, True)
        ' Values are cleared only when locking; unlocking keeps them empty.
        If uchWaldlager.ValueID <> "" Then
            uctProtokoll.Value = ""
            uctWaggon.Value = ""
            uchSagewerk.Value = ""
            uchSagewerk.ValueID = ""
            uchVertragSW.Value = ""
            uchVertragSW.ValueID = ""
            uchEinhWerk.Value = ""
            uchEinhWerk.ValueID = ""
            ucnMengeWerk.Value = ""
        End If
        ' LockFiedls runs after both locking and unlocking.
        LockFiedls()
    End Sub

End Class
