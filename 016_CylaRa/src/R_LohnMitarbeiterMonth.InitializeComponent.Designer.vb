Partial Class R_LohnMitarbeiterMonth
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary5 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary6 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary7 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary8 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary9 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrlDatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.drMonat = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbMonat = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtMonatValue = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.frWeekend = New DevExpress.XtraReports.UI.FormattingRule()
        Me.gfMonat = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrlTotalStdValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTotalStd = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghMonatCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtMonatCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghGroupDay = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.gfSubTotalDay = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrlSubTotalEmptyStd = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSubTotalEmptyAuftrag = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSubTotalEmptyAufNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSubTotalDatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.frWorkWeekBold = New DevExpress.XtraReports.UI.FormattingRule()
        Me.xrlSubTotalTag = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.DsLohnMitarbeiterMonth1 = New CylaRa.dsLohnMitarbeiterMonth()
        Me.Tacust_wfp_MonatMitarbeiter = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.tacust_wfp_MonatMitarbeiter()
        Me.Tawfp_REP_ADR_SEL1 = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.tawfp_REP_ADR_SEL()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.xrlMonatValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMonat = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPensumValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPensum = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlArbeiter = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.xrlCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.drZulage = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbZulagen = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtZulagenValue = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhZulage = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlZulageCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.gfZulage = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlZulageSubTotal = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghZulage = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.ghZulageCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tacust_wfp_MonatMitarbeiter_Zulagen = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.tacust_wfp_MonatMitarbeiter_Zulagen()
        Me.XrCrossBandLine1 = New DevExpress.XtraReports.UI.XRCrossBandLine()
        Me.gfSaldo = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.clSaldoTotalAllCap1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.clSaldoTotalAllStdCap = New DevExpress.XtraReports.UI.XRLabel()
        Me.clSaldoTotalAllStd = New DevExpress.XtraReports.UI.XRLabel()
        Me.clSaldoTotalAllDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.clSaldoTotalAllCap = New DevExpress.XtraReports.UI.XRLabel()
        Me.lcSaldoDiffSum = New DevExpress.XtraReports.UI.XRLabel()
        Me.lcSaldoIstSum = New DevExpress.XtraReports.UI.XRLabel()
        Me.lcSaldoSollSum = New DevExpress.XtraReports.UI.XRLabel()
        Me.clSaldoTotalCap = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrCrossBandLine2 = New DevExpress.XtraReports.UI.XRCrossBandLine()
        Me.drDienst = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbDienst = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtDienstValue = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhDienst = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlDientCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.gfDienst = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrlTotalDienst = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlToatalDienstDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTotalDientCap = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghDienstCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtDienstCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell30 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell32 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tacust_wfp_MonatMitarbeiter_Dienst = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.tacust_wfp_MonatMitarbeiter_Dienst()
        Me.drFerien = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbFerien = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell35 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhFerien = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlFerienCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.gfFerien = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrlTotalFerienCap = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlToatalFerienDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghFerienCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell36 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell37 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell38 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tacust_wfp_MonatMitarbeiter_Ferienkontrol = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.tacust_wfp_MonatMitarbeiter_Ferienkontrol()
        Me.drSaldo = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbSaldo = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtSaldoValue = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell42 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell39 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell40 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell43 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell41 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhSaldo = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlSaldoCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghSaldoCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtSaldoCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell45 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell50 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell46 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell47 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo()
        Me.drSign = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbSign = New DevExpress.XtraReports.UI.DetailBand()
        Me.gfSign = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrlMitarbeiter = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVorgesetzter = New DevExpress.XtraReports.UI.XRLabel()
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben1 = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.taCust_wfp_MonatMitarbeiter_FreiGuthaben1()
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben2 = New CylaRa.dsLohnMitarbeiterMonthTableAdapters.taCust_wfp_MonatMitarbeiter_FreiGuthaben2()
        CType(Me.xrtMonatValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtMonatCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsLohnMitarbeiterMonth1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtZulagenValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtDienstValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtDienstCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSaldoValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSaldoCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.HeightF = 8.351558!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.PageBreak = DevExpress.XtraReports.UI.PageBreak.AfterBand
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.TopMargin.HeightF = 25.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.StylePriority.UseFont = False
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlDatum, Me.XrPageInfo1, Me.XrPageInfo2})
        Me.BottomMargin.HeightF = 50.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlDatum
        '
        Me.xrlDatum.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 10.00001!)
        Me.xrlDatum.Name = "xrlDatum"
        Me.xrlDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatum.SizeF = New System.Drawing.SizeF(51.04167!, 23.0!)
        Me.xrlDatum.Text = "Datum"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(61.04167!, 10.00001!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(281.875!, 10.00001!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo2.TextFormatString = "Seite {0} von {1}"
        '
        'drMonat
        '
        Me.drMonat.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbMonat, Me.gfMonat, Me.ghMonatCaption, Me.ghGroupDay, Me.gfSubTotalDay})
        Me.drMonat.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter"
        Me.drMonat.DataSource = Me.DsLohnMitarbeiterMonth1
        Me.drMonat.Level = 0
        Me.drMonat.Name = "drMonat"
        '
        'dbMonat
        '
        Me.dbMonat.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtMonatValue})
        Me.dbMonat.FormattingRules.Add(Me.frWeekend)
        Me.dbMonat.HeightF = 17.0!
        Me.dbMonat.Name = "dbMonat"
        '
        'xrtMonatValue
        '
        Me.xrtMonatValue.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrtMonatValue.LocationFloat = New DevExpress.Utils.PointFloat(0.9998403!, 0.0!)
        Me.xrtMonatValue.Name = "xrtMonatValue"
        Me.xrtMonatValue.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.xrtMonatValue.SizeF = New System.Drawing.SizeF(725.0001!, 17.0!)
        Me.xrtMonatValue.StylePriority.UseBorders = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 0.7299621894338275R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell1.StylePriority.UsePadding = False
        Me.XrTableCell1.StylePriority.UseTextAlignment = False
        Me.XrTableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell1.Weight = 1.0753138776990172R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell2.ProcessDuplicatesMode = DevExpress.XtraReports.UI.ProcessDuplicatesMode.Merge
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.StylePriority.UsePadding = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell2.Weight = 1.0R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.AuftragNr")})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.StylePriority.UsePadding = False
        Me.XrTableCell3.StylePriority.UseTextAlignment = False
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell3.Weight = 0.8627093834260959R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.Auftrag")})
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UsePadding = False
        Me.XrTableCell10.StylePriority.UseTextAlignment = False
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell10.Weight = 1.6702837447730012R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.Std")})
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.StylePriority.UsePadding = False
        Me.XrTableCell11.StylePriority.UseTextAlignment = False
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell11.Weight = 0.7513949743079273R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UsePadding = False
        Me.XrTableCell12.StylePriority.UseTextAlignment = False
        Me.XrTableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell12.Weight = 0.7072442066104816R
        '
        'frWeekend
        '
        Me.frWeekend.Condition = "[IST_WOCHENEND] == True"
        Me.frWeekend.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter"
        Me.frWeekend.Formatting.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.frWeekend.Name = "frWeekend"
        '
        'gfMonat
        '
        Me.gfMonat.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlTotalStdValue, Me.xrlTotalStd})
        Me.gfMonat.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.gfMonat.HeightF = 63.835!
        Me.gfMonat.Level = 1
        Me.gfMonat.Name = "gfMonat"
        '
        'xrlTotalStdValue
        '
        Me.xrlTotalStdValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlTotalStdValue.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlTotalStdValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.Std")})
        Me.xrlTotalStdValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTotalStdValue.LocationFloat = New DevExpress.Utils.PointFloat(641.4844!, 0.0!)
        Me.xrlTotalStdValue.Name = "xrlTotalStdValue"
        Me.xrlTotalStdValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTotalStdValue.SizeF = New System.Drawing.SizeF(84.51563!, 23.0!)
        Me.xrlTotalStdValue.StylePriority.UseBackColor = False
        Me.xrlTotalStdValue.StylePriority.UseBorders = False
        Me.xrlTotalStdValue.StylePriority.UseFont = False
        Me.xrlTotalStdValue.StylePriority.UseTextAlignment = False
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.xrlTotalStdValue.Summary = XrSummary1
        Me.xrlTotalStdValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlTotalStd
        '
        Me.xrlTotalStd.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlTotalStd.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlTotalStd.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTotalStd.LocationFloat = New DevExpress.Utils.PointFloat(0.999999!, 0.0!)
        Me.xrlTotalStd.Name = "xrlTotalStd"
        Me.xrlTotalStd.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTotalStd.SizeF = New System.Drawing.SizeF(640.4843!, 23.0!)
        Me.xrlTotalStd.StylePriority.UseBackColor = False
        Me.xrlTotalStd.StylePriority.UseBorders = False
        Me.xrlTotalStd.StylePriority.UseFont = False
        Me.xrlTotalStd.StylePriority.UseTextAlignment = False
        Me.xrlTotalStd.Text = "Total"
        Me.xrlTotalStd.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ghMonatCaption
        '
        Me.ghMonatCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtMonatCaption})
        Me.ghMonatCaption.HeightF = 25.0!
        Me.ghMonatCaption.Level = 1
        Me.ghMonatCaption.Name = "ghMonatCaption"
        Me.ghMonatCaption.RepeatEveryPage = True
        '
        'xrtMonatCaption
        '
        Me.xrtMonatCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrtMonatCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtMonatCaption.LocationFloat = New DevExpress.Utils.PointFloat(1.000469!, 0.0!)
        Me.xrtMonatCaption.Name = "xrtMonatCaption"
        Me.xrtMonatCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.xrtMonatCaption.SizeF = New System.Drawing.SizeF(725.0!, 25.0!)
        Me.xrtMonatCaption.StylePriority.UseBackColor = False
        Me.xrtMonatCaption.StylePriority.UseBorders = False
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseFont = False
        Me.XrTableCell7.StylePriority.UseTextAlignment = False
        Me.XrTableCell7.Text = "Tag"
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell7.Weight = 1.0753138776990172R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell8.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        Me.XrTableCell8.Text = "Datum"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell8.Weight = 1.0R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseFont = False
        Me.XrTableCell9.StylePriority.UseTextAlignment = False
        Me.XrTableCell9.Text = "AuftragNr"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell9.Weight = 0.8627091280488488R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.StylePriority.UseFont = False
        Me.XrTableCell13.StylePriority.UsePadding = False
        Me.XrTableCell13.StylePriority.UseTextAlignment = False
        Me.XrTableCell13.Text = "Auftrag"
        Me.XrTableCell13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell13.Weight = 1.6702840639945602R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseFont = False
        Me.XrTableCell14.StylePriority.UsePadding = False
        Me.XrTableCell14.StylePriority.UseTextAlignment = False
        Me.XrTableCell14.Text = "Std"
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell14.Weight = 0.7513949104636155R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.StylePriority.UseFont = False
        Me.XrTableCell15.StylePriority.UseTextAlignment = False
        Me.XrTableCell15.Text = "Total"
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell15.Weight = 0.7072442066104816R
        '
        'ghGroupDay
        '
        Me.ghGroupDay.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("Datum", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.ghGroupDay.HeightF = 0.05394075!
        Me.ghGroupDay.Name = "ghGroupDay"
        '
        'gfSubTotalDay
        '
        Me.gfSubTotalDay.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlSubTotalEmptyStd, Me.xrlSubTotalEmptyAuftrag, Me.xrlSubTotalEmptyAufNr, Me.xrlSubTotalDatum, Me.xrlSubTotalTag, Me.XrLabel4})
        Me.gfSubTotalDay.FormattingRules.Add(Me.frWeekend)
        Me.gfSubTotalDay.FormattingRules.Add(Me.frWorkWeekBold)
        Me.gfSubTotalDay.HeightF = 23.0!
        Me.gfSubTotalDay.Name = "gfSubTotalDay"
        '
        'xrlSubTotalEmptyStd
        '
        Me.xrlSubTotalEmptyStd.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSubTotalEmptyStd.LocationFloat = New DevExpress.Utils.PointFloat(551.6932!, 0.0!)
        Me.xrlSubTotalEmptyStd.Name = "xrlSubTotalEmptyStd"
        Me.xrlSubTotalEmptyStd.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSubTotalEmptyStd.SizeF = New System.Drawing.SizeF(89.79114!, 23.0!)
        Me.xrlSubTotalEmptyStd.StylePriority.UseBorders = False
        Me.xrlSubTotalEmptyStd.StylePriority.UseTextAlignment = False
        Me.xrlSubTotalEmptyStd.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSubTotalEmptyAuftrag
        '
        Me.xrlSubTotalEmptyAuftrag.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSubTotalEmptyAuftrag.LocationFloat = New DevExpress.Utils.PointFloat(352.0943!, 0.0!)
        Me.xrlSubTotalEmptyAuftrag.Name = "xrlSubTotalEmptyAuftrag"
        Me.xrlSubTotalEmptyAuftrag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSubTotalEmptyAuftrag.SizeF = New System.Drawing.SizeF(199.5984!, 23.0!)
        Me.xrlSubTotalEmptyAuftrag.StylePriority.UseBorders = False
        Me.xrlSubTotalEmptyAuftrag.StylePriority.UseTextAlignment = False
        Me.xrlSubTotalEmptyAuftrag.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSubTotalEmptyAufNr
        '
        Me.xrlSubTotalEmptyAufNr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSubTotalEmptyAufNr.LocationFloat = New DevExpress.Utils.PointFloat(249.0005!, 0.0!)
        Me.xrlSubTotalEmptyAufNr.Name = "xrlSubTotalEmptyAufNr"
        Me.xrlSubTotalEmptyAufNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSubTotalEmptyAufNr.SizeF = New System.Drawing.SizeF(103.0937!, 23.0!)
        Me.xrlSubTotalEmptyAufNr.StylePriority.UseBorders = False
        Me.xrlSubTotalEmptyAufNr.StylePriority.UseTextAlignment = False
        Me.xrlSubTotalEmptyAufNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSubTotalDatum
        '
        Me.xrlSubTotalDatum.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSubTotalDatum.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.Datum", "{0:dd.MM.yyyy}")})
        Me.xrlSubTotalDatum.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlSubTotalDatum.FormattingRules.Add(Me.frWorkWeekBold)
        Me.xrlSubTotalDatum.LocationFloat = New DevExpress.Utils.PointFloat(129.5005!, 0.0!)
        Me.xrlSubTotalDatum.Name = "xrlSubTotalDatum"
        Me.xrlSubTotalDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSubTotalDatum.SizeF = New System.Drawing.SizeF(119.5!, 23.0!)
        Me.xrlSubTotalDatum.StylePriority.UseBorders = False
        Me.xrlSubTotalDatum.StylePriority.UseFont = False
        Me.xrlSubTotalDatum.StylePriority.UseTextAlignment = False
        Me.xrlSubTotalDatum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'frWorkWeekBold
        '
        Me.frWorkWeekBold.Condition = "[IST_WOCHENEND] == False"
        Me.frWorkWeekBold.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter"
        Me.frWorkWeekBold.Formatting.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.frWorkWeekBold.Name = "frWorkWeekBold"
        '
        'xrlSubTotalTag
        '
        Me.xrlSubTotalTag.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlSubTotalTag.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.Tag")})
        Me.xrlSubTotalTag.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlSubTotalTag.FormattingRules.Add(Me.frWorkWeekBold)
        Me.xrlSubTotalTag.LocationFloat = New DevExpress.Utils.PointFloat(1.000582!, 0.0!)
        Me.xrlSubTotalTag.Name = "xrlSubTotalTag"
        Me.xrlSubTotalTag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSubTotalTag.SizeF = New System.Drawing.SizeF(128.4993!, 23.0!)
        Me.xrlSubTotalTag.StylePriority.UseBorders = False
        Me.xrlSubTotalTag.StylePriority.UseFont = False
        Me.xrlSubTotalTag.StylePriority.UseTextAlignment = False
        Me.xrlSubTotalTag.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.Std")})
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrLabel4.FormattingRules.Add(Me.frWorkWeekBold)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(641.4843!, 0.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(84.5155!, 23.0!)
        Me.XrLabel4.StylePriority.UseBorders = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel4.Summary = XrSummary2
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'DsLohnMitarbeiterMonth1
        '
        Me.DsLohnMitarbeiterMonth1.DataSetName = "dsLohnMitarbeiterMonth"
        Me.DsLohnMitarbeiterMonth1.EnforceConstraints = False
        Me.DsLohnMitarbeiterMonth1.Locale = New System.Globalization.CultureInfo("de")
        Me.DsLohnMitarbeiterMonth1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Tacust_wfp_MonatMitarbeiter
        '
        Me.Tacust_wfp_MonatMitarbeiter.ClearBeforeFill = True
        '
        'Tawfp_REP_ADR_SEL1
        '
        Me.Tawfp_REP_ADR_SEL1.ClearBeforeFill = True
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlMonatValue, Me.xrlMonat, Me.xrlPensumValue, Me.xrlPensum, Me.xrlArbeiter, Me.XrPanel1})
        Me.PageHeader.HeightF = 81.29167!
        Me.PageHeader.Name = "PageHeader"
        '
        'xrlMonatValue
        '
        Me.xrlMonatValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlMonatValue.LocationFloat = New DevExpress.Utils.PointFloat(368.75!, 58.29166!)
        Me.xrlMonatValue.Name = "xrlMonatValue"
        Me.xrlMonatValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMonatValue.SizeF = New System.Drawing.SizeF(182.9426!, 23.0!)
        Me.xrlMonatValue.StylePriority.UseFont = False
        '
        'xrlMonat
        '
        Me.xrlMonat.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlMonat.LocationFloat = New DevExpress.Utils.PointFloat(317.7083!, 58.29166!)
        Me.xrlMonat.Name = "xrlMonat"
        Me.xrlMonat.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMonat.SizeF = New System.Drawing.SizeF(51.04166!, 23.0!)
        Me.xrlMonat.StylePriority.UseFont = False
        Me.xrlMonat.Text = "Monat:"
        '
        'xrlPensumValue
        '
        Me.xrlPensumValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter.Stellenprozent")})
        Me.xrlPensumValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlPensumValue.LocationFloat = New DevExpress.Utils.PointFloat(271.875!, 58.29166!)
        Me.xrlPensumValue.Name = "xrlPensumValue"
        Me.xrlPensumValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPensumValue.SizeF = New System.Drawing.SizeF(45.83331!, 23.0!)
        Me.xrlPensumValue.StylePriority.UseFont = False
        '
        'xrlPensum
        '
        Me.xrlPensum.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlPensum.LocationFloat = New DevExpress.Utils.PointFloat(206.25!, 58.29166!)
        Me.xrlPensum.Name = "xrlPensum"
        Me.xrlPensum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPensum.SizeF = New System.Drawing.SizeF(65.625!, 23.0!)
        Me.xrlPensum.StylePriority.UseFont = False
        Me.xrlPensum.Text = "Pensum:"
        '
        'xrlArbeiter
        '
        Me.xrlArbeiter.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlArbeiter.LocationFloat = New DevExpress.Utils.PointFloat(9.999997!, 58.29167!)
        Me.xrlArbeiter.Name = "xrlArbeiter"
        Me.xrlArbeiter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlArbeiter.SizeF = New System.Drawing.SizeF(196.25!, 23.0!)
        Me.xrlArbeiter.StylePriority.UseFont = False
        Me.xrlArbeiter.Text = "[NAME] [VORNAME]"
        '
        'XrPanel1
        '
        Me.XrPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.XrPanel1.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlCaption})
        Me.XrPanel1.KeepTogether = False
        Me.XrPanel1.LocationFloat = New DevExpress.Utils.PointFloat(0.999999!, 0.0!)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.SizeF = New System.Drawing.SizeF(725.0001!, 43.125!)
        Me.XrPanel1.StylePriority.UseBackColor = False
        Me.XrPanel1.StylePriority.UseBorders = False
        '
        'xrlCaption
        '
        Me.xrlCaption.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlCaption.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlCaption.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 10.00001!)
        Me.xrlCaption.Name = "xrlCaption"
        Me.xrlCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlCaption.SizeF = New System.Drawing.SizeF(705.0001!, 23.0!)
        Me.xrlCaption.StylePriority.UseBorders = False
        Me.xrlCaption.StylePriority.UseFont = False
        Me.xrlCaption.StylePriority.UseTextAlignment = False
        Me.xrlCaption.Text = "Monatsrapport Mitarbeiter"
        Me.xrlCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'drZulage
        '
        Me.drZulage.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbZulagen, Me.rhZulage, Me.gfZulage, Me.ghZulage, Me.ghZulageCaption})
        Me.drZulage.DataAdapter = Me.Tacust_wfp_MonatMitarbeiter_Zulagen
        Me.drZulage.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen"
        Me.drZulage.DataSource = Me.DsLohnMitarbeiterMonth1
        Me.drZulage.Level = 1
        Me.drZulage.Name = "drZulage"
        '
        'dbZulagen
        '
        Me.dbZulagen.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtZulagenValue})
        Me.dbZulagen.HeightF = 25.0!
        Me.dbZulagen.Name = "dbZulagen"
        '
        'xrtZulagenValue
        '
        Me.xrtZulagenValue.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrtZulagenValue.LocationFloat = New DevExpress.Utils.PointFloat(0.9999925!, 0.0!)
        Me.xrtZulagenValue.Name = "xrtZulagenValue"
        Me.xrtZulagenValue.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.xrtZulagenValue.SizeF = New System.Drawing.SizeF(725.0!, 25.0!)
        Me.xrtZulagenValue.StylePriority.UseBorders = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell20, Me.XrTableCell19})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.Tag")})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.StylePriority.UseTextAlignment = False
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell4.Weight = 1.2406899708714978R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.Datum", "{0:dd.MM.yyyy}")})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.StylePriority.UsePadding = False
        Me.XrTableCell5.StylePriority.UseTextAlignment = False
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell5.Weight = 1.153792829842403R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.AuftragNr")})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.StylePriority.UsePadding = False
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell6.Weight = 0.9953880625757678R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.Auftrag")})
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.StylePriority.UsePadding = False
        Me.XrTableCell16.StylePriority.UseTextAlignment = False
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell16.Weight = 1.6895539803340518R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.Zulagen")})
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.StylePriority.UsePadding = False
        Me.XrTableCell17.StylePriority.UseTextAlignment = False
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell17.Weight = 0.7596011089456494R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.Menge")})
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell20.StylePriority.UseBorders = False
        Me.XrTableCell20.StylePriority.UsePadding = False
        Me.XrTableCell20.StylePriority.UseTextAlignment = False
        Me.XrTableCell20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell20.Weight = 0.5689751250168372R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell19.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.T_ME_LANG")})
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.StylePriority.UsePadding = False
        Me.XrTableCell19.StylePriority.UseTextAlignment = False
        Me.XrTableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell19.Weight = 0.5919989224137933R
        '
        'rhZulage
        '
        Me.rhZulage.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlZulageCaption})
        Me.rhZulage.HeightF = 27.55681!
        Me.rhZulage.Name = "rhZulage"
        '
        'xrlZulageCaption
        '
        Me.xrlZulageCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlZulageCaption.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.xrlZulageCaption.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlZulageCaption.LocationFloat = New DevExpress.Utils.PointFloat(1.000079!, 4.414753!)
        Me.xrlZulageCaption.Name = "xrlZulageCaption"
        Me.xrlZulageCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlZulageCaption.SizeF = New System.Drawing.SizeF(724.9999!, 23.0!)
        Me.xrlZulageCaption.StylePriority.UseBackColor = False
        Me.xrlZulageCaption.StylePriority.UseBorders = False
        Me.xrlZulageCaption.StylePriority.UseFont = False
        Me.xrlZulageCaption.StylePriority.UseTextAlignment = False
        Me.xrlZulageCaption.Text = "Zulagen"
        Me.xrlZulageCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'gfZulage
        '
        Me.gfZulage.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel3, Me.XrLabel2, Me.xrlZulageSubTotal, Me.XrLabel1})
        Me.gfZulage.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.gfZulage.HeightF = 60.41667!
        Me.gfZulage.Name = "gfZulage"
        '
        'XrLabel3
        '
        Me.XrLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.XrLabel3.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.T_ME_LANG")})
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(664.6858!, 0.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(61.31415!, 23.0!)
        Me.XrLabel3.StylePriority.UseBackColor = False
        Me.XrLabel3.StylePriority.UseBorders = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel2
        '
        Me.XrLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.XrLabel2.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.Zulagen")})
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(527.0832!, 0.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(78.67297!, 23.0!)
        Me.XrLabel2.StylePriority.UseBackColor = False
        Me.XrLabel2.StylePriority.UseBorders = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlZulageSubTotal
        '
        Me.xrlZulageSubTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.xrlZulageSubTotal.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.xrlZulageSubTotal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlZulageSubTotal.LocationFloat = New DevExpress.Utils.PointFloat(1.000086!, 0.0!)
        Me.xrlZulageSubTotal.Name = "xrlZulageSubTotal"
        Me.xrlZulageSubTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlZulageSubTotal.SizeF = New System.Drawing.SizeF(526.0832!, 23.0!)
        Me.xrlZulageSubTotal.StylePriority.UseBackColor = False
        Me.xrlZulageSubTotal.StylePriority.UseBorders = False
        Me.xrlZulageSubTotal.StylePriority.UseFont = False
        Me.xrlZulageSubTotal.StylePriority.UseTextAlignment = False
        Me.xrlZulageSubTotal.Text = "Total"
        Me.xrlZulageSubTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.XrLabel1.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Zulagen.Menge")})
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(605.7562!, 0.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(58.92963!, 23.0!)
        Me.XrLabel1.StylePriority.UseBackColor = False
        Me.XrLabel1.StylePriority.UseBorders = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel1.Summary = XrSummary3
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ghZulage
        '
        Me.ghZulage.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("Zulagen", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.ghZulage.HeightF = 0.6155534!
        Me.ghZulage.Level = 1
        Me.ghZulage.Name = "ghZulage"
        '
        'ghZulageCaption
        '
        Me.ghZulageCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.ghZulageCaption.HeightF = 25.0!
        Me.ghZulageCaption.Name = "ghZulageCaption"
        Me.ghZulageCaption.RepeatEveryPage = True
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.9998408!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(725.0!, 25.0!)
        Me.XrTable1.StylePriority.UseBorders = False
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell18, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell25, Me.XrTableCell26})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseFont = False
        Me.XrTableCell18.StylePriority.UseTextAlignment = False
        Me.XrTableCell18.Text = "Tag"
        Me.XrTableCell18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell18.Weight = 1.2406899708714978R
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell21.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.StylePriority.UseBorders = False
        Me.XrTableCell21.StylePriority.UseFont = False
        Me.XrTableCell21.StylePriority.UseTextAlignment = False
        Me.XrTableCell21.Text = "Datum"
        Me.XrTableCell21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell21.Weight = 1.153792829842403R
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell22.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.StylePriority.UseBorders = False
        Me.XrTableCell22.StylePriority.UseFont = False
        Me.XrTableCell22.StylePriority.UseTextAlignment = False
        Me.XrTableCell22.Text = "AuftragNr"
        Me.XrTableCell22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell22.Weight = 0.9953880625757678R
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell23.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell23.StylePriority.UseBorders = False
        Me.XrTableCell23.StylePriority.UseFont = False
        Me.XrTableCell23.StylePriority.UsePadding = False
        Me.XrTableCell23.StylePriority.UseTextAlignment = False
        Me.XrTableCell23.Text = "Auftrag"
        Me.XrTableCell23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell23.Weight = 1.6895539803340518R
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell24.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell24.StylePriority.UseBorders = False
        Me.XrTableCell24.StylePriority.UseFont = False
        Me.XrTableCell24.StylePriority.UsePadding = False
        Me.XrTableCell24.StylePriority.UseTextAlignment = False
        Me.XrTableCell24.Text = "Zulagen"
        Me.XrTableCell24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell24.Weight = 0.7596011089456494R
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell25.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell25.StylePriority.UseBorders = False
        Me.XrTableCell25.StylePriority.UseFont = False
        Me.XrTableCell25.StylePriority.UsePadding = False
        Me.XrTableCell25.StylePriority.UseTextAlignment = False
        Me.XrTableCell25.Text = "Menge"
        Me.XrTableCell25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell25.Weight = 0.5689751250168372R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell26.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell26.StylePriority.UseBorders = False
        Me.XrTableCell26.StylePriority.UseFont = False
        Me.XrTableCell26.StylePriority.UsePadding = False
        Me.XrTableCell26.StylePriority.UseTextAlignment = False
        Me.XrTableCell26.Text = "Einheit"
        Me.XrTableCell26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell26.Weight = 0.5919989224137933R
        '
        'Tacust_wfp_MonatMitarbeiter_Zulagen
        '
        Me.Tacust_wfp_MonatMitarbeiter_Zulagen.ClearBeforeFill = True
        '
        'XrCrossBandLine1
        '
        Me.XrCrossBandLine1.AnchorVertical = DevExpress.XtraReports.UI.VerticalAnchorStyles.Both
        Me.XrCrossBandLine1.EndBand = Me.gfSaldo
        Me.XrCrossBandLine1.EndPointFloat = New DevExpress.Utils.PointFloat(0.0!, 73.00006!)
        Me.XrCrossBandLine1.Name = "XrCrossBandLine1"
        Me.XrCrossBandLine1.StartBand = Me.PageHeader
        Me.XrCrossBandLine1.StartPointFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrCrossBandLine1.WidthF = 1.000004!
        '
        'gfSaldo
        '
        Me.gfSaldo.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.clSaldoTotalAllCap1, Me.clSaldoTotalAllStdCap, Me.clSaldoTotalAllStd, Me.clSaldoTotalAllDate, Me.clSaldoTotalAllCap, Me.lcSaldoDiffSum, Me.lcSaldoIstSum, Me.lcSaldoSollSum, Me.clSaldoTotalCap})
        Me.gfSaldo.Name = "gfSaldo"
        '
        'clSaldoTotalAllCap1
        '
        Me.clSaldoTotalAllCap1.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.clSaldoTotalAllCap1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.clSaldoTotalAllCap1.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.clSaldoTotalAllCap1.LocationFloat = New DevExpress.Utils.PointFloat(1.00047!, 49.75865!)
        Me.clSaldoTotalAllCap1.Name = "clSaldoTotalAllCap1"
        Me.clSaldoTotalAllCap1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.clSaldoTotalAllCap1.SizeF = New System.Drawing.SizeF(210.2553!, 23.0!)
        Me.clSaldoTotalAllCap1.StylePriority.UseBackColor = False
        Me.clSaldoTotalAllCap1.StylePriority.UseBorders = False
        Me.clSaldoTotalAllCap1.StylePriority.UseFont = False
        Me.clSaldoTotalAllCap1.StylePriority.UseTextAlignment = False
        Me.clSaldoTotalAllCap1.Text = "Gesamtergebnis"
        Me.clSaldoTotalAllCap1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'clSaldoTotalAllStdCap
        '
        Me.clSaldoTotalAllStdCap.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.clSaldoTotalAllStdCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.clSaldoTotalAllStdCap.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.clSaldoTotalAllStdCap.LocationFloat = New DevExpress.Utils.PointFloat(616.1731!, 49.75865!)
        Me.clSaldoTotalAllStdCap.Name = "clSaldoTotalAllStdCap"
        Me.clSaldoTotalAllStdCap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.clSaldoTotalAllStdCap.SizeF = New System.Drawing.SizeF(109.8267!, 22.99999!)
        Me.clSaldoTotalAllStdCap.StylePriority.UseBackColor = False
        Me.clSaldoTotalAllStdCap.StylePriority.UseBorders = False
        Me.clSaldoTotalAllStdCap.StylePriority.UseFont = False
        Me.clSaldoTotalAllStdCap.StylePriority.UseTextAlignment = False
        Me.clSaldoTotalAllStdCap.Text = "Stunden"
        Me.clSaldoTotalAllStdCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'clSaldoTotalAllStd
        '
        Me.clSaldoTotalAllStd.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.clSaldoTotalAllStd.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.clSaldoTotalAllStd.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Differenz")})
        Me.clSaldoTotalAllStd.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.clSaldoTotalAllStd.LocationFloat = New DevExpress.Utils.PointFloat(502.2237!, 49.75865!)
        Me.clSaldoTotalAllStd.Name = "clSaldoTotalAllStd"
        Me.clSaldoTotalAllStd.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.clSaldoTotalAllStd.SizeF = New System.Drawing.SizeF(113.9491!, 22.99999!)
        Me.clSaldoTotalAllStd.StylePriority.UseBackColor = False
        Me.clSaldoTotalAllStd.StylePriority.UseBorders = False
        Me.clSaldoTotalAllStd.StylePriority.UseFont = False
        Me.clSaldoTotalAllStd.StylePriority.UseTextAlignment = False
        XrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.clSaldoTotalAllStd.Summary = XrSummary4
        Me.clSaldoTotalAllStd.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'clSaldoTotalAllDate
        '
        Me.clSaldoTotalAllDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.clSaldoTotalAllDate.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.clSaldoTotalAllDate.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.clSaldoTotalAllDate.LocationFloat = New DevExpress.Utils.PointFloat(406.7982!, 49.75865!)
        Me.clSaldoTotalAllDate.Name = "clSaldoTotalAllDate"
        Me.clSaldoTotalAllDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.clSaldoTotalAllDate.SizeF = New System.Drawing.SizeF(95.42551!, 22.99999!)
        Me.clSaldoTotalAllDate.StylePriority.UseBackColor = False
        Me.clSaldoTotalAllDate.StylePriority.UseBorders = False
        Me.clSaldoTotalAllDate.StylePriority.UseFont = False
        Me.clSaldoTotalAllDate.StylePriority.UseTextAlignment = False
        Me.clSaldoTotalAllDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'clSaldoTotalAllCap
        '
        Me.clSaldoTotalAllCap.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.clSaldoTotalAllCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.clSaldoTotalAllCap.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.clSaldoTotalAllCap.LocationFloat = New DevExpress.Utils.PointFloat(211.2559!, 49.75865!)
        Me.clSaldoTotalAllCap.Name = "clSaldoTotalAllCap"
        Me.clSaldoTotalAllCap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.clSaldoTotalAllCap.SizeF = New System.Drawing.SizeF(195.5424!, 23.0!)
        Me.clSaldoTotalAllCap.StylePriority.UseBackColor = False
        Me.clSaldoTotalAllCap.StylePriority.UseBorders = False
        Me.clSaldoTotalAllCap.StylePriority.UseFont = False
        Me.clSaldoTotalAllCap.StylePriority.UseTextAlignment = False
        Me.clSaldoTotalAllCap.Text = "Gleitzeitsaldo per"
        Me.clSaldoTotalAllCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lcSaldoDiffSum
        '
        Me.lcSaldoDiffSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lcSaldoDiffSum.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.lcSaldoDiffSum.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Differenz")})
        Me.lcSaldoDiffSum.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lcSaldoDiffSum.LocationFloat = New DevExpress.Utils.PointFloat(616.1731!, 0.0!)
        Me.lcSaldoDiffSum.Name = "lcSaldoDiffSum"
        Me.lcSaldoDiffSum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lcSaldoDiffSum.SizeF = New System.Drawing.SizeF(109.8267!, 23.0!)
        Me.lcSaldoDiffSum.StylePriority.UseBackColor = False
        Me.lcSaldoDiffSum.StylePriority.UseBorders = False
        Me.lcSaldoDiffSum.StylePriority.UseFont = False
        Me.lcSaldoDiffSum.StylePriority.UseTextAlignment = False
        XrSummary5.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.lcSaldoDiffSum.Summary = XrSummary5
        Me.lcSaldoDiffSum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lcSaldoIstSum
        '
        Me.lcSaldoIstSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lcSaldoIstSum.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.lcSaldoIstSum.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Iststunden")})
        Me.lcSaldoIstSum.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lcSaldoIstSum.LocationFloat = New DevExpress.Utils.PointFloat(502.2238!, 0.0!)
        Me.lcSaldoIstSum.Name = "lcSaldoIstSum"
        Me.lcSaldoIstSum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lcSaldoIstSum.SizeF = New System.Drawing.SizeF(113.949!, 23.0!)
        Me.lcSaldoIstSum.StylePriority.UseBackColor = False
        Me.lcSaldoIstSum.StylePriority.UseBorders = False
        Me.lcSaldoIstSum.StylePriority.UseFont = False
        Me.lcSaldoIstSum.StylePriority.UseTextAlignment = False
        XrSummary6.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.lcSaldoIstSum.Summary = XrSummary6
        Me.lcSaldoIstSum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lcSaldoSollSum
        '
        Me.lcSaldoSollSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lcSaldoSollSum.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.lcSaldoSollSum.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Sollstunden")})
        Me.lcSaldoSollSum.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lcSaldoSollSum.LocationFloat = New DevExpress.Utils.PointFloat(406.7983!, 0.0!)
        Me.lcSaldoSollSum.Name = "lcSaldoSollSum"
        Me.lcSaldoSollSum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lcSaldoSollSum.SizeF = New System.Drawing.SizeF(95.42548!, 23.0!)
        Me.lcSaldoSollSum.StylePriority.UseBackColor = False
        Me.lcSaldoSollSum.StylePriority.UseBorders = False
        Me.lcSaldoSollSum.StylePriority.UseFont = False
        Me.lcSaldoSollSum.StylePriority.UseTextAlignment = False
        XrSummary7.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.lcSaldoSollSum.Summary = XrSummary7
        Me.lcSaldoSollSum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'clSaldoTotalCap
        '
        Me.clSaldoTotalCap.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.clSaldoTotalCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.clSaldoTotalCap.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.clSaldoTotalCap.LocationFloat = New DevExpress.Utils.PointFloat(1.00047!, 0.0!)
        Me.clSaldoTotalCap.Name = "clSaldoTotalCap"
        Me.clSaldoTotalCap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.clSaldoTotalCap.SizeF = New System.Drawing.SizeF(405.7979!, 23.0!)
        Me.clSaldoTotalCap.StylePriority.UseBackColor = False
        Me.clSaldoTotalCap.StylePriority.UseBorders = False
        Me.clSaldoTotalCap.StylePriority.UseFont = False
        Me.clSaldoTotalCap.StylePriority.UseTextAlignment = False
        Me.clSaldoTotalCap.Text = "Ergebnis"
        Me.clSaldoTotalCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrCrossBandLine2
        '
        Me.XrCrossBandLine2.AnchorVertical = DevExpress.XtraReports.UI.VerticalAnchorStyles.Both
        Me.XrCrossBandLine2.EndBand = Me.gfSaldo
        Me.XrCrossBandLine2.EndPointFloat = New DevExpress.Utils.PointFloat(726.0!, 72.89514!)
        Me.XrCrossBandLine2.Name = "XrCrossBandLine2"
        Me.XrCrossBandLine2.StartBand = Me.PageHeader
        Me.XrCrossBandLine2.StartPointFloat = New DevExpress.Utils.PointFloat(726.0!, 0.0!)
        Me.XrCrossBandLine2.WidthF = 1.000122!
        '
        'drDienst
        '
        Me.drDienst.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbDienst, Me.rhDienst, Me.gfDienst, Me.ghDienstCaption})
        Me.drDienst.DataAdapter = Me.Tacust_wfp_MonatMitarbeiter_Dienst
        Me.drDienst.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Dienst"
        Me.drDienst.DataSource = Me.DsLohnMitarbeiterMonth1
        Me.drDienst.Level = 2
        Me.drDienst.Name = "drDienst"
        '
        'dbDienst
        '
        Me.dbDienst.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDienstValue})
        Me.dbDienst.HeightF = 25.0!
        Me.dbDienst.Name = "dbDienst"
        '
        'xrtDienstValue
        '
        Me.xrtDienstValue.LocationFloat = New DevExpress.Utils.PointFloat(1.000082!, 0.0!)
        Me.xrtDienstValue.Name = "xrtDienstValue"
        Me.xrtDienstValue.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow5})
        Me.xrtDienstValue.SizeF = New System.Drawing.SizeF(724.9999!, 25.0!)
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell27, Me.XrTableCell28, Me.XrTableCell29})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCell27
        '
        Me.XrTableCell27.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Dienst.DAG")})
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell27.StylePriority.UsePadding = False
        Me.XrTableCell27.StylePriority.UseTextAlignment = False
        Me.XrTableCell27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell27.Weight = 2.055045613627037R
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell28.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Dienst.Buchungsdatum", "{0:dd.MM.yyyy}")})
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.StylePriority.UseBorders = False
        Me.XrTableCell28.StylePriority.UseTextAlignment = False
        Me.XrTableCell28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell28.Weight = 0.5665397431287675R
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell29.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Dienst.Stunden")})
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell29.StylePriority.UseBorders = False
        Me.XrTableCell29.StylePriority.UsePadding = False
        Me.XrTableCell29.StylePriority.UseTextAlignment = False
        Me.XrTableCell29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell29.Weight = 0.5212503469430578R
        '
        'rhDienst
        '
        Me.rhDienst.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlDientCaption})
        Me.rhDienst.HeightF = 33.14209!
        Me.rhDienst.KeepTogether = True
        Me.rhDienst.Name = "rhDienst"
        '
        'xrlDientCaption
        '
        Me.xrlDientCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlDientCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlDientCaption.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlDientCaption.LocationFloat = New DevExpress.Utils.PointFloat(1.000079!, 10.00001!)
        Me.xrlDientCaption.Name = "xrlDientCaption"
        Me.xrlDientCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDientCaption.SizeF = New System.Drawing.SizeF(724.9999!, 23.0!)
        Me.xrlDientCaption.StylePriority.UseBackColor = False
        Me.xrlDientCaption.StylePriority.UseBorders = False
        Me.xrlDientCaption.StylePriority.UseFont = False
        Me.xrlDientCaption.StylePriority.UseTextAlignment = False
        Me.xrlDientCaption.Text = "Dienstaltersgeschenk"
        Me.xrlDientCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'gfDienst
        '
        Me.gfDienst.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlTotalDienst, Me.xrlToatalDienstDate, Me.xrlTotalDientCap})
        Me.gfDienst.HeightF = 62.38773!
        Me.gfDienst.Name = "gfDienst"
        '
        'xrlTotalDienst
        '
        Me.xrlTotalDienst.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlTotalDienst.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlTotalDienst.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Dienst.Stunden")})
        Me.xrlTotalDienst.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTotalDienst.LocationFloat = New DevExpress.Utils.PointFloat(605.7563!, 0.0!)
        Me.xrlTotalDienst.Name = "xrlTotalDienst"
        Me.xrlTotalDienst.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTotalDienst.SizeF = New System.Drawing.SizeF(120.2436!, 23.0!)
        Me.xrlTotalDienst.StylePriority.UseBackColor = False
        Me.xrlTotalDienst.StylePriority.UseBorders = False
        Me.xrlTotalDienst.StylePriority.UseFont = False
        Me.xrlTotalDienst.StylePriority.UseTextAlignment = False
        XrSummary8.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.xrlTotalDienst.Summary = XrSummary8
        Me.xrlTotalDienst.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlToatalDienstDate
        '
        Me.xrlToatalDienstDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlToatalDienstDate.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlToatalDienstDate.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlToatalDienstDate.LocationFloat = New DevExpress.Utils.PointFloat(475.0651!, 0.0!)
        Me.xrlToatalDienstDate.Name = "xrlToatalDienstDate"
        Me.xrlToatalDienstDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlToatalDienstDate.SizeF = New System.Drawing.SizeF(130.6913!, 23.0!)
        Me.xrlToatalDienstDate.StylePriority.UseBackColor = False
        Me.xrlToatalDienstDate.StylePriority.UseBorders = False
        Me.xrlToatalDienstDate.StylePriority.UseFont = False
        Me.xrlToatalDienstDate.StylePriority.UseTextAlignment = False
        Me.xrlToatalDienstDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrlTotalDientCap
        '
        Me.xrlTotalDientCap.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlTotalDientCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlTotalDientCap.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTotalDientCap.LocationFloat = New DevExpress.Utils.PointFloat(1.000255!, 0.0!)
        Me.xrlTotalDientCap.Name = "xrlTotalDientCap"
        Me.xrlTotalDientCap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTotalDientCap.SizeF = New System.Drawing.SizeF(474.0648!, 23.0!)
        Me.xrlTotalDientCap.StylePriority.UseBackColor = False
        Me.xrlTotalDientCap.StylePriority.UseBorders = False
        Me.xrlTotalDientCap.StylePriority.UseFont = False
        Me.xrlTotalDientCap.StylePriority.UseTextAlignment = False
        Me.xrlTotalDientCap.Text = "Dienstaltergeschenk aktuell "
        Me.xrlTotalDientCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ghDienstCaption
        '
        Me.ghDienstCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDienstCaption})
        Me.ghDienstCaption.HeightF = 25.0!
        Me.ghDienstCaption.Name = "ghDienstCaption"
        Me.ghDienstCaption.RepeatEveryPage = True
        '
        'xrtDienstCaption
        '
        Me.xrtDienstCaption.LocationFloat = New DevExpress.Utils.PointFloat(1.000599!, 0.0!)
        Me.xrtDienstCaption.Name = "xrtDienstCaption"
        Me.xrtDienstCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.xrtDienstCaption.SizeF = New System.Drawing.SizeF(724.9999!, 25.0!)
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell30, Me.XrTableCell31, Me.XrTableCell32})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 1.0R
        '
        'XrTableCell30
        '
        Me.XrTableCell30.Name = "XrTableCell30"
        Me.XrTableCell30.Weight = 2.055045613627037R
        '
        'XrTableCell31
        '
        Me.XrTableCell31.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell31.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.StylePriority.UseBorders = False
        Me.XrTableCell31.StylePriority.UseFont = False
        Me.XrTableCell31.StylePriority.UseTextAlignment = False
        Me.XrTableCell31.Text = "Buchungsdatum"
        Me.XrTableCell31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell31.Weight = 0.5665397431287675R
        '
        'XrTableCell32
        '
        Me.XrTableCell32.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell32.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.StylePriority.UseBorders = False
        Me.XrTableCell32.StylePriority.UseFont = False
        Me.XrTableCell32.StylePriority.UseTextAlignment = False
        Me.XrTableCell32.Text = "Stunden"
        Me.XrTableCell32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell32.Weight = 0.5212503469430578R
        '
        'Tacust_wfp_MonatMitarbeiter_Dienst
        '
        Me.Tacust_wfp_MonatMitarbeiter_Dienst.ClearBeforeFill = True
        '
        'drFerien
        '
        Me.drFerien.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbFerien, Me.rhFerien, Me.gfFerien, Me.ghFerienCaption})
        Me.drFerien.DataAdapter = Me.Tacust_wfp_MonatMitarbeiter_Ferienkontrol
        Me.drFerien.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Ferienkontrol"
        Me.drFerien.DataSource = Me.DsLohnMitarbeiterMonth1
        Me.drFerien.Level = 3
        Me.drFerien.Name = "drFerien"
        '
        'dbFerien
        '
        Me.dbFerien.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.dbFerien.HeightF = 25.0!
        Me.dbFerien.Name = "dbFerien"
        '
        'XrTable2
        '
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(1.000056!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow7})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(724.9999!, 25.0!)
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 1.0R
        '
        'XrTableCell33
        '
        Me.XrTableCell33.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Ferienkontrol.Ferien")})
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell33.StylePriority.UsePadding = False
        Me.XrTableCell33.StylePriority.UseTextAlignment = False
        Me.XrTableCell33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell33.Weight = 2.055045613627037R
        '
        'XrTableCell34
        '
        Me.XrTableCell34.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell34.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Ferienkontrol.Buchungsdatum", "{0:dd.MM.yyyy}")})
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseBorders = False
        Me.XrTableCell34.StylePriority.UseTextAlignment = False
        Me.XrTableCell34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell34.Weight = 0.5665397431287675R
        '
        'XrTableCell35
        '
        Me.XrTableCell35.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell35.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Ferienkontrol.Stunden")})
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell35.StylePriority.UseBorders = False
        Me.XrTableCell35.StylePriority.UsePadding = False
        Me.XrTableCell35.StylePriority.UseTextAlignment = False
        Me.XrTableCell35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell35.Weight = 0.5212503469430578R
        '
        'rhFerien
        '
        Me.rhFerien.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlFerienCaption})
        Me.rhFerien.HeightF = 33.14198!
        Me.rhFerien.KeepTogether = True
        Me.rhFerien.Name = "rhFerien"
        '
        'xrlFerienCaption
        '
        Me.xrlFerienCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlFerienCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlFerienCaption.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlFerienCaption.LocationFloat = New DevExpress.Utils.PointFloat(1.000255!, 10.0!)
        Me.xrlFerienCaption.Name = "xrlFerienCaption"
        Me.xrlFerienCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFerienCaption.SizeF = New System.Drawing.SizeF(724.9999!, 23.0!)
        Me.xrlFerienCaption.StylePriority.UseBackColor = False
        Me.xrlFerienCaption.StylePriority.UseBorders = False
        Me.xrlFerienCaption.StylePriority.UseFont = False
        Me.xrlFerienCaption.StylePriority.UseTextAlignment = False
        Me.xrlFerienCaption.Text = "Ferienkontrolle"
        Me.xrlFerienCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'gfFerien
        '
        Me.gfFerien.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlTotalFerienCap, Me.xrlToatalFerienDate, Me.XrLabel7})
        Me.gfFerien.Expanded = False
        Me.gfFerien.HeightF = 60.17157!
        Me.gfFerien.Name = "gfFerien"
        '
        'xrlTotalFerienCap
        '
        Me.xrlTotalFerienCap.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlTotalFerienCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlTotalFerienCap.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTotalFerienCap.LocationFloat = New DevExpress.Utils.PointFloat(1.000086!, 0.0!)
        Me.xrlTotalFerienCap.Name = "xrlTotalFerienCap"
        Me.xrlTotalFerienCap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTotalFerienCap.SizeF = New System.Drawing.SizeF(474.0648!, 23.0!)
        Me.xrlTotalFerienCap.StylePriority.UseBackColor = False
        Me.xrlTotalFerienCap.StylePriority.UseBorders = False
        Me.xrlTotalFerienCap.StylePriority.UseFont = False
        Me.xrlTotalFerienCap.StylePriority.UseTextAlignment = False
        Me.xrlTotalFerienCap.Text = "Ferienguthaben aktuell  "
        Me.xrlTotalFerienCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlToatalFerienDate
        '
        Me.xrlToatalFerienDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlToatalFerienDate.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlToatalFerienDate.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlToatalFerienDate.LocationFloat = New DevExpress.Utils.PointFloat(475.0649!, 0.0!)
        Me.xrlToatalFerienDate.Name = "xrlToatalFerienDate"
        Me.xrlToatalFerienDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlToatalFerienDate.SizeF = New System.Drawing.SizeF(130.6913!, 23.0!)
        Me.xrlToatalFerienDate.StylePriority.UseBackColor = False
        Me.xrlToatalFerienDate.StylePriority.UseBorders = False
        Me.xrlToatalFerienDate.StylePriority.UseFont = False
        Me.xrlToatalFerienDate.StylePriority.UseTextAlignment = False
        Me.xrlToatalFerienDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.XrLabel7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Ferienkontrol.Stunden")})
        Me.XrLabel7.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(605.7562!, 0.0!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(120.2436!, 23.0!)
        Me.XrLabel7.StylePriority.UseBackColor = False
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        XrSummary9.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel7.Summary = XrSummary9
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ghFerienCaption
        '
        Me.ghFerienCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable3})
        Me.ghFerienCaption.HeightF = 25.0!
        Me.ghFerienCaption.Name = "ghFerienCaption"
        '
        'XrTable3
        '
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(1.000599!, 0.0!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow8})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(724.9999!, 25.0!)
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell36, Me.XrTableCell37, Me.XrTableCell38})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 1.0R
        '
        'XrTableCell36
        '
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.Weight = 2.055045613627037R
        '
        'XrTableCell37
        '
        Me.XrTableCell37.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell37.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.StylePriority.UseBorders = False
        Me.XrTableCell37.StylePriority.UseFont = False
        Me.XrTableCell37.StylePriority.UseTextAlignment = False
        Me.XrTableCell37.Text = "Buchungsdatum"
        Me.XrTableCell37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell37.Weight = 0.5665397431287675R
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell38.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseBorders = False
        Me.XrTableCell38.StylePriority.UseFont = False
        Me.XrTableCell38.StylePriority.UseTextAlignment = False
        Me.XrTableCell38.Text = "Stunden"
        Me.XrTableCell38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell38.Weight = 0.5212503469430578R
        '
        'Tacust_wfp_MonatMitarbeiter_Ferienkontrol
        '
        Me.Tacust_wfp_MonatMitarbeiter_Ferienkontrol.ClearBeforeFill = True
        '
        'drSaldo
        '
        Me.drSaldo.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbSaldo, Me.rhSaldo, Me.gfSaldo, Me.ghSaldoCaption})
        Me.drSaldo.DataAdapter = Me.Tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo
        Me.drSaldo.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo"
        Me.drSaldo.DataSource = Me.DsLohnMitarbeiterMonth1
        Me.drSaldo.Level = 4
        Me.drSaldo.Name = "drSaldo"
        '
        'dbSaldo
        '
        Me.dbSaldo.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSaldoValue})
        Me.dbSaldo.HeightF = 25.0!
        Me.dbSaldo.Name = "dbSaldo"
        '
        'xrtSaldoValue
        '
        Me.xrtSaldoValue.LocationFloat = New DevExpress.Utils.PointFloat(1.00046!, 0.0!)
        Me.xrtSaldoValue.Name = "xrtSaldoValue"
        Me.xrtSaldoValue.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow9})
        Me.xrtSaldoValue.SizeF = New System.Drawing.SizeF(724.9999!, 25.0!)
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell42, Me.XrTableCell39, Me.XrTableCell40, Me.XrTableCell44, Me.XrTableCell43, Me.XrTableCell41})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Weight = 1.0R
        '
        'XrTableCell42
        '
        Me.XrTableCell42.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Gleitzeit")})
        Me.XrTableCell42.Name = "XrTableCell42"
        Me.XrTableCell42.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell42.StylePriority.UsePadding = False
        Me.XrTableCell42.StylePriority.UseTextAlignment = False
        Me.XrTableCell42.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell42.Weight = 0.9114460409977458R
        '
        'XrTableCell39
        '
        Me.XrTableCell39.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell39.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Jahr")})
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell39.StylePriority.UseBorders = False
        Me.XrTableCell39.StylePriority.UsePadding = False
        Me.XrTableCell39.StylePriority.UseTextAlignment = False
        Me.XrTableCell39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell39.Weight = 0.4163099646261228R
        '
        'XrTableCell40
        '
        Me.XrTableCell40.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell40.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Monat")})
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.StylePriority.UseBorders = False
        Me.XrTableCell40.StylePriority.UseTextAlignment = False
        Me.XrTableCell40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell40.Weight = 0.4313558353002932R
        '
        'XrTableCell44
        '
        Me.XrTableCell44.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell44.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Sollstunden")})
        Me.XrTableCell44.Name = "XrTableCell44"
        Me.XrTableCell44.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell44.StylePriority.UseBorders = False
        Me.XrTableCell44.StylePriority.UsePadding = False
        Me.XrTableCell44.StylePriority.UseTextAlignment = False
        Me.XrTableCell44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell44.Weight = 0.4136644721221047R
        '
        'XrTableCell43
        '
        Me.XrTableCell43.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell43.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Iststunden")})
        Me.XrTableCell43.Name = "XrTableCell43"
        Me.XrTableCell43.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell43.StylePriority.UseBorders = False
        Me.XrTableCell43.StylePriority.UsePadding = False
        Me.XrTableCell43.StylePriority.UseTextAlignment = False
        Me.XrTableCell43.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell43.Weight = 0.49396317851538213R
        '
        'XrTableCell41
        '
        Me.XrTableCell41.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell41.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Differenz")})
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell41.StylePriority.UseBorders = False
        Me.XrTableCell41.StylePriority.UsePadding = False
        Me.XrTableCell41.StylePriority.UseTextAlignment = False
        Me.XrTableCell41.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell41.Weight = 0.47609621213721354R
        '
        'rhSaldo
        '
        Me.rhSaldo.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlSaldoCaption})
        Me.rhSaldo.HeightF = 33.00001!
        Me.rhSaldo.KeepTogether = True
        Me.rhSaldo.Name = "rhSaldo"
        '
        'xrlSaldoCaption
        '
        Me.xrlSaldoCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.xrlSaldoCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSaldoCaption.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlSaldoCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.9999925!, 10.00001!)
        Me.xrlSaldoCaption.Name = "xrlSaldoCaption"
        Me.xrlSaldoCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSaldoCaption.SizeF = New System.Drawing.SizeF(724.9999!, 23.0!)
        Me.xrlSaldoCaption.StylePriority.UseBackColor = False
        Me.xrlSaldoCaption.StylePriority.UseBorders = False
        Me.xrlSaldoCaption.StylePriority.UseFont = False
        Me.xrlSaldoCaption.StylePriority.UseTextAlignment = False
        Me.xrlSaldoCaption.Text = "Gleitzeitsaldo"
        Me.xrlSaldoCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ghSaldoCaption
        '
        Me.ghSaldoCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSaldoCaption})
        Me.ghSaldoCaption.HeightF = 25.42613!
        Me.ghSaldoCaption.Name = "ghSaldoCaption"
        '
        'xrtSaldoCaption
        '
        Me.xrtSaldoCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.9998408!, 0.0!)
        Me.xrtSaldoCaption.Name = "xrtSaldoCaption"
        Me.xrtSaldoCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow10})
        Me.xrtSaldoCaption.SizeF = New System.Drawing.SizeF(724.9999!, 25.0!)
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell45, Me.XrTableCell49, Me.XrTableCell50, Me.XrTableCell48, Me.XrTableCell46, Me.XrTableCell47})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 1.0R
        '
        'XrTableCell45
        '
        Me.XrTableCell45.Name = "XrTableCell45"
        Me.XrTableCell45.Weight = 0.9114468202280948R
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell49.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.StylePriority.UseBorders = False
        Me.XrTableCell49.StylePriority.UseFont = False
        Me.XrTableCell49.StylePriority.UseTextAlignment = False
        Me.XrTableCell49.Text = "Jahr"
        Me.XrTableCell49.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell49.Weight = 0.41631051194698404R
        '
        'XrTableCell50
        '
        Me.XrTableCell50.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell50.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell50.Name = "XrTableCell50"
        Me.XrTableCell50.StylePriority.UseBorders = False
        Me.XrTableCell50.StylePriority.UseFont = False
        Me.XrTableCell50.StylePriority.UseTextAlignment = False
        Me.XrTableCell50.Text = "Monat"
        Me.XrTableCell50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell50.Weight = 0.43135602103158854R
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell48.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.StylePriority.UseBorders = False
        Me.XrTableCell48.StylePriority.UseFont = False
        Me.XrTableCell48.StylePriority.UseTextAlignment = False
        Me.XrTableCell48.Text = "Sollstunden"
        Me.XrTableCell48.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell48.Weight = 0.41366380884649967R
        '
        'XrTableCell46
        '
        Me.XrTableCell46.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell46.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell46.Name = "XrTableCell46"
        Me.XrTableCell46.StylePriority.UseBorders = False
        Me.XrTableCell46.StylePriority.UseFont = False
        Me.XrTableCell46.StylePriority.UseTextAlignment = False
        Me.XrTableCell46.Text = "Iststunden"
        Me.XrTableCell46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell46.Weight = 0.493963975898315R
        '
        'XrTableCell47
        '
        Me.XrTableCell47.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell47.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell47.Name = "XrTableCell47"
        Me.XrTableCell47.StylePriority.UseBorders = False
        Me.XrTableCell47.StylePriority.UseFont = False
        Me.XrTableCell47.StylePriority.UseTextAlignment = False
        Me.XrTableCell47.Text = "Differenz"
        Me.XrTableCell47.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell47.Weight = 0.4760945657473803R
        '
        'Tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo
        '
        Me.Tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo.ClearBeforeFill = True
        '
        'drSign
        '
        Me.drSign.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbSign, Me.gfSign})
        Me.drSign.Level = 5
        Me.drSign.Name = "drSign"
        '
        'dbSign
        '
        Me.dbSign.HeightF = 25.10775!
        Me.dbSign.Name = "dbSign"
        '
        'gfSign
        '
        Me.gfSign.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlMitarbeiter, Me.xrlVorgesetzter})
        Me.gfSign.HeightF = 173.6074!
        Me.gfSign.Name = "gfSign"
        Me.gfSign.PrintAtBottom = True
        '
        'xrlMitarbeiter
        '
        Me.xrlMitarbeiter.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlMitarbeiter.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 75.03018!)
        Me.xrlMitarbeiter.Name = "xrlMitarbeiter"
        Me.xrlMitarbeiter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMitarbeiter.SizeF = New System.Drawing.SizeF(201.2558!, 23.0!)
        Me.xrlMitarbeiter.StylePriority.UseFont = False
        Me.xrlMitarbeiter.Text = "Unterschrift Mitarbeiter/in:"
        '
        'xrlVorgesetzter
        '
        Me.xrlVorgesetzter.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlVorgesetzter.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 10.0!)
        Me.xrlVorgesetzter.Name = "xrlVorgesetzter"
        Me.xrlVorgesetzter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVorgesetzter.SizeF = New System.Drawing.SizeF(201.2558!, 23.0!)
        Me.xrlVorgesetzter.StylePriority.UseFont = False
        Me.xrlVorgesetzter.Text = "Unterschrift Vorgesetzte/r:"
        '
        'TaCust_wfp_MonatMitarbeiter_FreiGuthaben1
        '
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben1.ClearBeforeFill = True
        '
        'TaCust_wfp_MonatMitarbeiter_FreiGuthaben2
        '
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben2.ClearBeforeFill = True
        '
        'R_LohnMitarbeiterMonth
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.PageHeader, Me.drMonat, Me.drZulage, Me.drDienst, Me.drFerien, Me.drSaldo, Me.drSign})
        Me.CrossBandControls.AddRange(New DevExpress.XtraReports.UI.XRCrossBandControl() {Me.XrCrossBandLine2, Me.XrCrossBandLine1})
        Me.DataAdapter = Me.Tawfp_REP_ADR_SEL1
        Me.DataMember = "wfp_REP_ADR_SEL"
        Me.DataSource = Me.DsLohnMitarbeiterMonth1
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.frWeekend, Me.frWorkWeekBold})
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 25.0!, 50.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "20.1"
        CType(Me.xrtMonatValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtMonatCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsLohnMitarbeiterMonth1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtZulagenValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDienstValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDienstCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSaldoValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSaldoCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
