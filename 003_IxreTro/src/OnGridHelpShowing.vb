''' <summary>Raised by GridHelpGALBEVIKRibbon when it shows, with the grid of its lookup.</summary>
Public Delegate Sub OnGridHelpShowing(ByVal sender As Object, ByVal grid As DevExpress.XtraGrid.GridControl)
