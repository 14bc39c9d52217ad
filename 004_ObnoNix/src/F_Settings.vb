' Declares the control and state fields of a settings form that derives from the DevExpress
' RibbonForm, as the designer-generated part of a partial class. The controls are grouped into a
' grid of rows with button and lookup editors, a GPS track group, driver and sync option
' checkboxes, and an SMTP email tab page. Most of them are IxreTro ucCheckbox, ucNumber and ucText
' controls paired with DevExpress labels. After the controls come private fields for strings, a
' DataSet, a layout string, a location watcher and drag-and-drop state.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports PelviRio.SQLControl

Imports PelviRio
Imports PelviRio.GlobalFunctions
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.Pdf
Imports PelviRio.GlobalFunctionsCrypting
Imports PelviRio.GlobalFunctionsCrypting.SymmetricAlgorithmDES
Imports System.Device.Location
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Settings
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control here is declared WithEvents, so handlers can attach to it through Handles
    ''' clauses, and assigning a new instance to the field moves those handlers to that instance.
    ''' </summary>
    Friend WithEvents gcLogibalExp As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLogibalExp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colLogiballDel As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editor templates that the grid uses as in-place cell editors for a
    ''' column, not standalone controls placed on the form.
    ''' </summary>
    Friend WithEvents riLogiballDel As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colLogiballField As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLogiballName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rilueLogiballExport As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents lbLogiballInfo As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' GPS tracking is set up with one checkbox and two ucNumber controls, one for the track
    ''' interval and one for the upload interval, each with its own label.
    ''' </summary>
    Friend WithEvents gcTrackGPS As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccGPSTrack As IxreTro.ucCheckbox
    Friend WithEvents ucnGPSTrackInterval As IxreTro.ucNumber
    Friend WithEvents lcGPSTrackUploadInterval As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcGPSTrackInterval As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnGPSTrackUploadInterval As IxreTro.ucNumber
    Friend WithEvents lcLieferFertig2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLieferFertig1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccLieferFertig As IxreTro.ucCheckbox
    Friend WithEvents lcCopyLieferKopf2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcFahrer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcCheckUpdates As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccAutoUpdate As IxreTro.ucCheckbox
    Friend WithEvents lcStartDetail1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccStartDetail As IxreTro.ucCheckbox
    Friend WithEvents lcLieferSync2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcLieferSync1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccLieferSync As IxreTro.ucCheckbox
    ''' <summary>
    ''' The sync controls and the two auto-sync checkboxes sit together with a single ucNumber that
    ''' holds the auto-sync interval.
    ''' </summary>
    Friend WithEvents gcSyncControls As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccAutoSyncLiefer As IxreTro.ucCheckbox
    Friend WithEvents lcAustoSyncInterval As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnAustoSyncInterval As IxreTro.ucNumber
    Friend WithEvents uccAutoSync As IxreTro.ucCheckbox
    Friend WithEvents lcCreateLieferscheinMulti As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccCreateLieferscheinMulti As IxreTro.ucCheckbox
    ''' <summary>
    ''' The SMTP settings live on their own tab page and cover host, sender, port, SSL flag, user
    ''' and password.
    ''' </summary>
    Friend WithEvents xtpEmailSmtp As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcEmailSMTP As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctSMTP_Psw As IxreTro.ucText
    Friend WithEvents uctSMTP_User As IxreTro.ucText
    Friend WithEvents uccSMTP_SSL As IxreTro.ucCheckbox
    Friend WithEvents ucnSMTP_Port As IxreTro.ucNumber
    Friend WithEvents uctSMTP_FROM As IxreTro.ucText
    Friend WithEvents uctSMTP_Host As IxreTro.ucText
    Friend WithEvents uccSMTP As IxreTro.ucCheckbox
    Friend WithEvents lcSSLTLSProtokol As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A CheckedComboBoxEdit lets several items be checked at once, so more than one SSL/TLS
    ''' protocol entry can be selected together.
    ''' </summary>
    Friend WithEvents ccbSSLTLSProtokol As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents lcMengeCalc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccMengeCalc As IxreTro.ucCheckbox

    Private Map As String
    Private GMap As String
    Private ds As DataSet
    ''' <summary>
    ''' Dim at class level gives the field Private access, the same as its neighbours.
    ''' </summary>
    Dim LayoutXML As String
    ''' <summary>
    ''' GeoCoordinateWatcher reports positions only after Start is called, and it implements
    ''' IDisposable.
    ''' </summary>
    Private _geoSenzor As GeoCoordinateWatcher

    Private glServiceName As String
    Private glServiceStrasse As String
    Private glServicePLZ As String
    Private glServiceORT As String
    Private glBemerkung As String
    ''' <summary>
    ''' This Boolean holds False until it is assigned.
    ''' </summary>
    Private bolLICENCE As Boolean

    ''' <summary>
    ''' Graphics implements IDisposable, so whoever creates the object held here is responsible for
    ''' disposing it.
    ''' </summary>
    Private richEditGraphics As Graphics
    Private customDragDropTarget As Boolean
    ''' <summary>
    ''' Point is a value type, so this field starts at (0, 0), and copies of it are independent of
    ''' one another.
    ''' </summary>
    Private p As Point

End Class
