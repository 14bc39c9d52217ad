''' <summary>
''' Preview window of a delivery note report: the ribbon preview (print, PDF export) showing the
''' report given to PrintReport; shown with ShowDialog.
''' </summary>
Public Class F_R_PrintRibb
    Inherits DevExpress.XtraPrinting.Preview.PrintRibbonPreviewForm

    Public Sub PrintReport(ByVal rep As DevExpress.XtraReports.UI.XtraReport)
        Me.Text = "Lieferschein"
        DocumentViewer.DocumentSource = rep
    End Sub

End Class
