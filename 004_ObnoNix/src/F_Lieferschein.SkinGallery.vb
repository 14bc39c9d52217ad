' Declares a gallery drop-down on this ribbon form as a WithEvents field, so that Handles clauses
' in the partial class can bind to its events.
Imports DevExpress.XtraBars
Imports Midetor.Zusi3.CONTROLS.WpfControlLibrary
Imports Midetor.OpenXML
Imports DevExpress.XtraReports.UI
Imports ObnoNix.LBInterface
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars.Ribbon
Imports System.Device.Location
Imports Midetor.Zusi3.CONTROLS

Partial Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Handlers bound with Handles follow the object this field holds, and are rebound whenever a
    ''' new drop-down is assigned; while the field is Nothing, no events arrive.
    ''' </summary>
    Private WithEvents gddSkins As DevExpress.XtraBars.Ribbon.GalleryDropDown

#Region "Private Fiends"
#End Region

End Class
