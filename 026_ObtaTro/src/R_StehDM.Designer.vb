Imports DevExpress.XtraReports.UI

Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Kann mit dem Windows Form Designer modifiziert werden.
    'Nicht mit dem Code-Editor bearbeiten.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.xrtRel = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow20 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell397 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell398 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell399 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell400 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell404 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell405 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell406 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell407 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow21 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell408 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell409 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell410 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell411 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell412 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell413 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell414 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell415 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow22 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell416 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell417 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell418 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell419 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell420 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell421 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell422 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell423 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow23 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell424 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell425 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell426 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell427 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell428 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell429 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell430 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell431 = New DevExpress.XtraReports.UI.XRTableCell()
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
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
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
        Me.repStyle_BcgColor = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.pID_KOPFs = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Full_Adr = New DevExpress.XtraReports.UI.CalculatedField()
        CType(Me.xrtRel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtMandantInfo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel1, Me.XrTable6})
        Me.Detail.HeightF = 205.5463!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPanel1
        '
        Me.XrPanel1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtRel})
        Me.XrPanel1.LocationFloat = New DevExpress.Utils.PointFloat(3.178914E-05!, 89.99999!)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.SizeF = New System.Drawing.SizeF(1119.0!, 112.5001!)
        Me.XrPanel1.StylePriority.UseBorders = False
        '
        'xrtRel
        '
        Me.xrtRel.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrtRel.LocationFloat = New DevExpress.Utils.PointFloat(4.999955!, 10.0!)
        Me.xrtRel.Name = "xrtRel"
        Me.xrtRel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.xrtRel.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow20, Me.XrTableRow21, Me.XrTableRow22, Me.XrTableRow23})
        Me.xrtRel.SizeF = New System.Drawing.SizeF(1109.0!, 99.99997!)
        Me.xrtRel.StylePriority.UseBorders = False
        '
        'XrTableRow20
        '
        Me.XrTableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell397, Me.XrTableCell398, Me.XrTableCell399, Me.XrTableCell400, Me.XrTableCell404, Me.XrTableCell405, Me.XrTableCell406, Me.XrTableCell407})
        Me.XrTableRow20.Name = "XrTableRow20"
        Me.XrTableRow20.Weight = 1.0R
        '
        'XrTableCell397
        '
        Me.XrTableCell397.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE1_BESCHRIFTUNG]")})
        Me.XrTableCell397.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell397.Multiline = True
        Me.XrTableCell397.Name = "XrTableCell397"
        Me.XrTableCell397.StylePriority.UseFont = False
        Me.XrTableCell397.Text = "XrTableCell397"
        Me.XrTableCell397.Weight = 0.7213709894013469R
        '
        'XrTableCell398
        '
        Me.XrTableCell398.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE1_LANG]")})
        Me.XrTableCell398.Multiline = True
        Me.XrTableCell398.Name = "XrTableCell398"
        Me.XrTableCell398.Text = "XrTableCell398"
        Me.XrTableCell398.Weight = 1.278629010598653R
        '
        'XrTableCell399
        '
        Me.XrTableCell399.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE5_BESCHRIFTUNG]")})
        Me.XrTableCell399.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell399.Multiline = True
        Me.XrTableCell399.Name = "XrTableCell399"
        Me.XrTableCell399.StylePriority.UseFont = False
        Me.XrTableCell399.Text = "XrTableCell399"
        Me.XrTableCell399.Weight = 0.7213706041478809R
        '
        'XrTableCell400
        '
        Me.XrTableCell400.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE5_LANG]")})
        Me.XrTableCell400.Multiline = True
        Me.XrTableCell400.Name = "XrTableCell400"
        Me.XrTableCell400.Text = "XrTableCell400"
        Me.XrTableCell400.Weight = 1.278629395852119R
        '
        'XrTableCell404
        '
        Me.XrTableCell404.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE9_BESCHRIFTUNG]")})
        Me.XrTableCell404.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell404.Multiline = True
        Me.XrTableCell404.Name = "XrTableCell404"
        Me.XrTableCell404.StylePriority.UseFont = False
        Me.XrTableCell404.Text = "XrTableCell404"
        Me.XrTableCell404.Weight = 0.7213706041478809R
        '
        'XrTableCell405
        '
        Me.XrTableCell405.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE9_LANG]")})
        Me.XrTableCell405.Multiline = True
        Me.XrTableCell405.Name = "XrTableCell405"
        Me.XrTableCell405.Text = "XrTableCell405"
        Me.XrTableCell405.Weight = 1.278629395852119R
        '
        'XrTableCell406
        '
        Me.XrTableCell406.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE13_BESCHRIFTUNG]")})
        Me.XrTableCell406.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell406.Multiline = True
        Me.XrTableCell406.Name = "XrTableCell406"
        Me.XrTableCell406.StylePriority.UseFont = False
        Me.XrTableCell406.Text = "XrTableCell406"
        Me.XrTableCell406.Weight = 0.7213706041478809R
        '
        'XrTableCell407
        '
        Me.XrTableCell407.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE13_LANG]")})
        Me.XrTableCell407.Multiline = True
        Me.XrTableCell407.Name = "XrTableCell407"
        Me.XrTableCell407.Text = "XrTableCell407"
        Me.XrTableCell407.Weight = 1.278629395852119R
        '
        'XrTableRow21
        '
        Me.XrTableRow21.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell408, Me.XrTableCell409, Me.XrTableCell410, Me.XrTableCell411, Me.XrTableCell412, Me.XrTableCell413, Me.XrTableCell414, Me.XrTableCell415})
        Me.XrTableRow21.Name = "XrTableRow21"
        Me.XrTableRow21.Weight = 1.0R
        '
        'XrTableCell408
        '
        Me.XrTableCell408.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE2_BESCHRIFTUNG]")})
        Me.XrTableCell408.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell408.Multiline = True
        Me.XrTableCell408.Name = "XrTableCell408"
        Me.XrTableCell408.StylePriority.UseFont = False
        Me.XrTableCell408.Text = "XrTableCell408"
        Me.XrTableCell408.Weight = 0.7213709894013469R
        '
        'XrTableCell409
        '
        Me.XrTableCell409.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE2_LANG]")})
        Me.XrTableCell409.Multiline = True
        Me.XrTableCell409.Name = "XrTableCell409"
        Me.XrTableCell409.Text = "XrTableCell409"
        Me.XrTableCell409.Weight = 1.278629010598653R
        '
        'XrTableCell410
        '
        Me.XrTableCell410.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE6_BESCHRIFTUNG]")})
        Me.XrTableCell410.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell410.Multiline = True
        Me.XrTableCell410.Name = "XrTableCell410"
        Me.XrTableCell410.StylePriority.UseFont = False
        Me.XrTableCell410.Text = "XrTableCell410"
        Me.XrTableCell410.Weight = 0.7213706041478809R
        '
        'XrTableCell411
        '
        Me.XrTableCell411.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE6_LANG]")})
        Me.XrTableCell411.Multiline = True
        Me.XrTableCell411.Name = "XrTableCell411"
        Me.XrTableCell411.Text = "XrTableCell411"
        Me.XrTableCell411.Weight = 1.278629395852119R
        '
        'XrTableCell412
        '
        Me.XrTableCell412.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE10_BESCHRIFTUNG]")})
        Me.XrTableCell412.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell412.Multiline = True
        Me.XrTableCell412.Name = "XrTableCell412"
        Me.XrTableCell412.StylePriority.UseFont = False
        Me.XrTableCell412.Text = "XrTableCell412"
        Me.XrTableCell412.Weight = 0.7213706041478809R
        '
        'XrTableCell413
        '
        Me.XrTableCell413.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE10_LANG]")})
        Me.XrTableCell413.Multiline = True
        Me.XrTableCell413.Name = "XrTableCell413"
        Me.XrTableCell413.Text = "XrTableCell413"
        Me.XrTableCell413.Weight = 1.278629395852119R
        '
        'XrTableCell414
        '
        Me.XrTableCell414.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE14_BESCHRIFTUNG]")})
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbDMData As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrtData2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow11 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell114 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell115 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell116 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell117 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell119 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell120 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell121 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell122 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell123 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell124 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell125 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell126 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell127 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell128 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell129 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell130 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell131 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell132 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell133 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell134 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell135 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell136 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell137 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell138 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell139 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell140 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell141 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell142 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell143 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtData1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell32 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell33 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell34 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell35 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell36 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell37 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell38 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell39 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell40 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell41 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell42 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell43 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell44 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell45 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell46 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell47 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell48 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell49 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell50 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell101 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell102 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell103 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell104 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell105 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell110 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghDMCaption As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrtCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrtRowCapHeader As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell99 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell118 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtRowCapStufe As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell74 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell76 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell78 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell80 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell82 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell84 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell86 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell88 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell90 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell92 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell94 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell96 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell98 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell75 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell77 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell79 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell81 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell83 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell85 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell87 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell89 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell91 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell93 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell95 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell97 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell100 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtRowCapDM As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell51 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell52 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell53 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell54 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell55 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell56 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell57 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell58 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell59 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell60 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell61 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell62 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell63 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell64 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell65 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell66 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell67 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell68 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell69 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell70 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell71 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell72 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell73 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtCaption2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell223 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell236 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell237 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell195 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell196 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell197 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell198 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell199 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell200 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell201 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell202 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell203 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell204 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell205 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell206 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell207 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell209 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell251 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell252 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell253 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell254 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell255 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell256 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell257 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell258 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell259 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell260 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell261 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell262 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell263 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell265 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell279 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell108 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell280 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell109 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell281 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell187 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell282 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell188 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell283 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell189 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell284 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell190 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell285 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell191 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell286 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell192 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell287 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell193 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell288 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell194 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell289 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell208 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell290 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell210 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell291 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell106 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell107 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell293 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents drTotal As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbTotaldata As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell22 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell24 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell25 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell27 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell28 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell29 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell30 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell31 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell111 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell112 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell113 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell144 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell145 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell146 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell147 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell148 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell149 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell150 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell151 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell152 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell153 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell154 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell155 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell156 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell157 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell158 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell159 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell160 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell161 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell162 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents gfTotal As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents xrtTotal1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell163 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell164 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell165 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell166 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell167 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell168 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell169 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell170 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell171 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell172 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell173 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell174 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell175 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell176 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell177 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell178 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell179 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell180 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell181 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell182 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell183 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell184 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell185 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell186 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell211 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell212 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell213 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell214 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell215 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell216 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell217 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell218 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell219 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell220 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell221 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell222 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell224 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell225 As DevExpress.XtraReports.UI.XRTableCell
    Private components As System.ComponentModel.IContainer
End Class
