Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Partial Public Class R_BmFrachter
    Inherits XtraReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_BmFrachter))
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo4 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo4 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.xtrBM = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell30 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell56 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell91 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell32 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell35 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell72 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell36 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell92 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell37 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell38 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell39 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell40 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell77 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell41 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell93 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell42 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell43 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell82 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell51 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell94 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell52 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell45 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell53 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell61 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell57 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell67 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell59 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell58 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell47 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell50 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell46 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell63 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell55 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell64 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell87 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell68 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell132 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell69 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell70 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow15 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell88 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell73 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell133 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell74 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell75 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow16 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell89 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell78 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell134 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell79 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell80 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow17 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell90 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell83 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell135 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell84 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell85 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.rtfMandantHeader = New DevExpress.XtraReports.UI.XRRichText()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.DetailReport = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbPolter = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtPolterData = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow18 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell54 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell62 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell66 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell71 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell76 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell81 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell86 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell100 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell101 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell103 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell105 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell106 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell108 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell112 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlPolterinformation = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghPolterCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtPolterCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow19 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell60 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell65 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell99 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell102 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell104 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell107 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell109 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell110 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell111 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell113 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell114 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell115 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell116 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell117 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfPolterSum = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow20 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell118 = New DevExpress.XtraReports.UI.XRTableCell()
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
        Me.gfPolterImage = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.dbPolterDetail = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbDetailPolter = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrpbDetailImage = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.xrtDetailPolter = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow22 = New DevExpress.XtraReports.UI.XRTableRow()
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
        Me.ghPolterDetail = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtDetailPolterCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow21 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell95 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell96 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell97 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell98 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell136 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell137 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell138 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell139 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell140 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell141 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell142 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell143 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell144 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell145 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.dbUbersicht = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbMapUbersicht = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrpbOverview = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ghUbersicht = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrlPolterUbersicht = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageBreak2 = New DevExpress.XtraReports.UI.XRPageBreak()
        Me.gfUbersicht = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrPageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak()
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me.xtrBM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtPolterData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtPolterCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtDetailPolter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtDetailPolterCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlCaption, Me.xtrBM})
        Me.Detail.Dpi = 254.0!
        Me.Detail.HeightF = 1172.923!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlCaption
        '
        Me.xrlCaption.Dpi = 254.0!
        Me.xrlCaption.Font = New DevExpress.Drawing.DXFont("Arial", 20.0!)
        Me.xrlCaption.LocationFloat = New DevExpress.Utils.PointFloat(25.00001!, 25.00001!)
        Me.xrlCaption.Name = "xrlCaption"
        Me.xrlCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrlCaption.SizeF = New System.Drawing.SizeF(2620.0!, 103.3991!)
        Me.xrlCaption.StylePriority.UseFont = False
        Me.xrlCaption.StylePriority.UseTextAlignment = False
        Me.xrlCaption.Text = "Abfuhranzeige"
        Me.xrlCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xtrBM
        '
        Me.xtrBM.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dot
        Me.xtrBM.Dpi = 254.0!
        Me.xtrBM.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 128.3991!)
        Me.xtrBM.Name = "xtrBM"
        Me.xtrBM.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 254.0!)
        Me.xtrBM.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow2, Me.XrTableRow4, Me.XrTableRow3, Me.XrTableRow5, Me.XrTableRow6, Me.XrTableRow7, Me.XrTableRow8, Me.XrTableRow9, Me.XrTableRow11, Me.XrTableRow12, Me.XrTableRow10, Me.XrTableRow13, Me.XrTableRow14, Me.XrTableRow15, Me.XrTableRow16, Me.XrTableRow17})
        Me.xtrBM.SizeF = New System.Drawing.SizeF(2670.0!, 1023.862!)
        Me.xtrBM.StylePriority.UseBorderDashStyle = False
        Me.xtrBM.StylePriority.UsePadding = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5})
        Me.XrTableRow1.Dpi = 254.0!
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.Dpi = 254.0!
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.Text = "Frächter:"
        Me.XrTableCell1.Weight = 1.0990948051995553R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell2.Dpi = 254.0!
        Me.XrTableCell2.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.Text = "Holzbereitsteller:"
        Me.XrTableCell2.Weight = 1.0941402135270364R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell3.Dpi = 254.0!
        Me.XrTableCell3.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.Text = "Käufer:"
        Me.XrTableCell3.Weight = 1.094139756334855R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell4.Dpi = 254.0!
        Me.XrTableCell4.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.Text = "Bereitstellungsnummer:"
        Me.XrTableCell4.Weight = 0.9207240186827013R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell5.Dpi = 254.0!
        Me.XrTableCell5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        Me.XrTableCell5.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.791901206255852R
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10})
        Me.XrTableRow2.Dpi = 254.0!
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.355413708890817R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell6.Dpi = 254.0!
        Me.XrTableCell6.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TRANSP_ADR_KURZBEZEICHNUNG]")})
        Me.XrTableCell6.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        Me.XrTableCell6.Weight = 1.0990948051995553R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell7.Dpi = 254.0!
        Me.XrTableCell7.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HOLZ_ADR_KURZBEZEICHNUNG]")})
        Me.XrTableCell7.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.StylePriority.UseFont = False
        Me.XrTableCell7.StylePriority.UseTextAlignment = False
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        Me.XrTableCell7.Weight = 1.0941402135270366R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell8.Dpi = 254.0!
        Me.XrTableCell8.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KU_ADR_KURZBEZEICHNUNG]")})
        Me.XrTableCell8.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        Me.XrTableCell8.Text = "XrTableCell8"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        Me.XrTableCell8.Weight = 1.094139756334855R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell9.Dpi = 254.0!
        Me.XrTableCell9.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseFont = False
        Me.XrTableCell9.StylePriority.UseTextAlignment = False
        Me.XrTableCell9.Text = "Bereitstellungsdatum:"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        Me.XrTableCell9.Weight = 0.9207235614905198R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell10.Dpi = 254.0!
        Me.XrTableCell10.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM]")})
        Me.XrTableCell10.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UseFont = False
        Me.XrTableCell10.StylePriority.UseTextAlignment = False
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        Me.XrTableCell10.TextFormatString = "{0:dd.MM.yyyy}"
        Me.XrTableCell10.Weight = 0.7919016634480337R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18, Me.XrTableCell19, Me.XrTableCell20})
        Me.XrTableRow4.Dpi = 254.0!
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 0.8061376882402925R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell16.Dpi = 254.0!
        Me.XrTableCell16.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TRANSP_ADR_STRASSE]")})
        Me.XrTableCell16.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.StylePriority.UseFont = False
        Me.XrTableCell16.Text = "`"
        Me.XrTableCell16.Weight = 1.0990948051995553R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell17.Dpi = 254.0!
        Me.XrTableCell17.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HOLZ_ADR_STRASSE]")})
        Me.XrTableCell17.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.StylePriority.UseFont = False
        Me.XrTableCell17.Text = "XrTableCell17"
        Me.XrTableCell17.Weight = 1.0941402135270366R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell18.Dpi = 254.0!
        Me.XrTableCell18.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KU_ADR_STRASSE]")})
        Me.XrTableCell18.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseBorders = False
        Me.XrTableCell18.StylePriority.UseFont = False
        Me.XrTableCell18.Text = "XrTableCell18"
        Me.XrTableCell18.Weight = 1.094139756334855R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell19.Dpi = 254.0!
        Me.XrTableCell19.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.StylePriority.UseFont = False
        Me.XrTableCell19.Text = "Abfuhr von:"
        Me.XrTableCell19.Weight = 0.9207235614905198R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell20.Dpi = 254.0!
        Me.XrTableCell20.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_ABFUHR_VON]")})
        Me.XrTableCell20.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.StylePriority.UseBorders = False
        Me.XrTableCell20.StylePriority.UseFont = False
        Me.XrTableCell20.Text = "XrTableCell20"
        Me.XrTableCell20.TextFormatString = "{0:dd.MM.yyyy}"
        Me.XrTableCell20.Weight = 0.7919016634480337R
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15})
        Me.XrTableRow3.Dpi = 254.0!
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 0.8061841441428843R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell11.Dpi = 254.0!
        Me.XrTableCell11.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.StylePriority.UseFont = False
        Me.XrTableCell11.Text = "[TRANSP_ADR_PLZ] [TRANSP_ADR_ORT]"
        Me.XrTableCell11.Weight = 1.0990948051995553R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell12.Dpi = 254.0!
        Me.XrTableCell12.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UseFont = False
        Me.XrTableCell12.Text = "[HOLZ_ADR_PLZ] [HOLZ_ADR_ORT]"
        Me.XrTableCell12.Weight = 1.0941402135270366R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell13.Dpi = 254.0!
        Me.XrTableCell13.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.StylePriority.UseFont = False
        Me.XrTableCell13.Text = "[KU_ADR_PLZ] [KU_ADR_ORT]"
        Me.XrTableCell13.Weight = 1.094139756334855R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell14.Dpi = 254.0!
        Me.XrTableCell14.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseFont = False
        Me.XrTableCell14.Text = "Abfuhr bis:"
        Me.XrTableCell14.Weight = 0.9207235614905198R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell15.Dpi = 254.0!
        Me.XrTableCell15.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_ABFUHR_BIS]")})
        Me.XrTableCell15.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.StylePriority.UseFont = False
        Me.XrTableCell15.Text = "XrTableCell15"
        Me.XrTableCell15.TextFormatString = "{0:dd.MM.yyyy}"
        Me.XrTableCell15.Weight = 0.7919016634480337R
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell25})
        Me.XrTableRow5.Dpi = 254.0!
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 0.8061841441428843R
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell21.Dpi = 254.0!
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.StylePriority.UseBorders = False
        Me.XrTableCell21.Weight = 1.0990949194976007R
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell22.Dpi = 254.0!
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.StylePriority.UseBorders = False
        Me.XrTableCell22.Weight = 1.0941400992289911R
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell23.Dpi = 254.0!
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.StylePriority.UseBorders = False
        Me.XrTableCell23.Weight = 1.094139756334855R
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell24.Dpi = 254.0!
        Me.XrTableCell24.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.StylePriority.UseBorders = False
        Me.XrTableCell24.StylePriority.UseFont = False
        Me.XrTableCell24.Text = "Verrechnungsart:"
        Me.XrTableCell24.Weight = 0.9207235614905198R
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell25.Dpi = 254.0!
        Me.XrTableCell25.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_HABART_LANG]")})
        Me.XrTableCell25.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.StylePriority.UseBorders = False
        Me.XrTableCell25.StylePriority.UseFont = False
        Me.XrTableCell25.Text = "XrTableCell25"
        Me.XrTableCell25.Weight = 0.7919016634480337R
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell26, Me.XrTableCell27, Me.XrTableCell28, Me.XrTableCell29, Me.XrTableCell30})
        Me.XrTableRow6.Dpi = 254.0!
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 0.8061841441428843R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell26.Dpi = 254.0!
        Me.XrTableCell26.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.StylePriority.UseBorders = False
        Me.XrTableCell26.StylePriority.UseFont = False
        Me.XrTableCell26.Text = "Kontakt:"
        Me.XrTableCell26.Weight = 1.0990949194976007R
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell27.Dpi = 254.0!
        Me.XrTableCell27.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.StylePriority.UseBorders = False
        Me.XrTableCell27.StylePriority.UseFont = False
        Me.XrTableCell27.Text = "Kontakt:"
        Me.XrTableCell27.Weight = 1.0941400992289911R
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell28.Dpi = 254.0!
        Me.XrTableCell28.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.StylePriority.UseBorders = False
        Me.XrTableCell28.StylePriority.UseFont = False
        Me.XrTableCell28.Text = "Lieferadresse:"
        Me.XrTableCell28.Weight = 1.094139756334855R
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell29.Dpi = 254.0!
        Me.XrTableCell29.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.StylePriority.UseBorders = False
        Me.XrTableCell29.StylePriority.UseFont = False
        Me.XrTableCell29.Text = "Kaufvertragsnummer:"
        Me.XrTableCell29.Weight = 0.9207235614905198R
        '
        'XrTableCell30
        '
        Me.XrTableCell30.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell30.Dpi = 254.0!
        Me.XrTableCell30.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KAUFNUMMER]")})
        Me.XrTableCell30.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell30.Name = "XrTableCell30"
        Me.XrTableCell30.StylePriority.UseBorders = False
        Me.XrTableCell30.StylePriority.UseFont = False
        Me.XrTableCell30.Text = "XrTableCell30"
        Me.XrTableCell30.Weight = 0.7919016634480337R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell56, Me.XrTableCell31, Me.XrTableCell91, Me.XrTableCell32, Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35})
        Me.XrTableRow7.Dpi = 254.0!
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 0.8061841441428844R
        '
        'XrTableCell56
        '
        Me.XrTableCell56.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell56.Dpi = 254.0!
        Me.XrTableCell56.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell56.Name = "XrTableCell56"
        Me.XrTableCell56.StylePriority.UseBorders = False
        Me.XrTableCell56.StylePriority.UseFont = False
        Me.XrTableCell56.Text = "Email:"
        Me.XrTableCell56.Weight = 0.33426966292134824R
        '
        'XrTableCell31
        '
        Me.XrTableCell31.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell31.Dpi = 254.0!
        Me.XrTableCell31.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TRANSP_ADR_EMAIL]")})
        Me.XrTableCell31.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.StylePriority.UseBorders = False
        Me.XrTableCell31.StylePriority.UseFont = False
        Me.XrTableCell31.Text = "XrTableCell31"
        Me.XrTableCell31.Weight = 0.7648252565762523R
        '
        'XrTableCell91
        '
        Me.XrTableCell91.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell91.Dpi = 254.0!
        Me.XrTableCell91.Name = "XrTableCell91"
        Me.XrTableCell91.StylePriority.UseBorders = False
        Me.XrTableCell91.Text = "Email:"
        Me.XrTableCell91.Weight = 0.30800340059544706R
        '
        'XrTableCell32
        '
        Me.XrTableCell32.Dpi = 254.0!
        Me.XrTableCell32.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HOLZ_ADR_EMAIL]")})
        Me.XrTableCell32.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.StylePriority.UseFont = False
        Me.XrTableCell32.Text = "XrTableCell32"
        Me.XrTableCell32.Weight = 0.786136698633544R
        '
        'XrTableCell33
        '
        Me.XrTableCell33.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell33.Dpi = 254.0!
        Me.XrTableCell33.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LIEFER_ADR_KURZBEZEICHNUNG]")})
        Me.XrTableCell33.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.StylePriority.UseBorders = False
        Me.XrTableCell33.StylePriority.UseFont = False
        Me.XrTableCell33.Text = "XrTableCell33"
        Me.XrTableCell33.Weight = 1.094139756334855R
        '
        'XrTableCell34
        '
        Me.XrTableCell34.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell34.Dpi = 254.0!
        Me.XrTableCell34.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseBorders = False
        Me.XrTableCell34.StylePriority.UseFont = False
        Me.XrTableCell34.Text = "Lieferart:"
        Me.XrTableCell34.Weight = 0.9207235614905198R
        '
        'XrTableCell35
        '
        Me.XrTableCell35.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell35.Dpi = 254.0!
        Me.XrTableCell35.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_LIEFERART_LANG]")})
        Me.XrTableCell35.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.StylePriority.UseBorders = False
        Me.XrTableCell35.StylePriority.UseFont = False
        Me.XrTableCell35.Text = "XrTableCell35"
        Me.XrTableCell35.Weight = 0.7919016634480337R
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell72, Me.XrTableCell36, Me.XrTableCell92, Me.XrTableCell37, Me.XrTableCell38, Me.XrTableCell39, Me.XrTableCell40})
        Me.XrTableRow8.Dpi = 254.0!
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 0.8061841441428845R
        '
        'XrTableCell72
        '
        Me.XrTableCell72.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell72.Dpi = 254.0!
        Me.XrTableCell72.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell72.Name = "XrTableCell72"
        Me.XrTableCell72.StylePriority.UseBorders = False
        Me.XrTableCell72.StylePriority.UseFont = False
        Me.XrTableCell72.Text = "Telefon:"
        Me.XrTableCell72.Weight = 0.33426954862330294R
        '
        'XrTableCell36
        '
        Me.XrTableCell36.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell36.Dpi = 254.0!
        Me.XrTableCell36.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TRANSP_ADR_TELEFON]")})
        Me.XrTableCell36.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.StylePriority.UseBorders = False
        Me.XrTableCell36.StylePriority.UseFont = False
        Me.XrTableCell36.Text = "XrTableCell36"
        Me.XrTableCell36.Weight = 0.7648247993840707R
        '
        'XrTableCell92
        '
        Me.XrTableCell92.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell92.Dpi = 254.0!
        Me.XrTableCell92.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!)
        Me.XrTableCell92.Name = "XrTableCell92"
        Me.XrTableCell92.StylePriority.UseBorders = False
        Me.XrTableCell92.StylePriority.UseFont = False
        Me.XrTableCell92.Text = "Telefon:"
        Me.XrTableCell92.Weight = 0.30800397208567415R
        '
        'XrTableCell37
        '
        Me.XrTableCell37.Dpi = 254.0!
        Me.XrTableCell37.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HOLZ_ADR_TELEFON]")})
        Me.XrTableCell37.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.StylePriority.UseFont = False
        Me.XrTableCell37.Text = "XrTableCell37"
        Me.XrTableCell37.Weight = 0.7861366986335441R
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell38.Dpi = 254.0!
        Me.XrTableCell38.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LIEFER_ADR_STRASSE]")})
        Me.XrTableCell38.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseBorders = False
        Me.XrTableCell38.StylePriority.UseFont = False
        Me.XrTableCell38.Text = "XrTableCell38"
        Me.XrTableCell38.Weight = 1.0941392991426733R
        '
        'XrTableCell39
        '
        Me.XrTableCell39.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell39.Dpi = 254.0!
        Me.XrTableCell39.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.StylePriority.UseBorders = False
        Me.XrTableCell39.StylePriority.UseFont = False
        Me.XrTableCell39.Text = "Bemerkung:"
        Me.XrTableCell39.Weight = 0.9207235614905196R
        '
        'XrTableCell40
        '
        Me.XrTableCell40.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell40.Dpi = 254.0!
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.StylePriority.UseBorders = False
        Me.XrTableCell40.Weight = 0.7919021206402154R
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell77, Me.XrTableCell41, Me.XrTableCell93, Me.XrTableCell42, Me.XrTableCell43, Me.XrTableCell44})
        Me.XrTableRow9.Dpi = 254.0!
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Weight = 0.806184305635014R
        '
        'XrTableCell77
        '
        Me.XrTableCell77.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell77.Dpi = 254.0!
        Me.XrTableCell77.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell77.Name = "XrTableCell77"
        Me.XrTableCell77.StylePriority.UseBorders = False
        Me.XrTableCell77.StylePriority.UseFont = False
        Me.XrTableCell77.Text = "Mobil:"
        Me.XrTableCell77.Weight = 0.33426954862330294R
        '
        'XrTableCell41
        '
        Me.XrTableCell41.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell41.Dpi = 254.0!
        Me.XrTableCell41.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TRANSP_ADR_MOBIL]")})
        Me.XrTableCell41.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.StylePriority.UseBorders = False
        Me.XrTableCell41.StylePriority.UseFont = False
        Me.XrTableCell41.Weight = 0.7648247993840707R
        '
        'XrTableCell93
        '
        Me.XrTableCell93.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell93.Dpi = 254.0!
        Me.XrTableCell93.Name = "XrTableCell93"
        Me.XrTableCell93.StylePriority.UseBorders = False
        Me.XrTableCell93.Text = "Mobil:"
        Me.XrTableCell93.Weight = 0.30800397208567415R
        '
        'XrTableCell42
        '
        Me.XrTableCell42.Dpi = 254.0!
        Me.XrTableCell42.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HOLZ_ADR_MOBIL]")})
        Me.XrTableCell42.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell42.Name = "XrTableCell42"
        Me.XrTableCell42.StylePriority.UseFont = False
        Me.XrTableCell42.Text = "XrTableCell42"
        Me.XrTableCell42.Weight = 0.786136698633544R
        '
        'XrTableCell43
        '
        Me.XrTableCell43.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell43.Dpi = 254.0!
        Me.XrTableCell43.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell43.Name = "XrTableCell43"
        Me.XrTableCell43.StylePriority.UseBorders = False
        Me.XrTableCell43.StylePriority.UseFont = False
        Me.XrTableCell43.Text = "[LIEFER_ADR_PLZ] [LIEFER_ADR_ORT]"
        Me.XrTableCell43.Weight = 1.094139299142673R
        '
        'XrTableCell44
        '
        Me.XrTableCell44.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell44.Dpi = 254.0!
        Me.XrTableCell44.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_EXTERN]")})
        Me.XrTableCell44.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell44.Name = "XrTableCell44"
        Me.XrTableCell44.RowSpan = 9
        Me.XrTableCell44.StylePriority.UseBorders = False
        Me.XrTableCell44.StylePriority.UseFont = False
        Me.XrTableCell44.Weight = 1.712625682130735R
        '
        'XrTableRow11
        '
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell82, Me.XrTableCell51, Me.XrTableCell94, Me.XrTableCell52, Me.XrTableCell45, Me.XrTableCell53})
        Me.XrTableRow11.Dpi = 254.0!
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Weight = 0.8061842518043039R
        '
        'XrTableCell82
        '
        Me.XrTableCell82.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell82.Dpi = 254.0!
        Me.XrTableCell82.Name = "XrTableCell82"
        Me.XrTableCell82.StylePriority.UseBorders = False
        Me.XrTableCell82.Text = "Fax:"
        Me.XrTableCell82.Weight = 0.3342695486233029R
        '
        'XrTableCell51
        '
        Me.XrTableCell51.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell51.Dpi = 254.0!
        Me.XrTableCell51.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TRANSP_ADR_TELEFAX]")})
        Me.XrTableCell51.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell51.Name = "XrTableCell51"
        Me.XrTableCell51.StylePriority.UseBorders = False
        Me.XrTableCell51.StylePriority.UseFont = False
        Me.XrTableCell51.Weight = 0.7648253708742976R
        '
        'XrTableCell94
        '
        Me.XrTableCell94.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell94.Dpi = 254.0!
        Me.XrTableCell94.Name = "XrTableCell94"
        Me.XrTableCell94.StylePriority.UseBorders = False
        Me.XrTableCell94.Text = "Fax:"
        Me.XrTableCell94.Weight = 0.3080034005954471R
        '
        'XrTableCell52
        '
        Me.XrTableCell52.Dpi = 254.0!
        Me.XrTableCell52.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HOLZ_ADR_TELEFAX]")})
        Me.XrTableCell52.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell52.Name = "XrTableCell52"
        Me.XrTableCell52.StylePriority.UseFont = False
        Me.XrTableCell52.Text = "XrTableCell52"
        Me.XrTableCell52.Weight = 0.7861366986335441R
        '
        'XrTableCell45
        '
        Me.XrTableCell45.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell45.Dpi = 254.0!
        Me.XrTableCell45.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell45.Name = "XrTableCell45"
        Me.XrTableCell45.StylePriority.UseBorders = False
        Me.XrTableCell45.StylePriority.UseFont = False
        Me.XrTableCell45.Weight = 1.094139299142673R
        '
        'XrTableCell53
        '
        Me.XrTableCell53.Dpi = 254.0!
        Me.XrTableCell53.Name = "XrTableCell53"
        Me.XrTableCell53.Weight = 1.7126256821307348R
        '
        'XrTableRow12
        '
        Me.XrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell61, Me.XrTableCell57, Me.XrTableCell67, Me.XrTableCell59, Me.XrTableCell58})
        Me.XrTableRow12.Dpi = 254.0!
        Me.XrTableRow12.Name = "XrTableRow12"
        Me.XrTableRow12.Weight = 0.8061842518043043R
        '
        'XrTableCell61
        '
        Me.XrTableCell61.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell61.Dpi = 254.0!
        Me.XrTableCell61.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!)
        Me.XrTableCell61.Name = "XrTableCell61"
        Me.XrTableCell61.StylePriority.UseBorders = False
        Me.XrTableCell61.StylePriority.UseFont = False
        Me.XrTableCell61.Weight = 1.0990939479642146R
        '
        'XrTableCell57
        '
        Me.XrTableCell57.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell57.Dpi = 254.0!
        Me.XrTableCell57.Name = "XrTableCell57"
        Me.XrTableCell57.StylePriority.UseBorders = False
        Me.XrTableCell57.Weight = 1.0941411850604223R
        '
        'XrTableCell67
        '
        Me.XrTableCell67.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell67.Dpi = 254.0!
        Me.XrTableCell67.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell67.Name = "XrTableCell67"
        Me.XrTableCell67.StylePriority.UseBorders = False
        Me.XrTableCell67.StylePriority.UseFont = False
        Me.XrTableCell67.Text = "Vertrag:"
        Me.XrTableCell67.Weight = 0.3342677198545764R
        '
        'XrTableCell59
        '
        Me.XrTableCell59.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell59.Dpi = 254.0!
        Me.XrTableCell59.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[VERTRAG_NUMMER]")})
        Me.XrTableCell59.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell59.Name = "XrTableCell59"
        Me.XrTableCell59.StylePriority.UseBorders = False
        Me.XrTableCell59.StylePriority.UseFont = False
        Me.XrTableCell59.Weight = 0.7598714649900515R
        '
        'XrTableCell58
        '
        Me.XrTableCell58.Dpi = 254.0!
        Me.XrTableCell58.Name = "XrTableCell58"
        Me.XrTableCell58.Weight = 1.712625682130735R
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell47, Me.XrTableCell48, Me.XrTableCell50, Me.XrTableCell49})
        Me.XrTableRow10.Dpi = 254.0!
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 0.8061842518043039R
        '
        'XrTableCell47
        '
        Me.XrTableCell47.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell47.Dpi = 254.0!
        Me.XrTableCell47.Name = "XrTableCell47"
        Me.XrTableCell47.StylePriority.UseBorders = False
        Me.XrTableCell47.Weight = 1.0990949194976007R
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell48.Dpi = 254.0!
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.StylePriority.UseBorders = False
        Me.XrTableCell48.Weight = 1.0941396420368092R
        '
        'XrTableCell50
        '
        Me.XrTableCell50.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell50.Dpi = 254.0!
        Me.XrTableCell50.Name = "XrTableCell50"
        Me.XrTableCell50.StylePriority.UseBorders = False
        Me.XrTableCell50.Weight = 1.094139756334855R
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Dpi = 254.0!
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.Weight = 1.712625682130735R
        '
        'XrTableRow13
        '
        Me.XrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell46, Me.XrTableCell63, Me.XrTableCell55, Me.XrTableCell64})
        Me.XrTableRow13.Dpi = 254.0!
        Me.XrTableRow13.Name = "XrTableRow13"
        Me.XrTableRow13.Weight = 0.8061842518043043R
        '
        'XrTableCell46
        '
        Me.XrTableCell46.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell46.Dpi = 254.0!
        Me.XrTableCell46.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell46.Name = "XrTableCell46"
        Me.XrTableCell46.StylePriority.UseBorders = False
        Me.XrTableCell46.StylePriority.UseFont = False
        Me.XrTableCell46.Weight = 1.0990943480073736R
        '
        'XrTableCell63
        '
        Me.XrTableCell63.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell63.Dpi = 254.0!
        Me.XrTableCell63.Name = "XrTableCell63"
        Me.XrTableCell63.StylePriority.UseBorders = False
        Me.XrTableCell63.Weight = 1.0941402135270364R
        '
        'XrTableCell55
        '
        Me.XrTableCell55.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell55.Dpi = 254.0!
        Me.XrTableCell55.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell55.Name = "XrTableCell55"
        Me.XrTableCell55.StylePriority.UseBorders = False
        Me.XrTableCell55.StylePriority.UseFont = False
        Me.XrTableCell55.Text = "Kontakt:"
        Me.XrTableCell55.Weight = 1.094139756334855R
        '
        'XrTableCell64
        '
        Me.XrTableCell64.Dpi = 254.0!
        Me.XrTableCell64.Name = "XrTableCell64"
        Me.XrTableCell64.Weight = 1.7126256821307348R
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell87, Me.XrTableCell68, Me.XrTableCell132, Me.XrTableCell69, Me.XrTableCell70})
        Me.XrTableRow14.Dpi = 254.0!
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Weight = 0.8061842518043039R
        '
        'XrTableCell87
        '
        Me.XrTableCell87.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell87.Dpi = 254.0!
        Me.XrTableCell87.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!)
        Me.XrTableCell87.Name = "XrTableCell87"
        Me.XrTableCell87.StylePriority.UseBorders = False
        Me.XrTableCell87.StylePriority.UseFont = False
        Me.XrTableCell87.Weight = 1.0990942908583508R
        '
        'XrTableCell68
        '
        Me.XrTableCell68.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell68.Dpi = 254.0!
        Me.XrTableCell68.Name = "XrTableCell68"
        Me.XrTableCell68.StylePriority.UseBorders = False
        Me.XrTableCell68.Weight = 1.0941395848877868R
        '
        'XrTableCell132
        '
        Me.XrTableCell132.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell132.Dpi = 254.0!
        Me.XrTableCell132.Name = "XrTableCell132"
        Me.XrTableCell132.StylePriority.UseBorders = False
        Me.XrTableCell132.Text = "Email:"
        Me.XrTableCell132.Weight = 0.3342696629213483R
        '
        'XrTableCell69
        '
        Me.XrTableCell69.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell69.Dpi = 254.0!
        Me.XrTableCell69.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KU_ADR_EMAIL]")})
        Me.XrTableCell69.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell69.Name = "XrTableCell69"
        Me.XrTableCell69.StylePriority.UseBorders = False
        Me.XrTableCell69.StylePriority.UseFont = False
        Me.XrTableCell69.Weight = 0.759870779201779R
        '
        'XrTableCell70
        '
        Me.XrTableCell70.Dpi = 254.0!
        Me.XrTableCell70.Name = "XrTableCell70"
        Me.XrTableCell70.Weight = 1.712625682130735R
        '
        'XrTableRow15
        '
        Me.XrTableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell88, Me.XrTableCell73, Me.XrTableCell133, Me.XrTableCell74, Me.XrTableCell75})
        Me.XrTableRow15.Dpi = 254.0!
        Me.XrTableRow15.Name = "XrTableRow15"
        Me.XrTableRow15.Weight = 0.8061842518043041R
        '
        'XrTableCell88
        '
        Me.XrTableCell88.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell88.Dpi = 254.0!
        Me.XrTableCell88.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!)
        Me.XrTableCell88.Name = "XrTableCell88"
        Me.XrTableCell88.StylePriority.UseBorders = False
        Me.XrTableCell88.StylePriority.UseFont = False
        Me.XrTableCell88.Weight = 1.0990942908583508R
        '
        'XrTableCell73
        '
        Me.XrTableCell73.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell73.Dpi = 254.0!
        Me.XrTableCell73.Name = "XrTableCell73"
        Me.XrTableCell73.StylePriority.UseBorders = False
        Me.XrTableCell73.Weight = 1.0941391276956052R
        '
        'XrTableCell133
        '
        Me.XrTableCell133.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell133.Dpi = 254.0!
        Me.XrTableCell133.Name = "XrTableCell133"
        Me.XrTableCell133.StylePriority.UseBorders = False
        Me.XrTableCell133.Text = "Telefon:"
        Me.XrTableCell133.Weight = 0.33427012011352997R
        '
        'XrTableCell74
        '
        Me.XrTableCell74.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell74.Dpi = 254.0!
        Me.XrTableCell74.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KU_ADR_TELEFON]")})
        Me.XrTableCell74.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell74.Name = "XrTableCell74"
        Me.XrTableCell74.StylePriority.UseBorders = False
        Me.XrTableCell74.StylePriority.UseFont = False
        Me.XrTableCell74.Weight = 0.759870779201779R
        '
        'XrTableCell75
        '
        Me.XrTableCell75.Dpi = 254.0!
        Me.XrTableCell75.Name = "XrTableCell75"
        Me.XrTableCell75.Weight = 1.712625682130735R
        '
        'XrTableRow16
        '
        Me.XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell89, Me.XrTableCell78, Me.XrTableCell134, Me.XrTableCell79, Me.XrTableCell80})
        Me.XrTableRow16.Dpi = 254.0!
        Me.XrTableRow16.Name = "XrTableRow16"
        Me.XrTableRow16.Weight = 0.8061842518043041R
        '
        'XrTableCell89
        '
        Me.XrTableCell89.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell89.Dpi = 254.0!
        Me.XrTableCell89.Name = "XrTableCell89"
        Me.XrTableCell89.StylePriority.UseBorders = False
        Me.XrTableCell89.Weight = 1.0990946337524872R
        '
        'XrTableCell78
        '
        Me.XrTableCell78.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell78.Dpi = 254.0!
        Me.XrTableCell78.Name = "XrTableCell78"
        Me.XrTableCell78.StylePriority.UseBorders = False
        Me.XrTableCell78.Weight = 1.0941402706760592R
        '
        'XrTableCell134
        '
        Me.XrTableCell134.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell134.Dpi = 254.0!
        Me.XrTableCell134.Name = "XrTableCell134"
        Me.XrTableCell134.StylePriority.UseBorders = False
        Me.XrTableCell134.Text = "Mobil:"
        Me.XrTableCell134.Weight = 0.33426817704675804R
        '
        'XrTableCell79
        '
        Me.XrTableCell79.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell79.Dpi = 254.0!
        Me.XrTableCell79.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KU_ADR_MOBIL]")})
        Me.XrTableCell79.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell79.Name = "XrTableCell79"
        Me.XrTableCell79.StylePriority.UseBorders = False
        Me.XrTableCell79.StylePriority.UseFont = False
        Me.XrTableCell79.Weight = 0.7598712363939607R
        '
        'XrTableCell80
        '
        Me.XrTableCell80.Dpi = 254.0!
        Me.XrTableCell80.Name = "XrTableCell80"
        Me.XrTableCell80.Weight = 1.712625682130735R
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell90, Me.XrTableCell83, Me.XrTableCell135, Me.XrTableCell84, Me.XrTableCell85})
        Me.XrTableRow17.Dpi = 254.0!
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Weight = 0.8061844671271441R
        '
        'XrTableCell90
        '
        Me.XrTableCell90.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell90.Dpi = 254.0!
        Me.XrTableCell90.Name = "XrTableCell90"
        Me.XrTableCell90.StylePriority.UseBorders = False
        Me.XrTableCell90.Weight = 1.0990939479642146R
        '
        'XrTableCell83
        '
        Me.XrTableCell83.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell83.Dpi = 254.0!
        Me.XrTableCell83.Name = "XrTableCell83"
        Me.XrTableCell83.StylePriority.UseBorders = False
        Me.XrTableCell83.Weight = 1.0941390133975595R
        '
        'XrTableCell135
        '
        Me.XrTableCell135.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell135.Dpi = 254.0!
        Me.XrTableCell135.Name = "XrTableCell135"
        Me.XrTableCell135.StylePriority.UseBorders = False
        Me.XrTableCell135.Text = "Fax:"
        Me.XrTableCell135.Weight = 0.33427012011352997R
        '
        'XrTableCell84
        '
        Me.XrTableCell84.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell84.Dpi = 254.0!
        Me.XrTableCell84.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KU_ADR_TELEFAX]")})
        Me.XrTableCell84.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.XrTableCell84.Name = "XrTableCell84"
        Me.XrTableCell84.StylePriority.UseBorders = False
        Me.XrTableCell84.StylePriority.UseFont = False
        Me.XrTableCell84.Weight = 0.7598712363939607R
        '
        'XrTableCell85
        '
        Me.XrTableCell85.Dpi = 254.0!
        Me.XrTableCell85.Name = "XrTableCell85"
        Me.XrTableCell85.Weight = 1.712625682130735R
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rtfMandantHeader})
        Me.TopMargin.Dpi = 254.0!
        Me.TopMargin.HeightF = 227.5417!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'rtfMandantHeader
        '
        Me.rtfMandantHeader.CanShrink = True
        Me.rtfMandantHeader.Dpi = 254.0!
        Me.rtfMandantHeader.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[wfp_REP_ADR_MANDANT_SEL.RTF_BERICHTINFO]")})
        Me.rtfMandantHeader.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!)
        Me.rtfMandantHeader.LocationFloat = New DevExpress.Utils.PointFloat(25.00003!, 24.99998!)
        Me.rtfMandantHeader.Name = "rtfMandantHeader"
        Me.rtfMandantHeader.SerializableRtfString = resources.GetString("rtfMandantHeader.SerializableRtfString")
        Me.rtfMandantHeader.SizeF = New System.Drawing.SizeF(2620.0!, 193.4488!)
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1})
        Me.BottomMargin.Dpi = 254.0!
        Me.BottomMargin.HeightF = 106.4118!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Dpi = 254.0!
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(2391.0!, 25.00003!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(254.0!, 58.42!)
        Me.XrPageInfo1.TextFormatString = "Seite {0} von {1}"
        '
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbPolter, Me.ReportHeader, Me.ghPolterCaption, Me.gfPolterSum, Me.gfPolterImage})
        Me.DetailReport.DataMember = "wfp_REP_BM_KOPF_SEL.wfp_REP_BM_KOPF_SELwfp_REP_BM_KOPF_POLTER_SEL"
        Me.DetailReport.DataSource = Me.sdsReport
        Me.DetailReport.Dpi = 254.0!
        Me.DetailReport.Level = 0
        Me.DetailReport.Name = "DetailReport"
        '
        'dbPolter
        '
        Me.dbPolter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtPolterData})
        Me.dbPolter.Dpi = 254.0!
        Me.dbPolter.HeightF = 50.27083!
        Me.dbPolter.Name = "dbPolter"
        '
        'xrtPolterData
        '
        Me.xrtPolterData.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtPolterData.Dpi = 254.0!
        Me.xrtPolterData.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrtPolterData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtPolterData.Name = "xrtPolterData"
        Me.xrtPolterData.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 254.0!)
        Me.xrtPolterData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow18})
        Me.xrtPolterData.SizeF = New System.Drawing.SizeF(2670.0!, 50.27083!)
        Me.xrtPolterData.StylePriority.UseBorders = False
        Me.xrtPolterData.StylePriority.UseFont = False
        Me.xrtPolterData.StylePriority.UsePadding = False
        '
        'XrTableRow18
        '
        Me.XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell54, Me.XrTableCell62, Me.XrTableCell66, Me.XrTableCell71, Me.XrTableCell76, Me.XrTableCell81, Me.XrTableCell86, Me.XrTableCell100, Me.XrTableCell101, Me.XrTableCell103, Me.XrTableCell105, Me.XrTableCell106, Me.XrTableCell108, Me.XrTableCell112})
        Me.XrTableRow18.Dpi = 254.0!
        Me.XrTableRow18.Name = "XrTableRow18"
        Me.XrTableRow18.Weight = 0.44958846599422736R
        '
        'XrTableCell54
        '
        Me.XrTableCell54.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell54.Dpi = 254.0!
        Me.XrTableCell54.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HAB_NAME]")})
        Me.XrTableCell54.Name = "XrTableCell54"
        Me.XrTableCell54.StylePriority.UseBorders = False
        Me.XrTableCell54.Text = "XrTableCell54"
        Me.XrTableCell54.Weight = 0.21871911713473968R
        '
        'XrTableCell62
        '
        Me.XrTableCell62.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell62.Dpi = 254.0!
        Me.XrTableCell62.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LOSNR]")})
        Me.XrTableCell62.Name = "XrTableCell62"
        Me.XrTableCell62.StylePriority.UseBorders = False
        Me.XrTableCell62.Text = "XrTableCell62"
        Me.XrTableCell62.Weight = 0.12385813701475369R
        '
        'XrTableCell66
        '
        Me.XrTableCell66.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell66.Dpi = 254.0!
        Me.XrTableCell66.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[POLTER_NR]")})
        Me.XrTableCell66.Name = "XrTableCell66"
        Me.XrTableCell66.StylePriority.UseBorders = False
        Me.XrTableCell66.Text = "XrTableCell66"
        Me.XrTableCell66.Weight = 0.161264925957007R
        '
        'XrTableCell71
        '
        Me.XrTableCell71.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell71.Dpi = 254.0!
        Me.XrTableCell71.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HA]")})
        Me.XrTableCell71.Name = "XrTableCell71"
        Me.XrTableCell71.StylePriority.UseBorders = False
        Me.XrTableCell71.Text = "XrTableCell71"
        Me.XrTableCell71.Weight = 0.11190820696832528R
        '
        'XrTableCell76
        '
        Me.XrTableCell76.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell76.Dpi = 254.0!
        Me.XrTableCell76.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HS]")})
        Me.XrTableCell76.Name = "XrTableCell76"
        Me.XrTableCell76.StylePriority.UseBorders = False
        Me.XrTableCell76.Text = "XrTableCell76"
        Me.XrTableCell76.Weight = 0.11190835701982671R
        '
        'XrTableCell81
        '
        Me.XrTableCell81.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell81.Dpi = 254.0!
        Me.XrTableCell81.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GKL]")})
        Me.XrTableCell81.Name = "XrTableCell81"
        Me.XrTableCell81.StylePriority.UseBorders = False
        Me.XrTableCell81.Text = "XrTableCell81"
        Me.XrTableCell81.Weight = 0.11190835701982671R
        '
        'XrTableCell86
        '
        Me.XrTableCell86.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell86.Dpi = 254.0!
        Me.XrTableCell86.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STKL]")})
        Me.XrTableCell86.Name = "XrTableCell86"
        Me.XrTableCell86.StylePriority.UseBorders = False
        Me.XrTableCell86.Text = "XrTableCell86"
        Me.XrTableCell86.Weight = 0.11190835701982668R
        '
        'XrTableCell100
        '
        Me.XrTableCell100.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell100.Dpi = 254.0!
        Me.XrTableCell100.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STK]")})
        Me.XrTableCell100.Name = "XrTableCell100"
        Me.XrTableCell100.StylePriority.UseBorders = False
        Me.XrTableCell100.StylePriority.UseTextAlignment = False
        Me.XrTableCell100.Text = "XrTableCell100"
        Me.XrTableCell100.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell100.Weight = 0.11190835430150241R
        '
        'XrTableCell101
        '
        Me.XrTableCell101.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell101.Dpi = 254.0!
        Me.XrTableCell101.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MENGE]")})
        Me.XrTableCell101.Name = "XrTableCell101"
        Me.XrTableCell101.StylePriority.UseBorders = False
        Me.XrTableCell101.StylePriority.UseTextAlignment = False
        Me.XrTableCell101.Text = "XrTableCell101"
        Me.XrTableCell101.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell101.TextFormatString = "{0:#.00}"
        Me.XrTableCell101.Weight = 0.1605813753127811R
        '
        'XrTableCell103
        '
        Me.XrTableCell103.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell103.Dpi = 254.0!
        Me.XrTableCell103.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[EINHEIT]")})
        Me.XrTableCell103.Name = "XrTableCell103"
        Me.XrTableCell103.StylePriority.UseBorders = False
        Me.XrTableCell103.Text = "XrTableCell103"
        Me.XrTableCell103.Weight = 0.10787001824392012R
        '
        'XrTableCell105
        '
        Me.XrTableCell105.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell105.Dpi = 254.0!
        Me.XrTableCell105.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[COORD_X]")})
        Me.XrTableCell105.Name = "XrTableCell105"
        Me.XrTableCell105.StylePriority.UseBorders = False
        Me.XrTableCell105.Text = "XrTableCell105"
        Me.XrTableCell105.Weight = 0.1902621722846442R
        '
        'XrTableCell106
        '
        Me.XrTableCell106.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell106.Dpi = 254.0!
        Me.XrTableCell106.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[COORD_Y]")})
        Me.XrTableCell106.Name = "XrTableCell106"
        Me.XrTableCell106.StylePriority.UseBorders = False
        Me.XrTableCell106.Text = "XrTableCell106"
        Me.XrTableCell106.Weight = 0.1645137750103644R
        '
        'XrTableCell108
        '
        Me.XrTableCell108.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell108.Dpi = 254.0!
        Me.XrTableCell108.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LAGERPLATZ]")})
        Me.XrTableCell108.Name = "XrTableCell108"
        Me.XrTableCell108.StylePriority.UseBorders = False
        Me.XrTableCell108.Text = "XrTableCell108"
        Me.XrTableCell108.Weight = 0.1880939530977808R
        '
        'XrTableCell112
        '
        Me.XrTableCell112.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell112.Dpi = 254.0!
        Me.XrTableCell112.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WB_KURZBEZEICHNUNG]")})
        Me.XrTableCell112.Name = "XrTableCell112"
        Me.XrTableCell112.StylePriority.UseBorders = False
        Me.XrTableCell112.Text = "XrTableCell112"
        Me.XrTableCell112.Weight = 0.3133098748881095R
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlPolterinformation})
        Me.ReportHeader.Dpi = 254.0!
        Me.ReportHeader.HeightF = 76.72916!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'xrlPolterinformation
        '
        Me.xrlPolterinformation.Dpi = 254.0!
        Me.xrlPolterinformation.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlPolterinformation.LocationFloat = New DevExpress.Utils.PointFloat(8.074442E-05!, 11.83003!)
        Me.xrlPolterinformation.Name = "xrlPolterinformation"
        Me.xrlPolterinformation.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrlPolterinformation.SizeF = New System.Drawing.SizeF(418.0417!, 58.41999!)
        Me.xrlPolterinformation.StylePriority.UseFont = False
        Me.xrlPolterinformation.Text = "Polterinformation:"
        '
        'ghPolterCaption
        '
        Me.ghPolterCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtPolterCaption})
        Me.ghPolterCaption.Dpi = 254.0!
        Me.ghPolterCaption.HeightF = 89.14426!
        Me.ghPolterCaption.Name = "ghPolterCaption"
        Me.ghPolterCaption.RepeatEveryPage = True
        '
        'xrtPolterCaption
        '
        Me.xrtPolterCaption.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtPolterCaption.Dpi = 254.0!
        Me.xrtPolterCaption.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtPolterCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 24.99993!)
        Me.xrtPolterCaption.Name = "xrtPolterCaption"
        Me.xrtPolterCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 254.0!)
        Me.xrtPolterCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow19})
        Me.xrtPolterCaption.SizeF = New System.Drawing.SizeF(2670.0!, 63.5!)
        Me.xrtPolterCaption.StylePriority.UseBorders = False
        Me.xrtPolterCaption.StylePriority.UseFont = False
        Me.xrtPolterCaption.StylePriority.UsePadding = False
        '
        'XrTableRow19
        '
        Me.XrTableRow19.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell60, Me.XrTableCell65, Me.XrTableCell99, Me.XrTableCell102, Me.XrTableCell104, Me.XrTableCell107, Me.XrTableCell109, Me.XrTableCell110, Me.XrTableCell111, Me.XrTableCell113, Me.XrTableCell114, Me.XrTableCell115, Me.XrTableCell116, Me.XrTableCell117})
        Me.XrTableRow19.Dpi = 254.0!
        Me.XrTableRow19.Name = "XrTableRow19"
        Me.XrTableRow19.Weight = 0.5679012345679012R
        '
        'XrTableCell60
        '
        Me.XrTableCell60.Dpi = 254.0!
        Me.XrTableCell60.Name = "XrTableCell60"
        Me.XrTableCell60.Text = "Hab"
        Me.XrTableCell60.Weight = 0.21871911713473968R
        '
        'XrTableCell65
        '
        Me.XrTableCell65.Dpi = 254.0!
        Me.XrTableCell65.Name = "XrTableCell65"
        Me.XrTableCell65.Text = "Los"
        Me.XrTableCell65.Weight = 0.12385813701475369R
        '
        'XrTableCell99
        '
        Me.XrTableCell99.Dpi = 254.0!
        Me.XrTableCell99.Name = "XrTableCell99"
        Me.XrTableCell99.Text = "PolterNr"
        Me.XrTableCell99.Weight = 0.161264925957007R
        '
        'XrTableCell102
        '
        Me.XrTableCell102.Dpi = 254.0!
        Me.XrTableCell102.Name = "XrTableCell102"
        Me.XrTableCell102.Text = "Ha"
        Me.XrTableCell102.Weight = 0.11190820696832528R
        '
        'XrTableCell104
        '
        Me.XrTableCell104.Dpi = 254.0!
        Me.XrTableCell104.Name = "XrTableCell104"
        Me.XrTableCell104.Text = "HS"
        Me.XrTableCell104.Weight = 0.11190835701982671R
        '
        'XrTableCell107
        '
        Me.XrTableCell107.Dpi = 254.0!
        Me.XrTableCell107.Name = "XrTableCell107"
        Me.XrTableCell107.Text = "GKL"
        Me.XrTableCell107.Weight = 0.11190835701982671R
        '
        'XrTableCell109
        '
        Me.XrTableCell109.Dpi = 254.0!
        Me.XrTableCell109.Name = "XrTableCell109"
        Me.XrTableCell109.Text = "STKL"
        Me.XrTableCell109.Weight = 0.11190835701982668R
        '
        'XrTableCell110
        '
        Me.XrTableCell110.Dpi = 254.0!
        Me.XrTableCell110.Name = "XrTableCell110"
        Me.XrTableCell110.Text = "Stk"
        Me.XrTableCell110.Weight = 0.11190835430150241R
        '
        'XrTableCell111
        '
        Me.XrTableCell111.Dpi = 254.0!
        Me.XrTableCell111.Name = "XrTableCell111"
        Me.XrTableCell111.Text = "Menge"
        Me.XrTableCell111.Weight = 0.1605813753127811R
        '
        'XrTableCell113
        '
        Me.XrTableCell113.Dpi = 254.0!
        Me.XrTableCell113.Name = "XrTableCell113"
        Me.XrTableCell113.Text = "Einh."
        Me.XrTableCell113.Weight = 0.10787001824392012R
        '
        'XrTableCell114
        '
        Me.XrTableCell114.Dpi = 254.0!
        Me.XrTableCell114.Name = "XrTableCell114"
        Me.XrTableCell114.Text = "Koord X"
        Me.XrTableCell114.Weight = 0.1902621722846442R
        '
        'XrTableCell115
        '
        Me.XrTableCell115.Dpi = 254.0!
        Me.XrTableCell115.Name = "XrTableCell115"
        Me.XrTableCell115.Text = "Koord Y"
        Me.XrTableCell115.Weight = 0.1645137750103644R
        '
        'XrTableCell116
        '
        Me.XrTableCell116.Dpi = 254.0!
        Me.XrTableCell116.Name = "XrTableCell116"
        Me.XrTableCell116.Text = "Lagerort"
        Me.XrTableCell116.Weight = 0.1880939530977808R
        '
        'XrTableCell117
        '
        Me.XrTableCell117.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell117.Dpi = 254.0!
        Me.XrTableCell117.Name = "XrTableCell117"
        Me.XrTableCell117.StylePriority.UseBorders = False
        Me.XrTableCell117.Text = "Waldbesitzer"
        Me.XrTableCell117.Weight = 0.3133098748881095R
        '
        'gfPolterSum
        '
        Me.gfPolterSum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.gfPolterSum.Dpi = 254.0!
        Me.gfPolterSum.HeightF = 75.83453!
        Me.gfPolterSum.Name = "gfPolterSum"
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.Dpi = 254.0!
        Me.XrTable1.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(5.505302E-05!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 254.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow20})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(2670.0!, 50.8345!)
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UsePadding = False
        '
        'XrTableRow20
        '
        Me.XrTableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell118, Me.XrTableCell119, Me.XrTableCell120, Me.XrTableCell121, Me.XrTableCell122, Me.XrTableCell123, Me.XrTableCell124, Me.XrTableCell125, Me.XrTableCell126, Me.XrTableCell127, Me.XrTableCell128, Me.XrTableCell129, Me.XrTableCell130, Me.XrTableCell131})
        Me.XrTableRow20.Dpi = 254.0!
        Me.XrTableRow20.Name = "XrTableRow20"
        Me.XrTableRow20.Weight = 0.4546295266880567R
        '
        'XrTableCell118
        '
        Me.XrTableCell118.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell118.Dpi = 254.0!
        Me.XrTableCell118.Name = "XrTableCell118"
        Me.XrTableCell118.StylePriority.UseBorders = False
        Me.XrTableCell118.Text = "Summe"
        Me.XrTableCell118.Weight = 0.21871899209182186R
        '
        'XrTableCell119
        '
        Me.XrTableCell119.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell119.Dpi = 254.0!
        Me.XrTableCell119.Name = "XrTableCell119"
        Me.XrTableCell119.StylePriority.UseBorders = False
        Me.XrTableCell119.Weight = 0.12385826205767154R
        '
        'XrTableCell120
        '
        Me.XrTableCell120.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell120.Dpi = 254.0!
        Me.XrTableCell120.Name = "XrTableCell120"
        Me.XrTableCell120.StylePriority.UseBorders = False
        Me.XrTableCell120.Weight = 0.16126477590550561R
        '
        'XrTableCell121
        '
        Me.XrTableCell121.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell121.Dpi = 254.0!
        Me.XrTableCell121.Name = "XrTableCell121"
        Me.XrTableCell121.StylePriority.UseBorders = False
        Me.XrTableCell121.Weight = 0.11190826948978418R
        '
        'XrTableCell122
        '
        Me.XrTableCell122.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell122.Dpi = 254.0!
        Me.XrTableCell122.Name = "XrTableCell122"
        Me.XrTableCell122.StylePriority.UseBorders = False
        Me.XrTableCell122.Weight = 0.11190835701982671R
        '
        'XrTableCell123
        '
        Me.XrTableCell123.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell123.Dpi = 254.0!
        Me.XrTableCell123.Name = "XrTableCell123"
        Me.XrTableCell123.StylePriority.UseBorders = False
        Me.XrTableCell123.Weight = 0.11190835701982671R
        '
        'XrTableCell124
        '
        Me.XrTableCell124.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell124.Dpi = 254.0!
        Me.XrTableCell124.Name = "XrTableCell124"
        Me.XrTableCell124.StylePriority.UseBorders = False
        Me.XrTableCell124.Weight = 0.11190835701982668R
        '
        'XrTableCell125
        '
        Me.XrTableCell125.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell125.Dpi = 254.0!
        Me.XrTableCell125.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STK])")})
        Me.XrTableCell125.Name = "XrTableCell125"
        Me.XrTableCell125.StylePriority.UseBorders = False
        Me.XrTableCell125.StylePriority.UseTextAlignment = False
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell125.Summary = XrSummary1
        Me.XrTableCell125.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell125.Weight = 0.1119083543015024R
        '
        'XrTableCell126
        '
        Me.XrTableCell126.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell126.Dpi = 254.0!
        Me.XrTableCell126.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([MENGE])")})
        Me.XrTableCell126.Name = "XrTableCell126"
        Me.XrTableCell126.StylePriority.UseBorders = False
        Me.XrTableCell126.StylePriority.UseTextAlignment = False
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell126.Summary = XrSummary2
        Me.XrTableCell126.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell126.TextFormatString = "{0:#.00}"
        Me.XrTableCell126.Weight = 0.1605814628428236R
        '
        'XrTableCell127
        '
        Me.XrTableCell127.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell127.Dpi = 254.0!
        Me.XrTableCell127.Name = "XrTableCell127"
        Me.XrTableCell127.StylePriority.UseBorders = False
        Me.XrTableCell127.Weight = 0.10787001824392012R
        '
        'XrTableCell128
        '
        Me.XrTableCell128.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell128.Dpi = 254.0!
        Me.XrTableCell128.Name = "XrTableCell128"
        Me.XrTableCell128.StylePriority.UseBorders = False
        Me.XrTableCell128.Weight = 0.1902621722846442R
        '
        'XrTableCell129
        '
        Me.XrTableCell129.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell129.Dpi = 254.0!
        Me.XrTableCell129.Name = "XrTableCell129"
        Me.XrTableCell129.StylePriority.UseBorders = False
        Me.XrTableCell129.Weight = 0.1645137750103644R
        '
        'XrTableCell130
        '
        Me.XrTableCell130.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell130.Dpi = 254.0!
        Me.XrTableCell130.Name = "XrTableCell130"
        Me.XrTableCell130.StylePriority.UseBorders = False
        Me.XrTableCell130.Weight = 0.1880939530977808R
        '
        'XrTableCell131
        '
        Me.XrTableCell131.Borders = CType((DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell131.Dpi = 254.0!
        Me.XrTableCell131.Name = "XrTableCell131"
        Me.XrTableCell131.StylePriority.UseBorders = False
        Me.XrTableCell131.Weight = 0.3133098748881095R
        '
        'gfPolterImage
        '
        Me.gfPolterImage.Dpi = 254.0!
        Me.gfPolterImage.HeightF = 34.39583!
        Me.gfPolterImage.Level = 1
        Me.gfPolterImage.Name = "gfPolterImage"
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=sqlserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated security=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""236"" Height=""81"" />"
        StoredProcQuery1.Name = "cust_wfp_REP_BM_KOPF_POLTER_SEL"
        QueryParameter2.Name = "@ID_BM_KOPF"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter2})
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_BM_KOPF_POLTER_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""40"" Y=""110"" Width=""187"" Height=""81"" />"
        StoredProcQuery2.Name = "cust_wfp_REP_BM_KOPF_SEL"
        QueryParameter1.Name = "@ID_BM_KOPF"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1})
        StoredProcQuery2.StoredProcName = "cust_wfp_REP_BM_KOPF_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""483"" Y=""20"" Width=""223"" Height=""3201"" />"
        StoredProcQuery3.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter4.Name = "@ID_ADRs"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter5.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter5.Type = GetType(Integer)
        QueryParameter5.ValueInfo = "0"
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter4, QueryParameter5})
        StoredProcQuery3.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""726"" Y=""20"" Width=""199"" Height=""141"" />"
        StoredProcQuery4.Name = "wfp_REP_BM_KOPF_KARTE_SEL"
        QueryParameter3.Name = "@ID_BM_KOPF"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter3})
        StoredProcQuery4.StoredProcName = "wfp_REP_BM_KOPF_KARTE_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""945"" Y=""20"" Width=""205"" Height=""521"" />"
        StoredProcQuery5.Name = "wfp_REP_BM_KOPF_POLTER_SEL"
        QueryParameter6.Name = "@ID_BM_KOPF"
        QueryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter6.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter6})
        StoredProcQuery5.StoredProcName = "wfp_REP_BM_KOPF_POLTER_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""280"" Y=""20"" Width=""211"" Height=""2241"" />"
        StoredProcQuery6.Name = "wfp_REP_BM_KOPF_SEL"
        QueryParameter7.Name = "@ID_BM_KOPF"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter7})
        StoredProcQuery6.StoredProcName = "wfp_REP_BM_KOPF_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6})
        MasterDetailInfo1.DetailQueryName = "cust_wfp_REP_BM_KOPF_POLTER_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_BM_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_BM_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "cust_wfp_REP_BM_KOPF_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_BM_KOPF"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "wfp_REP_BM_KOPF_SEL"
        MasterDetailInfo3.DetailQueryName = "wfp_REP_BM_KOPF_KARTE_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_BM_KOPF"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "wfp_REP_BM_KOPF_SEL"
        MasterDetailInfo4.DetailQueryName = "wfp_REP_BM_KOPF_POLTER_SEL"
        RelationColumnInfo4.NestedKeyColumn = "ID_BM_KOPF"
        RelationColumnInfo4.ParentKeyColumn = "ID"
        MasterDetailInfo4.KeyColumns.Add(RelationColumnInfo4)
        MasterDetailInfo4.MasterQueryName = "wfp_REP_BM_KOPF_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3, MasterDetailInfo4})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'dbPolterDetail
        '
        Me.dbPolterDetail.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbDetailPolter, Me.ghPolterDetail})
        Me.dbPolterDetail.DataMember = "wfp_REP_BM_KOPF_SEL.wfp_REP_BM_KOPF_SELwfp_REP_BM_KOPF_POLTER_SEL"
        Me.dbPolterDetail.DataSource = Me.sdsReport
        Me.dbPolterDetail.Dpi = 254.0!
        Me.dbPolterDetail.Expanded = False
        Me.dbPolterDetail.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DRUCK_NUR_UBERSICH] = True, False, ?)")})
        Me.dbPolterDetail.Level = 2
        Me.dbPolterDetail.Name = "dbPolterDetail"
        '
        'dbDetailPolter
        '
        Me.dbDetailPolter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpbDetailImage, Me.xrtDetailPolter})
        Me.dbDetailPolter.Dpi = 254.0!
        Me.dbDetailPolter.HeightF = 1609.888!
        Me.dbDetailPolter.Name = "dbDetailPolter"
        '
        'xrpbDetailImage
        '
        Me.xrpbDetailImage.Dpi = 254.0!
        Me.xrpbDetailImage.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "ImageSource", "[BM_KARTE]")})
        Me.xrpbDetailImage.LocationFloat = New DevExpress.Utils.PointFloat(41.11127!, 76.92844!)
        Me.xrpbDetailImage.Name = "xrpbDetailImage"
        Me.xrpbDetailImage.SizeF = New System.Drawing.SizeF(2603.889!, 1476.587!)
        Me.xrpbDetailImage.Sizing = DevExpress.XtraPrinting.ImageSizeMode.Squeeze
        '
        'xrtDetailPolter
        '
        Me.xrtDetailPolter.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtDetailPolter.Dpi = 254.0!
        Me.xrtDetailPolter.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrtDetailPolter.LocationFloat = New DevExpress.Utils.PointFloat(9.316665E-05!, 0.0!)
        Me.xrtDetailPolter.Name = "xrtDetailPolter"
        Me.xrtDetailPolter.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 254.0!)
        Me.xrtDetailPolter.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow22})
        Me.xrtDetailPolter.SizeF = New System.Drawing.SizeF(2670.0!, 50.27083!)
        Me.xrtDetailPolter.StylePriority.UseBorders = False
        Me.xrtDetailPolter.StylePriority.UseFont = False
        Me.xrtDetailPolter.StylePriority.UsePadding = False
        '
        'XrTableRow22
        '
        Me.XrTableRow22.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell146, Me.XrTableCell147, Me.XrTableCell148, Me.XrTableCell149, Me.XrTableCell150, Me.XrTableCell151, Me.XrTableCell152, Me.XrTableCell153, Me.XrTableCell154, Me.XrTableCell155, Me.XrTableCell156, Me.XrTableCell157, Me.XrTableCell158, Me.XrTableCell159})
        Me.XrTableRow22.Dpi = 254.0!
        Me.XrTableRow22.Name = "XrTableRow22"
        Me.XrTableRow22.Weight = 0.44958846599422736R
        '
        'XrTableCell146
        '
        Me.XrTableCell146.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell146.Dpi = 254.0!
        Me.XrTableCell146.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HAB_NAME]")})
        Me.XrTableCell146.Name = "XrTableCell146"
        Me.XrTableCell146.StylePriority.UseBorders = False
        Me.XrTableCell146.Text = "XrTableCell54"
        Me.XrTableCell146.Weight = 0.21871911713473968R
        '
        'XrTableCell147
        '
        Me.XrTableCell147.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell147.Dpi = 254.0!
        Me.XrTableCell147.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LOSNR]")})
        Me.XrTableCell147.Name = "XrTableCell147"
        Me.XrTableCell147.StylePriority.UseBorders = False
        Me.XrTableCell147.Text = "XrTableCell62"
        Me.XrTableCell147.Weight = 0.12385813701475369R
        '
        'XrTableCell148
        '
        Me.XrTableCell148.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell148.Dpi = 254.0!
        Me.XrTableCell148.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[POLTER_NR]")})
        Me.XrTableCell148.Name = "XrTableCell148"
        Me.XrTableCell148.StylePriority.UseBorders = False
        Me.XrTableCell148.Text = "XrTableCell66"
        Me.XrTableCell148.Weight = 0.161264925957007R
        '
        'XrTableCell149
        '
        Me.XrTableCell149.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell149.Dpi = 254.0!
        Me.XrTableCell149.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HA]")})
        Me.XrTableCell149.Name = "XrTableCell149"
        Me.XrTableCell149.StylePriority.UseBorders = False
        Me.XrTableCell149.Text = "XrTableCell71"
        Me.XrTableCell149.Weight = 0.11190820696832528R
        '
        'XrTableCell150
        '
        Me.XrTableCell150.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell150.Dpi = 254.0!
        Me.XrTableCell150.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HS]")})
        Me.XrTableCell150.Name = "XrTableCell150"
        Me.XrTableCell150.StylePriority.UseBorders = False
        Me.XrTableCell150.Text = "XrTableCell76"
        Me.XrTableCell150.Weight = 0.11190835701982671R
        '
        'XrTableCell151
        '
        Me.XrTableCell151.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell151.Dpi = 254.0!
        Me.XrTableCell151.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GKL]")})
        Me.XrTableCell151.Name = "XrTableCell151"
        Me.XrTableCell151.StylePriority.UseBorders = False
        Me.XrTableCell151.Text = "XrTableCell81"
        Me.XrTableCell151.Weight = 0.11190835701982671R
        '
        'XrTableCell152
        '
        Me.XrTableCell152.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell152.Dpi = 254.0!
        Me.XrTableCell152.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STKL]")})
        Me.XrTableCell152.Name = "XrTableCell152"
        Me.XrTableCell152.StylePriority.UseBorders = False
        Me.XrTableCell152.Text = "XrTableCell86"
        Me.XrTableCell152.Weight = 0.11190835701982668R
        '
        'XrTableCell153
        '
        Me.XrTableCell153.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell153.Dpi = 254.0!
        Me.XrTableCell153.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STK]")})
        Me.XrTableCell153.Name = "XrTableCell153"
        Me.XrTableCell153.StylePriority.UseBorders = False
        Me.XrTableCell153.StylePriority.UseTextAlignment = False
        Me.XrTableCell153.Text = "XrTableCell100"
        Me.XrTableCell153.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell153.Weight = 0.11190835430150241R
        '
        'XrTableCell154
        '
        Me.XrTableCell154.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell154.Dpi = 254.0!
        Me.XrTableCell154.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MENGE]")})
        Me.XrTableCell154.Name = "XrTableCell154"
        Me.XrTableCell154.StylePriority.UseBorders = False
        Me.XrTableCell154.StylePriority.UseTextAlignment = False
        Me.XrTableCell154.Text = "XrTableCell101"
        Me.XrTableCell154.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell154.TextFormatString = "{0:#.00}"
        Me.XrTableCell154.Weight = 0.1605813753127811R
        '
        'XrTableCell155
        '
        Me.XrTableCell155.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell155.Dpi = 254.0!
        Me.XrTableCell155.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[EINHEIT]")})
        Me.XrTableCell155.Name = "XrTableCell155"
        Me.XrTableCell155.StylePriority.UseBorders = False
        Me.XrTableCell155.Text = "XrTableCell103"
        Me.XrTableCell155.Weight = 0.10787001824392012R
        '
        'XrTableCell156
        '
        Me.XrTableCell156.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell156.Dpi = 254.0!
        Me.XrTableCell156.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[COORD_X]")})
        Me.XrTableCell156.Name = "XrTableCell156"
        Me.XrTableCell156.StylePriority.UseBorders = False
        Me.XrTableCell156.Text = "XrTableCell105"
        Me.XrTableCell156.Weight = 0.1902621722846442R
        '
        'XrTableCell157
        '
        Me.XrTableCell157.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell157.Dpi = 254.0!
        Me.XrTableCell157.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[COORD_Y]")})
        Me.XrTableCell157.Name = "XrTableCell157"
        Me.XrTableCell157.StylePriority.UseBorders = False
        Me.XrTableCell157.Text = "XrTableCell106"
        Me.XrTableCell157.Weight = 0.1645137750103644R
        '
        'XrTableCell158
        '
        Me.XrTableCell158.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell158.Dpi = 254.0!
        Me.XrTableCell158.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LAGERPLATZ]")})
        Me.XrTableCell158.Name = "XrTableCell158"
        Me.XrTableCell158.StylePriority.UseBorders = False
        Me.XrTableCell158.Text = "XrTableCell108"
        Me.XrTableCell158.Weight = 0.1880939530977808R
        '
        'XrTableCell159
        '
        Me.XrTableCell159.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell159.Dpi = 254.0!
        Me.XrTableCell159.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WB_KURZBEZEICHNUNG]")})
        Me.XrTableCell159.Name = "XrTableCell159"
        Me.XrTableCell159.StylePriority.UseBorders = False
        Me.XrTableCell159.Text = "XrTableCell112"
        Me.XrTableCell159.Weight = 0.3133098748881095R
        '
        'ghPolterDetail
        '
        Me.ghPolterDetail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDetailPolterCaption})
        Me.ghPolterDetail.Dpi = 254.0!
        Me.ghPolterDetail.HeightF = 88.73717!
        Me.ghPolterDetail.Name = "ghPolterDetail"
        Me.ghPolterDetail.RepeatEveryPage = True
        '
        'xrtDetailPolterCaption
        '
        Me.xrtDetailPolterCaption.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtDetailPolterCaption.Dpi = 254.0!
        Me.xrtDetailPolterCaption.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtDetailPolterCaption.LocationFloat = New DevExpress.Utils.PointFloat(9.316665E-05!, 25.23717!)
        Me.xrtDetailPolterCaption.Name = "xrtDetailPolterCaption"
        Me.xrtDetailPolterCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 254.0!)
        Me.xrtDetailPolterCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow21})
        Me.xrtDetailPolterCaption.SizeF = New System.Drawing.SizeF(2670.0!, 63.5!)
        Me.xrtDetailPolterCaption.StylePriority.UseBorders = False
        Me.xrtDetailPolterCaption.StylePriority.UseFont = False
        Me.xrtDetailPolterCaption.StylePriority.UsePadding = False
        '
        'XrTableRow21
        '
        Me.XrTableRow21.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell95, Me.XrTableCell96, Me.XrTableCell97, Me.XrTableCell98, Me.XrTableCell136, Me.XrTableCell137, Me.XrTableCell138, Me.XrTableCell139, Me.XrTableCell140, Me.XrTableCell141, Me.XrTableCell142, Me.XrTableCell143, Me.XrTableCell144, Me.XrTableCell145})
        Me.XrTableRow21.Dpi = 254.0!
        Me.XrTableRow21.Name = "XrTableRow21"
        Me.XrTableRow21.Weight = 0.5679012345679012R
        '
        'XrTableCell95
        '
        Me.XrTableCell95.Dpi = 254.0!
        Me.XrTableCell95.Name = "XrTableCell95"
        Me.XrTableCell95.Text = "Hab"
        Me.XrTableCell95.Weight = 0.21871911713473968R
        '
        'XrTableCell96
        '
        Me.XrTableCell96.Dpi = 254.0!
        Me.XrTableCell96.Name = "XrTableCell96"
        Me.XrTableCell96.Text = "Los"
        Me.XrTableCell96.Weight = 0.12385813701475369R
        '
        'XrTableCell97
        '
        Me.XrTableCell97.Dpi = 254.0!
        Me.XrTableCell97.Name = "XrTableCell97"
        Me.XrTableCell97.Text = "PolterNr"
        Me.XrTableCell97.Weight = 0.161264925957007R
        '
        'XrTableCell98
        '
        Me.XrTableCell98.Dpi = 254.0!
        Me.XrTableCell98.Name = "XrTableCell98"
        Me.XrTableCell98.Text = "Ha"
        Me.XrTableCell98.Weight = 0.11190820696832528R
        '
        'XrTableCell136
        '
        Me.XrTableCell136.Dpi = 254.0!
        Me.XrTableCell136.Name = "XrTableCell136"
        Me.XrTableCell136.Text = "HS"
        Me.XrTableCell136.Weight = 0.11190835701982671R
        '
        'XrTableCell137
        '
        Me.XrTableCell137.Dpi = 254.0!
        Me.XrTableCell137.Name = "XrTableCell137"
        Me.XrTableCell137.Text = "GKL"
        Me.XrTableCell137.Weight = 0.11190835701982671R
        '
        'XrTableCell138
        '
        Me.XrTableCell138.Dpi = 254.0!
        Me.XrTableCell138.Name = "XrTableCell138"
        Me.XrTableCell138.Text = "STKL"
        Me.XrTableCell138.Weight = 0.11190835701982668R
        '
        'XrTableCell139
        '
        Me.XrTableCell139.Dpi = 254.0!
        Me.XrTableCell139.Name = "XrTableCell139"
        Me.XrTableCell139.Text = "Stk"
        Me.XrTableCell139.Weight = 0.11190835430150241R
        '
        'XrTableCell140
        '
        Me.XrTableCell140.Dpi = 254.0!
        Me.XrTableCell140.Name = "XrTableCell140"
        Me.XrTableCell140.Text = "Menge"
        Me.XrTableCell140.Weight = 0.1605813753127811R
        '
        'XrTableCell141
        '
        Me.XrTableCell141.Dpi = 254.0!
        Me.XrTableCell141.Name = "XrTableCell141"
        Me.XrTableCell141.Text = "Einh."
        Me.XrTableCell141.Weight = 0.10787001824392012R
        '
        'XrTableCell142
        '
        Me.XrTableCell142.Dpi = 254.0!
        Me.XrTableCell142.Name = "XrTableCell142"
        Me.XrTableCell142.Text = "Koord X"
        Me.XrTableCell142.Weight = 0.1902621722846442R
        '
        'XrTableCell143
        '
        Me.XrTableCell143.Dpi = 254.0!
        Me.XrTableCell143.Name = "XrTableCell143"
        Me.XrTableCell143.Text = "Koord Y"
        Me.XrTableCell143.Weight = 0.1645137750103644R
        '
        'XrTableCell144
        '
        Me.XrTableCell144.Dpi = 254.0!
        Me.XrTableCell144.Name = "XrTableCell144"
        Me.XrTableCell144.Text = "Lagerort"
        Me.XrTableCell144.Weight = 0.1880939530977808R
        '
        'XrTableCell145
        '
        Me.XrTableCell145.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell145.Dpi = 254.0!
        Me.XrTableCell145.Name = "XrTableCell145"
        Me.XrTableCell145.StylePriority.UseBorders = False
        Me.XrTableCell145.Text = "Waldbesitzer"
        Me.XrTableCell145.Weight = 0.3133098748881095R
        '
        'dbUbersicht
        '
        Me.dbUbersicht.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbMapUbersicht, Me.ghUbersicht, Me.gfUbersicht})
        Me.dbUbersicht.DataMember = "wfp_REP_BM_KOPF_SEL.wfp_REP_BM_KOPF_SELwfp_REP_BM_KOPF_KARTE_SEL"
        Me.dbUbersicht.DataSource = Me.sdsReport
        Me.dbUbersicht.Dpi = 254.0!
        Me.dbUbersicht.Expanded = False
        Me.dbUbersicht.Level = 1
        Me.dbUbersicht.Name = "dbUbersicht"
        Me.dbUbersicht.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'dbMapUbersicht
        '
        Me.dbMapUbersicht.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpbOverview})
        Me.dbMapUbersicht.Dpi = 254.0!
        Me.dbMapUbersicht.HeightF = 1573.603!
        Me.dbMapUbersicht.Name = "dbMapUbersicht"
        '
        'xrpbOverview
        '
        Me.xrpbOverview.Dpi = 254.0!
        Me.xrpbOverview.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "ImageSource", "[KARTE]")})
        Me.xrpbOverview.LocationFloat = New DevExpress.Utils.PointFloat(30.005!, 17.33337!)
        Me.xrpbOverview.Name = "xrpbOverview"
        Me.xrpbOverview.SizeF = New System.Drawing.SizeF(2609.99!, 1531.27!)
        Me.xrpbOverview.Sizing = DevExpress.XtraPrinting.ImageSizeMode.Squeeze
        '
        'ghUbersicht
        '
        Me.ghUbersicht.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlPolterUbersicht, Me.XrPageBreak2})
        Me.ghUbersicht.Dpi = 254.0!
        Me.ghUbersicht.HeightF = 100.5417!
        Me.ghUbersicht.Name = "ghUbersicht"
        '
        'xrlPolterUbersicht
        '
        Me.xrlPolterUbersicht.Dpi = 254.0!
        Me.xrlPolterUbersicht.LocationFloat = New DevExpress.Utils.PointFloat(12.08332!, 24.99993!)
        Me.xrlPolterUbersicht.Name = "xrlPolterUbersicht"
        Me.xrlPolterUbersicht.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrlPolterUbersicht.SizeF = New System.Drawing.SizeF(841.375!, 58.41999!)
        Me.xrlPolterUbersicht.Text = "Polter Gesamtübersicht"
        '
        'XrPageBreak2
        '
        Me.XrPageBreak2.Dpi = 254.0!
        Me.XrPageBreak2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.68911!)
        Me.XrPageBreak2.Name = "XrPageBreak2"
        '
        'gfUbersicht
        '
        Me.gfUbersicht.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageBreak1})
        Me.gfUbersicht.Dpi = 254.0!
        Me.gfUbersicht.HeightF = 44.97917!
        Me.gfUbersicht.Name = "gfUbersicht"
        '
        'XrPageBreak1
        '
        Me.XrPageBreak1.Dpi = 254.0!
        Me.XrPageBreak1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 24.99993!)
        Me.XrPageBreak1.Name = "XrPageBreak1"
        '
        'pID_KOPF
        '
        Me.pID_KOPF.Enabled = False
        Me.pID_KOPF.Name = "pID_KOPF"
        Me.pID_KOPF.Type = GetType(Integer)
        Me.pID_KOPF.ValueInfo = "0"
        Me.pID_KOPF.Visible = False
        '
        'pID_AdrMandant
        '
        Me.pID_AdrMandant.Enabled = False
        Me.pID_AdrMandant.Name = "pID_AdrMandant"
        Me.pID_AdrMandant.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "pID_ACL"
        Me.pID_ACL.Enabled = False
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'pID_USERS
        '
        Me.pID_USERS.Description = "pID_USERS"
        Me.pID_USERS.Enabled = False
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'R_BmFrachter
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.DetailReport, Me.dbPolterDetail, Me.dbUbersicht})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_BM_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Dpi = 254.0!
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!)
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(150.0!, 150.0!, 228.0!, 106.0!)
        Me.PageHeight = 2100
        Me.PageWidth = 2970
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ParameterPanelLayoutItems.AddRange(New DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem() {New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_KOPF, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_AdrMandant, Me.pID_ACL, Me.pID_USERS})
        Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.SnapGridSize = 25.0!
        Me.Version = "22.1"
        CType(Me.xtrBM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtPolterData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtPolterCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDetailPolter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDetailPolterCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrlCaption As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xtrBM As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell22 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell24 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell25 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell27 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell28 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell29 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell30 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell56 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell31 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell91 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell32 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell33 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell34 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell35 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell72 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell36 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell92 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell37 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell38 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell39 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell40 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell77 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell41 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell93 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell42 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell43 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell44 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow11 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell82 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell51 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell94 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell52 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell45 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell53 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow12 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell61 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell57 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell67 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell59 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell58 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell47 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell48 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell50 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell49 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow13 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell46 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell63 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell55 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell64 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow14 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell87 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell68 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell132 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell69 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell70 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow15 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell88 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell73 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell133 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell74 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell75 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow16 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell89 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell78 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell134 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell79 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell80 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow17 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell90 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell83 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell135 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell84 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell85 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents rtfMandantHeader As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbPolter As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrtPolterData As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow18 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell54 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell62 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell66 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell71 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell76 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell81 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell86 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell100 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell101 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell103 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell105 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell106 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell108 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell112 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents xrlPolterinformation As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ghPolterCaption As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrtPolterCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow19 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell60 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell65 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell99 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell102 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell104 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell107 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell109 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell110 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell111 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell113 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell114 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell115 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell116 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell117 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents gfPolterSum As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow20 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell118 As DevExpress.XtraReports.UI.XRTableCell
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
    Friend WithEvents gfPolterImage As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents dbPolterDetail As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbDetailPolter As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrpbDetailImage As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents xrtDetailPolter As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow22 As DevExpress.XtraReports.UI.XRTableRow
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
    Friend WithEvents ghPolterDetail As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrtDetailPolterCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow21 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell95 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell96 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell97 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell98 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell136 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell137 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell138 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell139 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell140 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell141 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell142 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell143 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell144 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell145 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents dbUbersicht As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbMapUbersicht As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrpbOverview As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ghUbersicht As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrlPolterUbersicht As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageBreak2 As DevExpress.XtraReports.UI.XRPageBreak
    Friend WithEvents gfUbersicht As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrPageBreak1 As DevExpress.XtraReports.UI.XRPageBreak
    Private components As System.ComponentModel.IContainer
End Class
