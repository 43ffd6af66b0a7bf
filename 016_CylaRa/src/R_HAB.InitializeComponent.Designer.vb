Partial Class R_HAB
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the report designer.
    'It can be modified using the designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_HAB))
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.dbHAB = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlKopf = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlHABName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlDatumDU = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlDatumHAB = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNummerData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMatchData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKurzbData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlForstwirtschaftsjahr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAnredeData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBemerkung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBemerkungData = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.XrPictureBox1 = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlIxriraAdresse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrlTitle = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrpbValleVelLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpiSeiteNummer = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrpbIxriraLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.DsHAB1 = New CylaRa.dsHAB()
        Me.taUdp_REP_HAB_KOPF_SEL = New CylaRa.dsHABTableAdapters.taUdp_REP_HAB_KOPF_SEL()
        Me.taWfp_REP_ADR_Mandant_SEL = New CylaRa.dsHABTableAdapters.taWfp_REP_ADR_MANDANT_SEL()
        Me.drbLos = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlADR_WBdata = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlADR_WB = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLos = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLosdatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLosdatumData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLosnummerData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLosnummer = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.drbHAB = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.Detail1 = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtAnspData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtHabdaten = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcNummerData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPolterData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcHolzartData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTelefonData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTelefaxData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmailData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBemerkData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcStandartData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader1 = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlHabdaten = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghAllCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtAnsp = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtHabdatenCaption = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcNummer = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPolter = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcHolzart = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcSorte = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGüte = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcSTKL = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcMenge = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcMengeneinheit = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfHab = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.dbHabVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbHABgroup = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.Detail2 = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtHabdatenSummen = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader2 = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlHabdaten_Summen = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghHa = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.ghSorte = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.gfSorte = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.gfHa = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghGKL = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.gfGKL = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghGroupCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtHabdatenSummenCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.dhHabGroupVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.dhLosVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.TaUdp_REP_HAB_LOS_KOPF_SEL = New CylaRa.dsHABTableAdapters.taUdp_REP_HAB_LOS_KOPF_SEL()
        Me.Taudp_REP_HAB_SEL = New CylaRa.dsHABTableAdapters.taUdp_REP_HAB_SEL()
        Me.TaUdp_REP_HAB_GROUP_SEL = New CylaRa.dsHABTableAdapters.taUdp_REP_HAB_GROUP_SEL()
        Me.drbJALVEVIAIndustrie = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbJALVEVIAInd = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtJALVEVIAInd = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghJALVEVIAInd = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtJALVEVIAIndCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhJALVEVIAInd = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlJALVEVIAIndustrie = New DevExpress.XtraReports.UI.XRLabel()
        Me.gfJALVEVIAInd = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.TaUdp_REP_HAB_JALVEVIA_IND_SEL = New CylaRa.dsHABTableAdapters.taUdp_REP_HAB_JALVEVIA_IND_SEL()
        Me.dhJALVEVIAInd = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbJALVEVIAEspro = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbJALVEVIAEspro = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtJALVEVIAEspro = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell32 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell35 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhJALVEVIAEspro = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlJALVEVIAEspro = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghJALVEVIAEspro = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtJALVEVIAEsproCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfJALVEVIAEspro = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.TaUdp_REP_HAB_JALVEVIA_ESTPRO_SEL = New CylaRa.dsHABTableAdapters.taUdp_REP_HAB_JALVEVIA_ESTPRO_SEL()
        Me.dhJALVEVIAEspro = New DevExpress.XtraReports.UI.FormattingRule()
        CType(Me.DsHAB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtAnspData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtAnsp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtHabdatenSummen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtHabdatenSummenCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtJALVEVIAInd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtJALVEVIAIndCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtJALVEVIAEspro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtJALVEVIAEsproCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbHAB
        '
        Me.dbHAB.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.dbHAB.BorderColor = System.Drawing.Color.White
        Me.dbHAB.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.dbHAB.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlKopf, Me.xrlHABName, Me.xrlDatumDU, Me.xrlDatumHAB, Me.xrlNummerData, Me.xrlMatchData, Me.xrlKurzbData, Me.xrlForstwirtschaftsjahr, Me.xrlAnredeData, Me.xrlBemerkung, Me.xrlBemerkungData})
        Me.dbHAB.HeightF = 135.7084!
        Me.dbHAB.Name = "dbHAB"
        Me.dbHAB.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbHAB.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        Me.dbHAB.StylePriority.UseBackColor = False
        Me.dbHAB.StylePriority.UseBorderColor = False
        Me.dbHAB.StylePriority.UseBorders = False
        Me.dbHAB.StylePriority.UseTextAlignment = False
        Me.dbHAB.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlKopf
        '
        Me.xrlKopf.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlKopf.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 10.00001!)
        Me.xrlKopf.Name = "xrlKopf"
        Me.xrlKopf.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKopf.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlKopf.StylePriority.UseFont = False
        Me.xrlKopf.StylePriority.UseTextAlignment = False
        Me.xrlKopf.Text = "Habkopf"
        Me.xrlKopf.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrlHABName
        '
        Me.xrlHABName.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlHABName.LocationFloat = New DevExpress.Utils.PointFloat(47.91646!, 50.93753!)
        Me.xrlHABName.Name = "xrlHABName"
        Me.xrlHABName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlHABName.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlHABName.StylePriority.UseBackColor = False
        Me.xrlHABName.Text = "HAB-Name"
        '
        'xrlDatumDU
        '
        Me.xrlDatumDU.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlDatumDU.LocationFloat = New DevExpress.Utils.PointFloat(47.91646!, 73.93755!)
        Me.xrlDatumDU.Name = "xrlDatumDU"
        Me.xrlDatumDU.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatumDU.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlDatumDU.StylePriority.UseBackColor = False
        Me.xrlDatumDU.Text = "DÜ-Datum"
        '
        'xrlDatumHAB
        '
        Me.xrlDatumHAB.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlDatumHAB.LocationFloat = New DevExpress.Utils.PointFloat(495.8328!, 45.16668!)
        Me.xrlDatumHAB.Name = "xrlDatumHAB"
        Me.xrlDatumHAB.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatumHAB.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlDatumHAB.StylePriority.UseBackColor = False
        Me.xrlDatumHAB.Text = "HAB-Datum"
        '
        'xrlNummerData
        '
        Me.xrlNummerData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.NAME")})
        Me.xrlNummerData.LocationFloat = New DevExpress.Utils.PointFloat(210.9163!, 50.93753!)
        Me.xrlNummerData.Name = "xrlNummerData"
        Me.xrlNummerData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNummerData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlNummerData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlMatchData
        '
        Me.xrlMatchData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.DATUM_DU")})
        Me.xrlMatchData.LocationFloat = New DevExpress.Utils.PointFloat(210.9163!, 73.93755!)
        Me.xrlMatchData.Name = "xrlMatchData"
        Me.xrlMatchData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMatchData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        '
        'xrlKurzbData
        '
        Me.xrlKurzbData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.DATUM_HAB")})
        Me.xrlKurzbData.LocationFloat = New DevExpress.Utils.PointFloat(658.8326!, 45.16668!)
        Me.xrlKurzbData.Name = "xrlKurzbData"
        Me.xrlKurzbData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKurzbData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        '
        'xrlForstwirtschaftsjahr
        '
        Me.xrlForstwirtschaftsjahr.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlForstwirtschaftsjahr.LocationFloat = New DevExpress.Utils.PointFloat(495.8336!, 68.25005!)
        Me.xrlForstwirtschaftsjahr.Name = "xrlForstwirtschaftsjahr"
        Me.xrlForstwirtschaftsjahr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlForstwirtschaftsjahr.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlForstwirtschaftsjahr.StylePriority.UseBackColor = False
        Me.xrlForstwirtschaftsjahr.Text = "Forstwirtschaftsjahr"
        '
        'xrlAnredeData
        '
        Me.xrlAnredeData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.T_FWJKURZ")})
        Me.xrlAnredeData.LocationFloat = New DevExpress.Utils.PointFloat(658.8333!, 68.25005!)
        Me.xrlAnredeData.Name = "xrlAnredeData"
        Me.xrlAnredeData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAnredeData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        '
        'xrlBemerkung
        '
        Me.xrlBemerkung.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlBemerkung.LocationFloat = New DevExpress.Utils.PointFloat(495.8336!, 91.25004!)
        Me.xrlBemerkung.Name = "xrlBemerkung"
        Me.xrlBemerkung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBemerkung.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlBemerkung.StylePriority.UseBackColor = False
        Me.xrlBemerkung.Text = "Bemerkung intern"
        '
        'xrlBemerkungData
        '
        Me.xrlBemerkungData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.BEMERKUNG_INTERN")})
        Me.xrlBemerkungData.LocationFloat = New DevExpress.Utils.PointFloat(658.8333!, 91.25004!)
        Me.xrlBemerkungData.Name = "xrlBemerkungData"
        Me.xrlBemerkungData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBemerkungData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPictureBox1, Me.XrLine2, Me.XrLabel1, Me.xrlIxriraAdresse, Me.xrlDate, Me.xrpiDate})
        Me.TopMargin.HeightF = 115.75!
        Me.TopMargin.Name = "TopMargin"
        '
        'XrPictureBox1
        '
        Me.XrPictureBox1.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("XrPictureBox1.ImageSource"))
        Me.XrPictureBox1.LocationFloat = New DevExpress.Utils.PointFloat(47.91646!, 0.0!)
        Me.XrPictureBox1.Name = "XrPictureBox1"
        Me.XrPictureBox1.SizeF = New System.Drawing.SizeF(397.0836!, 72.0!)
        Me.XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLine2
        '
        Me.XrLine2.LineWidth = 3.0!
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(9.155273E-05!, 71.99999!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(999.9998!, 10.5!)
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(688.0018!, 10.00001!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(134.3749!, 33.41667!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "Holzlistenausdruck"
        '
        'xrlIxriraAdresse
        '
        Me.xrlIxriraAdresse.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Italic)
        Me.xrlIxriraAdresse.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 82.5!)
        Me.xrlIxriraAdresse.Name = "xrlIxriraAdresse"
        Me.xrlIxriraAdresse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlIxriraAdresse.SizeF = New System.Drawing.SizeF(349.3747!, 33.25001!)
        Me.xrlIxriraAdresse.StylePriority.UseFont = False
        Me.xrlIxriraAdresse.Text = "Musterweg 1, A-1000 Musterstadt                                          " & vbLf & "Tel.: +43 (1) 000 0000 - 100 od. 101  E-Mail: office@firma.example   "
        '
        'xrlDate
        '
        Me.xrlDate.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlDate.LocationFloat = New DevExpress.Utils.PointFloat(886.1249!, 82.5!)
        Me.xrlDate.Name = "xrlDate"
        Me.xrlDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDate.SizeF = New System.Drawing.SizeF(39.91693!, 23.0!)
        Me.xrlDate.StylePriority.UseFont = False
        Me.xrlDate.Text = "Date"
        '
        'xrpiDate
        '
        Me.xrpiDate.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!)
        Me.xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(926.0417!, 82.5!)
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.SizeF = New System.Drawing.SizeF(63.95825!, 23.0!)
        Me.xrpiDate.StylePriority.UseFont = False
        Me.xrpiDate.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'xrlTitle
        '
        Me.xrlTitle.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrlTitle.Name = "xrlTitle"
        Me.xrlTitle.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        '
        'xrpbValleVelLogo
        '
        Me.xrpbValleVelLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbValleVelLogo.ImageSource"))
        Me.xrpbValleVelLogo.LocationFloat = New DevExpress.Utils.PointFloat(47.91637!, 18.0!)
        Me.xrpbValleVelLogo.Name = "xrpbValleVelLogo"
        Me.xrpbValleVelLogo.SizeF = New System.Drawing.SizeF(397.0836!, 72.0!)
        Me.xrpbValleVelLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiSeiteNummer, Me.xrpbIxriraLogo})
        Me.BottomMargin.HeightF = 65.625!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpiSeiteNummer
        '
        Me.xrpiSeiteNummer.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!)
        Me.xrpiSeiteNummer.LocationFloat = New DevExpress.Utils.PointFloat(926.0417!, 9.999974!)
        Me.xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        Me.xrpiSeiteNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiSeiteNummer.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
        Me.xrpiSeiteNummer.SizeF = New System.Drawing.SizeF(63.95825!, 23.0!)
        Me.xrpiSeiteNummer.StylePriority.UseFont = False
        Me.xrpiSeiteNummer.TextFormatString = "Seite {0}"
        '
        'xrpbIxriraLogo
        '
        Me.xrpbIxriraLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbIxriraLogo.ImageSource"))
        Me.xrpbIxriraLogo.LocationFloat = New DevExpress.Utils.PointFloat(392.0904!, 9.999974!)
        Me.xrpbIxriraLogo.Name = "xrpbIxriraLogo"
        Me.xrpbIxriraLogo.SizeF = New System.Drawing.SizeF(217.7084!, 47.66667!)
        Me.xrpbIxriraLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'DsHAB1
        '
        Me.DsHAB1.DataSetName = "dsHAB"
        Me.DsHAB1.EnforceConstraints = False
        Me.DsHAB1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'taUdp_REP_HAB_KOPF_SEL
        '
        Me.taUdp_REP_HAB_KOPF_SEL.ClearBeforeFill = True
        '
        'taWfp_REP_ADR_Mandant_SEL
        '
        Me.taWfp_REP_ADR_Mandant_SEL.ClearBeforeFill = True
        '
        'drbLos
        '
        Me.drbLos.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.ReportHeader, Me.drbHAB, Me.drbHABgroup})
        Me.drbLos.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL"
        Me.drbLos.DataSource = Me.DsHAB1
        Me.drbLos.FormattingRules.Add(Me.dhLosVisible)
        Me.drbLos.Level = 0
        Me.drbLos.Name = "drbLos"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlADR_WBdata, Me.xrlADR_WB, Me.xrlLos, Me.xrlLosdatum, Me.xrlLosdatumData, Me.xrlLosnummerData, Me.xrlLosnummer})
        Me.Detail.HeightF = 109.875!
        Me.Detail.Name = "Detail"
        '
        'xrlADR_WBdata
        '
        Me.xrlADR_WBdata.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.ADR_KURZ")})
        Me.xrlADR_WBdata.LocationFloat = New DevExpress.Utils.PointFloat(658.8333!, 49.70837!)
        Me.xrlADR_WBdata.Name = "xrlADR_WBdata"
        Me.xrlADR_WBdata.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlADR_WBdata.SizeF = New System.Drawing.SizeF(320.3333!, 23.0!)
        '
        'xrlADR_WB
        '
        Me.xrlADR_WB.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlADR_WB.LocationFloat = New DevExpress.Utils.PointFloat(495.8336!, 49.70837!)
        Me.xrlADR_WB.Name = "xrlADR_WB"
        Me.xrlADR_WB.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlADR_WB.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlADR_WB.StylePriority.UseBackColor = False
        Me.xrlADR_WB.Text = "Waldbesitzer"
        '
        'xrlLos
        '
        Me.xrlLos.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlLos.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 0.0!)
        Me.xrlLos.Name = "xrlLos"
        Me.xrlLos.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLos.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlLos.StylePriority.UseFont = False
        Me.xrlLos.StylePriority.UseTextAlignment = False
        Me.xrlLos.Text = "Loskopf"
        Me.xrlLos.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrlLosdatum
        '
        Me.xrlLosdatum.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlLosdatum.LocationFloat = New DevExpress.Utils.PointFloat(47.91646!, 72.70838!)
        Me.xrlLosdatum.Name = "xrlLosdatum"
        Me.xrlLosdatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLosdatum.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlLosdatum.StylePriority.UseBackColor = False
        Me.xrlLosdatum.Text = "Losdatum"
        '
        'xrlLosdatumData
        '
        Me.xrlLosdatumData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.DATUM_LOS")})
        Me.xrlLosdatumData.LocationFloat = New DevExpress.Utils.PointFloat(210.916!, 72.70838!)
        Me.xrlLosdatumData.Name = "xrlLosdatumData"
        Me.xrlLosdatumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLosdatumData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        '
        'xrlLosnummerData
        '
        Me.xrlLosnummerData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.LOSNR")})
        Me.xrlLosnummerData.LocationFloat = New DevExpress.Utils.PointFloat(210.916!, 49.70836!)
        Me.xrlLosnummerData.Name = "xrlLosnummerData"
        Me.xrlLosnummerData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLosnummerData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlLosnummerData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlLosnummer
        '
        Me.xrlLosnummer.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlLosnummer.LocationFloat = New DevExpress.Utils.PointFloat(47.91646!, 49.70837!)
        Me.xrlLosnummer.Name = "xrlLosnummer"
        Me.xrlLosnummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLosnummer.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlLosnummer.StylePriority.UseBackColor = False
        Me.xrlLosnummer.Text = "Losnummer"
        '
        'ReportHeader
        '
        Me.ReportHeader.HeightF = 0.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'drbHAB
        '
        Me.drbHAB.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail1, Me.ReportHeader1, Me.ghAllCaption, Me.gfHab})
        Me.drbHAB.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL"
        Me.drbHAB.DataSource = Me.DsHAB1
        Me.drbHAB.FormattingRules.Add(Me.dbHabVisible)
        Me.drbHAB.Level = 1
        Me.drbHAB.Name = "drbHAB"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtAnspData})
        Me.Detail1.HeightF = 25.0!
        Me.Detail1.Name = "Detail1"
        '
        'xrtAnspData
        '
        Me.xrtAnspData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtAnspData.BorderColor = System.Drawing.Color.White
        Me.xrtAnspData.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtAnspData.LocationFloat = New DevExpress.Utils.PointFloat(0.0001430511!, 0.0!)
        Me.xrtAnspData.Name = "xrtAnspData"
        Me.xrtAnspData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtAnspData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtHabdaten})
        Me.xrtAnspData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtAnspData.StylePriority.UseBackColor = False
        Me.xrtAnspData.StylePriority.UseBorderColor = False
        Me.xrtAnspData.StylePriority.UseBorders = False
        Me.xrtAnspData.StylePriority.UsePadding = False
        Me.xrtAnspData.StylePriority.UseTextAlignment = False
        Me.xrtAnspData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtHabdaten
        '
        Me.xrtHabdaten.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcNummerData, Me.xrtcPolterData, Me.xrtcHolzartData, Me.xrtcTelefonData, Me.xrtcTelefaxData, Me.xrtcEmailData, Me.xrtcBemerkData, Me.xrtcStandartData})
        Me.xrtHabdaten.Name = "xrtHabdaten"
        Me.xrtHabdaten.Weight = 1.0R
        '
        'xrtcNummerData
        '
        Me.xrtcNummerData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.NUMMER")})
        Me.xrtcNummerData.Name = "xrtcNummerData"
        Me.xrtcNummerData.Weight = 0.5711244115607528R
        '
        'xrtcPolterData
        '
        Me.xrtcPolterData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.POLTER_NUMMER")})
        Me.xrtcPolterData.Name = "xrtcPolterData"
        Me.xrtcPolterData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPolterData.Weight = 0.2528350497643912R
        '
        'xrtcHolzartData
        '
        Me.xrtcHolzartData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.T_HOLZSORTE_KURZ")})
        Me.xrtcHolzartData.Name = "xrtcHolzartData"
        Me.xrtcHolzartData.Weight = 0.3523113040607307R
        '
        'xrtcTelefonData
        '
        Me.xrtcTelefonData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.T_HOLZART_KURZ")})
        Me.xrtcTelefonData.Name = "xrtcTelefonData"
        Me.xrtcTelefonData.Weight = 0.35231138489137326R
        '
        'xrtcTelefaxData
        '
        Me.xrtcTelefaxData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.T_GKL_KURZ")})
        Me.xrtcTelefaxData.Name = "xrtcTelefaxData"
        Me.xrtcTelefaxData.Weight = 0.35231121320199077R
        '
        'xrtcEmailData
        '
        Me.xrtcEmailData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.T_STKL_KURZ")})
        Me.xrtcEmailData.Name = "xrtcEmailData"
        Me.xrtcEmailData.Weight = 0.43866245906656914R
        '
        'xrtcBemerkData
        '
        Me.xrtcBemerkData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.MENGE")})
        Me.xrtcBemerkData.Multiline = True
        Me.xrtcBemerkData.Name = "xrtcBemerkData"
        Me.xrtcBemerkData.StylePriority.UseTextAlignment = False
        Me.xrtcBemerkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBemerkData.Weight = 0.26596068563741426R
        '
        'xrtcStandartData
        '
        Me.xrtcStandartData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL.T_ME_KURZ")})
        Me.xrtcStandartData.Name = "xrtcStandartData"
        Me.xrtcStandartData.Weight = 0.4144837716033399R
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlHabdaten})
        Me.ReportHeader1.HeightF = 50.0!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'xrlHabdaten
        '
        Me.xrlHabdaten.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlHabdaten.LocationFloat = New DevExpress.Utils.PointFloat(430.2081!, 9.999974!)
        Me.xrlHabdaten.Name = "xrlHabdaten"
        Me.xrlHabdaten.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlHabdaten.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlHabdaten.StylePriority.UseFont = False
        Me.xrlHabdaten.StylePriority.UseTextAlignment = False
        Me.xrlHabdaten.Text = "Habdaten"
        Me.xrlHabdaten.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ghAllCaption
        '
        Me.ghAllCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtAnsp})
        Me.ghAllCaption.HeightF = 25.0!
        Me.ghAllCaption.KeepTogether = True
        Me.ghAllCaption.Name = "ghAllCaption"
        Me.ghAllCaption.RepeatEveryPage = True
        '
        'xrtAnsp
        '
        Me.xrtAnsp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtAnsp.BorderColor = System.Drawing.Color.White
        Me.xrtAnsp.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtAnsp.ForeColor = System.Drawing.Color.White
        Me.xrtAnsp.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtAnsp.Name = "xrtAnsp"
        Me.xrtAnsp.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtAnsp.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtHabdatenCaption})
        Me.xrtAnsp.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtAnsp.StylePriority.UseBackColor = False
        Me.xrtAnsp.StylePriority.UseBorderColor = False
        Me.xrtAnsp.StylePriority.UseBorders = False
        Me.xrtAnsp.StylePriority.UseForeColor = False
        Me.xrtAnsp.StylePriority.UsePadding = False
        Me.xrtAnsp.StylePriority.UseTextAlignment = False
        Me.xrtAnsp.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtHabdatenCaption
        '
        Me.xrtHabdatenCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcNummer, Me.xrtcPolter, Me.xrtcHolzart, Me.xrtcSorte, Me.xrtcGüte, Me.xrtcSTKL, Me.xrtcMenge, Me.xrtcMengeneinheit})
        Me.xrtHabdatenCaption.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtHabdatenCaption.Name = "xrtHabdatenCaption"
        Me.xrtHabdatenCaption.StylePriority.UseBackColor = False
        Me.xrtHabdatenCaption.StylePriority.UseFont = False
        Me.xrtHabdatenCaption.Weight = 1.0R
        '
        'xrtcNummer
        '
        Me.xrtcNummer.Name = "xrtcNummer"
        Me.xrtcNummer.StylePriority.UseBackColor = False
        Me.xrtcNummer.StylePriority.UseBorderColor = False
        Me.xrtcNummer.Text = "Nummer"
        Me.xrtcNummer.Weight = 0.4133749923706054R
        '
        'xrtcPolter
        '
        Me.xrtcPolter.Name = "xrtcPolter"
        Me.xrtcPolter.StylePriority.UseBackColor = False
        Me.xrtcPolter.StylePriority.UseBorderColor = False
        Me.xrtcPolter.Text = "Polter"
        Me.xrtcPolter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPolter.Weight = 0.18299999237060544R
        '
        'xrtcHolzart
        '
        Me.xrtcHolzart.Name = "xrtcHolzart"
        Me.xrtcHolzart.StylePriority.UseBackColor = False
        Me.xrtcHolzart.StylePriority.UseBorderColor = False
        Me.xrtcHolzart.Text = "Sorte"
        Me.xrtcHolzart.Weight = 0.2550000076293946R
        '
        'xrtcSorte
        '
        Me.xrtcSorte.Name = "xrtcSorte"
        Me.xrtcSorte.StylePriority.UseBackColor = False
        Me.xrtcSorte.StylePriority.UseBorderColor = False
        Me.xrtcSorte.Text = "Holzart"
        Me.xrtcSorte.Weight = 0.25500000762939457R
        '
        'xrtcGüte
        '
        Me.xrtcGüte.Name = "xrtcGüte"
        Me.xrtcGüte.StylePriority.UseBackColor = False
        Me.xrtcGüte.StylePriority.UseBorderColor = False
        Me.xrtcGüte.Text = "Güte"
        Me.xrtcGüte.Weight = 0.25500000762939445R
        '
        'xrtcSTKL
        '
        Me.xrtcSTKL.Name = "xrtcSTKL"
        Me.xrtcSTKL.StylePriority.UseBackColor = False
        Me.xrtcSTKL.StylePriority.UseBorderColor = False
        Me.xrtcSTKL.Text = "Stärkeklasse"
        Me.xrtcSTKL.Weight = 0.31749994659423825R
        '
        'xrtcMenge
        '
        Me.xrtcMenge.Name = "xrtcMenge"
        Me.xrtcMenge.StylePriority.UseBackColor = False
        Me.xrtcMenge.StylePriority.UseBorderColor = False
        Me.xrtcMenge.Text = "Menge"
        Me.xrtcMenge.Weight = 0.19250006484985355R
        '
        'xrtcMengeneinheit
        '
        Me.xrtcMengeneinheit.Name = "xrtcMengeneinheit"
        Me.xrtcMengeneinheit.StylePriority.UseBackColor = False
        Me.xrtcMengeneinheit.StylePriority.UseBorderColor = False
        Me.xrtcMengeneinheit.Text = "Mengeneinheit"
        Me.xrtcMengeneinheit.Weight = 0.3000000057220458R
        '
        'gfHab
        '
        Me.gfHab.HeightF = 15.625!
        Me.gfHab.Name = "gfHab"
        '
        'dbHabVisible
        '
        Me.dbHabVisible.Condition = "[DataSource.RowCount] == 0"
        Me.dbHabVisible.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LO" &
    "S_KOPF_SEL_udp_REP_HAB_SEL"
        Me.dbHabVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.dbHabVisible.Name = "dbHabVisible"
        '
        'drbHABgroup
        '
        Me.drbHABgroup.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail2, Me.ReportHeader2, Me.ghHa, Me.ghSorte, Me.gfSorte, Me.gfHa, Me.ghGKL, Me.gfGKL, Me.ghGroupCaption})
        Me.drbHABgroup.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LO" &
    "S_KOPF_SEL_udp_REP_HAB_GROUP_SEL"
        Me.drbHABgroup.DataSource = Me.DsHAB1
        Me.drbHABgroup.Expanded = False
        Me.drbHABgroup.FormattingRules.Add(Me.dhHabGroupVisible)
        Me.drbHABgroup.Level = 0
        Me.drbHABgroup.Name = "drbHABgroup"
        '
        'Detail2
        '
        Me.Detail2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtHabdatenSummen})
        Me.Detail2.HeightF = 25.0!
        Me.Detail2.Name = "Detail2"
        Me.Detail2.SortFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("T_STKL_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending), New DevExpress.XtraReports.UI.GroupField("T_ME_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        '
        'xrtHabdatenSummen
        '
        Me.xrtHabdatenSummen.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtHabdatenSummen.BorderColor = System.Drawing.Color.White
        Me.xrtHabdatenSummen.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtHabdatenSummen.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtHabdatenSummen.Name = "xrtHabdatenSummen"
        Me.xrtHabdatenSummen.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtHabdatenSummen.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.xrtHabdatenSummen.SizeF = New System.Drawing.SizeF(999.9999!, 25.0!)
        Me.xrtHabdatenSummen.StylePriority.UseBackColor = False
        Me.xrtHabdatenSummen.StylePriority.UseBorderColor = False
        Me.xrtHabdatenSummen.StylePriority.UseBorders = False
        Me.xrtHabdatenSummen.StylePriority.UsePadding = False
        Me.xrtHabdatenSummen.StylePriority.UseTextAlignment = False
        Me.xrtHabdatenSummen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.XrTableCell16})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZ")})
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Weight = 0.3523113040607307R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_HOLZART_KURZ")})
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Weight = 0.35231138489137326R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_GKL_KURZ")})
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Weight = 0.35231121320199077R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_STKL_KURZ")})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Weight = 0.43866245906656914R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.SUM_MENGE")})
        Me.XrTableCell15.Multiline = True
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseTextAlignment = False
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell15.Weight = 0.26596068563741426R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_ME_KURZ")})
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Weight = 0.4144837716033399R
        '
        'ReportHeader2
        '
        Me.ReportHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlHabdaten_Summen})
        Me.ReportHeader2.HeightF = 27.79528!
        Me.ReportHeader2.Name = "ReportHeader2"
        '
        'xrlHabdaten_Summen
        '
        Me.xrlHabdaten_Summen.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlHabdaten_Summen.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 0.0!)
        Me.xrlHabdaten_Summen.Name = "xrlHabdaten_Summen"
        Me.xrlHabdaten_Summen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlHabdaten_Summen.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlHabdaten_Summen.StylePriority.UseFont = False
        Me.xrlHabdaten_Summen.StylePriority.UseTextAlignment = False
        Me.xrlHabdaten_Summen.Text = "Habdaten-Summen"
        Me.xrlHabdaten_Summen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ghHa
        '
        Me.ghHa.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("T_HOLZART_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.ghHa.HeightF = 7.598918!
        Me.ghHa.Level = 1
        Me.ghHa.Name = "ghHa"
        '
        'ghSorte
        '
        Me.ghSorte.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("T_HOLZSORTE_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.ghSorte.HeightF = 9.6223!
        Me.ghSorte.Level = 2
        Me.ghSorte.Name = "ghSorte"
        '
        'gfSorte
        '
        Me.gfSorte.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine5, Me.XrLabel31, Me.XrLabel33})
        Me.gfSorte.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.gfSorte.HeightF = 33.64763!
        Me.gfSorte.Level = 2
        Me.gfSorte.Name = "gfSorte"
        Me.gfSorte.PrintAtBottom = True
        '
        'XrLine5
        '
        Me.XrLine5.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLine5.LineStyle = DevExpress.Drawing.DXDashStyle.Dot
        Me.XrLine5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine5.Name = "XrLine5"
        Me.XrLine5.SizeF = New System.Drawing.SizeF(161.9047!, 8.873327!)
        Me.XrLine5.StylePriority.UseBorderDashStyle = False
        '
        'XrLabel31
        '
        Me.XrLabel31.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZ")})
        Me.XrLabel31.LocationFloat = New DevExpress.Utils.PointFloat(0.0001852461!, 10.64762!)
        Me.XrLabel31.Name = "XrLabel31"
        Me.XrLabel31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel31.SizeF = New System.Drawing.SizeF(161.9044!, 23.0!)
        '
        'XrLabel33
        '
        Me.XrLabel33.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.SUM_MENGE")})
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(688.0018!, 7.522614!)
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(121.5219!, 26.125!)
        Me.XrLabel33.StylePriority.UseTextAlignment = False
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel33.Summary = XrSummary1
        Me.XrLabel33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'gfHa
        '
        Me.gfHa.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel4, Me.XrLabel3, Me.XrLine3, Me.XrLabel12})
        Me.gfHa.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.gfHa.HeightF = 32.78444!
        Me.gfHa.Level = 1
        Me.gfHa.Name = "gfHa"
        Me.gfHa.PrintAtBottom = True
        '
        'XrLabel4
        '
        Me.XrLabel4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZ")})
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 8.87337!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(161.9046!, 23.0!)
        '
        'XrLabel3
        '
        Me.XrLabel3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_HOLZART_KURZ")})
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(161.9048!, 8.873329!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(161.9047!, 23.0!)
        '
        'XrLine3
        '
        Me.XrLine3.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLine3.LineStyle = DevExpress.Drawing.DXDashStyle.Dot
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0001831055!, 0.0!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(323.8094!, 8.873327!)
        Me.XrLine3.StylePriority.UseBorderDashStyle = False
        '
        'XrLabel12
        '
        Me.XrLabel12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.SUM_MENGE")})
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(687.3017!, 5.748322!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(121.5219!, 26.125!)
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel12.Summary = XrSummary2
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'ghGKL
        '
        Me.ghGKL.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("T_GKL_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.ghGKL.HeightF = 3.552156!
        Me.ghGKL.Name = "ghGKL"
        '
        'gfGKL
        '
        Me.gfGKL.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5, Me.XrLine4, Me.XrLabel10, Me.XrLabel6, Me.XrLabel13})
        Me.gfGKL.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.gfGKL.HeightF = 34.54478!
        Me.gfGKL.Name = "gfGKL"
        Me.gfGKL.PrintAtBottom = True
        '
        'XrLabel5
        '
        Me.XrLabel5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZ")})
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0.0001852461!, 8.87337!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(161.9044!, 23.0!)
        '
        'XrLine4
        '
        Me.XrLine4.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLine4.LineStyle = DevExpress.Drawing.DXDashStyle.Dot
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.SizeF = New System.Drawing.SizeF(485.7139!, 8.873327!)
        Me.XrLine4.StylePriority.UseBorderDashStyle = False
        '
        'XrLabel10
        '
        Me.XrLabel10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_HOLZART_KURZ")})
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(161.9046!, 11.54476!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(161.9047!, 23.0!)
        '
        'XrLabel6
        '
        Me.XrLabel6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.SUM_MENGE")})
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(687.3017!, 8.419762!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(121.5219!, 26.125!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel6.Summary = XrSummary3
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel13
        '
        Me.XrLabel13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL.T_GKL_KURZ")})
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(323.8093!, 11.54478!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(161.9046!, 23.0!)
        '
        'ghGroupCaption
        '
        Me.ghGroupCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtHabdatenSummenCaption})
        Me.ghGroupCaption.HeightF = 27.50003!
        Me.ghGroupCaption.Level = 3
        Me.ghGroupCaption.Name = "ghGroupCaption"
        Me.ghGroupCaption.RepeatEveryPage = True
        '
        'xrtHabdatenSummenCaption
        '
        Me.xrtHabdatenSummenCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtHabdatenSummenCaption.BorderColor = System.Drawing.Color.White
        Me.xrtHabdatenSummenCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtHabdatenSummenCaption.ForeColor = System.Drawing.Color.White
        Me.xrtHabdatenSummenCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0002675777!, 0.0!)
        Me.xrtHabdatenSummenCaption.Name = "xrtHabdatenSummenCaption"
        Me.xrtHabdatenSummenCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtHabdatenSummenCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.xrtHabdatenSummenCaption.SizeF = New System.Drawing.SizeF(999.9999!, 27.50003!)
        Me.xrtHabdatenSummenCaption.StylePriority.UseBackColor = False
        Me.xrtHabdatenSummenCaption.StylePriority.UseBorderColor = False
        Me.xrtHabdatenSummenCaption.StylePriority.UseBorders = False
        Me.xrtHabdatenSummenCaption.StylePriority.UseForeColor = False
        Me.xrtHabdatenSummenCaption.StylePriority.UsePadding = False
        Me.xrtHabdatenSummenCaption.StylePriority.UseTextAlignment = False
        Me.xrtHabdatenSummenCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8})
        Me.XrTableRow1.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.StylePriority.UseBackColor = False
        Me.XrTableRow1.StylePriority.UseFont = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBackColor = False
        Me.XrTableCell3.StylePriority.UseBorderColor = False
        Me.XrTableCell3.Text = "Sorte"
        Me.XrTableCell3.Weight = 0.2549995437736523R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBackColor = False
        Me.XrTableCell4.StylePriority.UseBorderColor = False
        Me.XrTableCell4.Text = "Holzart"
        Me.XrTableCell4.Weight = 0.25500000762939457R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBackColor = False
        Me.XrTableCell5.StylePriority.UseBorderColor = False
        Me.XrTableCell5.Text = "Güte"
        Me.XrTableCell5.Weight = 0.25500000762939445R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBackColor = False
        Me.XrTableCell6.StylePriority.UseBorderColor = False
        Me.XrTableCell6.Text = "Stärkeklasse"
        Me.XrTableCell6.Weight = 0.31749994659423825R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBackColor = False
        Me.XrTableCell7.StylePriority.UseBorderColor = False
        Me.XrTableCell7.Text = "Menge"
        Me.XrTableCell7.Weight = 0.19250006484985355R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseBackColor = False
        Me.XrTableCell8.StylePriority.UseBorderColor = False
        Me.XrTableCell8.Text = "Mengeneinheit"
        Me.XrTableCell8.Weight = 0.3000000057220458R
        '
        'dhHabGroupVisible
        '
        Me.dhHabGroupVisible.Condition = "[DataSource.RowCount] == 0"
        Me.dhHabGroupVisible.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL.udp_REP_HAB_LO" &
    "S_KOPF_SEL_udp_REP_HAB_GROUP_SEL"
        Me.dhHabGroupVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.dhHabGroupVisible.Name = "dhHabGroupVisible"
        '
        'dhLosVisible
        '
        Me.dhLosVisible.Condition = "[DataSource.RowCount] == 0"
        Me.dhLosVisible.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL"
        Me.dhLosVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.dhLosVisible.Name = "dhLosVisible"
        '
        'TaUdp_REP_HAB_LOS_KOPF_SEL
        '
        Me.TaUdp_REP_HAB_LOS_KOPF_SEL.ClearBeforeFill = True
        '
        'Taudp_REP_HAB_SEL
        '
        Me.Taudp_REP_HAB_SEL.ClearBeforeFill = True
        '
        'TaUdp_REP_HAB_GROUP_SEL
        '
        Me.TaUdp_REP_HAB_GROUP_SEL.ClearBeforeFill = True
        '
        'drbJALVEVIAIndustrie
        '
        Me.drbJALVEVIAIndustrie.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbJALVEVIAInd, Me.ghJALVEVIAInd, Me.rhJALVEVIAInd, Me.gfJALVEVIAInd})
        Me.drbJALVEVIAIndustrie.DataAdapter = Me.TaUdp_REP_HAB_JALVEVIA_IND_SEL
        Me.drbJALVEVIAIndustrie.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL"
        Me.drbJALVEVIAIndustrie.DataSource = Me.DsHAB1
        Me.drbJALVEVIAIndustrie.FormattingRules.Add(Me.dhJALVEVIAInd)
        Me.drbJALVEVIAIndustrie.Level = 1
        Me.drbJALVEVIAIndustrie.Name = "drbJALVEVIAIndustrie"
        '
        'dbJALVEVIAInd
        '
        Me.dbJALVEVIAInd.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJALVEVIAInd})
        Me.dbJALVEVIAInd.HeightF = 25.0!
        Me.dbJALVEVIAInd.Name = "dbJALVEVIAInd"
        '
        'xrtJALVEVIAInd
        '
        Me.xrtJALVEVIAInd.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtJALVEVIAInd.BorderColor = System.Drawing.Color.White
        Me.xrtJALVEVIAInd.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtJALVEVIAInd.LocationFloat = New DevExpress.Utils.PointFloat(0.0002543131!, 0.0!)
        Me.xrtJALVEVIAInd.Name = "xrtJALVEVIAInd"
        Me.xrtJALVEVIAInd.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtJALVEVIAInd.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.xrtJALVEVIAInd.SizeF = New System.Drawing.SizeF(999.9996!, 25.0!)
        Me.xrtJALVEVIAInd.StylePriority.UseBackColor = False
        Me.xrtJALVEVIAInd.StylePriority.UseBorderColor = False
        Me.xrtJALVEVIAInd.StylePriority.UseBorders = False
        Me.xrtJALVEVIAInd.StylePriority.UsePadding = False
        Me.xrtJALVEVIAInd.StylePriority.UseTextAlignment = False
        Me.xrtJALVEVIAInd.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9, Me.XrTableCell17, Me.XrTableCell18, Me.XrTableCell19, Me.XrTableCell2, Me.XrTableCell20})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL.POS_ID")})
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Weight = 0.27688335188351R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL.HOLZ_SORTIMENT")})
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Weight = 0.27688334450851393R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL.HA_ID")})
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Weight = 0.2451510088563727R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL.Q_REG_ID")})
        Me.XrTableCell19.Multiline = True
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.StylePriority.UseTextAlignment = False
        Me.XrTableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell19.Weight = 0.3444958471056418R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL.POS_MENGE")})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell2.Weight = 0.34015794060800314R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL.EH_POS_MENGE")})
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Weight = 0.34015794060800314R
        '
        'ghJALVEVIAInd
        '
        Me.ghJALVEVIAInd.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJALVEVIAIndCaption})
        Me.ghJALVEVIAInd.HeightF = 25.0!
        Me.ghJALVEVIAInd.Name = "ghJALVEVIAInd"
        Me.ghJALVEVIAInd.RepeatEveryPage = True
        '
        'xrtJALVEVIAIndCaption
        '
        Me.xrtJALVEVIAIndCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtJALVEVIAIndCaption.BorderColor = System.Drawing.Color.White
        Me.xrtJALVEVIAIndCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtJALVEVIAIndCaption.ForeColor = System.Drawing.Color.White
        Me.xrtJALVEVIAIndCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0002543131!, 0.0!)
        Me.xrtJALVEVIAIndCaption.Name = "xrtJALVEVIAIndCaption"
        Me.xrtJALVEVIAIndCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtJALVEVIAIndCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.xrtJALVEVIAIndCaption.SizeF = New System.Drawing.SizeF(999.9996!, 25.0!)
        Me.xrtJALVEVIAIndCaption.StylePriority.UseBackColor = False
        Me.xrtJALVEVIAIndCaption.StylePriority.UseBorderColor = False
        Me.xrtJALVEVIAIndCaption.StylePriority.UseBorders = False
        Me.xrtJALVEVIAIndCaption.StylePriority.UseForeColor = False
        Me.xrtJALVEVIAIndCaption.StylePriority.UsePadding = False
        Me.xrtJALVEVIAIndCaption.StylePriority.UseTextAlignment = False
        Me.xrtJALVEVIAIndCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell25})
        Me.XrTableRow4.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.StylePriority.UseBackColor = False
        Me.XrTableRow4.StylePriority.UseFont = False
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "POS_ID"
        Me.XrTableCell1.Weight = 0.2066874961853027R
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.StylePriority.UseBackColor = False
        Me.XrTableCell21.StylePriority.UseBorderColor = False
        Me.XrTableCell21.Text = "HOLZ_SORTIMENT"
        Me.XrTableCell21.Weight = 0.2066874961853027R
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.StylePriority.UseBackColor = False
        Me.XrTableCell22.StylePriority.UseBorderColor = False
        Me.XrTableCell22.Text = "HA_ID"
        Me.XrTableCell22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell22.Weight = 0.18299999237060544R
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.StylePriority.UseBackColor = False
        Me.XrTableCell23.StylePriority.UseBorderColor = False
        Me.XrTableCell23.Text = "Q_REG_ID"
        Me.XrTableCell23.Weight = 0.2550000076293946R
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.StylePriority.UseBackColor = False
        Me.XrTableCell24.StylePriority.UseBorderColor = False
        Me.XrTableCell24.Text = "POS_MENGE"
        Me.XrTableCell24.Weight = 0.25500000762939457R
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.StylePriority.UseBackColor = False
        Me.XrTableCell25.StylePriority.UseBorderColor = False
        Me.XrTableCell25.Text = "EH_POS_MENGE"
        Me.XrTableCell25.Weight = 0.25500000762939445R
        '
        'rhJALVEVIAInd
        '
        Me.rhJALVEVIAInd.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlJALVEVIAIndustrie})
        Me.rhJALVEVIAInd.HeightF = 37.5!
        Me.rhJALVEVIAInd.Name = "rhJALVEVIAInd"
        '
        'xrlJALVEVIAIndustrie
        '
        Me.xrlJALVEVIAIndustrie.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlJALVEVIAIndustrie.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 10.00001!)
        Me.xrlJALVEVIAIndustrie.Name = "xrlJALVEVIAIndustrie"
        Me.xrlJALVEVIAIndustrie.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlJALVEVIAIndustrie.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlJALVEVIAIndustrie.StylePriority.UseFont = False
        Me.xrlJALVEVIAIndustrie.StylePriority.UseTextAlignment = False
        Me.xrlJALVEVIAIndustrie.Text = "JALVEVIA Industrie"
        Me.xrlJALVEVIAIndustrie.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'gfJALVEVIAInd
        '
        Me.gfJALVEVIAInd.HeightF = 14.58333!
        Me.gfJALVEVIAInd.Name = "gfJALVEVIAInd"
        '
        'TaUdp_REP_HAB_JALVEVIA_IND_SEL
        '
        Me.TaUdp_REP_HAB_JALVEVIA_IND_SEL.ClearBeforeFill = True
        '
        'dhJALVEVIAInd
        '
        Me.dhJALVEVIAInd.Condition = "[DataSource.RowCount] == 0"
        Me.dhJALVEVIAInd.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL"
        Me.dhJALVEVIAInd.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.dhJALVEVIAInd.Name = "dhJALVEVIAInd"
        '
        'drbJALVEVIAEspro
        '
        Me.drbJALVEVIAEspro.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbJALVEVIAEspro, Me.rhJALVEVIAEspro, Me.ghJALVEVIAEspro, Me.gfJALVEVIAEspro})
        Me.drbJALVEVIAEspro.DataAdapter = Me.TaUdp_REP_HAB_JALVEVIA_ESTPRO_SEL
        Me.drbJALVEVIAEspro.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL"
        Me.drbJALVEVIAEspro.DataSource = Me.DsHAB1
        Me.drbJALVEVIAEspro.FormattingRules.Add(Me.dhJALVEVIAEspro)
        Me.drbJALVEVIAEspro.Level = 2
        Me.drbJALVEVIAEspro.Name = "drbJALVEVIAEspro"
        '
        'dbJALVEVIAEspro
        '
        Me.dbJALVEVIAEspro.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJALVEVIAEspro})
        Me.dbJALVEVIAEspro.HeightF = 25.0!
        Me.dbJALVEVIAEspro.Name = "dbJALVEVIAEspro"
        '
        'xrtJALVEVIAEspro
        '
        Me.xrtJALVEVIAEspro.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtJALVEVIAEspro.BorderColor = System.Drawing.Color.White
        Me.xrtJALVEVIAEspro.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtJALVEVIAEspro.LocationFloat = New DevExpress.Utils.PointFloat(0.000549575!, 0.0!)
        Me.xrtJALVEVIAEspro.Name = "xrtJALVEVIAEspro"
        Me.xrtJALVEVIAEspro.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtJALVEVIAEspro.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.xrtJALVEVIAEspro.SizeF = New System.Drawing.SizeF(999.9993!, 25.0!)
        Me.xrtJALVEVIAEspro.StylePriority.UseBackColor = False
        Me.xrtJALVEVIAEspro.StylePriority.UseBorderColor = False
        Me.xrtJALVEVIAEspro.StylePriority.UseBorders = False
        Me.xrtJALVEVIAEspro.StylePriority.UsePadding = False
        Me.xrtJALVEVIAEspro.StylePriority.UseTextAlignment = False
        Me.xrtJALVEVIAEspro.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell31, Me.XrTableCell32, Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 1.0R
        '
        'XrTableCell31
        '
        Me.XrTableCell31.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL.HA_ID")})
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.Weight = 0.27688335188351R
        '
        'XrTableCell32
        '
        Me.XrTableCell32.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL.Q_REG_ID")})
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.Weight = 0.27688334450851393R
        '
        'XrTableCell33
        '
        Me.XrTableCell33.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL.LAENGE_GEM_VK")})
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.StylePriority.UseTextAlignment = False
        Me.XrTableCell33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell33.Weight = 0.2451510088563727R
        '
        'XrTableCell34
        '
        Me.XrTableCell34.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL.MD_GER")})
        Me.XrTableCell34.Multiline = True
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseTextAlignment = False
        Me.XrTableCell34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell34.Weight = 0.3444958471056418R
        '
        'XrTableCell35
        '
        Me.XrTableCell35.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL.FM_VOL_OR")})
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.StylePriority.UseTextAlignment = False
        Me.XrTableCell35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell35.Weight = 0.34015794060800314R
        '
        'rhJALVEVIAEspro
        '
        Me.rhJALVEVIAEspro.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlJALVEVIAEspro})
        Me.rhJALVEVIAEspro.HeightF = 36.45833!
        Me.rhJALVEVIAEspro.Name = "rhJALVEVIAEspro"
        '
        'xrlJALVEVIAEspro
        '
        Me.xrlJALVEVIAEspro.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlJALVEVIAEspro.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 10.00001!)
        Me.xrlJALVEVIAEspro.Name = "xrlJALVEVIAEspro"
        Me.xrlJALVEVIAEspro.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlJALVEVIAEspro.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlJALVEVIAEspro.StylePriority.UseFont = False
        Me.xrlJALVEVIAEspro.StylePriority.UseTextAlignment = False
        Me.xrlJALVEVIAEspro.Text = "JALVEVIA Sägewerk"
        Me.xrlJALVEVIAEspro.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ghJALVEVIAEspro
        '
        Me.ghJALVEVIAEspro.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJALVEVIAEsproCaption})
        Me.ghJALVEVIAEspro.HeightF = 25.0!
        Me.ghJALVEVIAEspro.Name = "ghJALVEVIAEspro"
        Me.ghJALVEVIAEspro.RepeatEveryPage = True
        '
        'xrtJALVEVIAEsproCaption
        '
        Me.xrtJALVEVIAEsproCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtJALVEVIAEsproCaption.BorderColor = System.Drawing.Color.White
        Me.xrtJALVEVIAEsproCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or (DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right)), DevExpress.XtraPrinting.BorderSide)
        Me.xrtJALVEVIAEsproCaption.ForeColor = System.Drawing.Color.White
        Me.xrtJALVEVIAEsproCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0002586235!, 0.0!)
        Me.xrtJALVEVIAEsproCaption.Name = "xrtJALVEVIAEsproCaption"
        Me.xrtJALVEVIAEsproCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtJALVEVIAEsproCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow5})
        Me.xrtJALVEVIAEsproCaption.SizeF = New System.Drawing.SizeF(999.9996!, 25.0!)
        Me.xrtJALVEVIAEsproCaption.StylePriority.UseBackColor = False
        Me.xrtJALVEVIAEsproCaption.StylePriority.UseBorderColor = False
        Me.xrtJALVEVIAEsproCaption.StylePriority.UseBorders = False
        Me.xrtJALVEVIAEsproCaption.StylePriority.UseForeColor = False
        Me.xrtJALVEVIAEsproCaption.StylePriority.UsePadding = False
        Me.xrtJALVEVIAEsproCaption.StylePriority.UseTextAlignment = False
        Me.xrtJALVEVIAEsproCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell10, Me.XrTableCell26, Me.XrTableCell27, Me.XrTableCell28, Me.XrTableCell29})
        Me.XrTableRow5.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.StylePriority.UseBackColor = False
        Me.XrTableRow5.StylePriority.UseFont = False
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Text = "HA_ID"
        Me.XrTableCell10.Weight = 0.2066874961853027R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.StylePriority.UseBackColor = False
        Me.XrTableCell26.StylePriority.UseBorderColor = False
        Me.XrTableCell26.Text = "Q_REG_ID"
        Me.XrTableCell26.Weight = 0.2066874961853027R
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.StylePriority.UseBackColor = False
        Me.XrTableCell27.StylePriority.UseBorderColor = False
        Me.XrTableCell27.Text = "LAENGE_GEM_VK"
        Me.XrTableCell27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell27.Weight = 0.18299999237060544R
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.StylePriority.UseBackColor = False
        Me.XrTableCell28.StylePriority.UseBorderColor = False
        Me.XrTableCell28.Text = "MD_GER"
        Me.XrTableCell28.Weight = 0.2550000076293946R
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.StylePriority.UseBackColor = False
        Me.XrTableCell29.StylePriority.UseBorderColor = False
        Me.XrTableCell29.Text = "FM_VOL_OR"
        Me.XrTableCell29.Weight = 0.25500000762939457R
        '
        'gfJALVEVIAEspro
        '
        Me.gfJALVEVIAEspro.HeightF = 16.31355!
        Me.gfJALVEVIAEspro.Name = "gfJALVEVIAEspro"
        '
        'TaUdp_REP_HAB_JALVEVIA_ESTPRO_SEL
        '
        Me.TaUdp_REP_HAB_JALVEVIA_ESTPRO_SEL.ClearBeforeFill = True
        '
        'dhJALVEVIAEspro
        '
        Me.dhJALVEVIAEspro.Condition = "[DataSource.RowCount] == 0"
        Me.dhJALVEVIAEspro.DataMember = "udp_REP_HAB_KOPF_SEL.udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL"
        Me.dhJALVEVIAEspro.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.dhJALVEVIAEspro.Name = "dhJALVEVIAEspro"
        '
        'R_HAB
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbHAB, Me.TopMargin, Me.BottomMargin, Me.drbLos, Me.drbJALVEVIAIndustrie, Me.drbJALVEVIAEspro})
        Me.DataAdapter = Me.taUdp_REP_HAB_KOPF_SEL
        Me.DataMember = "udp_REP_HAB_KOPF_SEL"
        Me.DataSource = Me.DsHAB1
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!)
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.dhLosVisible, Me.dhHabGroupVisible, Me.dbHabVisible, Me.dhJALVEVIAEspro, Me.dhJALVEVIAInd})
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(51.0!, 49.0!, 116.0!, 66.0!)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "22.1"
        CType(Me.DsHAB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtAnspData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtAnsp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtHabdatenSummen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtHabdatenSummenCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJALVEVIAInd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJALVEVIAIndCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJALVEVIAEspro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJALVEVIAEsproCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
