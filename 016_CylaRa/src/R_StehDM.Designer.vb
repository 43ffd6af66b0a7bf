Partial Public Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_StehDM))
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
        Me.dbDMData = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtData2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell114 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell115 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell116 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell117 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell119 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell120 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell121 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell122 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell123 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell124 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell125 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell126 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell127 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell128 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell129 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell130 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell131 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell132 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell133 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell134 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell135 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell136 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell137 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell138 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell139 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell140 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell141 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell142 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell143 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtData1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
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
        Me.XrTableCell44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell45 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell46 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell47 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell50 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell101 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell102 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell103 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell104 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell105 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell110 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghDMCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtRowCapHeader = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell99 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell118 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtRowCapStufe = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell74 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell76 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell78 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell80 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell82 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell84 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell86 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell88 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell90 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell92 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell94 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell96 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell98 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell75 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell77 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell79 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell81 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell83 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell85 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell87 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell89 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell91 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell93 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell95 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell97 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell100 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtRowCapDM = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell51 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell52 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell53 = New DevExpress.XtraReports.UI.XRTableCell()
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
        Me.XrTableCell68 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell69 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell70 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell71 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell72 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell73 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtCaption2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell223 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell236 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell237 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell195 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell196 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell197 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell198 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell199 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell200 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell201 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell202 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell203 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell204 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell205 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell206 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell207 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell209 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell251 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell252 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell253 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell254 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell255 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell256 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell257 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell258 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell259 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell260 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell261 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell262 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell263 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell265 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell279 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell108 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell280 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell109 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell281 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell187 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell282 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell188 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell283 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell189 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell284 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell190 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell285 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell191 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell286 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell192 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell287 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell193 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell288 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell194 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell289 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell208 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell290 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell210 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell291 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell106 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell107 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell293 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_DM_SEL()
        Me.drTotal = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbTotaldata = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlSubTotal2 = New DevExpress.XtraReports.UI.XRLine()
        Me.xlSubTotal = New DevExpress.XtraReports.UI.XRLine()
        Me.xrtSubTotal2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow15 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell299 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell300 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell301 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell302 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell303 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell304 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell305 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell306 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell307 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell308 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell309 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell310 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell311 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell312 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell313 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell314 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell315 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell316 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell317 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell318 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell319 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell320 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell321 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell322 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell323 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell324 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell325 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell326 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell327 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell240 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell241 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell242 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell243 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell244 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell245 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell246 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell247 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell248 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell249 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell250 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell264 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell266 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell267 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell268 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell269 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell270 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell271 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell272 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell273 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell274 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell275 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell276 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell277 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell278 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell292 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell294 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell295 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell296 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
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
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell30 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell111 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell112 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell113 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell144 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell145 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell146 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell147 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell148 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell149 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell150 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell151 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell152 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell153 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell154 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell155 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell156 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell157 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell158 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell159 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell160 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell161 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell162 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfTotal = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrlTotal2 = New DevExpress.XtraReports.UI.XRLine()
        Me.xlTotal = New DevExpress.XtraReports.UI.XRLine()
        Me.xrtTotal2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell297 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell298 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell328 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell329 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell330 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell331 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell332 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell333 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell334 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell335 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell336 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell337 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell338 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell339 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell340 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell341 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell342 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell343 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell344 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell345 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell346 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell347 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell348 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell349 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell350 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell351 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell352 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell353 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell354 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell355 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell356 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell357 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell358 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell359 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell360 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell361 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell362 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell363 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell364 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell365 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell366 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell367 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell368 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell369 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell370 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell371 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell372 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell373 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell374 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell375 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell376 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell377 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell378 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell379 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell380 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell381 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell382 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell383 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtTotal1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell163 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell164 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell165 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell166 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell167 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell168 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell169 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell170 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell171 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell172 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell173 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell174 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell175 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell176 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell177 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell178 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell179 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell180 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell181 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell182 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell183 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell184 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell185 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell186 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell211 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell212 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell213 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell214 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell215 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell216 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell217 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell218 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell219 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell220 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell221 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell222 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell224 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell225 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell226 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell227 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell228 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell229 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell230 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell231 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell232 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell233 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell234 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell235 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell238 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell239 = New DevExpress.XtraReports.UI.XRTableCell()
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
        Me.TaWfp_REP_STEH_PROTOKOLL_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL()
        Me.repStyle_BcgColor = New DevExpress.XtraReports.UI.XRControlStyle()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtMandantInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsStehProtokol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtData2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtData1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtCaption2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSubTotal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtTotal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtTotal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable6})
        Me.Detail.HeightF = 97.21298!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable6
        '
        Me.XrTable6.Borders = DevExpress.XtraPrinting.BorderSide.All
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
        Me.XrTableCell387.Weight = 0.40177857189531542R
        '
        'XrTableCell384
        '
        Me.XrTableCell384.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell384.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.XrTableCell384.Name = "XrTableCell384"
        Me.XrTableCell384.StylePriority.UseBorders = False
        Me.XrTableCell384.Text = "XrTableCell384"
        Me.XrTableCell384.Weight = 0.59822142810468465R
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
        Me.XrTableCell385.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_PROTOKOLL]")})
        Me.XrTableCell385.Name = "XrTableCell385"
        Me.XrTableCell385.StylePriority.UseBorders = False
        Me.XrTableCell385.Text = "XrTableCell385"
        Me.XrTableCell385.TextFormatString = "{0:dd/MM/yyyy}"
        Me.XrTableCell385.Weight = 0.61538470034796032R
        '
        'XrTableCell389
        '
        Me.XrTableCell389.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell389.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell389.Name = "XrTableCell389"
        Me.XrTableCell389.StylePriority.UseBorders = False
        Me.XrTableCell389.StylePriority.UseFont = False
        Me.XrTableCell389.Text = "Korrektur-Faktor"
        Me.XrTableCell389.Weight = 0.34734630460259569R
        '
        'XrTableCell386
        '
        Me.XrTableCell386.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell386.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KORR_FAKTOR]")})
        Me.XrTableCell386.Name = "XrTableCell386"
        Me.XrTableCell386.StylePriority.UseBorders = False
        Me.XrTableCell386.Text = "XrTableCell386"
        Me.XrTableCell386.Weight = 0.65265369539740428R
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell390, Me.XrTableCell391, Me.XrTableCell392, Me.XrTableCell393, Me.XrTableCell394, Me.XrTableCell395})
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Weight = 0.7999999999999999
        '
        'XrTableCell390
        '
        Me.XrTableCell390.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell390.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell390.Name = "XrTableCell390"
        Me.XrTableCell390.StylePriority.UseBorders = False
        Me.XrTableCell390.StylePriority.UseFont = False
        Me.XrTableCell390.Text = "Wuchsregion"
        Me.XrTableCell390.Weight = 0.40177857189531542R
        '
        'XrTableCell391
        '
        Me.XrTableCell391.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell391.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_STEH_WUCHSREGION_LANG]")})
        Me.XrTableCell391.Name = "XrTableCell391"
        Me.XrTableCell391.StylePriority.UseBorders = False
        Me.XrTableCell391.Text = "XrTableCell391"
        Me.XrTableCell391.Weight = 0.59822142810468465R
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
        Me.XrTableCell393.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ZUSATZTEXT]")})
        Me.XrTableCell393.Name = "XrTableCell393"
        Me.XrTableCell393.StylePriority.UseBorders = False
        Me.XrTableCell393.Text = "XrTableCell393"
        Me.XrTableCell393.Weight = 0.61538470034796032R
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
        Me.XrTableCell395.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADRWB_NAME]")})
        Me.XrTableCell395.Name = "XrTableCell395"
        Me.XrTableCell395.StylePriority.UseBorders = False
        Me.XrTableCell395.Text = "XrTableCell395"
        Me.XrTableCell395.Weight = 0.65265500446227489R
        '
        'XrTableRow18
        '
        Me.XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell396, Me.XrTableCell401})
        Me.XrTableRow18.Name = "XrTableRow18"
        Me.XrTableRow18.Weight = 0.7999999999999999
        '
        'XrTableCell396
        '
        Me.XrTableCell396.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell396.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell396.Name = "XrTableCell396"
        Me.XrTableCell396.StylePriority.UseBorders = False
        Me.XrTableCell396.StylePriority.UseFont = False
        Me.XrTableCell396.Text = "Bemerkung Intern"
        Me.XrTableCell396.Weight = 0.40177857189531542R
        '
        'XrTableCell401
        '
        Me.XrTableCell401.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell401.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_INTERN]")})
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
        Me.XrTableCell402.Weight = 0.40177857189531542R
        '
        'XrTableCell403
        '
        Me.XrTableCell403.Borders = CType((DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell403.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_EXTERN]")})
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
        Me.xrtMandantInfo.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[wfp_REP_ADR_MANDANT_SEL.RTF_BERICHTINFO]")})
        Me.xrtMandantInfo.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrtMandantInfo.LocationFloat = New DevExpress.Utils.PointFloat(5.0!, 24.5577!)
        Me.xrtMandantInfo.Name = "xrtMandantInfo"
        Me.xrtMandantInfo.SerializableRtfString = resources.GetString("xrtMandantInfo.SerializableRtfString")
        Me.xrtMandantInfo.SizeF = New System.Drawing.SizeF(1104.0!, 23.0!)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
    End Sub

End Class
