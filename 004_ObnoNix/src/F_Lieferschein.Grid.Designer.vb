Imports DevExpress.XtraBars.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid

Partial Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public WithEvents gcLieferschein As DevExpress.XtraGrid.GridControl
    Public WithEvents gvLieferschein As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
End Class
