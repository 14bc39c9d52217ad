' Partial ribbon form class that declares the form's toolbar items, editors and labels as
' event-bound fields and holds per-form state. It builds its controls through InitializeComponent
' in the constructor and releases the designer's component container when disposed. Its state
' fields are private, so only code in this class can read or change them.
Imports DevExpress.XtraBars
Imports System.ServiceModel
Imports System.ServiceModel.Description

Imports PelviRio
Imports TorreVan

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Imports IxreTro.CheckControl
Imports IxreTro.ComboControl
Imports IxreTro.VisibilityControl

Imports IxreTro.NavigationMessenger

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_AuftragTransp
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class attach to these items through Handles clauses. Friend
    ''' makes them reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiRepDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lcEinheitRest As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcEinheitKub As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcKopf As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchEinhWerk As IxreTro.ucHelp
    Friend WithEvents lcMengeWerk As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnMengeWerk As IxreTro.ucNumber
    Friend WithEvents bbiNewFoto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiCamera As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uctKaufNr As IxreTro.ucText
    Friend WithEvents lcLagerPlatz As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcBMLieferant As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcListe As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcKaufNr As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctLagerPlatz As IxreTro.ucText
    Friend WithEvents uctBMLieferant As IxreTro.ucText
    Friend WithEvents uctListe As IxreTro.ucText
    Friend WithEvents lcVertragSW As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcSagewerk As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bciFertig As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RepositoryItemToggleSwitch1 As DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
    Friend WithEvents beiFertig As DevExpress.XtraBars.BarEditItem
    Friend WithEvents bciSync As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents lcWaldlager As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uchWaldlager As IxreTro.ucHelp

    ''' <summary>
    ''' Stays Nothing until some code assigns a DataSet.
    ''' </summary>
    Private ds As DataSet

    Private LieferscheinNr As String
    ''' <summary>
    ''' The only flag that starts True; the other Boolean flags start False.
    ''' </summary>
    Private bolNewLieferschein As Boolean = True
    Private ID_WEBFIRMA_OWNER As String
    Private ID_DISP As String
    ''' <summary>
    ''' A Double, so it defaults to 0 until assigned.
    ''' </summary>
    Private Rest As Double

    Private bolChange As Boolean = False     'Änderungen ausgeführt ?
    Private bolMultiLine As Boolean = False
    Private bolRecalculMenge As Boolean = False       'Umrechnung Kubatur<->Menge bereits durchgeführt?

    ''' <summary>
    ''' InitializeComponent must run before any member touches the controls declared above, since
    ''' they are Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose. When disposing is False, the call
        ' comes from finalization, where other managed objects must not be touched. The null check
        ' covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both paths so the base form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
