Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_DispTrans
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_DispTrans))
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.dbKopf = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlSagewarkValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSagewark = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBahnhofValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBahnhof = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLKWvalue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLKW = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFahrerValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFahrer = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAbfuhrDatumValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAbfuhrDatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLieferscheinValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLieferschein = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrlDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpiSeiteNummer = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.drbAuftrag = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbAuftrag = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtValue = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrValue = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtc1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtc2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtc3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtc4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtc5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtc6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtc7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbAuftrag = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.ghbAuftrag = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrCaption = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcPIDCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPolNrCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlMengeCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEinheitCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcRestCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcHACaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBemerkungCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfbAuftrag = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrtSum = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrSum = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcGesamt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcSum2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcSum3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcSum5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcSum6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcSum7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rfbAuftrag = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.xrlUnterSaegewark = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlUnterTransporteur = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlSaegewerk = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTransporteur = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.xrtValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbKopf
        '
        Me.dbKopf.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlSagewarkValue, Me.xrlSagewark, Me.xrlBahnhofValue, Me.xrlBahnhof, Me.xrlLKWvalue, Me.xrlLKW, Me.xrlFahrerValue, Me.xrlFahrer, Me.xrlAbfuhrDatumValue, Me.xrlAbfuhrDatum, Me.xrlLieferscheinValue, Me.xrlLieferschein})
        resources.ApplyResources(Me.dbKopf, "dbKopf")
        Me.dbKopf.Name = "dbKopf"
        Me.dbKopf.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'xrlSagewarkValue
        '
        Me.xrlSagewarkValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "AUFTRAG_TRANSPORT.SAEGEWERK")})
        resources.ApplyResources(Me.xrlSagewarkValue, "xrlSagewarkValue")
        Me.xrlSagewarkValue.Name = "xrlSagewarkValue"
        Me.xrlSagewarkValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSagewarkValue.StylePriority.UseTextAlignment = False
        '
        'xrlSagewark
        '
        resources.ApplyResources(Me.xrlSagewark, "xrlSagewark")
        Me.xrlSagewark.Name = "xrlSagewark"
        Me.xrlSagewark.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSagewark.StylePriority.UseTextAlignment = False
        '
        'xrlBahnhofValue
        '
        Me.xrlBahnhofValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "AUFTRAG_TRANSPORT.BAHNHOF")})
        resources.ApplyResources(Me.xrlBahnhofValue, "xrlBahnhofValue")
        Me.xrlBahnhofValue.Name = "xrlBahnhofValue"
        Me.xrlBahnhofValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBahnhofValue.StylePriority.UseTextAlignment = False
        '
        'xrlBahnhof
        '
        resources.ApplyResources(Me.xrlBahnhof, "xrlBahnhof")
        Me.xrlBahnhof.Name = "xrlBahnhof"
        Me.xrlBahnhof.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBahnhof.StylePriority.UseTextAlignment = False
        '
        'xrlLKWvalue
        '
        Me.xrlLKWvalue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "FAHRER.LWK_NR")})
        resources.ApplyResources(Me.xrlLKWvalue, "xrlLKWvalue")
        Me.xrlLKWvalue.Name = "xrlLKWvalue"
        Me.xrlLKWvalue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLKWvalue.StylePriority.UseTextAlignment = False
        '
        'xrlLKW
        '
        resources.ApplyResources(Me.xrlLKW, "xrlLKW")
        Me.xrlLKW.Name = "xrlLKW"
        Me.xrlLKW.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLKW.StylePriority.UseTextAlignment = False
        '
        'xrlFahrerValue
        '
        Me.xrlFahrerValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "FAHRER.BENUTZERNAME")})
        resources.ApplyResources(Me.xrlFahrerValue, "xrlFahrerValue")
        Me.xrlFahrerValue.Name = "xrlFahrerValue"
        Me.xrlFahrerValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFahrerValue.StylePriority.UseTextAlignment = False
        '
        'xrlFahrer
        '
        resources.ApplyResources(Me.xrlFahrer, "xrlFahrer")
        Me.xrlFahrer.Name = "xrlFahrer"
        Me.xrlFahrer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFahrer.StylePriority.UseTextAlignment = False
        '
        'xrlAbfuhrDatumValue
        '
        Me.xrlAbfuhrDatumValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "AUFTRAG_TRANSPORT.ABFUHRDATUM", "{0:dd.MM.yyyy}")})
        resources.ApplyResources(Me.xrlAbfuhrDatumValue, "xrlAbfuhrDatumValue")
        Me.xrlAbfuhrDatumValue.Name = "xrlAbfuhrDatumValue"
        Me.xrlAbfuhrDatumValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAbfuhrDatumValue.StylePriority.UseTextAlignment = False
        '
        'xrlAbfuhrDatum
        '
        resources.ApplyResources(Me.xrlAbfuhrDatum, "xrlAbfuhrDatum")
        Me.xrlAbfuhrDatum.Name = "xrlAbfuhrDatum"
        Me.xrlAbfuhrDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAbfuhrDatum.StylePriority.UseTextAlignment = False
        '
        'xrlLieferscheinValue
        '
        Me.xrlLieferscheinValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "AUFTRAG_TRANSPORT.LIEFERSCHEIN_NR")})
        resources.ApplyResources(Me.xrlLieferscheinValue, "xrlLieferscheinValue")
        Me.xrlLieferscheinValue.Name = "xrlLieferscheinValue"
        Me.xrlLieferscheinValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLieferscheinValue.StylePriority.UseFont = False
        Me.xrlLieferscheinValue.StylePriority.UseTextAlignment = False
        '
        'xrlLieferschein
        '
        resources.ApplyResources(Me.xrlLieferschein, "xrlLieferschein")
        Me.xrlLieferschein.Name = "xrlLieferschein"
        Me.xrlLieferschein.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLieferschein.StylePriority.UseFont = False
        Me.xrlLieferschein.StylePriority.UseTextAlignment = False
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlDate, Me.xrpiDate})
        resources.ApplyResources(Me.TopMargin, "TopMargin")
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'xrlDate
        '
        resources.ApplyResources(Me.xrlDate, "xrlDate")
        Me.xrlDate.Name = "xrlDate"
        Me.xrlDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDate.StylePriority.UseFont = False
        '
        'xrpiDate
        '
        resources.ApplyResources(Me.xrpiDate, "xrpiDate")
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.StylePriority.UseFont = False
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiSeiteNummer})
        resources.ApplyResources(Me.BottomMargin, "BottomMargin")
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'xrpiSeiteNummer
        '
        resources.ApplyResources(Me.xrpiSeiteNummer, "xrpiSeiteNummer")
        Me.xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        Me.xrpiSeiteNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiSeiteNummer.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
        Me.xrpiSeiteNummer.StylePriority.UseFont = False
        '
        'XrControlStyle1
        '
        Me.XrControlStyle1.Name = "XrControlStyle1"
        '
        'drbAuftrag
        '
        Me.drbAuftrag.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbAuftrag, Me.rhbAuftrag, Me.ghbAuftrag, Me.gfbAuftrag, Me.rfbAuftrag})
        Me.drbAuftrag.DataMember = "TRANSPORT"
        Me.drbAuftrag.Level = 0
        Me.drbAuftrag.Name = "drbAuftrag"
        '
        'dbAuftrag
        '
        Me.dbAuftrag.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtValue})
        resources.ApplyResources(Me.dbAuftrag, "dbAuftrag")
        Me.dbAuftrag.Name = "dbAuftrag"
        '
        'xrtValue
        '
        Me.xrtValue.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        resources.ApplyResources(Me.xrtValue, "xrtValue")
        Me.xrtValue.Name = "xrtValue"
        Me.xrtValue.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrValue})
        Me.xrtValue.StylePriority.UseBorders = False
        '
        'xrtrValue
        '
        Me.xrtrValue.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtc1, Me.xrtc2, Me.xrtc3, Me.xrtc4, Me.xrtc5, Me.xrtc6, Me.xrtc7})
        Me.xrtrValue.Name = "xrtrValue"
        resources.ApplyResources(Me.xrtrValue, "xrtrValue")
        '
        'xrtc1
        '
        Me.xrtc1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.DISP_PID")})
        Me.xrtc1.Name = "xrtc1"
        Me.xrtc1.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtc1, "xrtc1")
        '
        'xrtc2
        '
        Me.xrtc2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.DISP_POLTERNUMMER")})
        Me.xrtc2.Name = "xrtc2"
        Me.xrtc2.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtc2, "xrtc2")
        '
        'xrtc3
        '
        Me.xrtc3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.KUBATUR", "{0:#.00}")})
        Me.xrtc3.Name = "xrtc3"
        Me.xrtc3.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtc3, "xrtc3")
        '
        'xrtc4
        '
        Me.xrtc4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.DISP_EINHEIT")})
        Me.xrtc4.Name = "xrtc4"
        Me.xrtc4.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtc4, "xrtc4")
        '
        'xrtc5
        '
        Me.xrtc5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.REST_KUBATUR", "{0:#.00}")})
        Me.xrtc5.Name = "xrtc5"
        Me.xrtc5.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtc5, "xrtc5")
        '
        'xrtc6
        '
        Me.xrtc6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.DISP_HA")})
        Me.xrtc6.Name = "xrtc6"
        Me.xrtc6.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtc6, "xrtc6")
        '
        'xrtc7
        '
        Me.xrtc7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.BEMERKUNG")})
        Me.xrtc7.Name = "xrtc7"
        Me.xrtc7.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtc7, "xrtc7")
        '
        'rhbAuftrag
        '
        resources.ApplyResources(Me.rhbAuftrag, "rhbAuftrag")
        Me.rhbAuftrag.Name = "rhbAuftrag"
        '
        'ghbAuftrag
        '
        Me.ghbAuftrag.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtCaption})
        resources.ApplyResources(Me.ghbAuftrag, "ghbAuftrag")
        Me.ghbAuftrag.Name = "ghbAuftrag"
        '
        'xrtCaption
        '
        Me.xrtCaption.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        resources.ApplyResources(Me.xrtCaption, "xrtCaption")
        Me.xrtCaption.Name = "xrtCaption"
        Me.xrtCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrCaption})
        Me.xrtCaption.StylePriority.UseBorders = False
        '
        'xrtrCaption
        '
        Me.xrtrCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcPIDCaption, Me.xrtcPolNrCaption, Me.xrlMengeCaption, Me.xrtcEinheitCaption, Me.xrtcRestCaption, Me.xrtcHACaption, Me.xrtcBemerkungCaption})
        Me.xrtrCaption.Name = "xrtrCaption"
        resources.ApplyResources(Me.xrtrCaption, "xrtrCaption")
        '
        'xrtcPIDCaption
        '
        resources.ApplyResources(Me.xrtcPIDCaption, "xrtcPIDCaption")
        Me.xrtcPIDCaption.Name = "xrtcPIDCaption"
        Me.xrtcPIDCaption.StylePriority.UseFont = False
        Me.xrtcPIDCaption.StylePriority.UseTextAlignment = False
        '
        'xrtcPolNrCaption
        '
        resources.ApplyResources(Me.xrtcPolNrCaption, "xrtcPolNrCaption")
        Me.xrtcPolNrCaption.Name = "xrtcPolNrCaption"
        Me.xrtcPolNrCaption.StylePriority.UseFont = False
        Me.xrtcPolNrCaption.StylePriority.UseTextAlignment = False
        '
        'xrlMengeCaption
        '
        resources.ApplyResources(Me.xrlMengeCaption, "xrlMengeCaption")
        Me.xrlMengeCaption.Name = "xrlMengeCaption"
        Me.xrlMengeCaption.StylePriority.UseFont = False
        Me.xrlMengeCaption.StylePriority.UseTextAlignment = False
        '
        'xrtcEinheitCaption
        '
        resources.ApplyResources(Me.xrtcEinheitCaption, "xrtcEinheitCaption")
        Me.xrtcEinheitCaption.Name = "xrtcEinheitCaption"
        Me.xrtcEinheitCaption.StylePriority.UseFont = False
        Me.xrtcEinheitCaption.StylePriority.UseTextAlignment = False
        '
        'xrtcRestCaption
        '
        resources.ApplyResources(Me.xrtcRestCaption, "xrtcRestCaption")
        Me.xrtcRestCaption.Name = "xrtcRestCaption"
        Me.xrtcRestCaption.StylePriority.UseFont = False
        Me.xrtcRestCaption.StylePriority.UseTextAlignment = False
        '
        'xrtcHACaption
        '
        resources.ApplyResources(Me.xrtcHACaption, "xrtcHACaption")
        Me.xrtcHACaption.Name = "xrtcHACaption"
        Me.xrtcHACaption.StylePriority.UseFont = False
        Me.xrtcHACaption.StylePriority.UseTextAlignment = False
        '
        'xrtcBemerkungCaption
        '
        resources.ApplyResources(Me.xrtcBemerkungCaption, "xrtcBemerkungCaption")
        Me.xrtcBemerkungCaption.Name = "xrtcBemerkungCaption"
        Me.xrtcBemerkungCaption.StylePriority.UseFont = False
        Me.xrtcBemerkungCaption.StylePriority.UseTextAlignment = False
        '
        'gfbAuftrag
        '
        Me.gfbAuftrag.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSum})
        resources.ApplyResources(Me.gfbAuftrag, "gfbAuftrag")
        Me.gfbAuftrag.Name = "gfbAuftrag"
        '
        'xrtSum
        '
        Me.xrtSum.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        resources.ApplyResources(Me.xrtSum, "xrtSum")
        Me.xrtSum.Name = "xrtSum"
        Me.xrtSum.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrSum})
        Me.xrtSum.StylePriority.UseBorders = False
        '
        'xrtrSum
        '
        Me.xrtrSum.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGesamt, Me.xrtcSum2, Me.xrtcSum3, Me.XrTableCell4, Me.xrtcSum5, Me.xrtcSum6, Me.xrtcSum7})
        Me.xrtrSum.Name = "xrtrSum"
        resources.ApplyResources(Me.xrtrSum, "xrtrSum")
        '
        'xrtcGesamt
        '
        Me.xrtcGesamt.Name = "xrtcGesamt"
        Me.xrtcGesamt.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtcGesamt, "xrtcGesamt")
        '
        'xrtcSum2
        '
        Me.xrtcSum2.Name = "xrtcSum2"
        Me.xrtcSum2.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtcSum2, "xrtcSum2")
        '
        'xrtcSum3
        '
        Me.xrtcSum3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "TRANSPORT.KUBATUR")})
        Me.xrtcSum3.Name = "xrtcSum3"
        Me.xrtcSum3.StylePriority.UseTextAlignment = False
        resources.ApplyResources(XrSummary1, "XrSummary1")
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.xrtcSum3.Summary = XrSummary1
        resources.ApplyResources(Me.xrtcSum3, "xrtcSum3")
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell4, "XrTableCell4")
        '
        'xrtcSum5
        '
        Me.xrtcSum5.Name = "xrtcSum5"
        resources.ApplyResources(Me.xrtcSum5, "xrtcSum5")
        '
        'xrtcSum6
        '
        Me.xrtcSum6.Name = "xrtcSum6"
        Me.xrtcSum6.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtcSum6, "xrtcSum6")
        '
        'xrtcSum7
        '
        Me.xrtcSum7.Name = "xrtcSum7"
        Me.xrtcSum7.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.xrtcSum7, "xrtcSum7")
        '
        'rfbAuftrag
        '
        resources.ApplyResources(Me.rfbAuftrag, "rfbAuftrag")
        Me.rfbAuftrag.Name = "rfbAuftrag"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlUnterSaegewark, Me.xrlUnterTransporteur, Me.xrlSaegewerk, Me.xrlTransporteur})
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        '
        'xrlUnterSaegewark
        '
        Me.xrlUnterSaegewark.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlUnterSaegewark.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.xrlUnterSaegewark, "xrlUnterSaegewark")
        Me.xrlUnterSaegewark.Name = "xrlUnterSaegewark"
        Me.xrlUnterSaegewark.StylePriority.UseBorderDashStyle = False
        '
        'xrlUnterTransporteur
        '
        Me.xrlUnterTransporteur.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlUnterTransporteur.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        resources.ApplyResources(Me.xrlUnterTransporteur, "xrlUnterTransporteur")
        Me.xrlUnterTransporteur.Name = "xrlUnterTransporteur"
        Me.xrlUnterTransporteur.StylePriority.UseBorderDashStyle = False
        '
        'xrlSaegewerk
        '
        resources.ApplyResources(Me.xrlSaegewerk, "xrlSaegewerk")
        Me.xrlSaegewerk.Name = "xrlSaegewerk"
        Me.xrlSaegewerk.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSaegewerk.StylePriority.UseFont = False
        Me.xrlSaegewerk.StylePriority.UseTextAlignment = False
        '
        'xrlTransporteur
        '
        resources.ApplyResources(Me.xrlTransporteur, "xrlTransporteur")
        Me.xrlTransporteur.Name = "xrlTransporteur"
        Me.xrlTransporteur.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTransporteur.StylePriority.UseFont = False
        Me.xrlTransporteur.StylePriority.UseTextAlignment = False
        '
        'R_DispTrans
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbKopf, Me.TopMargin, Me.BottomMargin, Me.drbAuftrag, Me.PageFooter})
        Me.DataMember = "AUFTRAG_TRANSPORT"
        resources.ApplyResources(Me, "$this")
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1})
        Me.Version = "14.1"
        Me.XmlDataPath = "C:\VB-Programme-NET\Desktop\ObnoNix\ObnoNix\Report\repDispTrans.x" & _
    "ml"
        CType(Me.xrtValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents dbKopf As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents xrlDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrpiDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrpiSeiteNummer As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrlLieferschein As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLieferscheinValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAbfuhrDatumValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAbfuhrDatum As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlFahrerValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlFahrer As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLKWvalue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLKW As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBahnhofValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBahnhof As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSagewark As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSagewarkValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrControlStyle1 As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents drbAuftrag As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbAuftrag As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents rhbAuftrag As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents ghbAuftrag As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents gfbAuftrag As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents rfbAuftrag As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrtCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrtrCaption As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcPIDCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcPolNrCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlMengeCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEinheitCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcHACaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcBemerkungCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtValue As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrtrValue As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtc1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtc2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtc3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtc4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtc6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtc7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtSum As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrtrSum As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcGesamt As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcSum2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcSum3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcSum6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcSum7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents xrlSaegewerk As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlTransporteur As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlUnterSaegewark As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xrlUnterTransporteur As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xrtc5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcRestCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcSum5 As DevExpress.XtraReports.UI.XRTableCell
End Class
