' Partial DevExpress ribbon form acting as an LBInterface navigator; this part releases the
' designer component container on disposal and keeps per-form state for an interface client, a
' GMap overlay and marker, an XML file path and a GPS tracking object.
Imports IxreTro
Imports PelviRio
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors
Imports System.Xml.Serialization
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.API.Native

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Lieferschein
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements LBInterface.ILBNavigator

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, and only if the container
        ' exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the ribbon form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

    Private Connected As Boolean
    Dim interfaceManager As LBInterface.InterfaceManagerClient
    Private GMap As Boolean
    Private XML_File As String
    Dim cGpsTracking As C_GPS_Track

    ''' <summary>
    ''' GMap Declaration
    ''' </summary>
    ''' <remarks></remarks>
    Dim MyOverlay As GMapOverlay
    Dim CurrentMarker As GMapMarker
    Dim IsDraggingMarker As Boolean

End Class
