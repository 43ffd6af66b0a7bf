Partial Class R_StehSTKL
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Wird vom Designer benötigt.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_StehSTKL))
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary5 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary6 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary7 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary8 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary9 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary10 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary11 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary12 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary13 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary14 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable6 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow16 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell387 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell384 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell388 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell385 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell389 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell386 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow17 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell390 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell391 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell392 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell393 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell394 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell395 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow18 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell396 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell401 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow19 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell402 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell403 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrtMandantInfo = New DevExpress.XtraReports.UI.XRRichText()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.piPage = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.piDatum = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrlFootertext = New DevExpress.XtraReports.UI.XRLabel()
        Me.DsStehProtokol1 = New CylaRa.dsStehProtokol()
        Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_KOPF_SEL()
        Me.taWfp_REP_ADR_MANDANT_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_ADR_MANDANT_SEL()
        Me.DetailReport = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbSTKLData = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtData = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell54 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell55 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell56 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell57 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell58 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell59 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell60 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell61 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell62 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell63 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell64 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell65 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell66 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell67 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghSTKLCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xtrCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell223 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell236 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell237 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow20 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell293 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell398 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell400 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell405 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell407 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell409 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell412 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell195 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell197 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell199 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell201 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell203 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell205 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell209 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell251 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell253 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell255 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell257 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell259 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell261 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell265 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell279 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell109 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell281 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell188 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell283 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell190 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell285 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell192 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell287 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell194 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell289 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell106 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell107 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_DM_SEL()
        Me.drTotal = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbTotaldata = New DevExpress.XtraReports.UI.DetailBand()
        Me.xlSubTotal = New DevExpress.XtraReports.UI.XRLine()
        Me.xrtLNH = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell32 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell35 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell36 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell37 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell38 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell39 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell40 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell41 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell42 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell43 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell45 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell46 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell47 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell50 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell51 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell52 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell53 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell68 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell69 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell70 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell71 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfTotal = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xlTotal = New DevExpress.XtraReports.UI.XRLine()
        Me.xrtLNHTotal = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell30 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL()
        Me.tp_STUFE_1_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_2_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_3_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_4_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_5_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_6_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_7_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_8_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_9_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_10_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_11_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_12_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_13_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_14_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_15_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_16_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_17_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_18_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_19_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_20_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_21_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_22_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_23_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_24_STUCK = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_1_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_2_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_3_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_4_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_5_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_6_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_7_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_8_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_9_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_10_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_11_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_12_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_13_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_14_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_15_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_16_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_17_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_18_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_19_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_20_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_21_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_22_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_23_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUFE_24_KUBATUR = New DevExpress.XtraReports.UI.CalculatedField()
        Me.TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_SUMME_SEL()
        Me.tp_STUCK_I = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUCK_II = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUCK_III = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUCK_IV = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_STUCK_V = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_KUBATUR_I = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_KUBATUR_II = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_KUBATUR_III = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_KUBATUR_IV = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tp_KUBATUR_V = New DevExpress.XtraReports.UI.CalculatedField()
        Me.TaWfp_REP_STEH_PROTOKOLL_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_SEL()
        Me.repStyle_BcgColor = New DevExpress.XtraReports.UI.XRControlStyle()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtMandantInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsStehProtokol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtrCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtLNH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtLNHTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable6})
        Me.Detail.HeightF = 97.12853!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable6
        '
        Me.XrTable6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Top Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom))), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.0!)
        Me.XrTable6.Name = "XrTable6"
        Me.XrTable6.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 100.0!)
        Me.XrTable6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow16, Me.XrTableRow17, Me.XrTableRow18, Me.XrTableRow19})
        Me.XrTable6.SizeF = New System.Drawing.SizeF(1119.0!, 80.0!)
        Me.XrTable6.StylePriority.UseBorders = False
        Me.XrTable6.StylePriority.UsePadding = False
        '
        'XrTableRow16
        '
        Me.XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell387, Me.XrTableCell384, Me.XrTableCell388, Me.XrTableCell385, Me.XrTableCell389, Me.XrTableCell386})
        Me.XrTableRow16.Name = "XrTableRow16"
        Me.XrTableRow16.Weight = 0.8
        '
        'XrTableCell387
        '
        Me.XrTableCell387.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell387.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell387.Name = "XrTableCell387"
        Me.XrTableCell387.StylePriority.UseBorders = False
        Me.XrTableCell387.StylePriority.UseFont = False
        Me.XrTableCell387.Text = "Protokoll"
        Me.XrTableCell387.Weight = 0.40177857189531541R
        '
        'XrTableCell384
        '
        Me.XrTableCell384.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell384.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.NUMMER")})
        Me.XrTableCell384.Name = "XrTableCell384"
        Me.XrTableCell384.StylePriority.UseBorders = False
        Me.XrTableCell384.Text = "XrTableCell384"
        Me.XrTableCell384.Weight = 0.59822142810468458R
        '
        'XrTableCell388
        '
        Me.XrTableCell388.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell388.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell388.Name = "XrTableCell388"
        Me.XrTableCell388.StylePriority.UseBorders = False
        Me.XrTableCell388.StylePriority.UseFont = False
        Me.XrTableCell388.Text = "Aufnahmedatum"
        Me.XrTableCell388.Weight = 0.38461529965203967R
        '
        'XrTableCell385
        '
        Me.XrTableCell385.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell385.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.DATUM_PROTOKOLL", "{0:dd/MM/yyyy}")})
        Me.XrTableCell385.Name = "XrTableCell385"
        Me.XrTableCell385.StylePriority.UseBorders = False
        Me.XrTableCell385.Text = "XrTableCell385"
        Me.XrTableCell385.Weight = 0.61538470034796031R
        '
        'XrTableCell389
        '
        Me.XrTableCell389.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell389.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell389.Name = "XrTableCell389"
        Me.XrTableCell389.StylePriority.UseBorders = False
        Me.XrTableCell389.StylePriority.UseFont = False
        Me.XrTableCell389.Text = "Korrektur-Faktor"
        Me.XrTableCell389.Weight = 0.3473463046025957R
        '
        'XrTableCell386
        '
        Me.XrTableCell386.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell386.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.KORR_FAKTOR")})
        Me.XrTableCell386.Name = "XrTableCell386"
        Me.XrTableCell386.StylePriority.UseBorders = False
        Me.XrTableCell386.Text = "XrTableCell386"
        Me.XrTableCell386.Weight = 0.65265369539740427R
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell390, Me.XrTableCell391, Me.XrTableCell392, Me.XrTableCell393, Me.XrTableCell394, Me.XrTableCell395})
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Weight = 0.79999999999999982R
        '
        'XrTableCell390
        '
        Me.XrTableCell390.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell390.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell390.Name = "XrTableCell390"
        Me.XrTableCell390.StylePriority.UseBorders = False
        Me.XrTableCell390.StylePriority.UseFont = False
        Me.XrTableCell390.Text = "Wuchsregion"
        Me.XrTableCell390.Weight = 0.40177857189531541R
        '
        'XrTableCell391
        '
        Me.XrTableCell391.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell391.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_STEH_WUCHSREGION_LANG")})
        Me.XrTableCell391.Name = "XrTableCell391"
        Me.XrTableCell391.StylePriority.UseBorders = False
        Me.XrTableCell391.Text = "XrTableCell391"
        Me.XrTableCell391.Weight = 0.59822142810468458R
        '
        'XrTableCell392
        '
        Me.XrTableCell392.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell392.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell392.Name = "XrTableCell392"
        Me.XrTableCell392.StylePriority.UseBorders = False
        Me.XrTableCell392.StylePriority.UseFont = False
        Me.XrTableCell392.Text = "Zusatztext"
        Me.XrTableCell392.Weight = 0.38461529965203967R
        '
        'XrTableCell393
        '
        Me.XrTableCell393.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell393.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.ZUSATZTEXT")})
        Me.XrTableCell393.Name = "XrTableCell393"
        Me.XrTableCell393.StylePriority.UseBorders = False
        Me.XrTableCell393.Text = "XrTableCell393"
        Me.XrTableCell393.Weight = 0.61538470034796031R
        '
        'XrTableCell394
        '
        Me.XrTableCell394.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell394.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell394.Name = "XrTableCell394"
        Me.XrTableCell394.StylePriority.UseBorders = False
        Me.XrTableCell394.StylePriority.UseFont = False
        Me.XrTableCell394.Text = "Waldbesitzer"
        Me.XrTableCell394.Weight = 0.34734499553772513R
        '
        'XrTableCell395
        '
        Me.XrTableCell395.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell395.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_NAME")})
        Me.XrTableCell395.Name = "XrTableCell395"
        Me.XrTableCell395.StylePriority.UseBorders = False
        Me.XrTableCell395.Text = "XrTableCell395"
        Me.XrTableCell395.Weight = 0.6526550044622749R
        '
        'XrTableRow18
        '
        Me.XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell396, Me.XrTableCell401})
        Me.XrTableRow18.Name = "XrTableRow18"
        Me.XrTableRow18.Weight = 0.79999999999999982R
        '
        'XrTableCell396
        '
        Me.XrTableCell396.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell396.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell396.Name = "XrTableCell396"
        Me.XrTableCell396.StylePriority.UseBorders = False
        Me.XrTableCell396.StylePriority.UseFont = False
        Me.XrTableCell396.Text = "Bemerkung Intern"
        Me.XrTableCell396.Weight = 0.40177857189531541R
        '
        'XrTableCell401
        '
        Me.XrTableCell401.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell401.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.BEMERKUNG_INTERN")})
        Me.XrTableCell401.Multiline = True
        Me.XrTableCell401.Name = "XrTableCell401"
        Me.XrTableCell401.StylePriority.UseBorders = False
        Me.XrTableCell401.Text = "XrTableCell401"
        Me.XrTableCell401.Weight = 2.5982214281046847R
        '
        'XrTableRow19
        '
        Me.XrTableRow19.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell402, Me.XrTableCell403})
        Me.XrTableRow19.Name = "XrTableRow19"
        Me.XrTableRow19.Weight = 0.8
        '
        'XrTableCell402
        '
        Me.XrTableCell402.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell402.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell402.Name = "XrTableCell402"
        Me.XrTableCell402.StylePriority.UseBorders = False
        Me.XrTableCell402.StylePriority.UseFont = False
        Me.XrTableCell402.Text = "Bemerkung Extern"
        Me.XrTableCell402.Weight = 0.40177857189531541R
        '
        'XrTableCell403
        '
        Me.XrTableCell403.Borders = CType((DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell403.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.BEMERKUNG_EXTERN")})
        Me.XrTableCell403.Multiline = True
        Me.XrTableCell403.Name = "XrTableCell403"
        Me.XrTableCell403.StylePriority.UseBorders = False
        Me.XrTableCell403.Text = "XrTableCell403"
        Me.XrTableCell403.Weight = 2.5982214281046847R
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtMandantInfo})
        Me.TopMargin.HeightF = 75.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtMandantInfo
        '
        Me.xrtMandantInfo.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Rtf", Nothing, "wfp_REP_ADR_MANDANT_SEL.RTF_BERICHTINFO")})
        Me.xrtMandantInfo.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrtMandantInfo.LocationFloat = New DevExpress.Utils.PointFloat(5.0!, 24.5577!)
        Me.xrtMandantInfo.Name = "xrtMandantInfo"
        Me.xrtMandantInfo.SerializableRtfString = resources.GetString("xrtMandantInfo.SerializableRtfString")
        Me.xrtMandantInfo.SizeF = New System.Drawing.SizeF(1104.0!, 23.0!)
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.piPage, Me.piDatum, Me.xrlFootertext})
        Me.BottomMargin.HeightF = 76.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'piPage
        '
        Me.piPage.LocationFloat = New DevExpress.Utils.PointFloat(1014.0!, 9.999999!)
        Me.piPage.Name = "piPage"
        Me.piPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.piPage.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.piPage.TextFormatString = "Seite{0} von {1}"
        '
        'piDatum
        '
        Me.piDatum.LocationFloat = New DevExpress.Utils.PointFloat(5.0!, 9.999999!)
        Me.piDatum.Name = "piDatum"
        Me.piDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.piDatum.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.piDatum.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.piDatum.TextFormatString = "{0:dd/MM/yyyy}"
        '
        'xrlFootertext
        '
        Me.xrlFootertext.LocationFloat = New DevExpress.Utils.PointFloat(149.8634!, 9.999999!)
        Me.xrlFootertext.Name = "xrlFootertext"
        Me.xrlFootertext.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFootertext.SizeF = New System.Drawing.SizeF(828.0302!, 23.0!)
        Me.xrlFootertext.StylePriority.UseTextAlignment = False
        Me.xrlFootertext.Text = "Auswertung nach Stärkeklassen"
        Me.xrlFootertext.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'DsStehProtokol1
        '
        Me.DsStehProtokol1.DataSetName = "dsStehProtokol"
        Me.DsStehProtokol1.EnforceConstraints = False
        Me.DsStehProtokol1.Locale = New System.Globalization.CultureInfo("de")
        Me.DsStehProtokol1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.ClearBeforeFill = True
        '
        'taWfp_REP_ADR_MANDANT_SEL
        '
        Me.taWfp_REP_ADR_MANDANT_SEL.ClearBeforeFill = True
        '
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbSTKLData, Me.ghSTKLCaption})
        Me.DetailReport.DataAdapter = Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SEL
        Me.DetailReport.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_S" &
    "TKL_SEL"
        Me.DetailReport.DataSource = Me.DsStehProtokol1
        Me.DetailReport.Level = 0
        Me.DetailReport.Name = "DetailReport"
        '
        'dbSTKLData
        '
        Me.dbSTKLData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtData})
        Me.dbSTKLData.HeightF = 15.00165!
        Me.dbSTKLData.Name = "dbSTKLData"
        '
        'xrtData
        '
        Me.xrtData.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.001649599!)
        Me.xrtData.Name = "xrtData"
        Me.xrtData.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 100.0!)
        Me.xrtData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow13})
        Me.xrtData.SizeF = New System.Drawing.SizeF(1119.0!, 15.0!)
        Me.xrtData.StylePriority.UseFont = False
        Me.xrtData.StylePriority.UsePadding = False
        Me.xrtData.StylePriority.UseTextAlignment = False
        Me.xrtData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow13
        '
        Me.XrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell54, Me.XrTableCell55, Me.XrTableCell56, Me.XrTableCell57, Me.XrTableCell58, Me.XrTableCell59, Me.XrTableCell60, Me.XrTableCell61, Me.XrTableCell62, Me.XrTableCell63, Me.XrTableCell64, Me.XrTableCell65, Me.XrTableCell66, Me.XrTableCell67})
        Me.XrTableRow13.Name = "XrTableRow13"
        Me.XrTableRow13.Weight = 0.99999964044277382R
        '
        'XrTableCell54
        '
        Me.XrTableCell54.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell54.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.HA")})
        Me.XrTableCell54.Name = "XrTableCell54"
        Me.XrTableCell54.StylePriority.UseBorders = False
        Me.XrTableCell54.StylePriority.UseTextAlignment = False
        Me.XrTableCell54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell54.Weight = 1.2716073498724572R
        '
        'XrTableCell55
        '
        Me.XrTableCell55.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell55.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.STUCK_I")})
        Me.XrTableCell55.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell55.Name = "XrTableCell55"
        Me.XrTableCell55.StylePriority.UseBorders = False
        Me.XrTableCell55.StylePriority.UseFont = False
        Me.XrTableCell55.Text = "Stz"
        Me.XrTableCell55.Weight = 1.0000004238082094R
        Me.XrTableCell55.WordWrap = False
        '
        'XrTableCell56
        '
        Me.XrTableCell56.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell56.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.KUBATUR_I", "{0:#.00}")})
        Me.XrTableCell56.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell56.Name = "XrTableCell56"
        Me.XrTableCell56.StylePriority.UseBorders = False
        Me.XrTableCell56.StylePriority.UseFont = False
        Me.XrTableCell56.Text = "V (Fm)"
        Me.XrTableCell56.Weight = 1.2777703190812648R
        Me.XrTableCell56.WordWrap = False
        '
        'XrTableCell57
        '
        Me.XrTableCell57.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell57.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.STUCK_II")})
        Me.XrTableCell57.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell57.Name = "XrTableCell57"
        Me.XrTableCell57.StylePriority.UseBorders = False
        Me.XrTableCell57.StylePriority.UseFont = False
        Me.XrTableCell57.Text = "Stz"
        Me.XrTableCell57.Weight = 0.99996364862025005R
        Me.XrTableCell57.WordWrap = False
        '
        'XrTableCell58
        '
        Me.XrTableCell58.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell58.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.KUBATUR_II", "{0:#.00}")})
        Me.XrTableCell58.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell58.Name = "XrTableCell58"
        Me.XrTableCell58.StylePriority.UseBorders = False
        Me.XrTableCell58.StylePriority.UseFont = False
        Me.XrTableCell58.Text = "V (Fm)"
        Me.XrTableCell58.Weight = 1.2778076724954501R
        Me.XrTableCell58.WordWrap = False
        '
        'XrTableCell59
        '
        Me.XrTableCell59.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell59.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.STUCK_III")})
        Me.XrTableCell59.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell59.Name = "XrTableCell59"
        Me.XrTableCell59.StylePriority.UseBorders = False
        Me.XrTableCell59.StylePriority.UseFont = False
        Me.XrTableCell59.Text = "Stz"
        Me.XrTableCell59.Weight = 0.99996359079762736R
        Me.XrTableCell59.WordWrap = False
        '
        'XrTableCell60
        '
        Me.XrTableCell60.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell60.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.KUBATUR_III", "{0:#.00}")})
        Me.XrTableCell60.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell60.Name = "XrTableCell60"
        Me.XrTableCell60.StylePriority.UseBorders = False
        Me.XrTableCell60.StylePriority.UseFont = False
        Me.XrTableCell60.Text = "V (Fm)"
        Me.XrTableCell60.Weight = 1.2778070364466019R
        Me.XrTableCell60.WordWrap = False
        '
        'XrTableCell61
        '
        Me.XrTableCell61.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell61.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.STUCK_IV")})
        Me.XrTableCell61.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell61.Name = "XrTableCell61"
        Me.XrTableCell61.StylePriority.UseBorders = False
        Me.XrTableCell61.StylePriority.UseFont = False
        Me.XrTableCell61.Text = "Stz"
        Me.XrTableCell61.Weight = 0.99996359079762736R
        Me.XrTableCell61.WordWrap = False
        '
        'XrTableCell62
        '
        Me.XrTableCell62.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell62.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.KUBATUR_IV", "{0:#.00}")})
        Me.XrTableCell62.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell62.Name = "XrTableCell62"
        Me.XrTableCell62.StylePriority.UseBorders = False
        Me.XrTableCell62.StylePriority.UseFont = False
        Me.XrTableCell62.Text = "V (Fm)"
        Me.XrTableCell62.Weight = 1.2778074990275823R
        Me.XrTableCell62.WordWrap = False
        '
        'XrTableCell63
        '
        Me.XrTableCell63.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell63.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.STUCK_V")})
        Me.XrTableCell63.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell63.Name = "XrTableCell63"
        Me.XrTableCell63.StylePriority.UseBorders = False
        Me.XrTableCell63.StylePriority.UseFont = False
        Me.XrTableCell63.Text = "Stz"
        Me.XrTableCell63.Weight = 0.999963590797628R
        Me.XrTableCell63.WordWrap = False
        '
        'XrTableCell64
        '
        Me.XrTableCell64.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell64.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.KUBATUR_V", "{0:#.00}")})
        Me.XrTableCell64.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell64.Name = "XrTableCell64"
        Me.XrTableCell64.StylePriority.UseBorders = False
        Me.XrTableCell64.StylePriority.UseFont = False
        Me.XrTableCell64.Text = "V (Fm)"
        Me.XrTableCell64.Weight = 1.2778081928990528R
        Me.XrTableCell64.WordWrap = False
        '
        'XrTableCell65
        '
        Me.XrTableCell65.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell65.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.SUM_STUCK")})
        Me.XrTableCell65.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell65.Name = "XrTableCell65"
        Me.XrTableCell65.StyleName = "repStyle_BcgColor"
        Me.XrTableCell65.StylePriority.UseBorders = False
        Me.XrTableCell65.StylePriority.UseFont = False
        Me.XrTableCell65.Text = "Stz"
        Me.XrTableCell65.Weight = 1.0694428691441182R
        '
        'XrTableCell66
        '
        Me.XrTableCell66.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell66.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.SUM_KUBATUR", "{0:#.00}")})
        Me.XrTableCell66.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell66.Name = "XrTableCell66"
        Me.XrTableCell66.StyleName = "repStyle_BcgColor"
        Me.XrTableCell66.StylePriority.UseBorders = False
        Me.XrTableCell66.StylePriority.UseFont = False
        Me.XrTableCell66.Text = "V (Fm)"
        Me.XrTableCell66.Weight = 1.6112038145123766R
        '
        'XrTableCell67
        '
        Me.XrTableCell67.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom)), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell67.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SEL.AVG_KUBATUR", "{0:#.00}")})
        Me.XrTableCell67.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell67.Name = "XrTableCell67"
        Me.XrTableCell67.StyleName = "repStyle_BcgColor"
        Me.XrTableCell67.StylePriority.UseBorders = False
        Me.XrTableCell67.StylePriority.UseFont = False
        Me.XrTableCell67.Text = "ø V"
        Me.XrTableCell67.Weight = 1.4689500142008347R
        '
        'ghSTKLCaption
        '
        Me.ghSTKLCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xtrCaption})
        Me.ghSTKLCaption.HeightF = 75.0!
        Me.ghSTKLCaption.Name = "ghSTKLCaption"
        Me.ghSTKLCaption.RepeatEveryPage = True
        '
        'xtrCaption
        '
        Me.xtrCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xtrCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xtrCaption.Name = "xtrCaption"
        Me.xtrCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 100.0!)
        Me.xtrCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow8, Me.XrTableRow20, Me.XrTableRow7, Me.XrTableRow9, Me.XrTableRow10})
        Me.xtrCaption.SizeF = New System.Drawing.SizeF(1119.0!, 75.0!)
        Me.xtrCaption.StylePriority.UseFont = False
        Me.xtrCaption.StylePriority.UsePadding = False
        Me.xtrCaption.StylePriority.UseTextAlignment = False
        Me.xtrCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell223, Me.XrTableCell236, Me.XrTableCell237})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 0.59999999753182727R
        '
        'XrTableCell223
        '
        Me.XrTableCell223.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell223.Name = "XrTableCell223"
        Me.XrTableCell223.StylePriority.UseBorders = False
        Me.XrTableCell223.Weight = 1.2716073498724572R
        '
        'XrTableCell236
        '
        Me.XrTableCell236.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom)), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell236.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell236.Name = "XrTableCell236"
        Me.XrTableCell236.StylePriority.UseBorders = False
        Me.XrTableCell236.StylePriority.UseFont = False
        Me.XrTableCell236.Text = "Stärkeklassen"
        Me.XrTableCell236.Weight = 11.388854519285943R
        '
        'XrTableCell237
        '
        Me.XrTableCell237.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Top Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom))), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell237.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell237.Name = "XrTableCell237"
        Me.XrTableCell237.StyleName = "repStyle_BcgColor"
        Me.XrTableCell237.StylePriority.UseBorders = False
        Me.XrTableCell237.StylePriority.UseFont = False
        Me.XrTableCell237.Text = "Total"
        Me.XrTableCell237.Weight = 4.1495977433426822R
        '
        'XrTableRow20
        '
        Me.XrTableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell293, Me.XrTableCell398, Me.XrTableCell400, Me.XrTableCell405, Me.XrTableCell407, Me.XrTableCell409, Me.XrTableCell412})
        Me.XrTableRow20.Name = "XrTableRow20"
        Me.XrTableRow20.Weight = 0.59999999753182727R
        '
        'XrTableCell293
        '
        Me.XrTableCell293.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell293.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell293.Name = "XrTableCell293"
        Me.XrTableCell293.StylePriority.UseBorders = False
        Me.XrTableCell293.StylePriority.UseFont = False
        Me.XrTableCell293.Weight = 1.2716073498724572R
        '
        'XrTableCell398
        '
        Me.XrTableCell398.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell398.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell398.Name = "XrTableCell398"
        Me.XrTableCell398.StylePriority.UseBorders = False
        Me.XrTableCell398.StylePriority.UseFont = False
        Me.XrTableCell398.Text = "I"
        Me.XrTableCell398.Weight = 2.2777706272442297R
        '
        'XrTableCell400
        '
        Me.XrTableCell400.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell400.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell400.Name = "XrTableCell400"
        Me.XrTableCell400.StylePriority.UseBorders = False
        Me.XrTableCell400.StylePriority.UseFont = False
        Me.XrTableCell400.Text = "II"
        Me.XrTableCell400.Weight = 2.2777707428894747R
        '
        'XrTableCell405
        '
        Me.XrTableCell405.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell405.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell405.Name = "XrTableCell405"
        Me.XrTableCell405.StylePriority.UseBorders = False
        Me.XrTableCell405.StylePriority.UseFont = False
        Me.XrTableCell405.Text = "III"
        Me.XrTableCell405.Weight = 2.2777707428894747R
        '
        'XrTableCell407
        '
        Me.XrTableCell407.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell407.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell407.Name = "XrTableCell407"
        Me.XrTableCell407.StylePriority.UseBorders = False
        Me.XrTableCell407.StylePriority.UseFont = False
        Me.XrTableCell407.Text = "IV"
        Me.XrTableCell407.Weight = 2.2777706272442284R
        '
        'XrTableCell409
        '
        Me.XrTableCell409.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell409.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell409.Name = "XrTableCell409"
        Me.XrTableCell409.StylePriority.UseBorders = False
        Me.XrTableCell409.StylePriority.UseFont = False
        Me.XrTableCell409.Text = "V"
        Me.XrTableCell409.Weight = 2.2777706272442293R
        '
        'XrTableCell412
        '
        Me.XrTableCell412.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom)), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell412.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell412.Name = "XrTableCell412"
        Me.XrTableCell412.StyleName = "repStyle_BcgColor"
        Me.XrTableCell412.StylePriority.UseBorders = False
        Me.XrTableCell412.StylePriority.UseFont = False
        Me.XrTableCell412.Text = "I - V"
        Me.XrTableCell412.Weight = 4.1495988951169881R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell195, Me.XrTableCell197, Me.XrTableCell199, Me.XrTableCell201, Me.XrTableCell203, Me.XrTableCell205, Me.XrTableCell209})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 0.59999999753182749R
        '
        'XrTableCell195
        '
        Me.XrTableCell195.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell195.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell195.Name = "XrTableCell195"
        Me.XrTableCell195.StylePriority.UseBorders = False
        Me.XrTableCell195.StylePriority.UseFont = False
        Me.XrTableCell195.Text = "Baumart"
        Me.XrTableCell195.Weight = 1.2716073498724572R
        '
        'XrTableCell197
        '
        Me.XrTableCell197.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell197.Name = "XrTableCell197"
        Me.XrTableCell197.StylePriority.UseBorders = False
        Me.XrTableCell197.Text = "BHD 16-24cm"
        Me.XrTableCell197.Weight = 2.2777706272442293R
        '
        'XrTableCell199
        '
        Me.XrTableCell199.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell199.Name = "XrTableCell199"
        Me.XrTableCell199.StylePriority.UseBorders = False
        Me.XrTableCell199.Text = "BHD 24-36cm"
        Me.XrTableCell199.Weight = 2.2777707428894747R
        '
        'XrTableCell201
        '
        Me.XrTableCell201.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell201.Name = "XrTableCell201"
        Me.XrTableCell201.StylePriority.UseBorders = False
        Me.XrTableCell201.Text = "BHD 36-52cm"
        Me.XrTableCell201.Weight = 2.2777707428894747R
        '
        'XrTableCell203
        '
        Me.XrTableCell203.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell203.Name = "XrTableCell203"
        Me.XrTableCell203.StylePriority.UseBorders = False
        Me.XrTableCell203.Text = "BHD 52-72cm"
        Me.XrTableCell203.Weight = 2.2777706272442297R
        '
        'XrTableCell205
        '
        Me.XrTableCell205.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell205.Name = "XrTableCell205"
        Me.XrTableCell205.StylePriority.UseBorders = False
        Me.XrTableCell205.Text = "BHD 72-112cm"
        Me.XrTableCell205.Weight = 2.2777706272442293R
        '
        'XrTableCell209
        '
        Me.XrTableCell209.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell209.Name = "XrTableCell209"
        Me.XrTableCell209.StyleName = "repStyle_BcgColor"
        Me.XrTableCell209.StylePriority.UseBorders = False
        Me.XrTableCell209.Text = "BHD 16-112cm"
        Me.XrTableCell209.Weight = 4.1495988951169881R
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell251, Me.XrTableCell253, Me.XrTableCell255, Me.XrTableCell257, Me.XrTableCell259, Me.XrTableCell261, Me.XrTableCell265})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Weight = 0.59999999375601104R
        '
        'XrTableCell251
        '
        Me.XrTableCell251.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell251.Name = "XrTableCell251"
        Me.XrTableCell251.StylePriority.UseBorders = False
        Me.XrTableCell251.Weight = 1.2716073498724572R
        '
        'XrTableCell253
        '
        Me.XrTableCell253.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell253.Name = "XrTableCell253"
        Me.XrTableCell253.StylePriority.UseBorders = False
        Me.XrTableCell253.Text = "Stufe 1-2"
        Me.XrTableCell253.Weight = 2.2777706272442293R
        '
        'XrTableCell255
        '
        Me.XrTableCell255.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell255.Name = "XrTableCell255"
        Me.XrTableCell255.StylePriority.UseBorders = False
        Me.XrTableCell255.Text = "Stufe 3-5"
        Me.XrTableCell255.Weight = 2.2777707428894747R
        '
        'XrTableCell257
        '
        Me.XrTableCell257.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell257.Name = "XrTableCell257"
        Me.XrTableCell257.StylePriority.UseBorders = False
        Me.XrTableCell257.Text = "Stufe 6-9"
        Me.XrTableCell257.Weight = 2.2777707428894747R
        '
        'XrTableCell259
        '
        Me.XrTableCell259.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell259.Name = "XrTableCell259"
        Me.XrTableCell259.StylePriority.UseBorders = False
        Me.XrTableCell259.Text = "Stufe 10-14"
        Me.XrTableCell259.Weight = 2.2777706272442297R
        '
        'XrTableCell261
        '
        Me.XrTableCell261.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell261.Name = "XrTableCell261"
        Me.XrTableCell261.StylePriority.UseBorders = False
        Me.XrTableCell261.Text = "Stufe 15-24"
        Me.XrTableCell261.Weight = 2.2777706272442293R
        '
        'XrTableCell265
        '
        Me.XrTableCell265.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom)), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell265.Name = "XrTableCell265"
        Me.XrTableCell265.StyleName = "repStyle_BcgColor"
        Me.XrTableCell265.StylePriority.UseBorders = False
        Me.XrTableCell265.Text = "Stufe 1-24"
        Me.XrTableCell265.Weight = 4.1495988951169881R
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell279, Me.XrTableCell109, Me.XrTableCell281, Me.XrTableCell188, Me.XrTableCell283, Me.XrTableCell190, Me.XrTableCell285, Me.XrTableCell192, Me.XrTableCell287, Me.XrTableCell194, Me.XrTableCell289, Me.XrTableCell106, Me.XrTableCell1, Me.XrTableCell107})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 0.60000003215980179R
        '
        'XrTableCell279
        '
        Me.XrTableCell279.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell279.Name = "XrTableCell279"
        Me.XrTableCell279.StylePriority.UseBorders = False
        Me.XrTableCell279.Weight = 1.2716073498724572R
        '
        'XrTableCell109
        '
        Me.XrTableCell109.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell109.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell109.Name = "XrTableCell109"
        Me.XrTableCell109.StylePriority.UseBorders = False
        Me.XrTableCell109.StylePriority.UseFont = False
        Me.XrTableCell109.Text = "Stz"
        Me.XrTableCell109.Weight = 1.0000004238082094R
        Me.XrTableCell109.WordWrap = False
        '
        'XrTableCell281
        '
        Me.XrTableCell281.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell281.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell281.Name = "XrTableCell281"
        Me.XrTableCell281.StylePriority.UseBorders = False
        Me.XrTableCell281.StylePriority.UseFont = False
        Me.XrTableCell281.Text = "V (Fm)"
        Me.XrTableCell281.Weight = 1.2777703190812648R
        Me.XrTableCell281.WordWrap = False
        '
        'XrTableCell188
        '
        Me.XrTableCell188.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell188.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell188.Name = "XrTableCell188"
        Me.XrTableCell188.StylePriority.UseBorders = False
        Me.XrTableCell188.StylePriority.UseFont = False
        Me.XrTableCell188.Text = "Stz"
        Me.XrTableCell188.Weight = 0.99996364862025005R
        Me.XrTableCell188.WordWrap = False
        '
        'XrTableCell283
        '
        Me.XrTableCell283.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell283.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell283.Name = "XrTableCell283"
        Me.XrTableCell283.StylePriority.UseBorders = False
        Me.XrTableCell283.StylePriority.UseFont = False
        Me.XrTableCell283.Text = "V (Fm)"
        Me.XrTableCell283.Weight = 1.2778076724954501R
        Me.XrTableCell283.WordWrap = False
        '
        'XrTableCell190
        '
        Me.XrTableCell190.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell190.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell190.Name = "XrTableCell190"
        Me.XrTableCell190.StylePriority.UseBorders = False
        Me.XrTableCell190.StylePriority.UseFont = False
        Me.XrTableCell190.Text = "Stz"
        Me.XrTableCell190.Weight = 0.99996359079762736R
        Me.XrTableCell190.WordWrap = False
        '
        'XrTableCell285
        '
        Me.XrTableCell285.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell285.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell285.Name = "XrTableCell285"
        Me.XrTableCell285.StylePriority.UseBorders = False
        Me.XrTableCell285.StylePriority.UseFont = False
        Me.XrTableCell285.Text = "V (Fm)"
        Me.XrTableCell285.Weight = 1.2778070364466019R
        Me.XrTableCell285.WordWrap = False
        '
        'XrTableCell192
        '
        Me.XrTableCell192.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell192.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell192.Name = "XrTableCell192"
        Me.XrTableCell192.StylePriority.UseBorders = False
        Me.XrTableCell192.StylePriority.UseFont = False
        Me.XrTableCell192.Text = "Stz"
        Me.XrTableCell192.Weight = 0.99996359079762736R
        Me.XrTableCell192.WordWrap = False
        '
        'XrTableCell287
        '
        Me.XrTableCell287.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell287.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell287.Name = "XrTableCell287"
        Me.XrTableCell287.StylePriority.UseBorders = False
        Me.XrTableCell287.StylePriority.UseFont = False
        Me.XrTableCell287.Text = "V (Fm)"
        Me.XrTableCell287.Weight = 1.2778074990275823R
        Me.XrTableCell287.WordWrap = False
        '
        'XrTableCell194
        '
        Me.XrTableCell194.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell194.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell194.Name = "XrTableCell194"
        Me.XrTableCell194.StylePriority.UseBorders = False
        Me.XrTableCell194.StylePriority.UseFont = False
        Me.XrTableCell194.Text = "Stz"
        Me.XrTableCell194.Weight = 0.999963590797628R
        Me.XrTableCell194.WordWrap = False
        '
        'XrTableCell289
        '
        Me.XrTableCell289.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell289.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell289.Name = "XrTableCell289"
        Me.XrTableCell289.StylePriority.UseBorders = False
        Me.XrTableCell289.StylePriority.UseFont = False
        Me.XrTableCell289.Text = "V (Fm)"
        Me.XrTableCell289.Weight = 1.2778081928990528R
        Me.XrTableCell289.WordWrap = False
        '
        'XrTableCell106
        '
        Me.XrTableCell106.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell106.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell106.Name = "XrTableCell106"
        Me.XrTableCell106.StyleName = "repStyle_BcgColor"
        Me.XrTableCell106.StylePriority.UseBorders = False
        Me.XrTableCell106.StylePriority.UseFont = False
        Me.XrTableCell106.Text = "Stz"
        Me.XrTableCell106.Weight = 1.0694428691441182R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StyleName = "repStyle_BcgColor"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.Text = "V (Fm)"
        Me.XrTableCell1.Weight = 1.6112038145123766R
        '
        'XrTableCell107
        '
        Me.XrTableCell107.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom)), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell107.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell107.Name = "XrTableCell107"
        Me.XrTableCell107.StyleName = "repStyle_BcgColor"
        Me.XrTableCell107.StylePriority.UseBorders = False
        Me.XrTableCell107.StylePriority.UseFont = False
        Me.XrTableCell107.Text = "ø V"
        Me.XrTableCell107.Weight = 1.4689500142008347R
        '
        'TaWfp_REP_STEH_PROTOKOLL_STKL_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_DM_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SEL.ClearBeforeFill = True
        '
        'drTotal
        '
        Me.drTotal.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbTotaldata, Me.gfTotal})
        Me.drTotal.DataAdapter = Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL
        Me.drTotal.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_S" &
    "TKL_SUMME_SEL"
        Me.drTotal.DataSource = Me.DsStehProtokol1
        Me.drTotal.Level = 1
        Me.drTotal.Name = "drTotal"
        '
        'dbTotaldata
        '
        Me.dbTotaldata.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xlSubTotal, Me.xrtLNH})
        Me.dbTotaldata.HeightF = 32.0!
        Me.dbTotaldata.KeepTogether = True
        Me.dbTotaldata.Name = "dbTotaldata"
        '
        'xlSubTotal
        '
        Me.xlSubTotal.LineWidth = 2.0!
        Me.xlSubTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xlSubTotal.Name = "xlSubTotal"
        Me.xlSubTotal.SizeF = New System.Drawing.SizeF(1119.0!, 2.0!)
        '
        'xrtLNH
        '
        Me.xrtLNH.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtLNH.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.0!)
        Me.xrtLNH.Name = "xrtLNH"
        Me.xrtLNH.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 100.0!)
        Me.xrtLNH.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4, Me.XrTableRow6})
        Me.xrtLNH.SizeF = New System.Drawing.SizeF(1119.0!, 30.0!)
        Me.xrtLNH.StyleName = "repStyle_BcgColor"
        Me.xrtLNH.StylePriority.UseFont = False
        Me.xrtLNH.StylePriority.UsePadding = False
        Me.xrtLNH.StylePriority.UseTextAlignment = False
        Me.xrtLNH.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell19, Me.XrTableCell26, Me.XrTableCell32, Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35, Me.XrTableCell36, Me.XrTableCell37, Me.XrTableCell38, Me.XrTableCell39, Me.XrTableCell40, Me.XrTableCell41, Me.XrTableCell42, Me.XrTableCell43})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 0.60000008944133575R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell19.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.ZUSAMMENZUG")})
        Me.XrTableCell19.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.StylePriority.UseFont = False
        Me.XrTableCell19.StylePriority.UseTextAlignment = False
        Me.XrTableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell19.Weight = 1.2716073498724572R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell26.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_I")})
        Me.XrTableCell26.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.StylePriority.UseBorders = False
        Me.XrTableCell26.StylePriority.UseFont = False
        Me.XrTableCell26.Text = "Stz"
        Me.XrTableCell26.Weight = 1.0000004238082094R
        Me.XrTableCell26.WordWrap = False
        '
        'XrTableCell32
        '
        Me.XrTableCell32.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell32.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_I")})
        Me.XrTableCell32.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.StylePriority.UseBorders = False
        Me.XrTableCell32.StylePriority.UseFont = False
        Me.XrTableCell32.Text = "V (Fm)"
        Me.XrTableCell32.Weight = 1.2777703190812648R
        Me.XrTableCell32.WordWrap = False
        '
        'XrTableCell33
        '
        Me.XrTableCell33.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell33.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_II")})
        Me.XrTableCell33.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.StylePriority.UseBorders = False
        Me.XrTableCell33.StylePriority.UseFont = False
        Me.XrTableCell33.Text = "Stz"
        Me.XrTableCell33.Weight = 0.99996364862025005R
        Me.XrTableCell33.WordWrap = False
        '
        'XrTableCell34
        '
        Me.XrTableCell34.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell34.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_II")})
        Me.XrTableCell34.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseBorders = False
        Me.XrTableCell34.StylePriority.UseFont = False
        Me.XrTableCell34.Text = "V (Fm)"
        Me.XrTableCell34.Weight = 1.2778076724954501R
        Me.XrTableCell34.WordWrap = False
        '
        'XrTableCell35
        '
        Me.XrTableCell35.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell35.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_III")})
        Me.XrTableCell35.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.StylePriority.UseBorders = False
        Me.XrTableCell35.StylePriority.UseFont = False
        Me.XrTableCell35.Text = "Stz"
        Me.XrTableCell35.Weight = 0.99996359079762736R
        Me.XrTableCell35.WordWrap = False
        '
        'XrTableCell36
        '
        Me.XrTableCell36.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell36.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_III")})
        Me.XrTableCell36.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.StylePriority.UseBorders = False
        Me.XrTableCell36.StylePriority.UseFont = False
        Me.XrTableCell36.Text = "V (Fm)"
        Me.XrTableCell36.Weight = 1.2778070364466019R
        Me.XrTableCell36.WordWrap = False
        '
        'XrTableCell37
        '
        Me.XrTableCell37.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell37.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_IV")})
        Me.XrTableCell37.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.StylePriority.UseBorders = False
        Me.XrTableCell37.StylePriority.UseFont = False
        Me.XrTableCell37.Text = "Stz"
        Me.XrTableCell37.Weight = 0.99996359079762736R
        Me.XrTableCell37.WordWrap = False
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell38.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_IV")})
        Me.XrTableCell38.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseBorders = False
        Me.XrTableCell38.StylePriority.UseFont = False
        Me.XrTableCell38.Text = "V (Fm)"
        Me.XrTableCell38.Weight = 1.2778074990275823R
        Me.XrTableCell38.WordWrap = False
        '
        'XrTableCell39
        '
        Me.XrTableCell39.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell39.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_V")})
        Me.XrTableCell39.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.StylePriority.UseBorders = False
        Me.XrTableCell39.StylePriority.UseFont = False
        Me.XrTableCell39.Text = "Stz"
        Me.XrTableCell39.Weight = 0.999963590797628R
        Me.XrTableCell39.WordWrap = False
        '
        'XrTableCell40
        '
        Me.XrTableCell40.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell40.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_V")})
        Me.XrTableCell40.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.StylePriority.UseBorders = False
        Me.XrTableCell40.StylePriority.UseFont = False
        Me.XrTableCell40.Text = "V (Fm)"
        Me.XrTableCell40.Weight = 1.2778081928990528R
        Me.XrTableCell40.WordWrap = False
        '
        'XrTableCell41
        '
        Me.XrTableCell41.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell41.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.SUM_STUCK_LNH")})
        Me.XrTableCell41.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.StylePriority.UseBorders = False
        Me.XrTableCell41.StylePriority.UseFont = False
        Me.XrTableCell41.Text = "Stz"
        Me.XrTableCell41.Weight = 1.0694428691441182R
        '
        'XrTableCell42
        '
        Me.XrTableCell42.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell42.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.SUM_KUBATUR_LNH")})
        Me.XrTableCell42.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell42.Name = "XrTableCell42"
        Me.XrTableCell42.StylePriority.UseBorders = False
        Me.XrTableCell42.StylePriority.UseFont = False
        Me.XrTableCell42.Text = "V (Fm)"
        Me.XrTableCell42.Weight = 1.6112038145123766R
        '
        'XrTableCell43
        '
        Me.XrTableCell43.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell43.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.AVG_KUBATUR_LNH", "{0:#.00}")})
        Me.XrTableCell43.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell43.Name = "XrTableCell43"
        Me.XrTableCell43.StylePriority.UseBorders = False
        Me.XrTableCell43.StylePriority.UseFont = False
        Me.XrTableCell43.Text = "ø V"
        Me.XrTableCell43.Weight = 1.4689500142008347R
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell44, Me.XrTableCell45, Me.XrTableCell46, Me.XrTableCell47, Me.XrTableCell48, Me.XrTableCell49, Me.XrTableCell50, Me.XrTableCell51, Me.XrTableCell52, Me.XrTableCell53, Me.XrTableCell68, Me.XrTableCell69, Me.XrTableCell70, Me.XrTableCell71})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 0.60000008944133564R
        '
        'XrTableCell44
        '
        Me.XrTableCell44.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell44.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell44.Name = "XrTableCell44"
        Me.XrTableCell44.StylePriority.UseBorders = False
        Me.XrTableCell44.StylePriority.UseFont = False
        Me.XrTableCell44.StylePriority.UseTextAlignment = False
        Me.XrTableCell44.Text = "%"
        Me.XrTableCell44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell44.Weight = 1.2716073498724572R
        '
        'XrTableCell45
        '
        Me.XrTableCell45.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell45.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_STUCK_I", "{0:0%}")})
        Me.XrTableCell45.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell45.Name = "XrTableCell45"
        Me.XrTableCell45.StylePriority.UseBorders = False
        Me.XrTableCell45.StylePriority.UseFont = False
        Me.XrTableCell45.Text = "XrTableCell45"
        Me.XrTableCell45.Weight = 1.0000004238082094R
        '
        'XrTableCell46
        '
        Me.XrTableCell46.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell46.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_KUBATUR_I", "{0:0.00%}")})
        Me.XrTableCell46.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell46.Name = "XrTableCell46"
        Me.XrTableCell46.StylePriority.UseBorders = False
        Me.XrTableCell46.StylePriority.UseFont = False
        Me.XrTableCell46.Text = "XrTableCell46"
        Me.XrTableCell46.Weight = 1.2777703190812648R
        '
        'XrTableCell47
        '
        Me.XrTableCell47.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell47.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_STUCK_II", "{0:0%}")})
        Me.XrTableCell47.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell47.Name = "XrTableCell47"
        Me.XrTableCell47.StylePriority.UseBorders = False
        Me.XrTableCell47.StylePriority.UseFont = False
        Me.XrTableCell47.Text = "XrTableCell47"
        Me.XrTableCell47.Weight = 0.99996364862025005R
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell48.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_KUBATUR_II", "{0:0.00%}")})
        Me.XrTableCell48.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.StylePriority.UseBorders = False
        Me.XrTableCell48.StylePriority.UseFont = False
        Me.XrTableCell48.Text = "XrTableCell48"
        Me.XrTableCell48.Weight = 1.2778076724954501R
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell49.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_STUCK_III", "{0:0%}")})
        Me.XrTableCell49.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.StylePriority.UseBorders = False
        Me.XrTableCell49.StylePriority.UseFont = False
        Me.XrTableCell49.Text = "XrTableCell49"
        Me.XrTableCell49.Weight = 0.99996359079762736R
        '
        'XrTableCell50
        '
        Me.XrTableCell50.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell50.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_KUBATUR_III", "{0:0.00%}")})
        Me.XrTableCell50.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell50.Name = "XrTableCell50"
        Me.XrTableCell50.StylePriority.UseBorders = False
        Me.XrTableCell50.StylePriority.UseFont = False
        Me.XrTableCell50.Text = "XrTableCell50"
        Me.XrTableCell50.Weight = 1.2778070364466019R
        '
        'XrTableCell51
        '
        Me.XrTableCell51.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell51.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_STUCK_IV", "{0:0%}")})
        Me.XrTableCell51.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell51.Name = "XrTableCell51"
        Me.XrTableCell51.StylePriority.UseBorders = False
        Me.XrTableCell51.StylePriority.UseFont = False
        Me.XrTableCell51.Text = "XrTableCell51"
        Me.XrTableCell51.Weight = 0.99996359079762736R
        '
        'XrTableCell52
        '
        Me.XrTableCell52.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell52.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_KUBATUR_IV", "{0:0.00%}")})
        Me.XrTableCell52.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell52.Name = "XrTableCell52"
        Me.XrTableCell52.StylePriority.UseBorders = False
        Me.XrTableCell52.StylePriority.UseFont = False
        Me.XrTableCell52.Text = "XrTableCell52"
        Me.XrTableCell52.Weight = 1.2778074990275823R
        '
        'XrTableCell53
        '
        Me.XrTableCell53.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell53.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_STUCK_V", "{0:0%}")})
        Me.XrTableCell53.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell53.Name = "XrTableCell53"
        Me.XrTableCell53.StylePriority.UseBorders = False
        Me.XrTableCell53.StylePriority.UseFont = False
        Me.XrTableCell53.Text = "XrTableCell53"
        Me.XrTableCell53.Weight = 0.999963590797628R
        '
        'XrTableCell68
        '
        Me.XrTableCell68.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell68.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_KUBATUR_V", "{0:0.00%}")})
        Me.XrTableCell68.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell68.Name = "XrTableCell68"
        Me.XrTableCell68.StylePriority.UseBorders = False
        Me.XrTableCell68.StylePriority.UseFont = False
        Me.XrTableCell68.Text = "XrTableCell68"
        Me.XrTableCell68.Weight = 1.2778081928990528R
        '
        'XrTableCell69
        '
        Me.XrTableCell69.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell69.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_STUCK_LNH", "{0:0%}")})
        Me.XrTableCell69.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell69.Name = "XrTableCell69"
        Me.XrTableCell69.StylePriority.UseBorders = False
        Me.XrTableCell69.StylePriority.UseFont = False
        Me.XrTableCell69.Weight = 1.0694428691441182R
        '
        'XrTableCell70
        '
        Me.XrTableCell70.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell70.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_KUB_LNH", "{0:0%}")})
        Me.XrTableCell70.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell70.Name = "XrTableCell70"
        Me.XrTableCell70.StylePriority.UseBorders = False
        Me.XrTableCell70.StylePriority.UseFont = False
        Me.XrTableCell70.Weight = 1.6112038145123766R
        '
        'XrTableCell71
        '
        Me.XrTableCell71.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom)), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell71.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell71.Name = "XrTableCell71"
        Me.XrTableCell71.StylePriority.UseBorders = False
        Me.XrTableCell71.StylePriority.UseFont = False
        Me.XrTableCell71.Weight = 1.4689500142008347R
        '
        'gfTotal
        '
        Me.gfTotal.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xlTotal, Me.xrtLNHTotal})
        Me.gfTotal.HeightF = 32.0!
        Me.gfTotal.KeepTogether = True
        Me.gfTotal.Name = "gfTotal"
        '
        'xlTotal
        '
        Me.xlTotal.LineWidth = 2.0!
        Me.xlTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xlTotal.Name = "xlTotal"
        Me.xlTotal.SizeF = New System.Drawing.SizeF(1119.0!, 2.0!)
        '
        'xrtLNHTotal
        '
        Me.xrtLNHTotal.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtLNHTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.0!)
        Me.xrtLNHTotal.Name = "xrtLNHTotal"
        Me.xrtLNHTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 100.0!)
        Me.xrtLNHTotal.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow2})
        Me.xrtLNHTotal.SizeF = New System.Drawing.SizeF(1119.0!, 30.0!)
        Me.xrtLNHTotal.StyleName = "repStyle_BcgColor"
        Me.xrtLNHTotal.StylePriority.UseFont = False
        Me.xrtLNHTotal.StylePriority.UsePadding = False
        Me.xrtLNHTotal.StylePriority.UseTextAlignment = False
        Me.xrtLNHTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 0.60000008944133575R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.Text = "Total"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell2.Weight = 1.2716073498724572R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_I")})
        Me.XrTableCell3.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.StylePriority.UseFont = False
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell3.Summary = XrSummary1
        Me.XrTableCell3.Weight = 1.0000004238082094R
        Me.XrTableCell3.WordWrap = False
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_I")})
        Me.XrTableCell4.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.StylePriority.UseFont = False
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell4.Summary = XrSummary2
        Me.XrTableCell4.Weight = 1.2777703190812648R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_II")})
        Me.XrTableCell5.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.StylePriority.UseFont = False
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell5.Summary = XrSummary3
        Me.XrTableCell5.Weight = 0.99996364862025005R
        Me.XrTableCell5.WordWrap = False
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_II")})
        Me.XrTableCell6.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.StylePriority.UseFont = False
        XrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell6.Summary = XrSummary4
        Me.XrTableCell6.Weight = 1.2778076724954501R
        Me.XrTableCell6.WordWrap = False
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_III")})
        Me.XrTableCell7.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.StylePriority.UseFont = False
        XrSummary5.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell7.Summary = XrSummary5
        Me.XrTableCell7.Weight = 0.99996359079762736R
        Me.XrTableCell7.WordWrap = False
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_III")})
        Me.XrTableCell8.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.StylePriority.UseFont = False
        XrSummary6.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell8.Summary = XrSummary6
        Me.XrTableCell8.Weight = 1.2778070364466019R
        Me.XrTableCell8.WordWrap = False
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_IV")})
        Me.XrTableCell9.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseFont = False
        XrSummary7.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell9.Summary = XrSummary7
        Me.XrTableCell9.Weight = 0.99996359079762736R
        Me.XrTableCell9.WordWrap = False
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_IV")})
        Me.XrTableCell10.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UseFont = False
        XrSummary8.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell10.Summary = XrSummary8
        Me.XrTableCell10.Weight = 1.2778074990275823R
        Me.XrTableCell10.WordWrap = False
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.STUCK_V")})
        Me.XrTableCell11.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.StylePriority.UseFont = False
        XrSummary9.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell11.Summary = XrSummary9
        Me.XrTableCell11.Weight = 0.999963590797628R
        Me.XrTableCell11.WordWrap = False
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.KUBATUR_V")})
        Me.XrTableCell12.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UseFont = False
        XrSummary10.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell12.Summary = XrSummary10
        Me.XrTableCell12.Weight = 1.2778081928990528R
        Me.XrTableCell12.WordWrap = False
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.SUM_STUCK_LNH")})
        Me.XrTableCell13.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.StylePriority.UseFont = False
        XrSummary11.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell13.Summary = XrSummary11
        Me.XrTableCell13.Weight = 1.0694428691441182R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.SUM_KUBATUR_LNH")})
        Me.XrTableCell14.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseFont = False
        XrSummary12.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell14.Summary = XrSummary12
        Me.XrTableCell14.Weight = 1.6112038145123766R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.AVG_KUBATUR")})
        Me.XrTableCell15.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.StylePriority.UseFont = False
        Me.XrTableCell15.TextFormatString = "{0:n2}"
        Me.XrTableCell15.Weight = 1.4689500142008347R
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18, Me.XrTableCell20, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell25, Me.XrTableCell27, Me.XrTableCell28, Me.XrTableCell29, Me.XrTableCell30, Me.XrTableCell31})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 0.60000008944133564R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell16.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.StylePriority.UseFont = False
        Me.XrTableCell16.StylePriority.UseTextAlignment = False
        Me.XrTableCell16.Text = "%"
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell16.Weight = 1.2716073498724572R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_STUCK_I", "{0:0%}")})
        Me.XrTableCell17.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.StylePriority.UseFont = False
        Me.XrTableCell17.Text = "XrTableCell45"
        Me.XrTableCell17.Weight = 1.0000004238082094R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell18.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_KUBATUR_I", "{0:0.00%}")})
        Me.XrTableCell18.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseBorders = False
        Me.XrTableCell18.StylePriority.UseFont = False
        Me.XrTableCell18.Text = "XrTableCell46"
        Me.XrTableCell18.Weight = 1.2777703190812648R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_STUCK_II", "{0:0%}")})
        Me.XrTableCell20.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.StylePriority.UseBorders = False
        Me.XrTableCell20.StylePriority.UseFont = False
        Me.XrTableCell20.Text = "XrTableCell47"
        Me.XrTableCell20.Weight = 0.99996364862025005R
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell21.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_KUBATUR_II", "{0:0.00%}")})
        Me.XrTableCell21.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.StylePriority.UseBorders = False
        Me.XrTableCell21.StylePriority.UseFont = False
        Me.XrTableCell21.Text = "XrTableCell48"
        Me.XrTableCell21.Weight = 1.2778076724954501R
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell22.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_STUCK_III", "{0:0%}")})
        Me.XrTableCell22.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.StylePriority.UseBorders = False
        Me.XrTableCell22.StylePriority.UseFont = False
        Me.XrTableCell22.Text = "XrTableCell49"
        Me.XrTableCell22.Weight = 0.99996359079762736R
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell23.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_KUBATUR_III", "{0:0.00%}")})
        Me.XrTableCell23.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.StylePriority.UseBorders = False
        Me.XrTableCell23.StylePriority.UseFont = False
        Me.XrTableCell23.Text = "XrTableCell50"
        Me.XrTableCell23.Weight = 1.2778070364466019R
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell24.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_STUCK_IV", "{0:0%}")})
        Me.XrTableCell24.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.StylePriority.UseBorders = False
        Me.XrTableCell24.StylePriority.UseFont = False
        Me.XrTableCell24.Text = "XrTableCell51"
        Me.XrTableCell24.Weight = 0.99996359079762736R
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell25.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_KUBATUR_IV", "{0:0.00%}")})
        Me.XrTableCell25.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.StylePriority.UseBorders = False
        Me.XrTableCell25.StylePriority.UseFont = False
        Me.XrTableCell25.Text = "XrTableCell52"
        Me.XrTableCell25.Weight = 1.2778074990275823R
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell27.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_STUCK_V", "{0:0%}")})
        Me.XrTableCell27.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.StylePriority.UseBorders = False
        Me.XrTableCell27.StylePriority.UseFont = False
        Me.XrTableCell27.Text = "XrTableCell53"
        Me.XrTableCell27.Weight = 0.999963590797628R
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell28.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.tp_KUBATUR_V", "{0:0.00%}")})
        Me.XrTableCell28.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.StylePriority.UseBorders = False
        Me.XrTableCell28.StylePriority.UseFont = False
        Me.XrTableCell28.Text = "XrTableCell68"
        Me.XrTableCell28.Weight = 1.2778081928990528R
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell29.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_STUCK_LNH")})
        Me.XrTableCell29.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.StylePriority.UseBorders = False
        Me.XrTableCell29.StylePriority.UseFont = False
        XrSummary13.FormatString = "{0:0%}"
        XrSummary13.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell29.Summary = XrSummary13
        Me.XrTableCell29.Weight = 1.0694428691441182R
        '
        'XrTableCell30
        '
        Me.XrTableCell30.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell30.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL.PERCENT_KUB_LNH")})
        Me.XrTableCell30.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell30.Name = "XrTableCell30"
        Me.XrTableCell30.StylePriority.UseBorders = False
        Me.XrTableCell30.StylePriority.UseFont = False
        XrSummary14.FormatString = "{0:0%}"
        XrSummary14.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell30.Summary = XrSummary14
        Me.XrTableCell30.Weight = 1.6112038145123766R
        '
        'XrTableCell31
        '
        Me.XrTableCell31.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom)), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell31.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.StylePriority.UseBorders = False
        Me.XrTableCell31.StylePriority.UseFont = False
        Me.XrTableCell31.Weight = 1.4689500142008347R
        '
        'TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.ClearBeforeFill = True
        '
        'tp_STUFE_1_STUCK
        '
        Me.tp_STUFE_1_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_1_STUCK.Expression = "Sum([STUFE_1_STUCK])/[SUM_STUCK] "
        Me.tp_STUFE_1_STUCK.Name = "tp_STUFE_1_STUCK"
        '
        'tp_STUFE_2_STUCK
        '
        Me.tp_STUFE_2_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_2_STUCK.Expression = "Sum([STUFE_2_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_2_STUCK.Name = "tp_STUFE_2_STUCK"
        '
        'tp_STUFE_3_STUCK
        '
        Me.tp_STUFE_3_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_3_STUCK.Expression = "Sum([STUFE_3_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_3_STUCK.Name = "tp_STUFE_3_STUCK"
        '
        'tp_STUFE_4_STUCK
        '
        Me.tp_STUFE_4_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_4_STUCK.Expression = "Sum([STUFE_4_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_4_STUCK.Name = "tp_STUFE_4_STUCK"
        '
        'tp_STUFE_5_STUCK
        '
        Me.tp_STUFE_5_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_5_STUCK.Expression = "Sum([STUFE_5_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_5_STUCK.Name = "tp_STUFE_5_STUCK"
        '
        'tp_STUFE_6_STUCK
        '
        Me.tp_STUFE_6_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_6_STUCK.Expression = "Sum([STUFE_6_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_6_STUCK.Name = "tp_STUFE_6_STUCK"
        '
        'tp_STUFE_7_STUCK
        '
        Me.tp_STUFE_7_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_7_STUCK.Expression = "Sum([STUFE_7_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_7_STUCK.Name = "tp_STUFE_7_STUCK"
        '
        'tp_STUFE_8_STUCK
        '
        Me.tp_STUFE_8_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_8_STUCK.Expression = "Sum([STUFE_8_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_8_STUCK.Name = "tp_STUFE_8_STUCK"
        '
        'tp_STUFE_9_STUCK
        '
        Me.tp_STUFE_9_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_9_STUCK.Expression = "Sum([STUFE_9_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_9_STUCK.Name = "tp_STUFE_9_STUCK"
        '
        'tp_STUFE_10_STUCK
        '
        Me.tp_STUFE_10_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_10_STUCK.Expression = "Sum([STUFE_10_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_10_STUCK.Name = "tp_STUFE_10_STUCK"
        '
        'tp_STUFE_11_STUCK
        '
        Me.tp_STUFE_11_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_11_STUCK.Expression = "Sum([STUFE_11_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_11_STUCK.Name = "tp_STUFE_11_STUCK"
        '
        'tp_STUFE_12_STUCK
        '
        Me.tp_STUFE_12_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_12_STUCK.Expression = "Sum([STUFE_12_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_12_STUCK.Name = "tp_STUFE_12_STUCK"
        '
        'tp_STUFE_13_STUCK
        '
        Me.tp_STUFE_13_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_13_STUCK.Expression = "Sum([STUFE_13_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_13_STUCK.Name = "tp_STUFE_13_STUCK"
        '
        'tp_STUFE_14_STUCK
        '
        Me.tp_STUFE_14_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_14_STUCK.Expression = "Sum([STUFE_14_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_14_STUCK.Name = "tp_STUFE_14_STUCK"
        '
        'tp_STUFE_15_STUCK
        '
        Me.tp_STUFE_15_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_15_STUCK.Expression = "Sum([STUFE_15_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_15_STUCK.Name = "tp_STUFE_15_STUCK"
        '
        'tp_STUFE_16_STUCK
        '
        Me.tp_STUFE_16_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_16_STUCK.Expression = "Sum([STUFE_16_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_16_STUCK.Name = "tp_STUFE_16_STUCK"
        '
        'tp_STUFE_17_STUCK
        '
        Me.tp_STUFE_17_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_17_STUCK.Expression = "Sum([STUFE_17_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_17_STUCK.Name = "tp_STUFE_17_STUCK"
        '
        'tp_STUFE_18_STUCK
        '
        Me.tp_STUFE_18_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_18_STUCK.Expression = "Sum([STUFE_18_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_18_STUCK.Name = "tp_STUFE_18_STUCK"
        '
        'tp_STUFE_19_STUCK
        '
        Me.tp_STUFE_19_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_19_STUCK.Expression = "Sum([STUFE_19_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_19_STUCK.Name = "tp_STUFE_19_STUCK"
        '
        'tp_STUFE_20_STUCK
        '
        Me.tp_STUFE_20_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_20_STUCK.Expression = "Sum([STUFE_20_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_20_STUCK.Name = "tp_STUFE_20_STUCK"
        '
        'tp_STUFE_21_STUCK
        '
        Me.tp_STUFE_21_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_21_STUCK.Expression = "Sum([STUFE_21_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_21_STUCK.Name = "tp_STUFE_21_STUCK"
        '
        'tp_STUFE_22_STUCK
        '
        Me.tp_STUFE_22_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_22_STUCK.Expression = "Sum([STUFE_22_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_22_STUCK.Name = "tp_STUFE_22_STUCK"
        '
        'tp_STUFE_23_STUCK
        '
        Me.tp_STUFE_23_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_23_STUCK.Expression = "Sum([STUFE_23_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_23_STUCK.Name = "tp_STUFE_23_STUCK"
        '
        'tp_STUFE_24_STUCK
        '
        Me.tp_STUFE_24_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_24_STUCK.Expression = "Sum([STUFE_24_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_24_STUCK.Name = "tp_STUFE_24_STUCK"
        '
        'tp_STUFE_1_KUBATUR
        '
        Me.tp_STUFE_1_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_1_KUBATUR.Expression = "Sum([STUFE_1_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_1_KUBATUR.Name = "tp_STUFE_1_KUBATUR"
        '
        'tp_STUFE_2_KUBATUR
        '
        Me.tp_STUFE_2_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_2_KUBATUR.Expression = "Sum([STUFE_2_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_2_KUBATUR.Name = "tp_STUFE_2_KUBATUR"
        '
        'tp_STUFE_3_KUBATUR
        '
        Me.tp_STUFE_3_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_3_KUBATUR.Expression = "Sum([STUFE_3_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_3_KUBATUR.Name = "tp_STUFE_3_KUBATUR"
        '
        'tp_STUFE_4_KUBATUR
        '
        Me.tp_STUFE_4_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_4_KUBATUR.Expression = "Sum([STUFE_4_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_4_KUBATUR.Name = "tp_STUFE_4_KUBATUR"
        '
        'tp_STUFE_5_KUBATUR
        '
        Me.tp_STUFE_5_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_5_KUBATUR.Expression = "Sum([STUFE_5_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_5_KUBATUR.Name = "tp_STUFE_5_KUBATUR"
        '
        'tp_STUFE_6_KUBATUR
        '
        Me.tp_STUFE_6_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_6_KUBATUR.Expression = "Sum([STUFE_6_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_6_KUBATUR.Name = "tp_STUFE_6_KUBATUR"
        '
        'tp_STUFE_7_KUBATUR
        '
        Me.tp_STUFE_7_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_7_KUBATUR.Expression = "Sum([STUFE_7_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_7_KUBATUR.Name = "tp_STUFE_7_KUBATUR"
        '
        'tp_STUFE_8_KUBATUR
        '
        Me.tp_STUFE_8_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_8_KUBATUR.Expression = "Sum([STUFE_8_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_8_KUBATUR.Name = "tp_STUFE_8_KUBATUR"
        '
        'tp_STUFE_9_KUBATUR
        '
        Me.tp_STUFE_9_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_9_KUBATUR.Expression = "Sum([STUFE_9_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_9_KUBATUR.Name = "tp_STUFE_9_KUBATUR"
        '
        'tp_STUFE_10_KUBATUR
        '
        Me.tp_STUFE_10_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_10_KUBATUR.Expression = "Sum([STUFE_10_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_10_KUBATUR.Name = "tp_STUFE_10_KUBATUR"
        '
        'tp_STUFE_11_KUBATUR
        '
        Me.tp_STUFE_11_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_11_KUBATUR.Expression = "Sum([STUFE_11_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_11_KUBATUR.Name = "tp_STUFE_11_KUBATUR"
        '
        'tp_STUFE_12_KUBATUR
        '
        Me.tp_STUFE_12_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_12_KUBATUR.Expression = "Sum([STUFE_12_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_12_KUBATUR.Name = "tp_STUFE_12_KUBATUR"
        '
        'tp_STUFE_13_KUBATUR
        '
        Me.tp_STUFE_13_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_13_KUBATUR.Expression = "Sum([STUFE_13_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_13_KUBATUR.Name = "tp_STUFE_13_KUBATUR"
        '
        'tp_STUFE_14_KUBATUR
        '
        Me.tp_STUFE_14_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_14_KUBATUR.Expression = "Sum([STUFE_14_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_14_KUBATUR.Name = "tp_STUFE_14_KUBATUR"
        '
        'tp_STUFE_15_KUBATUR
        '
        Me.tp_STUFE_15_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_15_KUBATUR.Expression = "Sum([STUFE_15_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_15_KUBATUR.Name = "tp_STUFE_15_KUBATUR"
        '
        'tp_STUFE_16_KUBATUR
        '
        Me.tp_STUFE_16_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_16_KUBATUR.Expression = "Sum([STUFE_16_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_16_KUBATUR.Name = "tp_STUFE_16_KUBATUR"
        '
        'tp_STUFE_17_KUBATUR
        '
        Me.tp_STUFE_17_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_17_KUBATUR.Expression = "Sum([STUFE_17_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_17_KUBATUR.Name = "tp_STUFE_17_KUBATUR"
        '
        'tp_STUFE_18_KUBATUR
        '
        Me.tp_STUFE_18_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_18_KUBATUR.Expression = "Sum([STUFE_18_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_18_KUBATUR.Name = "tp_STUFE_18_KUBATUR"
        '
        'tp_STUFE_19_KUBATUR
        '
        Me.tp_STUFE_19_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_19_KUBATUR.Expression = "Sum([STUFE_19_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_19_KUBATUR.Name = "tp_STUFE_19_KUBATUR"
        '
        'tp_STUFE_20_KUBATUR
        '
        Me.tp_STUFE_20_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_20_KUBATUR.Expression = "Sum([STUFE_20_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_20_KUBATUR.Name = "tp_STUFE_20_KUBATUR"
        '
        'tp_STUFE_21_KUBATUR
        '
        Me.tp_STUFE_21_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_21_KUBATUR.Expression = "Sum([STUFE_21_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_21_KUBATUR.Name = "tp_STUFE_21_KUBATUR"
        '
        'tp_STUFE_22_KUBATUR
        '
        Me.tp_STUFE_22_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_22_KUBATUR.Expression = "Sum([STUFE_22_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_22_KUBATUR.Name = "tp_STUFE_22_KUBATUR"
        '
        'tp_STUFE_23_KUBATUR
        '
        Me.tp_STUFE_23_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_23_KUBATUR.Expression = "Sum([STUFE_23_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_23_KUBATUR.Name = "tp_STUFE_23_KUBATUR"
        '
        'tp_STUFE_24_KUBATUR
        '
        Me.tp_STUFE_24_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_24_KUBATUR.Expression = "Sum([STUFE_24_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_24_KUBATUR.Name = "tp_STUFE_24_KUBATUR"
        '
        'TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.ClearBeforeFill = True
        '
        'tp_STUCK_I
        '
        Me.tp_STUCK_I.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_STUCK_I.Expression = "Sum([STUCK_I])/[SUM_STUCK]"
        Me.tp_STUCK_I.Name = "tp_STUCK_I"
        '
        'tp_STUCK_II
        '
        Me.tp_STUCK_II.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_STUCK_II.Expression = "Sum([STUCK_II])/[SUM_STUCK]"
        Me.tp_STUCK_II.Name = "tp_STUCK_II"
        '
        'tp_STUCK_III
        '
        Me.tp_STUCK_III.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_STUCK_III.Expression = "Sum([STUCK_III])/[SUM_STUCK]"
        Me.tp_STUCK_III.Name = "tp_STUCK_III"
        '
        'tp_STUCK_IV
        '
        Me.tp_STUCK_IV.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_STUCK_IV.Expression = "Sum([STUCK_IV])/[SUM_STUCK]"
        Me.tp_STUCK_IV.Name = "tp_STUCK_IV"
        '
        'tp_STUCK_V
        '
        Me.tp_STUCK_V.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_STUCK_V.Expression = "Sum([STUCK_V])/[SUM_STUCK]"
        Me.tp_STUCK_V.Name = "tp_STUCK_V"
        '
        'tp_KUBATUR_I
        '
        Me.tp_KUBATUR_I.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_KUBATUR_I.Expression = "Sum([KUBATUR_I])/[SUM_KUBATUR]"
        Me.tp_KUBATUR_I.Name = "tp_KUBATUR_I"
        '
        'tp_KUBATUR_II
        '
        Me.tp_KUBATUR_II.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_KUBATUR_II.Expression = "Sum([KUBATUR_II])/[SUM_KUBATUR]"
        Me.tp_KUBATUR_II.Name = "tp_KUBATUR_II"
        '
        'tp_KUBATUR_III
        '
        Me.tp_KUBATUR_III.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_KUBATUR_III.Expression = "Sum([KUBATUR_III])/[SUM_KUBATUR]"
        Me.tp_KUBATUR_III.Name = "tp_KUBATUR_III"
        '
        'tp_KUBATUR_IV
        '
        Me.tp_KUBATUR_IV.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_KUBATUR_IV.Expression = "Sum([KUBATUR_IV])/[SUM_KUBATUR]"
        Me.tp_KUBATUR_IV.Name = "tp_KUBATUR_IV"
        '
        'tp_KUBATUR_V
        '
        Me.tp_KUBATUR_V.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_ST" &
    "KL_SUMME_SEL"
        Me.tp_KUBATUR_V.Expression = "Sum([KUBATUR_V])/[SUM_KUBATUR]"
        Me.tp_KUBATUR_V.Name = "tp_KUBATUR_V"
        '
        'TaWfp_REP_STEH_PROTOKOLL_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_SEL.ClearBeforeFill = True
        '
        'repStyle_BcgColor
        '
        Me.repStyle_BcgColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.repStyle_BcgColor.Name = "repStyle_BcgColor"
        '
        'R_StehSTKL
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.DetailReport, Me.drTotal})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.tp_STUFE_1_STUCK, Me.tp_STUFE_2_STUCK, Me.tp_STUFE_3_STUCK, Me.tp_STUFE_4_STUCK, Me.tp_STUFE_5_STUCK, Me.tp_STUFE_6_STUCK, Me.tp_STUFE_7_STUCK, Me.tp_STUFE_8_STUCK, Me.tp_STUFE_9_STUCK, Me.tp_STUFE_10_STUCK, Me.tp_STUFE_11_STUCK, Me.tp_STUFE_12_STUCK, Me.tp_STUFE_13_STUCK, Me.tp_STUFE_14_STUCK, Me.tp_STUFE_15_STUCK, Me.tp_STUFE_16_STUCK, Me.tp_STUFE_17_STUCK, Me.tp_STUFE_18_STUCK, Me.tp_STUFE_19_STUCK, Me.tp_STUFE_20_STUCK, Me.tp_STUFE_21_STUCK, Me.tp_STUFE_22_STUCK, Me.tp_STUFE_23_STUCK, Me.tp_STUFE_24_STUCK, Me.tp_STUFE_1_KUBATUR, Me.tp_STUFE_2_KUBATUR, Me.tp_STUFE_3_KUBATUR, Me.tp_STUFE_4_KUBATUR, Me.tp_STUFE_5_KUBATUR, Me.tp_STUFE_6_KUBATUR, Me.tp_STUFE_7_KUBATUR, Me.tp_STUFE_8_KUBATUR, Me.tp_STUFE_9_KUBATUR, Me.tp_STUFE_10_KUBATUR, Me.tp_STUFE_11_KUBATUR, Me.tp_STUFE_12_KUBATUR, Me.tp_STUFE_13_KUBATUR, Me.tp_STUFE_14_KUBATUR, Me.tp_STUFE_15_KUBATUR, Me.tp_STUFE_16_KUBATUR, Me.tp_STUFE_17_KUBATUR, Me.tp_STUFE_18_KUBATUR, Me.tp_STUFE_19_KUBATUR, Me.tp_STUFE_20_KUBATUR, Me.tp_STUFE_21_KUBATUR, Me.tp_STUFE_22_KUBATUR, Me.tp_STUFE_23_KUBATUR, Me.tp_STUFE_24_KUBATUR, Me.tp_STUCK_I, Me.tp_STUCK_II, Me.tp_STUCK_III, Me.tp_STUCK_IV, Me.tp_STUCK_V, Me.tp_KUBATUR_I, Me.tp_KUBATUR_II, Me.tp_KUBATUR_III, Me.tp_KUBATUR_IV, Me.tp_KUBATUR_V})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.DsStehProtokol1})
        Me.DataAdapter = Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL
        Me.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        Me.DataSource = Me.DsStehProtokol1
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(25.0!, 25.0!, 75.0!, 76.0!)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.repStyle_BcgColor})
        Me.Version = "18.1"
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtMandantInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsStehProtokol1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtrCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtLNH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtLNHTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
