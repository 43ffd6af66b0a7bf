Partial Class R_RechSo
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Visual Basic-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_RechSo))
        Me.dbKopf = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlStornoInfo = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTyp = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrrtZustext1 = New DevExpress.XtraReports.UI.XRRichText()
        Me.xrlKundeFimaValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLagerort = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechnungNrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSachbearbeiter = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLeistung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechDatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechnungNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundennrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSteuernrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundennr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSteuernr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRech = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeNationValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeAnredeValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMandantAdr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeOrtValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundePLZValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeStrasseValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlMandantAdress = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMandantKurz = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrpbLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooter1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpbPEFCLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.DsRechSo1 = New CylaRa.dsRechSo()
        Me.TaWfp_REP_RECH_KOPF_SEL = New CylaRa.dsRechSoTableAdapters.taWfp_REP_RECH_KOPF_SEL()
        Me.taWfp_REP_ADR_Kunde_SEL = New CylaRa.dsRechSoTableAdapters.taWfp_REP_ADR_Kunde_SEL()
        Me.taWfp_REP_ADR_Mandant_SEL = New CylaRa.dsRechSoTableAdapters.taWfp_REP_ADR_Mandant_SEL()
        Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.drbArtikel = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbArtikel = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTableWaren = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRowWaren = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellWaren = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rfArtikel = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlSumArtikel = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumArtikelValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghArtikel = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLine9 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrTableWarenCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrRowWarenCaption = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrCellWarenCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrrtZustext2 = New DevExpress.XtraReports.UI.XRRichText()
        Me.drbHolz = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbHolz = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTableHolz = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRowHolz = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellHolz = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rfHolz = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrlLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlSumStuckValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumKubValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumPriceValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumStuck = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumKub = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumPrice = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumMengenValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumMengen = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghHolz = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTableHolzCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrRowHolzCaption = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrCellHolzCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine()
        Me.drbAbschlag = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlMwstAbschlag = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPreisAbschlag = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoberechtigtAbschlag = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine7 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlAbschlagen = New DevExpress.XtraReports.UI.XRLabel()
        Me.TaWfp_REP_RECH_ABSCHLAG_SEL = New CylaRa.dsRechSoTableAdapters.taWfp_REP_RECH_ABSCHLAG_SEL()
        Me.frAbschlag = New DevExpress.XtraReports.UI.FormattingRule()
        Me.TaWfp_REP_RECH_MWST_SEL = New CylaRa.dsRechSoTableAdapters.taWfp_REP_RECH_MWST_SEL()
        Me.DetailReport = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.Detail1 = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader1 = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine()
        Me.ReportFooter1 = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrlRechBetragTagBisZum = New DevExpress.XtraReports.UI.XRLabel()
        Me.frSkonto2 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.xrlNettoTage = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechBetragZahlbar = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlDatumNetto = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAusSkonto2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAusSkonto1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.frSkonto1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.xrlSkontoPreis2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoGrund1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoGrund2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoPreis1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBruttoPreis = New DevExpress.XtraReports.UI.XRLabel()
        Me.frSkonto12 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.xrlBruttoSkontoPreis2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBruttoSkontoPreis1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrtSkonto2_perc = New DevExpress.XtraReports.UI.XRRichText()
        Me.xrtSkonto1_perc = New DevExpress.XtraReports.UI.XRRichText()
        Me.GesamtBruttoPreis = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlGesamtBrutto = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine6 = New DevExpress.XtraReports.UI.XRLine()
        Me.drbHolzMWST = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.Detail2 = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader2 = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlPreisHolz = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoberechtigtHolz = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMwstHolz = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tawfp_REP_RECH_MWST_HOLZ_SEL = New CylaRa.dsRechSoTableAdapters.tawfp_REP_RECH_MWST_HOLZ_SEL()
        Me.drbWarenMWST = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.Detail3 = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader3 = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlPreisArtikel = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoberechtigtArtikel = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMwstArtikel = New DevExpress.XtraReports.UI.XRLabel()
        Me.Tawfp_REP_RECH_MWST_WAREN_SEL = New CylaRa.dsRechSoTableAdapters.tawfp_REP_RECH_MWST_WAREN_SEL()
        Me.TacCust_wfp_REP_RECH_KOPF_SEL1 = New CylaRa.dsRechSoTableAdapters.tacCust_wfp_REP_RECH_KOPF_SEL()
        Me.TaCust_wfp_REP_RECH_FUSS_SEL1 = New CylaRa.dsRechSoTableAdapters.taCust_wfp_REP_RECH_FUSS_SEL()
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsRechSo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableWaren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableWarenCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrrtZustext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableHolz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableHolzCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSkonto2_perc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSkonto1_perc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbKopf
        '
        Me.dbKopf.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlStornoInfo, Me.xrlTyp, Me.xrrtZustext1, Me.xrlKundeFimaValue, Me.xrlKundeName, Me.xrlLagerort, Me.xrlCaption, Me.XrLabel8, Me.XrLabel7, Me.XrLabel6, Me.xrlRechnungNrValue, Me.xrlSachbearbeiter, Me.xrlLeistung, Me.xrlRechDatum, Me.xrlRechnungNr, Me.xrlKundennrValue, Me.xrlSteuernrValue, Me.xrlKundennr, Me.xrlSteuernr, Me.xrlRech, Me.xrlKundeNationValue, Me.xrlKundeAnredeValue, Me.xrlMandantAdr, Me.xrlKundeOrtValue, Me.xrlKundePLZValue, Me.xrlKundeStrasseValue})
        Me.dbKopf.HeightF = 326.1734!
        Me.dbKopf.Name = "dbKopf"
        Me.dbKopf.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbKopf.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlStornoInfo
        '
        Me.xrlStornoInfo.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlStornoInfo.ForeColor = System.Drawing.Color.Red
        Me.xrlStornoInfo.LocationFloat = New DevExpress.Utils.PointFloat(10.0043!, 223.8333!)
        Me.xrlStornoInfo.Name = "xrlStornoInfo"
        Me.xrlStornoInfo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlStornoInfo.SizeF = New System.Drawing.SizeF(706.9958!, 24.04167!)
        Me.xrlStornoInfo.StylePriority.UseFont = False
        Me.xrlStornoInfo.StylePriority.UseForeColor = False
        Me.xrlStornoInfo.StylePriority.UseTextAlignment = False
        Me.xrlStornoInfo.Tag = "STORNO"
        Me.xrlStornoInfo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlTyp
        '
        Me.xrlTyp.Font = New DevExpress.Drawing.DXFont("Arial", 16.0!)
        Me.xrlTyp.LocationFloat = New DevExpress.Utils.PointFloat(166.6217!, 188.5!)
        Me.xrlTyp.Name = "xrlTyp"
        Me.xrlTyp.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTyp.SizeF = New System.Drawing.SizeF(550.3783!, 34.45836!)
        Me.xrlTyp.StylePriority.UseFont = False
        Me.xrlTyp.StylePriority.UseTextAlignment = False
        Me.xrlTyp.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrrtZustext1
        '
        Me.xrrtZustext1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrrtZustext1.LocationFloat = New DevExpress.Utils.PointFloat(9.999541!, 293.1733!)
        Me.xrrtZustext1.Name = "xrrtZustext1"
        Me.xrrtZustext1.SerializableRtfString = resources.GetString("xrrtZustext1.SerializableRtfString")
        Me.xrrtZustext1.SizeF = New System.Drawing.SizeF(707.0005!, 23.00003!)
        Me.xrrtZustext1.StylePriority.UseFont = False
        '
        'xrlKundeFimaValue
        '
        Me.xrlKundeFimaValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.FIRMA")})
        Me.xrlKundeFimaValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeFimaValue.LocationFloat = New DevExpress.Utils.PointFloat(10.00261!, 72.99998!)
        Me.xrlKundeFimaValue.Name = "xrlKundeFimaValue"
        Me.xrlKundeFimaValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeFimaValue.SizeF = New System.Drawing.SizeF(368.4603!, 20.0!)
        Me.xrlKundeFimaValue.StylePriority.UseFont = False
        Me.xrlKundeFimaValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeFimaValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundeName
        '
        Me.xrlKundeName.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeName.LocationFloat = New DevExpress.Utils.PointFloat(10.00261!, 52.99997!)
        Me.xrlKundeName.Name = "xrlKundeName"
        Me.xrlKundeName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeName.SizeF = New System.Drawing.SizeF(368.4603!, 20.0!)
        Me.xrlKundeName.StylePriority.UseFont = False
        Me.xrlKundeName.StylePriority.UseTextAlignment = False
        Me.xrlKundeName.Text = "[wfp_REP_ADR_Kunde_SEL.VORNAME] [wfp_REP_ADR_Kunde_SEL.NAME]"
        Me.xrlKundeName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlLagerort
        '
        Me.xrlLagerort.LocationFloat = New DevExpress.Utils.PointFloat(10.0043!, 258.2916!)
        Me.xrlLagerort.Name = "xrlLagerort"
        Me.xrlLagerort.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLagerort.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.xrlLagerort.StylePriority.UseTextAlignment = False
        Me.xrlLagerort.Text = "Lagerort:"
        Me.xrlLagerort.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlCaption
        '
        Me.xrlCaption.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.BERICHTART")})
        Me.xrlCaption.Font = New DevExpress.Drawing.DXFont("Arial", 16.0!)
        Me.xrlCaption.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 188.5!)
        Me.xrlCaption.Name = "xrlCaption"
        Me.xrlCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlCaption.SizeF = New System.Drawing.SizeF(156.6217!, 34.45836!)
        Me.xrlCaption.StylePriority.UseFont = False
        Me.xrlCaption.StylePriority.UseTextAlignment = False
        Me.xrlCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel8.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(528.5!, 108.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(188.5!, 15.0!)
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel7
        '
        Me.XrLabel7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel7.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(528.5!, 92.99998!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(188.5!, 14.99999!)
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.DATUM_RECH", "{0:dd.MM.yyyy}")})
        Me.XrLabel6.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(528.5!, 77.99996!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(188.5!, 15.0!)
        Me.XrLabel6.StylePriority.UseBorders = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlRechnungNrValue
        '
        Me.xrlRechnungNrValue.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrlRechnungNrValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.RE_NUMMER")})
        Me.xrlRechnungNrValue.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlRechnungNrValue.LocationFloat = New DevExpress.Utils.PointFloat(528.5!, 62.99995!)
        Me.xrlRechnungNrValue.Name = "xrlRechnungNrValue"
        Me.xrlRechnungNrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechnungNrValue.SizeF = New System.Drawing.SizeF(188.5!, 15.0!)
        Me.xrlRechnungNrValue.StylePriority.UseBorders = False
        Me.xrlRechnungNrValue.StylePriority.UseFont = False
        Me.xrlRechnungNrValue.StylePriority.UseTextAlignment = False
        Me.xrlRechnungNrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSachbearbeiter
        '
        Me.xrlSachbearbeiter.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSachbearbeiter.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlSachbearbeiter.LocationFloat = New DevExpress.Utils.PointFloat(403.1255!, 108.0!)
        Me.xrlSachbearbeiter.Name = "xrlSachbearbeiter"
        Me.xrlSachbearbeiter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSachbearbeiter.SizeF = New System.Drawing.SizeF(125.3747!, 15.0!)
        Me.xrlSachbearbeiter.StylePriority.UseBorders = False
        Me.xrlSachbearbeiter.StylePriority.UseFont = False
        Me.xrlSachbearbeiter.StylePriority.UseTextAlignment = False
        Me.xrlSachbearbeiter.Text = "Sachbearbeiter:"
        Me.xrlSachbearbeiter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlLeistung
        '
        Me.xrlLeistung.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlLeistung.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlLeistung.LocationFloat = New DevExpress.Utils.PointFloat(403.1255!, 92.99998!)
        Me.xrlLeistung.Name = "xrlLeistung"
        Me.xrlLeistung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLeistung.SizeF = New System.Drawing.SizeF(125.3746!, 14.99999!)
        Me.xrlLeistung.StylePriority.UseBorders = False
        Me.xrlLeistung.StylePriority.UseFont = False
        Me.xrlLeistung.StylePriority.UseTextAlignment = False
        Me.xrlLeistung.Text = "Leistungserbringung:"
        Me.xrlLeistung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlRechDatum
        '
        Me.xrlRechDatum.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlRechDatum.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlRechDatum.LocationFloat = New DevExpress.Utils.PointFloat(403.1255!, 77.99997!)
        Me.xrlRechDatum.Name = "xrlRechDatum"
        Me.xrlRechDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechDatum.SizeF = New System.Drawing.SizeF(125.3746!, 15.0!)
        Me.xrlRechDatum.StylePriority.UseBorders = False
        Me.xrlRechDatum.StylePriority.UseFont = False
        Me.xrlRechDatum.StylePriority.UseTextAlignment = False
        Me.xrlRechDatum.Text = "Rechnungsdatum"
        Me.xrlRechDatum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlRechnungNr
        '
        Me.xrlRechnungNr.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlRechnungNr.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlRechnungNr.LocationFloat = New DevExpress.Utils.PointFloat(403.1255!, 62.99994!)
        Me.xrlRechnungNr.Name = "xrlRechnungNr"
        Me.xrlRechnungNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechnungNr.SizeF = New System.Drawing.SizeF(125.3747!, 15.0!)
        Me.xrlRechnungNr.StylePriority.UseBorders = False
        Me.xrlRechnungNr.StylePriority.UseFont = False
        Me.xrlRechnungNr.StylePriority.UseTextAlignment = False
        Me.xrlRechnungNr.Text = "Rechnung Nr."
        Me.xrlRechnungNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlKundennrValue
        '
        Me.xrlKundennrValue.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlKundennrValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.NUMMER")})
        Me.xrlKundennrValue.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlKundennrValue.LocationFloat = New DevExpress.Utils.PointFloat(528.5!, 47.99997!)
        Me.xrlKundennrValue.Name = "xrlKundennrValue"
        Me.xrlKundennrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundennrValue.SizeF = New System.Drawing.SizeF(188.5001!, 15.0!)
        Me.xrlKundennrValue.StylePriority.UseBorders = False
        Me.xrlKundennrValue.StylePriority.UseFont = False
        Me.xrlKundennrValue.StylePriority.UseTextAlignment = False
        Me.xrlKundennrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSteuernrValue
        '
        Me.xrlSteuernrValue.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSteuernrValue.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlSteuernrValue.LocationFloat = New DevExpress.Utils.PointFloat(528.5002!, 32.99996!)
        Me.xrlSteuernrValue.Name = "xrlSteuernrValue"
        Me.xrlSteuernrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSteuernrValue.SizeF = New System.Drawing.SizeF(188.4998!, 15.0!)
        Me.xrlSteuernrValue.StylePriority.UseBorders = False
        Me.xrlSteuernrValue.StylePriority.UseFont = False
        Me.xrlSteuernrValue.StylePriority.UseTextAlignment = False
        Me.xrlSteuernrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlKundennr
        '
        Me.xrlKundennr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlKundennr.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlKundennr.LocationFloat = New DevExpress.Utils.PointFloat(403.1255!, 47.99996!)
        Me.xrlKundennr.Name = "xrlKundennr"
        Me.xrlKundennr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundennr.SizeF = New System.Drawing.SizeF(125.3747!, 15.0!)
        Me.xrlKundennr.StylePriority.UseBorders = False
        Me.xrlKundennr.StylePriority.UseFont = False
        Me.xrlKundennr.StylePriority.UseTextAlignment = False
        Me.xrlKundennr.Text = "Ihre Kundennr.:"
        Me.xrlKundennr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSteuernr
        '
        Me.xrlSteuernr.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlSteuernr.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlSteuernr.LocationFloat = New DevExpress.Utils.PointFloat(403.1254!, 32.99996!)
        Me.xrlSteuernr.Name = "xrlSteuernr"
        Me.xrlSteuernr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSteuernr.SizeF = New System.Drawing.SizeF(125.3748!, 15.0!)
        Me.xrlSteuernr.StylePriority.UseBorders = False
        Me.xrlSteuernr.StylePriority.UseFont = False
        Me.xrlSteuernr.StylePriority.UseTextAlignment = False
        Me.xrlSteuernr.Text = "Ihre Steuernr.:"
        Me.xrlSteuernr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlRech
        '
        Me.xrlRech.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlRech.Font = New DevExpress.Drawing.DXFont("Arial", 6.0!)
        Me.xrlRech.LocationFloat = New DevExpress.Utils.PointFloat(403.1254!, 10.0!)
        Me.xrlRech.Name = "xrlRech"
        Me.xrlRech.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRech.SizeF = New System.Drawing.SizeF(313.8746!, 23.0!)
        Me.xrlRech.StylePriority.UseBorders = False
        Me.xrlRech.StylePriority.UseFont = False
        Me.xrlRech.StylePriority.UseTextAlignment = False
        Me.xrlRech.Text = "Bitte Rechnungsnr. und Kundennr. bei Rückfragen und Zahlungen angeben"
        Me.xrlRech.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlKundeNationValue
        '
        Me.xrlKundeNationValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.T_NATIONENLANG")})
        Me.xrlKundeNationValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeNationValue.LocationFloat = New DevExpress.Utils.PointFloat(9.999817!, 148.0!)
        Me.xrlKundeNationValue.Name = "xrlKundeNationValue"
        Me.xrlKundeNationValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeNationValue.SizeF = New System.Drawing.SizeF(368.4631!, 20.0!)
        Me.xrlKundeNationValue.StylePriority.UseFont = False
        Me.xrlKundeNationValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeNationValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundeAnredeValue
        '
        Me.xrlKundeAnredeValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.ANREDE")})
        Me.xrlKundeAnredeValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeAnredeValue.LocationFloat = New DevExpress.Utils.PointFloat(9.999969!, 32.99999!)
        Me.xrlKundeAnredeValue.Name = "xrlKundeAnredeValue"
        Me.xrlKundeAnredeValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeAnredeValue.SizeF = New System.Drawing.SizeF(368.463!, 20.0!)
        Me.xrlKundeAnredeValue.StylePriority.UseFont = False
        Me.xrlKundeAnredeValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeAnredeValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlMandantAdr
        '
        Me.xrlMandantAdr.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Mandant_SEL.FULL_ADR")})
        Me.xrlMandantAdr.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!, DevExpress.Drawing.DXFontStyle.Underline)
        Me.xrlMandantAdr.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 10.00001!)
        Me.xrlMandantAdr.Name = "xrlMandantAdr"
        Me.xrlMandantAdr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMandantAdr.SizeF = New System.Drawing.SizeF(354.2584!, 15.0!)
        Me.xrlMandantAdr.StylePriority.UseFont = False
        '
        'xrlKundeOrtValue
        '
        Me.xrlKundeOrtValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.ORT")})
        Me.xrlKundeOrtValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeOrtValue.LocationFloat = New DevExpress.Utils.PointFloat(54.99999!, 128.0!)
        Me.xrlKundeOrtValue.Name = "xrlKundeOrtValue"
        Me.xrlKundeOrtValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeOrtValue.SizeF = New System.Drawing.SizeF(323.463!, 20.00002!)
        Me.xrlKundeOrtValue.StylePriority.UseFont = False
        Me.xrlKundeOrtValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeOrtValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundePLZValue
        '
        Me.xrlKundePLZValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.PLZ")})
        Me.xrlKundePLZValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundePLZValue.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 128.0!)
        Me.xrlKundePLZValue.Name = "xrlKundePLZValue"
        Me.xrlKundePLZValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundePLZValue.SizeF = New System.Drawing.SizeF(45.0!, 20.0!)
        Me.xrlKundePLZValue.StylePriority.UseFont = False
        Me.xrlKundePLZValue.StylePriority.UseTextAlignment = False
        Me.xrlKundePLZValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundeStrasseValue
        '
        Me.xrlKundeStrasseValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.STRASSE")})
        Me.xrlKundeStrasseValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeStrasseValue.LocationFloat = New DevExpress.Utils.PointFloat(9.999817!, 92.99998!)
        Me.xrlKundeStrasseValue.Name = "xrlKundeStrasseValue"
        Me.xrlKundeStrasseValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeStrasseValue.SizeF = New System.Drawing.SizeF(368.4631!, 20.0!)
        Me.xrlKundeStrasseValue.StylePriority.UseFont = False
        Me.xrlKundeStrasseValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeStrasseValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine3, Me.xrlMandantAdress, Me.xrlMandantKurz, Me.XrLine1, Me.xrpbLogo})
        Me.TopMargin.HeightF = 157.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLine3
        '
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(663.8838!, 120.04!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(62.07465!, 10.50001!)
        '
        'xrlMandantAdress
        '
        Me.xrlMandantAdress.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Mandant_SEL.ADRESSE")})
        Me.xrlMandantAdress.Font = New DevExpress.Drawing.DXFont("Tahoma", 12.0!, DevExpress.Drawing.DXFontStyle.Bold Or DevExpress.Drawing.DXFontStyle.Italic)
        Me.xrlMandantAdress.LocationFloat = New DevExpress.Utils.PointFloat(10.00008!, 84.04168!)
        Me.xrlMandantAdress.Name = "xrlMandantAdress"
        Me.xrlMandantAdress.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMandantAdress.SizeF = New System.Drawing.SizeF(515.1334!, 23.0!)
        Me.xrlMandantAdress.StylePriority.UseFont = False
        Me.xrlMandantAdress.StylePriority.UseTextAlignment = False
        Me.xrlMandantAdress.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlMandantKurz
        '
        Me.xrlMandantKurz.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Mandant_SEL.KURZBEZEICHNUNG")})
        Me.xrlMandantKurz.Font = New DevExpress.Drawing.DXFont("Tahoma", 18.0!, DevExpress.Drawing.DXFontStyle.Bold Or DevExpress.Drawing.DXFontStyle.Italic)
        Me.xrlMandantKurz.LocationFloat = New DevExpress.Utils.PointFloat(10.00003!, 55.83334!)
        Me.xrlMandantKurz.Name = "xrlMandantKurz"
        Me.xrlMandantKurz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMandantKurz.SizeF = New System.Drawing.SizeF(515.1334!, 28.20833!)
        Me.xrlMandantKurz.StylePriority.UseFont = False
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 120.04!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(525.1335!, 10.50001!)
        '
        'xrpbLogo
        '
        Me.xrpbLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbLogo.ImageSource"))
        Me.xrpbLogo.LocationFloat = New DevExpress.Utils.PointFloat(525.1335!, 32.7084!)
        Me.xrpbLogo.Name = "xrpbLogo"
        Me.xrpbLogo.SizeF = New System.Drawing.SizeF(138.7503!, 114.2916!)
        Me.xrpbLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel21, Me.XrLabel20, Me.XrLabel15, Me.XrLabel16, Me.XrLabel17, Me.XrLabel18, Me.XrLabel19, Me.XrLabel11, Me.XrLabel12, Me.XrLabel13, Me.XrLabel14, Me.XrLabel9, Me.XrLabel10, Me.XrLabel5, Me.XrLabel4, Me.XrLabel3, Me.XrLabel2, Me.xrlFooter1, Me.xrpbPEFCLogo})
        Me.BottomMargin.HeightF = 111.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel21
        '
        Me.XrLabel21.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(432.9999!, 61.88145!)
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.StylePriority.UseTextAlignment = False
        Me.XrLabel21.Text = "info@forest-coop.example"
        Me.XrLabel21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel20
        '
        Me.XrLabel20.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(134.3301!, 61.38145!)
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel20.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.StylePriority.UseTextAlignment = False
        Me.XrLabel20.Text = "www.forest-coop.example"
        Me.XrLabel20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel15
        '
        Me.XrLabel15.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(557.3332!, 10.50002!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(168.6259!, 10.0!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "Musterbank Beispielstadt"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel16
        '
        Me.XrLabel16.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(557.3332!, 20.49999!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(168.6259!, 9.999998!)
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "BLZ: 000 000 00"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel17
        '
        Me.XrLabel17.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(557.3299!, 30.49997!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(168.6292!, 10.0!)
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.Text = "Konto-Nr. 000 000 000"
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel18
        '
        Me.XrLabel18.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(557.33!, 40.50007!)
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel18.SizeF = New System.Drawing.SizeF(168.6291!, 10.0!)
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        Me.XrLabel18.Text = "IBAN: DE00 0000 0000 0000 0000 00"
        Me.XrLabel18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel19
        '
        Me.XrLabel19.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(557.3332!, 50.50004!)
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel19.SizeF = New System.Drawing.SizeF(168.6259!, 9.999996!)
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.StylePriority.UseTextAlignment = False
        Me.XrLabel19.Text = "BIC: XXXXDEXXXXX"
        Me.XrLabel19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(432.9999!, 10.50002!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "Geschäftszeit:"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(432.9999!, 20.49999!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "Mo. – Do.  8.00 – 12.00 Uhr"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel13
        '
        Me.XrLabel13.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(432.9999!, 30.49997!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "Tel  +49 (0) 0000-00000"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel14
        '
        Me.XrLabel14.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(433.0001!, 40.50007!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "Fax +49 (0) 0000-00001"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(134.3301!, 9.99998!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(170.97!, 10.0!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "kontrolliert, nachhaltig, umweltgerecht"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(134.3301!, 20.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(170.97!, 10.0!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "PEFC-Zertifikat-Nr.: PEFC/00-00-0000"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(10.00008!, 50.49999!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "Max Mustermann"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(10.00008!, 40.50001!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "Geschäftsführer:"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 30.50003!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "Steuer-Nr. 000/000/00000"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 20.50001!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "UID: DE 000 000 000"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooter1
        '
        Me.xrlFooter1.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooter1.LocationFloat = New DevExpress.Utils.PointFloat(10.00008!, 10.00002!)
        Me.xrlFooter1.Name = "xrlFooter1"
        Me.xrlFooter1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFooter1.SizeF = New System.Drawing.SizeF(124.33!, 10.0!)
        Me.xrlFooter1.StylePriority.UseFont = False
        Me.xrlFooter1.StylePriority.UseTextAlignment = False
        Me.xrlFooter1.Text = "Gerichtsort: Beispielstadt"
        Me.xrlFooter1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrpbPEFCLogo
        '
        Me.xrpbPEFCLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbPEFCLogo.ImageSource"))
        Me.xrpbPEFCLogo.LocationFloat = New DevExpress.Utils.PointFloat(340.3001!, 9.999974!)
        Me.xrpbPEFCLogo.Name = "xrpbPEFCLogo"
        Me.xrpbPEFCLogo.SizeF = New System.Drawing.SizeF(58.95831!, 50.74997!)
        Me.xrpbPEFCLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'DsRechSo1
        '
        Me.DsRechSo1.DataSetName = "dsRechSo"
        Me.DsRechSo1.EnforceConstraints = False
        Me.DsRechSo1.Locale = New System.Globalization.CultureInfo("de")
        Me.DsRechSo1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TaWfp_REP_RECH_KOPF_SEL
        '
        Me.TaWfp_REP_RECH_KOPF_SEL.ClearBeforeFill = True
        '
        'taWfp_REP_ADR_Kunde_SEL
        '
        Me.taWfp_REP_ADR_Kunde_SEL.ClearBeforeFill = True
        '
        'taWfp_REP_ADR_Mandant_SEL
        '
        Me.taWfp_REP_ADR_Mandant_SEL.ClearBeforeFill = True
        '
        'XrControlStyle1
        '
        Me.XrControlStyle1.Name = "XrControlStyle1"
        Me.XrControlStyle1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'drbArtikel
        '
        Me.drbArtikel.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbArtikel, Me.rfArtikel, Me.ghArtikel})
        Me.drbArtikel.DataSource = Me.DsRechSo1
        Me.drbArtikel.Level = 2
        Me.drbArtikel.Name = "drbArtikel"
        '
        'dbArtikel
        '
        Me.dbArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableWaren})
        Me.dbArtikel.HeightF = 15.57841!
        Me.dbArtikel.Name = "dbArtikel"
        '
        'XrTableWaren
        '
        Me.XrTableWaren.BorderColor = System.Drawing.Color.Black
        Me.XrTableWaren.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableWaren.LocationFloat = New DevExpress.Utils.PointFloat(0.999879!, 0.0!)
        Me.XrTableWaren.Name = "XrTableWaren"
        Me.XrTableWaren.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableWaren.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRowWaren})
        Me.XrTableWaren.SizeF = New System.Drawing.SizeF(724.9586!, 15.0!)
        Me.XrTableWaren.StylePriority.UseBorderColor = False
        Me.XrTableWaren.StylePriority.UseFont = False
        Me.XrTableWaren.StylePriority.UsePadding = False
        '
        'XrTableRowWaren
        '
        Me.XrTableRowWaren.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellWaren})
        Me.XrTableRowWaren.Name = "XrTableRowWaren"
        Me.XrTableRowWaren.Weight = 1.0R
        '
        'XrTableCellWaren
        '
        Me.XrTableCellWaren.CanShrink = True
        Me.XrTableCellWaren.Name = "XrTableCellWaren"
        Me.XrTableCellWaren.Text = "XrTableCellWaren"
        Me.XrTableCellWaren.Weight = 3.0R
        '
        'rfArtikel
        '
        Me.rfArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine2, Me.xrlSumArtikel, Me.xrlSumArtikelValue})
        Me.rfArtikel.HeightF = 61.29163!
        Me.rfArtikel.Name = "rfArtikel"
        '
        'XrLine2
        '
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(725.9585!, 10.5!)
        '
        'xrlSumArtikel
        '
        Me.xrlSumArtikel.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlSumArtikel.LocationFloat = New DevExpress.Utils.PointFloat(640.2085!, 12.38348!)
        Me.xrlSumArtikel.Name = "xrlSumArtikel"
        Me.xrlSumArtikel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumArtikel.SizeF = New System.Drawing.SizeF(85.74994!, 11.75!)
        Me.xrlSumArtikel.StylePriority.UseFont = False
        Me.xrlSumArtikel.StylePriority.UseTextAlignment = False
        Me.xrlSumArtikel.Text = "Preis/€"
        Me.xrlSumArtikel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlSumArtikelValue
        '
        Me.xrlSumArtikelValue.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlSumArtikelValue.LocationFloat = New DevExpress.Utils.PointFloat(640.2085!, 24.13346!)
        Me.xrlSumArtikelValue.Name = "xrlSumArtikelValue"
        Me.xrlSumArtikelValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumArtikelValue.SizeF = New System.Drawing.SizeF(85.75!, 11.75!)
        Me.xrlSumArtikelValue.StylePriority.UseFont = False
        Me.xrlSumArtikelValue.StylePriority.UseTextAlignment = False
        Me.xrlSumArtikelValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ghArtikel
        '
        Me.ghArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine9, Me.XrTableWarenCaption})
        Me.ghArtikel.HeightF = 25.50006!
        Me.ghArtikel.Name = "ghArtikel"
        Me.ghArtikel.RepeatEveryPage = True
        '
        'XrLine9
        '
        Me.XrLine9.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 15.00005!)
        Me.XrLine9.Name = "XrLine9"
        Me.XrLine9.SizeF = New System.Drawing.SizeF(725.9585!, 10.5!)
        '
        'XrTableWarenCaption
        '
        Me.XrTableWarenCaption.BorderColor = System.Drawing.Color.Black
        Me.XrTableWarenCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableWarenCaption.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 0.0!)
        Me.XrTableWarenCaption.Name = "XrTableWarenCaption"
        Me.XrTableWarenCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableWarenCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrRowWarenCaption})
        Me.XrTableWarenCaption.SizeF = New System.Drawing.SizeF(724.9585!, 15.0!)
        Me.XrTableWarenCaption.StylePriority.UseBorderColor = False
        Me.XrTableWarenCaption.StylePriority.UseFont = False
        Me.XrTableWarenCaption.StylePriority.UsePadding = False
        '
        'XrRowWarenCaption
        '
        Me.XrRowWarenCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrCellWarenCaption})
        Me.XrRowWarenCaption.Name = "XrRowWarenCaption"
        Me.XrRowWarenCaption.Weight = 1.0R
        '
        'XrCellWarenCaption
        '
        Me.XrCellWarenCaption.Name = "XrCellWarenCaption"
        Me.XrCellWarenCaption.Weight = 3.0R
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrrtZustext2})
        Me.ReportFooter.HeightF = 27.85422!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'xrrtZustext2
        '
        Me.xrrtZustext2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrrtZustext2.LocationFloat = New DevExpress.Utils.PointFloat(9.999541!, 0.0!)
        Me.xrrtZustext2.Name = "xrrtZustext2"
        Me.xrrtZustext2.SerializableRtfString = resources.GetString("xrrtZustext2.SerializableRtfString")
        Me.xrrtZustext2.SizeF = New System.Drawing.SizeF(707.0005!, 23.00003!)
        Me.xrrtZustext2.StylePriority.UseFont = False
        '
        'drbHolz
        '
        Me.drbHolz.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbHolz, Me.rfHolz, Me.ghHolz})
        Me.drbHolz.DataSource = Me.DsRechSo1
        Me.drbHolz.Level = 0
        Me.drbHolz.Name = "drbHolz"
        '
        'dbHolz
        '
        Me.dbHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableHolz})
        Me.dbHolz.HeightF = 15.0!
        Me.dbHolz.Name = "dbHolz"
        '
        'XrTableHolz
        '
        Me.XrTableHolz.BorderColor = System.Drawing.Color.Black
        Me.XrTableHolz.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableHolz.LocationFloat = New DevExpress.Utils.PointFloat(0.999879!, 0.0!)
        Me.XrTableHolz.Name = "XrTableHolz"
        Me.XrTableHolz.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableHolz.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRowHolz})
        Me.XrTableHolz.SizeF = New System.Drawing.SizeF(724.9585!, 15.0!)
        Me.XrTableHolz.StylePriority.UseBorderColor = False
        Me.XrTableHolz.StylePriority.UseFont = False
        Me.XrTableHolz.StylePriority.UsePadding = False
        '
        'XrTableRowHolz
        '
        Me.XrTableRowHolz.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellHolz})
        Me.XrTableRowHolz.Name = "XrTableRowHolz"
        Me.XrTableRowHolz.Weight = 1.0R
        '
        'XrTableCellHolz
        '
        Me.XrTableCellHolz.Name = "XrTableCellHolz"
        Me.XrTableCellHolz.Text = "XrTableCellHolz"
        Me.XrTableCellHolz.Weight = 3.0R
        '
        'rfHolz
        '
        Me.rfHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlLine3, Me.xrlSumStuckValue, Me.xrlSumKubValue, Me.xrlSumPriceValue, Me.xrlSumStuck, Me.xrlSumKub, Me.xrlSumPrice, Me.xrlSumMengenValue, Me.xrlSumMengen})
        Me.rfHolz.HeightF = 46.80068!
        Me.rfHolz.Name = "rfHolz"
        '
        'xrlLine3
        '
        Me.xrlLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrlLine3.Name = "xrlLine3"
        Me.xrlLine3.SizeF = New System.Drawing.SizeF(725.9584!, 10.5!)
        '
        'xrlSumStuckValue
        '
        Me.xrlSumStuckValue.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumStuckValue.BorderWidth = 0.5!
        Me.xrlSumStuckValue.Font = New DevExpress.Drawing.DXFont("Arial Narrow", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlSumStuckValue.LocationFloat = New DevExpress.Utils.PointFloat(466.325!, 25.05062!)
        Me.xrlSumStuckValue.Name = "xrlSumStuckValue"
        Me.xrlSumStuckValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumStuckValue.SizeF = New System.Drawing.SizeF(65.33185!, 11.75!)
        Me.xrlSumStuckValue.StylePriority.UseBorders = False
        Me.xrlSumStuckValue.StylePriority.UseBorderWidth = False
        Me.xrlSumStuckValue.StylePriority.UseFont = False
        Me.xrlSumStuckValue.StylePriority.UseTextAlignment = False
        Me.xrlSumStuckValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlSumKubValue
        '
        Me.xrlSumKubValue.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumKubValue.BorderWidth = 0.5!
        Me.xrlSumKubValue.Font = New DevExpress.Drawing.DXFont("Arial Narrow", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlSumKubValue.LocationFloat = New DevExpress.Utils.PointFloat(531.66!, 25.05062!)
        Me.xrlSumKubValue.Name = "xrlSumKubValue"
        Me.xrlSumKubValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumKubValue.SizeF = New System.Drawing.SizeF(108.9147!, 11.75!)
        Me.xrlSumKubValue.StylePriority.UseBorders = False
        Me.xrlSumKubValue.StylePriority.UseBorderWidth = False
        Me.xrlSumKubValue.StylePriority.UseFont = False
        Me.xrlSumKubValue.StylePriority.UseTextAlignment = False
        Me.xrlSumKubValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlSumPriceValue
        '
        Me.xrlSumPriceValue.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumPriceValue.BorderWidth = 0.5!
        Me.xrlSumPriceValue.Font = New DevExpress.Drawing.DXFont("Arial Narrow", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlSumPriceValue.LocationFloat = New DevExpress.Utils.PointFloat(640.5746!, 25.05068!)
        Me.xrlSumPriceValue.Name = "xrlSumPriceValue"
        Me.xrlSumPriceValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumPriceValue.SizeF = New System.Drawing.SizeF(85.75!, 11.75!)
        Me.xrlSumPriceValue.StylePriority.UseBorders = False
        Me.xrlSumPriceValue.StylePriority.UseBorderWidth = False
        Me.xrlSumPriceValue.StylePriority.UseFont = False
        Me.xrlSumPriceValue.StylePriority.UseTextAlignment = False
        Me.xrlSumPriceValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlSumStuck
        '
        Me.xrlSumStuck.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumStuck.BorderWidth = 0.5!
        Me.xrlSumStuck.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlSumStuck.LocationFloat = New DevExpress.Utils.PointFloat(466.325!, 13.30068!)
        Me.xrlSumStuck.Name = "xrlSumStuck"
        Me.xrlSumStuck.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumStuck.SizeF = New System.Drawing.SizeF(65.332!, 11.75!)
        Me.xrlSumStuck.StylePriority.UseBorders = False
        Me.xrlSumStuck.StylePriority.UseBorderWidth = False
        Me.xrlSumStuck.StylePriority.UseFont = False
        Me.xrlSumStuck.StylePriority.UseTextAlignment = False
        Me.xrlSumStuck.Text = "Stück"
        Me.xrlSumStuck.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrlSumKub
        '
        Me.xrlSumKub.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumKub.BorderWidth = 0.5!
        Me.xrlSumKub.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlSumKub.LocationFloat = New DevExpress.Utils.PointFloat(531.66!, 13.30068!)
        Me.xrlSumKub.Name = "xrlSumKub"
        Me.xrlSumKub.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumKub.SizeF = New System.Drawing.SizeF(108.9147!, 11.75!)
        Me.xrlSumKub.StylePriority.UseBorders = False
        Me.xrlSumKub.StylePriority.UseBorderWidth = False
        Me.xrlSumKub.StylePriority.UseFont = False
        Me.xrlSumKub.StylePriority.UseTextAlignment = False
        Me.xrlSumKub.Text = "Kubatur/FmoR"
        Me.xrlSumKub.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrlSumPrice
        '
        Me.xrlSumPrice.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumPrice.BorderWidth = 0.5!
        Me.xrlSumPrice.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlSumPrice.LocationFloat = New DevExpress.Utils.PointFloat(640.5746!, 13.30068!)
        Me.xrlSumPrice.Name = "xrlSumPrice"
        Me.xrlSumPrice.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumPrice.SizeF = New System.Drawing.SizeF(85.75!, 11.75!)
        Me.xrlSumPrice.StylePriority.UseBorders = False
        Me.xrlSumPrice.StylePriority.UseBorderWidth = False
        Me.xrlSumPrice.StylePriority.UseFont = False
        Me.xrlSumPrice.StylePriority.UseTextAlignment = False
        Me.xrlSumPrice.Text = "Summe in €"
        Me.xrlSumPrice.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlSumMengenValue
        '
        Me.xrlSumMengenValue.Font = New DevExpress.Drawing.DXFont("Arial Narrow", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlSumMengenValue.LocationFloat = New DevExpress.Utils.PointFloat(121.1517!, 25.05067!)
        Me.xrlSumMengenValue.Name = "xrlSumMengenValue"
        Me.xrlSumMengenValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumMengenValue.SizeF = New System.Drawing.SizeF(289.5!, 11.75!)
        Me.xrlSumMengenValue.StylePriority.UseFont = False
        Me.xrlSumMengenValue.StylePriority.UseTextAlignment = False
        Me.xrlSumMengenValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrlSumMengen
        '
        Me.xrlSumMengen.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlSumMengen.LocationFloat = New DevExpress.Utils.PointFloat(191.985!, 13.30068!)
        Me.xrlSumMengen.Name = "xrlSumMengen"
        Me.xrlSumMengen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumMengen.SizeF = New System.Drawing.SizeF(164.5!, 11.75!)
        Me.xrlSumMengen.StylePriority.UseFont = False
        Me.xrlSumMengen.StylePriority.UseTextAlignment = False
        Me.xrlSumMengen.Text = "Mengen"
        Me.xrlSumMengen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ghHolz
        '
        Me.ghHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableHolzCaption, Me.XrLine8})
        Me.ghHolz.HeightF = 26.74999!
        Me.ghHolz.Name = "ghHolz"
        Me.ghHolz.RepeatEveryPage = True
        '
        'XrTableHolzCaption
        '
        Me.XrTableHolzCaption.BorderColor = System.Drawing.Color.Black
        Me.XrTableHolzCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableHolzCaption.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 0.0!)
        Me.XrTableHolzCaption.Name = "XrTableHolzCaption"
        Me.XrTableHolzCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableHolzCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrRowHolzCaption})
        Me.XrTableHolzCaption.SizeF = New System.Drawing.SizeF(724.9584!, 15.0!)
        Me.XrTableHolzCaption.StylePriority.UseBorderColor = False
        Me.XrTableHolzCaption.StylePriority.UseFont = False
        Me.XrTableHolzCaption.StylePriority.UsePadding = False
        '
        'XrRowHolzCaption
        '
        Me.XrRowHolzCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrCellHolzCaption})
        Me.XrRowHolzCaption.Name = "XrRowHolzCaption"
        Me.XrRowHolzCaption.Weight = 1.0R
        '
        'XrCellHolzCaption
        '
        Me.XrCellHolzCaption.Name = "XrCellHolzCaption"
        Me.XrCellHolzCaption.Weight = 3.0R
        '
        'XrLine8
        '
        Me.XrLine8.LocationFloat = New DevExpress.Utils.PointFloat(1.000024!, 15.0!)
        Me.XrLine8.Name = "XrLine8"
        Me.XrLine8.SizeF = New System.Drawing.SizeF(724.9584!, 10.5!)
        '
        'drbAbschlag
        '
        Me.drbAbschlag.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.ReportHeader})
        Me.drbAbschlag.DataAdapter = Me.TaWfp_REP_RECH_ABSCHLAG_SEL
        Me.drbAbschlag.DataMember = "wfp_REP_RECH_ABSCHLAG_SEL"
        Me.drbAbschlag.DataSource = Me.DsRechSo1
        Me.drbAbschlag.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.drbAbschlag.FormattingRules.Add(Me.frAbschlag)
        Me.drbAbschlag.Level = 4
        Me.drbAbschlag.Name = "drbAbschlag"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 15.0!
        Me.Detail.Name = "Detail"
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.999879!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(724.9592!, 15.0!)
        Me.XrTable1.StylePriority.UseFont = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell8, Me.XrTableCell3})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 0.6000000000000001R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.StylePriority.UseTextAlignment = False
        Me.XrTableCell1.Text = "[BEZEICHNUNG]"
        Me.XrTableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell1.Weight = 2.5337228635674367R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_ABSCHLAG_SEL.MWST")})
        Me.XrTableCell2.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell2.Weight = 0.38317930916863374R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_ABSCHLAG_SEL.SKONTOBERECHTIGT")})
        Me.XrTableCell8.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell8.Weight = 0.6388134928091559R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_ABSCHLAG_SEL.PREIS", "{0:n2}")})
        Me.XrTableCell3.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.StylePriority.UseTextAlignment = False
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell3.Weight = 0.5029327886251906R
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlMwstAbschlag, Me.xrlPreisAbschlag, Me.xrlSkontoberechtigtAbschlag, Me.XrLine7, Me.XrLine4, Me.xrlAbschlagen})
        Me.ReportHeader.HeightF = 19.38348!
        Me.ReportHeader.KeepTogether = True
        Me.ReportHeader.Name = "ReportHeader"
        '
        'xrlMwstAbschlag
        '
        Me.xrlMwstAbschlag.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlMwstAbschlag.LocationFloat = New DevExpress.Utils.PointFloat(465.959!, 0.0!)
        Me.xrlMwstAbschlag.Name = "xrlMwstAbschlag"
        Me.xrlMwstAbschlag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMwstAbschlag.SizeF = New System.Drawing.SizeF(65.33179!, 15.0!)
        Me.xrlMwstAbschlag.StylePriority.UseFont = False
        Me.xrlMwstAbschlag.StylePriority.UsePadding = False
        Me.xrlMwstAbschlag.StylePriority.UseTextAlignment = False
        Me.xrlMwstAbschlag.Text = "Mwst"
        Me.xrlMwstAbschlag.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlPreisAbschlag
        '
        Me.xrlPreisAbschlag.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlPreisAbschlag.LocationFloat = New DevExpress.Utils.PointFloat(640.2087!, 0.0!)
        Me.xrlPreisAbschlag.Name = "xrlPreisAbschlag"
        Me.xrlPreisAbschlag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPreisAbschlag.SizeF = New System.Drawing.SizeF(85.74976!, 15.0!)
        Me.xrlPreisAbschlag.StylePriority.UseFont = False
        Me.xrlPreisAbschlag.StylePriority.UsePadding = False
        Me.xrlPreisAbschlag.StylePriority.UseTextAlignment = False
        Me.xrlPreisAbschlag.Text = "Preis"
        Me.xrlPreisAbschlag.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlSkontoberechtigtAbschlag
        '
        Me.xrlSkontoberechtigtAbschlag.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlSkontoberechtigtAbschlag.LocationFloat = New DevExpress.Utils.PointFloat(531.2939!, 0.0!)
        Me.xrlSkontoberechtigtAbschlag.Name = "xrlSkontoberechtigtAbschlag"
        Me.xrlSkontoberechtigtAbschlag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoberechtigtAbschlag.SizeF = New System.Drawing.SizeF(108.9146!, 15.0!)
        Me.xrlSkontoberechtigtAbschlag.StylePriority.UseFont = False
        Me.xrlSkontoberechtigtAbschlag.StylePriority.UsePadding = False
        Me.xrlSkontoberechtigtAbschlag.StylePriority.UseTextAlignment = False
        Me.xrlSkontoberechtigtAbschlag.Text = "Skontoberechtigt"
        Me.xrlSkontoberechtigtAbschlag.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLine7
        '
        Me.XrLine7.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 17.0!)
        Me.XrLine7.Name = "XrLine7"
        Me.XrLine7.SizeF = New System.Drawing.SizeF(725.959!, 2.383474!)
        '
        'XrLine4
        '
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 15.0!)
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.SizeF = New System.Drawing.SizeF(690.0!, 2.0!)
        '
        'xrlAbschlagen
        '
        Me.xrlAbschlagen.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!)
        Me.xrlAbschlagen.LocationFloat = New DevExpress.Utils.PointFloat(0.9999911!, 0.0!)
        Me.xrlAbschlagen.Name = "xrlAbschlagen"
        Me.xrlAbschlagen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAbschlagen.SizeF = New System.Drawing.SizeF(123.2499!, 15.0!)
        Me.xrlAbschlagen.StylePriority.UseFont = False
        Me.xrlAbschlagen.StylePriority.UsePadding = False
        Me.xrlAbschlagen.StylePriority.UseTextAlignment = False
        Me.xrlAbschlagen.Text = "Zuschläge/Abschläge: "
        Me.xrlAbschlagen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TaWfp_REP_RECH_ABSCHLAG_SEL
        '
        Me.TaWfp_REP_RECH_ABSCHLAG_SEL.ClearBeforeFill = True
        '
        'frAbschlag
        '
        Me.frAbschlag.Condition = " [DataSource.RowCount] < 1"
        Me.frAbschlag.DataMember = "wfp_REP_RECH_ABSCHLAG_SEL"
        Me.frAbschlag.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frAbschlag.Name = "frAbschlag"
        '
        'TaWfp_REP_RECH_MWST_SEL
        '
        Me.TaWfp_REP_RECH_MWST_SEL.ClearBeforeFill = True
        '
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail1, Me.ReportHeader1, Me.ReportFooter1})
        Me.DetailReport.DataAdapter = Me.TaWfp_REP_RECH_MWST_SEL
        Me.DetailReport.DataMember = "wfp_REP_RECH_MWST_SEL"
        Me.DetailReport.DataSource = Me.DsRechSo1
        Me.DetailReport.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.DetailReport.Level = 5
        Me.DetailReport.Name = "DetailReport"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail1.HeightF = 15.0!
        Me.Detail1.Name = "Detail1"
        '
        'XrTable2
        '
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(725.959!, 15.0!)
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4, Me.XrTableCell7, Me.XrTableCell5, Me.XrTableCell6})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 0.9999999999999999R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_SEL.MWST")})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.TextFormatString = "+{0} Mwst aus"
        Me.XrTableCell4.Weight = 3.403001354966148R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_SEL.PREIS_GRUND", "{0:n2}")})
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseTextAlignment = False
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell7.Weight = 0.9269982250157967R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_SEL.MWST")})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseTextAlignment = False
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell5.Weight = 0.6533214883480603R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_SEL.PREIS", "{0:n2}")})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell6.Weight = 1.9466747341365125R
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine5})
        Me.ReportHeader1.HeightF = 2.383475!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'XrLine5
        '
        Me.XrLine5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine5.Name = "XrLine5"
        Me.XrLine5.SizeF = New System.Drawing.SizeF(725.959!, 2.383475!)
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlRechBetragTagBisZum, Me.xrlNettoTage, Me.xrlRechBetragZahlbar, Me.xrlDatumNetto, Me.xrlAusSkonto2, Me.xrlAusSkonto1, Me.xrlSkontoPreis2, Me.xrlSkontoGrund1, Me.xrlSkontoGrund2, Me.xrlSkontoPreis1, Me.xrlBruttoPreis, Me.xrlBruttoSkontoPreis2, Me.xrlBruttoSkontoPreis1, Me.xrtSkonto2_perc, Me.xrtSkonto1_perc, Me.GesamtBruttoPreis, Me.xrlGesamtBrutto, Me.XrLine6})
        Me.ReportFooter1.HeightF = 80.20846!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'xrlRechBetragTagBisZum
        '
        Me.xrlRechBetragTagBisZum.FormattingRules.Add(Me.frSkonto2)
        Me.xrlRechBetragTagBisZum.LocationFloat = New DevExpress.Utils.PointFloat(214.9198!, 62.25001!)
        Me.xrlRechBetragTagBisZum.Name = "xrlRechBetragTagBisZum"
        Me.xrlRechBetragTagBisZum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechBetragTagBisZum.SizeF = New System.Drawing.SizeF(81.66096!, 15.0!)
        Me.xrlRechBetragTagBisZum.StylePriority.UseTextAlignment = False
        Me.xrlRechBetragTagBisZum.Text = "Tagen bis zum"
        Me.xrlRechBetragTagBisZum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'frSkonto2
        '
        Me.frSkonto2.Condition = "Isnull([SKONTO2],0)=0"
        Me.frSkonto2.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frSkonto2.Name = "frSkonto2"
        '
        'xrlNettoTage
        '
        Me.xrlNettoTage.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.NETTOTAGE", "{0:n0}")})
        Me.xrlNettoTage.FormattingRules.Add(Me.frSkonto2)
        Me.xrlNettoTage.LocationFloat = New DevExpress.Utils.PointFloat(192.296!, 62.25001!)
        Me.xrlNettoTage.Name = "xrlNettoTage"
        Me.xrlNettoTage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNettoTage.SizeF = New System.Drawing.SizeF(22.62379!, 15.0!)
        Me.xrlNettoTage.StylePriority.UseTextAlignment = False
        Me.xrlNettoTage.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrlRechBetragZahlbar
        '
        Me.xrlRechBetragZahlbar.FormattingRules.Add(Me.frSkonto2)
        Me.xrlRechBetragZahlbar.LocationFloat = New DevExpress.Utils.PointFloat(1.000086!, 62.25001!)
        Me.xrlRechBetragZahlbar.Name = "xrlRechBetragZahlbar"
        Me.xrlRechBetragZahlbar.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechBetragZahlbar.SizeF = New System.Drawing.SizeF(190.3!, 15.0!)
        Me.xrlRechBetragZahlbar.StylePriority.UseTextAlignment = False
        Me.xrlRechBetragZahlbar.Text = "Rechnungsbetrag Zahlbar innerhalb"
        Me.xrlRechBetragZahlbar.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlDatumNetto
        '
        Me.xrlDatumNetto.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlDatumNetto.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.DATUM_NETTO", "{0:dd.MM.yyyy}")})
        Me.xrlDatumNetto.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlDatumNetto.LocationFloat = New DevExpress.Utils.PointFloat(296.5807!, 62.25001!)
        Me.xrlDatumNetto.Name = "xrlDatumNetto"
        Me.xrlDatumNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatumNetto.SizeF = New System.Drawing.SizeF(67.6777!, 15.0!)
        Me.xrlDatumNetto.StylePriority.UseBorders = False
        Me.xrlDatumNetto.StylePriority.UseFont = False
        Me.xrlDatumNetto.StylePriority.UseTextAlignment = False
        Me.xrlDatumNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlAusSkonto2
        '
        Me.xrlAusSkonto2.FormattingRules.Add(Me.frSkonto2)
        Me.xrlAusSkonto2.LocationFloat = New DevExpress.Utils.PointFloat(434.9174!, 47.25011!)
        Me.xrlAusSkonto2.Name = "xrlAusSkonto2"
        Me.xrlAusSkonto2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAusSkonto2.SizeF = New System.Drawing.SizeF(31.04169!, 15.0!)
        Me.xrlAusSkonto2.StylePriority.UseTextAlignment = False
        Me.xrlAusSkonto2.Text = "aus"
        Me.xrlAusSkonto2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlAusSkonto1
        '
        Me.xrlAusSkonto1.FormattingRules.Add(Me.frSkonto1)
        Me.xrlAusSkonto1.LocationFloat = New DevExpress.Utils.PointFloat(434.9174!, 32.24996!)
        Me.xrlAusSkonto1.Name = "xrlAusSkonto1"
        Me.xrlAusSkonto1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAusSkonto1.SizeF = New System.Drawing.SizeF(31.04169!, 15.0!)
        Me.xrlAusSkonto1.StylePriority.UseTextAlignment = False
        Me.xrlAusSkonto1.Text = "aus"
        Me.xrlAusSkonto1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'frSkonto1
        '
        Me.frSkonto1.Condition = "Isnull([SKONTO1],0)=0"
        Me.frSkonto1.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frSkonto1.Name = "frSkonto1"
        '
        'xrlSkontoPreis2
        '
        Me.xrlSkontoPreis2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.SKONTO2_PREIS", "{0:n2}")})
        Me.xrlSkontoPreis2.FormattingRules.Add(Me.frSkonto2)
        Me.xrlSkontoPreis2.LocationFloat = New DevExpress.Utils.PointFloat(531.2943!, 47.25011!)
        Me.xrlSkontoPreis2.Name = "xrlSkontoPreis2"
        Me.xrlSkontoPreis2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoPreis2.SizeF = New System.Drawing.SizeF(108.9146!, 15.0!)
        Me.xrlSkontoPreis2.StylePriority.UseTextAlignment = False
        Me.xrlSkontoPreis2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlSkontoGrund1
        '
        Me.xrlSkontoGrund1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.SKONTO_GRUND", "{0:n2}")})
        Me.xrlSkontoGrund1.FormattingRules.Add(Me.frSkonto1)
        Me.xrlSkontoGrund1.LocationFloat = New DevExpress.Utils.PointFloat(465.9591!, 32.24996!)
        Me.xrlSkontoGrund1.Name = "xrlSkontoGrund1"
        Me.xrlSkontoGrund1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoGrund1.SizeF = New System.Drawing.SizeF(65.33215!, 15.0!)
        Me.xrlSkontoGrund1.StylePriority.UseTextAlignment = False
        Me.xrlSkontoGrund1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlSkontoGrund2
        '
        Me.xrlSkontoGrund2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.SKONTO_GRUND", "{0:n2}")})
        Me.xrlSkontoGrund2.FormattingRules.Add(Me.frSkonto2)
        Me.xrlSkontoGrund2.LocationFloat = New DevExpress.Utils.PointFloat(465.9592!, 47.25011!)
        Me.xrlSkontoGrund2.Name = "xrlSkontoGrund2"
        Me.xrlSkontoGrund2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoGrund2.SizeF = New System.Drawing.SizeF(65.33212!, 15.0!)
        Me.xrlSkontoGrund2.StylePriority.UseTextAlignment = False
        Me.xrlSkontoGrund2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlSkontoPreis1
        '
        Me.xrlSkontoPreis1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.SKONTO1_PREIS", "{0:n2}")})
        Me.xrlSkontoPreis1.FormattingRules.Add(Me.frSkonto1)
        Me.xrlSkontoPreis1.LocationFloat = New DevExpress.Utils.PointFloat(531.2943!, 32.24996!)
        Me.xrlSkontoPreis1.Name = "xrlSkontoPreis1"
        Me.xrlSkontoPreis1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoPreis1.SizeF = New System.Drawing.SizeF(108.9146!, 15.0!)
        Me.xrlSkontoPreis1.StylePriority.UseTextAlignment = False
        Me.xrlSkontoPreis1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlBruttoPreis
        '
        Me.xrlBruttoPreis.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.BRUTTOPREIS", "{0:n2}")})
        Me.xrlBruttoPreis.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlBruttoPreis.FormattingRules.Add(Me.frSkonto12)
        Me.xrlBruttoPreis.LocationFloat = New DevExpress.Utils.PointFloat(640.2089!, 62.25001!)
        Me.xrlBruttoPreis.Name = "xrlBruttoPreis"
        Me.xrlBruttoPreis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBruttoPreis.SizeF = New System.Drawing.SizeF(85.75024!, 15.0!)
        Me.xrlBruttoPreis.StylePriority.UseFont = False
        Me.xrlBruttoPreis.StylePriority.UseTextAlignment = False
        Me.xrlBruttoPreis.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'frSkonto12
        '
        Me.frSkonto12.Condition = "Isnull([SKONTO1],0)=0 AND Isnull([SKONTO2],0)=0"
        Me.frSkonto12.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frSkonto12.Name = "frSkonto12"
        '
        'xrlBruttoSkontoPreis2
        '
        Me.xrlBruttoSkontoPreis2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO2", "{0:n2}")})
        Me.xrlBruttoSkontoPreis2.FormattingRules.Add(Me.frSkonto2)
        Me.xrlBruttoSkontoPreis2.LocationFloat = New DevExpress.Utils.PointFloat(640.2089!, 47.25011!)
        Me.xrlBruttoSkontoPreis2.Name = "xrlBruttoSkontoPreis2"
        Me.xrlBruttoSkontoPreis2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBruttoSkontoPreis2.SizeF = New System.Drawing.SizeF(85.75024!, 15.0!)
        Me.xrlBruttoSkontoPreis2.StylePriority.UseTextAlignment = False
        Me.xrlBruttoSkontoPreis2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlBruttoSkontoPreis1
        '
        Me.xrlBruttoSkontoPreis1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.BRUTTOPREIS_SKONTO1", "{0:n2}")})
        Me.xrlBruttoSkontoPreis1.FormattingRules.Add(Me.frSkonto1)
        Me.xrlBruttoSkontoPreis1.LocationFloat = New DevExpress.Utils.PointFloat(640.2088!, 32.24996!)
        Me.xrlBruttoSkontoPreis1.Name = "xrlBruttoSkontoPreis1"
        Me.xrlBruttoSkontoPreis1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBruttoSkontoPreis1.SizeF = New System.Drawing.SizeF(85.75031!, 15.0!)
        Me.xrlBruttoSkontoPreis1.StylePriority.UseTextAlignment = False
        Me.xrlBruttoSkontoPreis1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrtSkonto2_perc
        '
        Me.xrtSkonto2_perc.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrtSkonto2_perc.FormattingRules.Add(Me.frSkonto2)
        Me.xrtSkonto2_perc.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 47.25005!)
        Me.xrtSkonto2_perc.Name = "xrtSkonto2_perc"
        Me.xrtSkonto2_perc.SerializableRtfString = resources.GetString("xrtSkonto2_perc.SerializableRtfString")
        Me.xrtSkonto2_perc.SizeF = New System.Drawing.SizeF(364.2584!, 15.0!)
        '
        'xrtSkonto1_perc
        '
        Me.xrtSkonto1_perc.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrtSkonto1_perc.FormattingRules.Add(Me.frSkonto1)
        Me.xrtSkonto1_perc.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 32.25002!)
        Me.xrtSkonto1_perc.Name = "xrtSkonto1_perc"
        Me.xrtSkonto1_perc.SerializableRtfString = resources.GetString("xrtSkonto1_perc.SerializableRtfString")
        Me.xrtSkonto1_perc.SizeF = New System.Drawing.SizeF(364.2584!, 15.0!)
        '
        'GesamtBruttoPreis
        '
        Me.GesamtBruttoPreis.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_KOPF_SEL.BRUTTOPREIS", "{0:n2}")})
        Me.GesamtBruttoPreis.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.GesamtBruttoPreis.LocationFloat = New DevExpress.Utils.PointFloat(543.959!, 3.000005!)
        Me.GesamtBruttoPreis.Name = "GesamtBruttoPreis"
        Me.GesamtBruttoPreis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.GesamtBruttoPreis.SizeF = New System.Drawing.SizeF(182.0!, 15.0!)
        Me.GesamtBruttoPreis.StylePriority.UseFont = False
        Me.GesamtBruttoPreis.StylePriority.UseTextAlignment = False
        Me.GesamtBruttoPreis.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlGesamtBrutto
        '
        Me.xrlGesamtBrutto.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlGesamtBrutto.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 3.0!)
        Me.xrlGesamtBrutto.Name = "xrlGesamtBrutto"
        Me.xrlGesamtBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGesamtBrutto.SizeF = New System.Drawing.SizeF(259.1224!, 15.0!)
        Me.xrlGesamtBrutto.StylePriority.UseFont = False
        Me.xrlGesamtBrutto.Text = "Gesamt Brutto Rechnungsbetrag"
        '
        'XrLine6
        '
        Me.XrLine6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine6.Name = "XrLine6"
        Me.XrLine6.SizeF = New System.Drawing.SizeF(690.0001!, 2.0!)
        '
        'drbHolzMWST
        '
        Me.drbHolzMWST.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail2, Me.ReportHeader2})
        Me.drbHolzMWST.DataAdapter = Me.Tawfp_REP_RECH_MWST_HOLZ_SEL
        Me.drbHolzMWST.DataMember = "wfp_REP_RECH_MWST_HOLZ_SEL"
        Me.drbHolzMWST.DataSource = Me.DsRechSo1
        Me.drbHolzMWST.Level = 1
        Me.drbHolzMWST.Name = "drbHolzMWST"
        '
        'Detail2
        '
        Me.Detail2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable3})
        Me.Detail2.HeightF = 15.0!
        Me.Detail2.Name = "Detail2"
        '
        'XrTable3
        '
        Me.XrTable3.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(465.9586!, 0.0!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(259.9999!, 15.0!)
        Me.XrTable3.StylePriority.UseFont = False
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_HOLZ_SEL.MWST")})
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseTextAlignment = False
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell9.Weight = 0.6533205888873068R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_HOLZ_SEL.SKONTO")})
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UseTextAlignment = False
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell10.Weight = 1.0891763009486608R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_HOLZ_SEL.PREIS", "{0:n2}")})
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.StylePriority.UseTextAlignment = False
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell11.Weight = 0.8575017628266948R
        '
        'ReportHeader2
        '
        Me.ReportHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlPreisHolz, Me.xrlSkontoberechtigtHolz, Me.xrlMwstHolz})
        Me.ReportHeader2.HeightF = 15.00005!
        Me.ReportHeader2.Name = "ReportHeader2"
        '
        'xrlPreisHolz
        '
        Me.xrlPreisHolz.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlPreisHolz.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlPreisHolz.LocationFloat = New DevExpress.Utils.PointFloat(640.2081!, 0.0!)
        Me.xrlPreisHolz.Name = "xrlPreisHolz"
        Me.xrlPreisHolz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPreisHolz.SizeF = New System.Drawing.SizeF(85.75031!, 15.0!)
        Me.xrlPreisHolz.StylePriority.UseBorders = False
        Me.xrlPreisHolz.StylePriority.UseFont = False
        Me.xrlPreisHolz.StylePriority.UseTextAlignment = False
        Me.xrlPreisHolz.Text = "Preis"
        Me.xrlPreisHolz.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlSkontoberechtigtHolz
        '
        Me.xrlSkontoberechtigtHolz.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSkontoberechtigtHolz.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlSkontoberechtigtHolz.LocationFloat = New DevExpress.Utils.PointFloat(531.2935!, 4.849191E-05!)
        Me.xrlSkontoberechtigtHolz.Name = "xrlSkontoberechtigtHolz"
        Me.xrlSkontoberechtigtHolz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoberechtigtHolz.SizeF = New System.Drawing.SizeF(108.9146!, 15.0!)
        Me.xrlSkontoberechtigtHolz.StylePriority.UseBorders = False
        Me.xrlSkontoberechtigtHolz.StylePriority.UseFont = False
        Me.xrlSkontoberechtigtHolz.StylePriority.UseTextAlignment = False
        Me.xrlSkontoberechtigtHolz.Text = "Skontoberechtigt"
        Me.xrlSkontoberechtigtHolz.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrlMwstHolz
        '
        Me.xrlMwstHolz.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlMwstHolz.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlMwstHolz.LocationFloat = New DevExpress.Utils.PointFloat(465.9586!, 0.0!)
        Me.xrlMwstHolz.Name = "xrlMwstHolz"
        Me.xrlMwstHolz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMwstHolz.SizeF = New System.Drawing.SizeF(65.33188!, 15.0!)
        Me.xrlMwstHolz.StylePriority.UseBorders = False
        Me.xrlMwstHolz.StylePriority.UseFont = False
        Me.xrlMwstHolz.StylePriority.UseTextAlignment = False
        Me.xrlMwstHolz.Text = "Mwst"
        Me.xrlMwstHolz.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Tawfp_REP_RECH_MWST_HOLZ_SEL
        '
        Me.Tawfp_REP_RECH_MWST_HOLZ_SEL.ClearBeforeFill = True
        '
        'drbWarenMWST
        '
        Me.drbWarenMWST.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail3, Me.ReportHeader3})
        Me.drbWarenMWST.DataAdapter = Me.Tawfp_REP_RECH_MWST_WAREN_SEL
        Me.drbWarenMWST.DataMember = "wfp_REP_RECH_MWST_WAREN_SEL"
        Me.drbWarenMWST.DataSource = Me.DsRechSo1
        Me.drbWarenMWST.Level = 3
        Me.drbWarenMWST.Name = "drbWarenMWST"
        '
        'Detail3
        '
        Me.Detail3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable4})
        Me.Detail3.HeightF = 15.0!
        Me.Detail3.Name = "Detail3"
        '
        'XrTable4
        '
        Me.XrTable4.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable4.LocationFloat = New DevExpress.Utils.PointFloat(465.9591!, 0.0!)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.XrTable4.SizeF = New System.Drawing.SizeF(259.9998!, 15.0!)
        Me.XrTable4.StylePriority.UseFont = False
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_WAREN_SEL.MWST")})
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UseTextAlignment = False
        Me.XrTableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell12.Weight = 0.6533177490119199R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_WAREN_SEL.SKONTO")})
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.StylePriority.UseTextAlignment = False
        Me.XrTableCell13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell13.Weight = 1.089177643438106R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_RECH_MWST_WAREN_SEL.PREIS", "{0:n2}")})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseTextAlignment = False
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell14.Weight = 0.8575024269070345R
        '
        'ReportHeader3
        '
        Me.ReportHeader3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlPreisArtikel, Me.xrlSkontoberechtigtArtikel, Me.xrlMwstArtikel})
        Me.ReportHeader3.HeightF = 15.0!
        Me.ReportHeader3.Name = "ReportHeader3"
        '
        'xrlPreisArtikel
        '
        Me.xrlPreisArtikel.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlPreisArtikel.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlPreisArtikel.LocationFloat = New DevExpress.Utils.PointFloat(640.209!, 0.0!)
        Me.xrlPreisArtikel.Name = "xrlPreisArtikel"
        Me.xrlPreisArtikel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPreisArtikel.SizeF = New System.Drawing.SizeF(85.74982!, 15.0!)
        Me.xrlPreisArtikel.StylePriority.UseBorders = False
        Me.xrlPreisArtikel.StylePriority.UseFont = False
        Me.xrlPreisArtikel.StylePriority.UseTextAlignment = False
        Me.xrlPreisArtikel.Text = "Preis"
        Me.xrlPreisArtikel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlSkontoberechtigtArtikel
        '
        Me.xrlSkontoberechtigtArtikel.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSkontoberechtigtArtikel.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlSkontoberechtigtArtikel.LocationFloat = New DevExpress.Utils.PointFloat(531.2943!, 0.0!)
        Me.xrlSkontoberechtigtArtikel.Name = "xrlSkontoberechtigtArtikel"
        Me.xrlSkontoberechtigtArtikel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoberechtigtArtikel.SizeF = New System.Drawing.SizeF(108.9147!, 15.0!)
        Me.xrlSkontoberechtigtArtikel.StylePriority.UseBorders = False
        Me.xrlSkontoberechtigtArtikel.StylePriority.UseFont = False
        Me.xrlSkontoberechtigtArtikel.StylePriority.UseTextAlignment = False
        Me.xrlSkontoberechtigtArtikel.Text = "Skontoberechtigt"
        Me.xrlSkontoberechtigtArtikel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrlMwstArtikel
        '
        Me.xrlMwstArtikel.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlMwstArtikel.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlMwstArtikel.LocationFloat = New DevExpress.Utils.PointFloat(465.9593!, 0.0!)
        Me.xrlMwstArtikel.Name = "xrlMwstArtikel"
        Me.xrlMwstArtikel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMwstArtikel.SizeF = New System.Drawing.SizeF(65.33179!, 15.0!)
        Me.xrlMwstArtikel.StylePriority.UseBorders = False
        Me.xrlMwstArtikel.StylePriority.UseFont = False
        Me.xrlMwstArtikel.StylePriority.UseTextAlignment = False
        Me.xrlMwstArtikel.Text = "Mwst"
        Me.xrlMwstArtikel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Tawfp_REP_RECH_MWST_WAREN_SEL
        '
        Me.Tawfp_REP_RECH_MWST_WAREN_SEL.ClearBeforeFill = True
        '
        'TacCust_wfp_REP_RECH_KOPF_SEL1
        '
        Me.TacCust_wfp_REP_RECH_KOPF_SEL1.ClearBeforeFill = True
        '
        'TaCust_wfp_REP_RECH_FUSS_SEL1
        '
        Me.TaCust_wfp_REP_RECH_FUSS_SEL1.ClearBeforeFill = True
        '
        'R_RechSo
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbKopf, Me.TopMargin, Me.BottomMargin, Me.drbArtikel, Me.ReportFooter, Me.drbHolz, Me.drbAbschlag, Me.DetailReport, Me.drbHolzMWST, Me.drbWarenMWST})
        Me.DataAdapter = Me.TaWfp_REP_RECH_KOPF_SEL
        Me.DataMember = "wfp_REP_RECH_KOPF_SEL"
        Me.DataSource = Me.DsRechSo1
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.frSkonto1, Me.frSkonto2, Me.frSkonto12, Me.frAbschlag})
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 157.0!, 111.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1})
        Me.Version = "20.1"
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsRechSo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWaren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWarenCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrrtZustext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableHolz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableHolzCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSkonto2_perc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSkonto1_perc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
