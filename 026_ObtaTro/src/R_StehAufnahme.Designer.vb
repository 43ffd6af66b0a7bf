<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_StehAufnahme

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_StehAufnahme))
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery7 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery8 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery9 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter9 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter10 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery10 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo4 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo4 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo5 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo5 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo6 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo6 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlProtollValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBPLZORT = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBStasse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBAnrede = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlProtoll = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrtHeader = New DevExpress.XtraReports.UI.XRRichText()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrlFooterProtollValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterProtoll = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpiPage = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.drSum = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbSum = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtSumData = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghSum = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtSumCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghSumFooter = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrtSumTotal = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.drProtokolData = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbProtokollData = New DevExpress.XtraReports.UI.DetailBand()
        Me.ghProtokollCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.gfProtokollTotal = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrBemerkungIntern = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrBemerkungExtern = New DevExpress.XtraReports.UI.XRLabel()
        Me.pID_KOPFs = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me._tel = New DevExpress.XtraReports.UI.CalculatedField()
        Me._Ort = New DevExpress.XtraReports.UI.CalculatedField()
        Me._fullname = New DevExpress.XtraReports.UI.CalculatedField()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.xrtHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSumData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSumCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSumTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrLabel8, Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel12, Me.XrLabel15, Me.XrLabel16, Me.XrLabel17, Me.XrLabel20, Me.XrLabel59, Me.XrLabel58, Me.XrLabel57, Me.XrLabel56, Me.XrLabel55, Me.XrLabel54, Me.xrlProtollValue, Me.xrlWBPLZORT, Me.xrlWBStasse, Me.xrlWBAnrede, Me.xrlWBName, Me.xrlProtoll, Me.XrLabel3, Me.XrLabel4, Me.XrLabel13, Me.XrLabel14, Me.XrLabel18, Me.XrLabel19, Me.XrLabel23, Me.XrLabel24, Me.XrLabel28, Me.XrLabel29, Me.XrLabel33, Me.XrLabel34, Me.XrLabel38, Me.XrLabel39})
        Me.Detail.HeightF = 279.4701!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlProtollValue
        '
        Me.xrlProtollValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrlProtollValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlProtollValue.LocationFloat = New DevExpress.Utils.PointFloat(110.007!, 141.8451!)
        Me.xrlProtollValue.Name = "xrlProtollValue"
        Me.xrlProtollValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlProtollValue.SizeF = New System.Drawing.SizeF(246.8682!, 18.0!)
        Me.xrlProtollValue.StylePriority.UseFont = False
        Me.xrlProtollValue.StylePriority.UseTextAlignment = False
        Me.xrlProtollValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlWBPLZORT
        '
        Me.xrlWBPLZORT.CanShrink = True
        Me.xrlWBPLZORT.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBPLZORT.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 94.85902!)
        Me.xrlWBPLZORT.Name = "xrlWBPLZORT"
        Me.xrlWBPLZORT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBPLZORT.SizeF = New System.Drawing.SizeF(331.2569!, 15.51001!)
        Me.xrlWBPLZORT.StylePriority.UseFont = False
        Me.xrlWBPLZORT.Text = "[ADRWB_PLZ] [ADRWB_ORT]"
        '
        'xrlWBStasse
        '
        Me.xrlWBStasse.CanShrink = True
        Me.xrlWBStasse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADRWB_STRASSE]")})
        Me.xrlWBStasse.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBStasse.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 79.34904!)
        Me.xrlWBStasse.Name = "xrlWBStasse"
        Me.xrlWBStasse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBStasse.SizeF = New System.Drawing.SizeF(331.2533!, 15.50999!)
        Me.xrlWBStasse.StylePriority.UseFont = False
        '
        'xrlWBAnrede
        '
        Me.xrlWBAnrede.CanShrink = True
        Me.xrlWBAnrede.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADRWB_ANREDE]")})
        Me.xrlWBAnrede.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBAnrede.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 48.33336!)
        Me.xrlWBAnrede.Name = "xrlWBAnrede"
        Me.xrlWBAnrede.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBAnrede.SizeF = New System.Drawing.SizeF(331.2533!, 15.50568!)
        Me.xrlWBAnrede.StylePriority.UseFont = False
        '
        'xrlWBName
        '
        Me.xrlWBName.CanShrink = True
        Me.xrlWBName.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBName.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 63.83902!)
        Me.xrlWBName.Name = "xrlWBName"
        Me.xrlWBName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBName.SizeF = New System.Drawing.SizeF(331.2533!, 15.51!)
        Me.xrlWBName.StylePriority.UseFont = False
        Me.xrlWBName.Text = "[ADRWB_NAME] [ADRWB_VORNAME]"
        '
        'xrlProtoll
        '
        Me.xrlProtoll.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlProtoll.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 141.8451!)
        Me.xrlProtoll.Name = "xrlProtoll"
        Me.xrlProtoll.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlProtoll.SizeF = New System.Drawing.SizeF(100.0069!, 18.0!)
        Me.xrlProtoll.StylePriority.UseFont = False
        Me.xrlProtoll.StylePriority.UseTextAlignment = False
        Me.xrlProtoll.Text = "Protokoll"
        Me.xrlProtoll.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtHeader})
        Me.TopMargin.HeightF = 75.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtHeader
        '
        Me.xrtHeader.CanShrink = True
        Me.xrtHeader.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[wfp_REP_ADR_MANDANT_SEL].[RTF_BERICHTINFO]")})
        Me.xrtHeader.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrtHeader.LocationFloat = New DevExpress.Utils.PointFloat(9.993108!, 20.79166!)
        Me.xrtHeader.Name = "xrtHeader"
        Me.xrtHeader.SerializableRtfString = resources.GetString("xrtHeader.SerializableRtfString")
        Me.xrtHeader.SizeF = New System.Drawing.SizeF(707.0001!, 23.0!)
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlFooterProtollValue, Me.xrlFooterProtoll, Me.xrpiPage})
        Me.BottomMargin.HeightF = 75.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlFooterProtollValue
        '
        Me.xrlFooterProtollValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrlFooterProtollValue.LocationFloat = New DevExpress.Utils.PointFloat(100.625!, 9.999974!)
        Me.xrlFooterProtollValue.Name = "xrlFooterProtollValue"
        Me.xrlFooterProtollValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFooterProtollValue.SizeF = New System.Drawing.SizeF(269.7916!, 23.0!)
        '
        'xrlFooterProtoll
        '
        Me.xrlFooterProtoll.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 9.999974!)
        Me.xrlFooterProtoll.Name = "xrlFooterProtoll"
        Me.xrlFooterProtoll.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFooterProtoll.SizeF = New System.Drawing.SizeF(90.625!, 23.0!)
        Me.xrlFooterProtoll.Text = "Protokoll"
        '
        'xrpiPage
        '
        Me.xrpiPage.LocationFloat = New DevExpress.Utils.PointFloat(617.0!, 9.999974!)
        Me.xrpiPage.Name = "xrpiPage"
        Me.xrpiPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiPage.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.xrpiPage.StylePriority.UseTextAlignment = False
        Me.xrpiPage.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'drSum
        '
        Me.drSum.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbSum, Me.ghSum, Me.ghSumFooter})
        Me.drSum.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_SUMME_SEL"
        Me.drSum.DataSource = Me.sdsReport
        Me.drSum.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drSum.Level = 1
        Me.drSum.Name = "drSum"
        '
        'dbSum
        '
        Me.dbSum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSumData})
        Me.dbSum.HeightF = 20.0!
        Me.dbSum.KeepTogether = True
        Me.dbSum.Name = "dbSum"
        '
        'xrtSumData
        '
        Me.xrtSumData.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.xrtSumData.LocationFloat = New DevExpress.Utils.PointFloat(0.6251093!, 0.0!)
        Me.xrtSumData.Name = "xrtSumData"
        Me.xrtSumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtSumData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.xrtSumData.SizeF = New System.Drawing.SizeF(726.3748!, 20.0!)
        Me.xrtSumData.StylePriority.UseFont = False
        Me.xrtSumData.StylePriority.UsePadding = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell4, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell5, Me.XrTableCell6})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 0.8R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ZUSAMMENZUG]")})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.Weight = 1.245429703993597R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell4.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_KUBATUR]")})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.StylePriority.UseTextAlignment = False
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell4.TextFormatString = "{0:n2}"
        Me.XrTableCell4.Weight = 0.7379457899280939R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ANTEIL_STUCK]")})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell2.TextFormatString = "{0:n2}"
        Me.XrTableCell2.Weight = 0.7720180994334473R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell3.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_STUCK]")})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.StylePriority.UseTextAlignment = False
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell3.TextFormatString = "{0:#,#}"
        Me.XrTableCell3.Weight = 0.7627623062913177R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MITTEL_KUBATUR]")})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.StylePriority.UseTextAlignment = False
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell5.TextFormatString = "{0:n2}"
        Me.XrTableCell5.Weight = 1.27533876568418R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell6.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MITTEL_BHD]")})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell6.TextFormatString = "{0:#}"
        Me.XrTableCell6.Weight = 1.206505334669364R
        '
        'ghSum
        '
        Me.ghSum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSumCaption})
        Me.ghSum.HeightF = 30.0!
        Me.ghSum.KeepTogether = True
        Me.ghSum.Name = "ghSum"
        '
        'xrtSumCaption
        '
        Me.xrtSumCaption.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtSumCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.6252062!, 10.0!)
        Me.xrtSumCaption.Name = "xrtSumCaption"
        Me.xrtSumCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtSumCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.xrtSumCaption.SizeF = New System.Drawing.SizeF(726.3748!, 20.0!)
        Me.xrtSumCaption.StylePriority.UseFont = False
        Me.xrtSumCaption.StylePriority.UsePadding = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 0.7999999999999999R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.Text = "Zusammenzug"
        Me.XrTableCell7.Weight = 1.2454288217092369R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        Me.XrTableCell8.Text = "FM"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell8.Weight = 0.7379457899280939R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseTextAlignment = False
        Me.XrTableCell9.Text = "Anteil %"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell9.Weight = 0.7720180994334475R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UseTextAlignment = False
        Me.XrTableCell10.Text = "Stk"
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell10.Weight = 0.7627623062913175R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.StylePriority.UseTextAlignment = False
        Me.XrTableCell11.Text = "Mittelstamm FM"
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell11.Weight = 1.275339774009163R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UseTextAlignment = False
        Me.XrTableCell12.Text = "Mittelstamm BHD"
        Me.XrTableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell12.Weight = 1.206505208628741R
        '
        'ghSumFooter
        '
        Me.ghSumFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSumTotal})
        Me.ghSumFooter.HeightF = 22.91025!
        Me.ghSumFooter.KeepTogether = True
        Me.ghSumFooter.Name = "ghSumFooter"
        '
        'xrtSumTotal
        '
        Me.xrtSumTotal.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtSumTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.6252062!, 0.0!)
        Me.xrtSumTotal.Name = "xrtSumTotal"
        Me.xrtSumTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtSumTotal.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.xrtSumTotal.SizeF = New System.Drawing.SizeF(726.3748!, 20.0!)
        Me.xrtSumTotal.StylePriority.UseFont = False
        Me.xrtSumTotal.StylePriority.UsePadding = False
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 0.8R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.Text = "Total"
        Me.XrTableCell13.Weight = 1.245429703993597R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([SUM_KUBATUR])")})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseTextAlignment = False
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell14.Summary = XrSummary2
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell14.TextFormatString = "{0:n2}"
        Me.XrTableCell14.Weight = 0.7379452857656024R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([ANTEIL_STUCK])")})
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.StylePriority.UseTextAlignment = False
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell15.Summary = XrSummary3
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell15.TextFormatString = "{0:n2}"
        Me.XrTableCell15.Weight = 0.7720180994334473R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell16.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([SUM_STUCK])")})
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.StylePriority.UseTextAlignment = False
        XrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell16.Summary = XrSummary4
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell16.Weight = 0.7627623062913177R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell17.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TOTAL_MITTEL_KUBATUR_KUB]")})
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.StylePriority.UseTextAlignment = False
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell17.TextFormatString = "{0:n2}"
        Me.XrTableCell17.Weight = 1.2753392698466717R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell18.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TOTAL_MITTEL_BHD]")})
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseBorders = False
        Me.XrTableCell18.StylePriority.UseTextAlignment = False
        Me.XrTableCell18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell18.TextFormatString = "{0:#}"
        Me.XrTableCell18.Weight = 1.206505334669364R
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=sqlserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated secur" &
    "ity=True;multipleactiveresultsets=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.Name = "wfp_REP_STEH_PROTOKOLL_DM_SEL"
        QueryParameter1.Name = "@ID_ADRs"
        QueryParameter1.Type = GetType(String)
        QueryParameter2.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter2.Type = GetType(Integer)
        QueryParameter2.ValueInfo = "0"
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1, QueryParameter2})
        StoredProcQuery1.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""269"" Y=""20"" Width=""277"" Height=""2221"" />"
        StoredProcQuery3.Name = "wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        QueryParameter3.Name = "@IDs"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter3})
        StoredProcQuery3.StoredProcName = "wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""566"" Y=""20"" Width=""239"" Height=""1521"" />"
        StoredProcQuery4.Name = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        QueryParameter4.Name = "@IDs"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter4})
        StoredProcQuery4.StoredProcName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""820"" Y=""20"" Width=""204"" Height=""201"" />"
        StoredProcQuery5.Name = "wfp_REP_STEH_PROTOKOLL_SEL"
        QueryParameter5.Name = "@IDs"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter5})
        StoredProcQuery5.StoredProcName = "wfp_REP_STEH_PROTOKOLL_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""830"" Y=""230"" Width=""238"" Height=""361"" />"
        StoredProcQuery6.Name = "wfp_REP_STEH_PROTOKOLL_STKL_SEL"
        QueryParameter6.Name = "@IDs"
        QueryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter6.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter6})
        StoredProcQuery6.StoredProcName = "wfp_REP_STEH_PROTOKOLL_STKL_SEL"
        StoredProcQuery7.MetaSerializable = "<Meta X=""1100"" Y=""20"" Width=""286"" Height=""701"" />"
        StoredProcQuery7.Name = "wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL"
        QueryParameter7.Name = "@IDs"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery7.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter7})
        StoredProcQuery7.StoredProcName = "wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL"
        StoredProcQuery8.MetaSerializable = "<Meta X=""1400"" Y=""20"" Width=""252"" Height=""281"" />"
        StoredProcQuery8.Name = "wfp_REP_STEH_PROTOKOLL_SUMME_SEL"
        QueryParameter8.Name = "@IDs"
        QueryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_KOPFs", GetType(String))
        StoredProcQuery8.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter8})
        StoredProcQuery8.StoredProcName = "wfp_REP_STEH_PROTOKOLL_SUMME_SEL"
        StoredProcQuery9.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter9.Name = "@ID_ADRs"
        QueryParameter9.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter9.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter10.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter10.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter10.Value = New DevExpress.DataAccess.Expression("0", GetType(Integer))
        StoredProcQuery9.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter9, QueryParameter10})
        StoredProcQuery9.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery10.Name = "wfp_TSP_STEH_HS_VERT_GR_SEL"
        StoredProcQuery10.StoredProcName = "wfp_TSP_STEH_HS_VERT_GR_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6, StoredProcQuery7, StoredProcQuery8, StoredProcQuery9, StoredProcQuery10})
        MasterDetailInfo1.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_DM_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_STEH_PROTOKOLL_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_STEH_PROTOKOLL_KOPF"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        MasterDetailInfo3.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_STEH_PROTOKOLL_KOPF"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        MasterDetailInfo4.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_STKL_SEL"
        RelationColumnInfo4.NestedKeyColumn = "ID_STEH_PROTOKOLL_KOPF"
        RelationColumnInfo4.ParentKeyColumn = "ID"
        MasterDetailInfo4.KeyColumns.Add(RelationColumnInfo4)
        MasterDetailInfo4.MasterQueryName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        MasterDetailInfo5.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL"
        RelationColumnInfo5.NestedKeyColumn = "ID_STEH_PROTOKOLL_KOPF"
        RelationColumnInfo5.ParentKeyColumn = "ID"
        MasterDetailInfo5.KeyColumns.Add(RelationColumnInfo5)
        MasterDetailInfo5.MasterQueryName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        MasterDetailInfo6.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_SUMME_SEL"
        RelationColumnInfo6.NestedKeyColumn = "ID_STEH_PROTOKOLL_KOPF"
        RelationColumnInfo6.ParentKeyColumn = "ID"
        MasterDetailInfo6.KeyColumns.Add(RelationColumnInfo6)
        MasterDetailInfo6.MasterQueryName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3, MasterDetailInfo4, MasterDetailInfo5, MasterDetailInfo6})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'drProtokolData
        '
        Me.drProtokolData.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbProtokollData, Me.ghProtokollCaption, Me.gfProtokollTotal})
        Me.drProtokolData.DataSource = Me.sdsReport
        Me.drProtokolData.Level = 0
        Me.drProtokolData.Name = "drProtokolData"
        '
        'dbProtokollData
        '
        Me.dbProtokollData.HeightF = 5.0!
        Me.dbProtokollData.Name = "dbProtokollData"
        '
        'ghProtokollCaption
        '
        Me.ghProtokollCaption.HeightF = 3.607945!
        Me.ghProtokollCaption.KeepTogether = True
        Me.ghProtokollCaption.Name = "ghProtokollCaption"
        Me.ghProtokollCaption.RepeatEveryPage = True
        '
        'gfProtokollTotal
        '
        Me.gfProtokollTotal.HeightF = 10.0!
        Me.gfProtokollTotal.Name = "gfProtokollTotal"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrBemerkungIntern, Me.xrBemerkungExtern})
        Me.ReportFooter.Name = "ReportFooter"
        '
        'xrBemerkungIntern
        '
        Me.xrBemerkungIntern.CanShrink = True
        Me.xrBemerkungIntern.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_INTERN]")})
        Me.xrBemerkungIntern.LocationFloat = New DevExpress.Utils.PointFloat(9.993108!, 45.79163!)
        Me.xrBemerkungIntern.Multiline = True
        Me.xrBemerkungIntern.Name = "xrBemerkungIntern"
        Me.xrBemerkungIntern.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrBemerkungIntern.SizeF = New System.Drawing.SizeF(706.9932!, 23.0!)
        '
        'xrBemerkungExtern
        '
        Me.xrBemerkungExtern.CanShrink = True
        Me.xrBemerkungExtern.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_EXTERN]")})
        Me.xrBemerkungExtern.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 9.999974!)
        Me.xrBemerkungExtern.Multiline = True
        Me.xrBemerkungExtern.Name = "xrBemerkungExtern"
        Me.xrBemerkungExtern.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrBemerkungExtern.SizeF = New System.Drawing.SizeF(706.9932!, 23.0!)
        Me.xrBemerkungExtern.Text = "xrBemerkungExtern"
        '
        'pID_KOPFs
        '
        Me.pID_KOPFs.Description = "ID_KOPFs"
        Me.pID_KOPFs.Name = "pID_KOPFs"
        Me.pID_KOPFs.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "ID_ACL"
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'pID_USERS
        '
        Me.pID_USERS.Description = "ID_USERS"
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'pID_AdrMandant
        '
        Me.pID_AdrMandant.Description = "ID_AdrMandant"
        Me.pID_AdrMandant.Name = "pID_AdrMandant"
        Me.pID_AdrMandant.Type = GetType(Integer)
        Me.pID_AdrMandant.ValueInfo = "0"
        Me.pID_AdrMandant.Visible = False
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 10.00001!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(100.0!, 18.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UsePadding = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "Datum"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_PROTOKOLL]")})
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(110.0!, 10.00001!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(205.4751!, 18.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UsePadding = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrLabel4.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'XrLabel13
        '
        Me.XrLabel13.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE1_BESCHRIFTUNG]")})
        Me.XrLabel13.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(10.0069!, 159.8451!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(100.0001!, 18.00002!)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UsePadding = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel14
        '
        Me.XrLabel14.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE1_LANG]")})
        Me.XrLabel14.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(110.007!, 159.8451!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(246.8681!, 18.00002!)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UsePadding = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel18
        '
        Me.XrLabel18.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE2_BESCHRIFTUNG]")})
        Me.XrLabel18.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(10.0069!, 177.8451!)
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel18.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UsePadding = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        Me.XrLabel18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel19
        '
        Me.XrLabel19.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE2_LANG]")})
        Me.XrLabel19.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(110.007!, 177.8451!)
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel19.SizeF = New System.Drawing.SizeF(246.8752!, 18.0!)
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.StylePriority.UsePadding = False
        Me.XrLabel19.StylePriority.UseTextAlignment = False
        Me.XrLabel19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel23
        '
        Me.XrLabel23.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel23.LocationFloat = New DevExpress.Utils.PointFloat(10.0069!, 195.845!)
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel23.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel23.StylePriority.UseFont = False
        Me.XrLabel23.StylePriority.UsePadding = False
        Me.XrLabel23.StylePriority.UseTextAlignment = False
        Me.XrLabel23.Text = "[T_RELTABLE3_BESCHRIFTUNG]"
        Me.XrLabel23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel24
        '
        Me.XrLabel24.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE3_LANG]")})
        Me.XrLabel24.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(110.007!, 195.845!)
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(246.8752!, 18.0!)
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.StylePriority.UsePadding = False
        Me.XrLabel24.StylePriority.UseTextAlignment = False
        Me.XrLabel24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel28
        '
        Me.XrLabel28.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel28.LocationFloat = New DevExpress.Utils.PointFloat(10.0069!, 213.8451!)
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel28.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel28.StylePriority.UseFont = False
        Me.XrLabel28.StylePriority.UsePadding = False
        Me.XrLabel28.StylePriority.UseTextAlignment = False
        Me.XrLabel28.Text = "[T_RELTABLE4_BESCHRIFTUNG]"
        Me.XrLabel28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel29
        '
        Me.XrLabel29.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE4_LANG]")})
        Me.XrLabel29.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel29.LocationFloat = New DevExpress.Utils.PointFloat(110.007!, 213.8451!)
        Me.XrLabel29.Name = "XrLabel29"
        Me.XrLabel29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel29.SizeF = New System.Drawing.SizeF(246.8752!, 18.0!)
        Me.XrLabel29.StylePriority.UseFont = False
        Me.XrLabel29.StylePriority.UsePadding = False
        Me.XrLabel29.StylePriority.UseTextAlignment = False
        Me.XrLabel29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel33
        '
        Me.XrLabel33.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(10.0069!, 231.8451!)
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel33.StylePriority.UseFont = False
        Me.XrLabel33.StylePriority.UsePadding = False
        Me.XrLabel33.StylePriority.UseTextAlignment = False
        Me.XrLabel33.Text = "[T_RELTABLE5_BESCHRIFTUNG]"
        Me.XrLabel33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel34
        '
        Me.XrLabel34.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE5_LANG]")})
        Me.XrLabel34.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel34.LocationFloat = New DevExpress.Utils.PointFloat(110.0071!, 231.8451!)
        Me.XrLabel34.Name = "XrLabel34"
        Me.XrLabel34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel34.SizeF = New System.Drawing.SizeF(246.875!, 18.0!)
        Me.XrLabel34.StylePriority.UseFont = False
        Me.XrLabel34.StylePriority.UsePadding = False
        Me.XrLabel34.StylePriority.UseTextAlignment = False
        Me.XrLabel34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel38
        '
        Me.XrLabel38.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel38.LocationFloat = New DevExpress.Utils.PointFloat(10.0069!, 249.8451!)
        Me.XrLabel38.Name = "XrLabel38"
        Me.XrLabel38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel38.SizeF = New System.Drawing.SizeF(100.0002!, 18.0!)
        Me.XrLabel38.StylePriority.UseFont = False
        Me.XrLabel38.StylePriority.UsePadding = False
        Me.XrLabel38.StylePriority.UseTextAlignment = False
        Me.XrLabel38.Text = "[T_RELTABLE6_BESCHRIFTUNG]"
        Me.XrLabel38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel39
        '
        Me.XrLabel39.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE6_LANG]")})
        Me.XrLabel39.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel39.LocationFloat = New DevExpress.Utils.PointFloat(110.0071!, 249.8451!)
        Me.XrLabel39.Name = "XrLabel39"
        Me.XrLabel39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel39.SizeF = New System.Drawing.SizeF(246.875!, 18.0!)
        Me.XrLabel39.StylePriority.UseFont = False
        Me.XrLabel39.StylePriority.UsePadding = False
        Me.XrLabel39.StylePriority.UseTextAlignment = False
        Me.XrLabel39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel54
        '
        Me.XrLabel54.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel54.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 48.33336!)
        Me.XrLabel54.Multiline = True
        Me.XrLabel54.Name = "XrLabel54"
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.SizeF = New System.Drawing.SizeF(100.0!, 18.0!)
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        Me.XrLabel54.Text = "Kontaktperson:"
        Me.XrLabel54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel55
        '
        Me.XrLabel55.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel55.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 66.33336!)
        Me.XrLabel55.Multiline = True
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.SizeF = New System.Drawing.SizeF(100.0!, 18.0!)
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel55.Text = "Natel:"
        Me.XrLabel55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel56
        '
        Me.XrLabel56.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel56.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 84.33336!)
        Me.XrLabel56.Multiline = True
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel56.SizeF = New System.Drawing.SizeF(100.0!, 18.0!)
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        Me.XrLabel56.Text = "E-Mail:"
        Me.XrLabel56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel57
        '
        Me.XrLabel57.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_MANDANT_SEL].[_fullname]")})
        Me.XrLabel57.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel57.LocationFloat = New DevExpress.Utils.PointFloat(110.0!, 48.33336!)
        Me.XrLabel57.Multiline = True
        Me.XrLabel57.Name = "XrLabel57"
        Me.XrLabel57.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel57.SizeF = New System.Drawing.SizeF(246.8682!, 18.0!)
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.StylePriority.UseTextAlignment = False
        Me.XrLabel57.Text = "Kontaktperson:"
        Me.XrLabel57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel58
        '
        Me.XrLabel58.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_MANDANT_SEL].[MOBIL]")})
        Me.XrLabel58.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel58.LocationFloat = New DevExpress.Utils.PointFloat(110.0!, 66.33336!)
        Me.XrLabel58.Multiline = True
        Me.XrLabel58.Name = "XrLabel58"
        Me.XrLabel58.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel58.SizeF = New System.Drawing.SizeF(246.8681!, 18.0!)
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.StylePriority.UseTextAlignment = False
        Me.XrLabel58.Text = "Natel:"
        Me.XrLabel58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel59
        '
        Me.XrLabel59.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_MANDANT_SEL].[EMAIL]")})
        Me.XrLabel59.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.XrLabel59.LocationFloat = New DevExpress.Utils.PointFloat(110.0!, 84.33336!)
        Me.XrLabel59.Multiline = True
        Me.XrLabel59.Name = "XrLabel59"
        Me.XrLabel59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel59.SizeF = New System.Drawing.SizeF(246.8681!, 18.0!)
        Me.XrLabel59.StylePriority.UseFont = False
        Me.XrLabel59.StylePriority.UseTextAlignment = False
        Me.XrLabel59.Text = "E-Mail:"
        Me.XrLabel59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        '_tel
        '
        Me._tel.DataMember = "wfp_REP_ADR_MANDANT_SEL"
        Me._tel.Expression = "'Telefon ' + [TELEFON] + ' Fax ' + [TELEFAX]" & Global.Microsoft.VisualBasic.ChrW(10)
        Me._tel.Name = "_tel"
        '
        '_Ort
        '
        Me._Ort.DataMember = "wfp_REP_ADR_MANDANT_SEL"
        Me._Ort.Expression = "[STRASSE] + ', ' + [ORT]" & Global.Microsoft.VisualBasic.ChrW(10)
        Me._Ort.Name = "_Ort"
        '
        '_fullname
        '
        Me._fullname.DataMember = "wfp_REP_ADR_MANDANT_SEL"
        Me._fullname.Expression = "Iif(IsNullOrEmpty([NAME]),'' ,[NAME]) + Iif(IsNullOrEmpty([VORNAME]),'' ,' ' + [VORN" &
    "AME])" & Global.Microsoft.VisualBasic.ChrW(10)
        Me._fullname.Name = "_fullname"
        '
        'XrLabel5
        '
        Me.XrLabel5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PARZELLEN]")})
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(495.7467!, 249.8451!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(231.2567!, 18.0!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UsePadding = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 249.8451!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(100.0002!, 18.0!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UsePadding = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "Parzellen-Nr."
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel7
        '
        Me.XrLabel7.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KALAMITAET]")})
        Me.XrLabel7.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(495.7467!, 231.8451!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(231.2532!, 18.0!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UsePadding = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 231.8451!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UsePadding = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "Kalamität"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUTZUNGSART]")})
        Me.XrLabel9.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(495.7466!, 213.845!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(231.2533!, 18.0!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UsePadding = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 213.845!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UsePadding = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "Nutzungsart"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel11
        '
        Me.XrLabel11.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE9_LANG]")})
        Me.XrLabel11.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(495.7466!, 195.845!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(231.2533!, 18.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UsePadding = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel12
        '
        Me.XrLabel12.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE9_BESCHRIFTUNG]")})
        Me.XrLabel12.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 195.845!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UsePadding = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel15
        '
        Me.XrLabel15.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KORR_FAKTOR]")})
        Me.XrLabel15.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(495.7466!, 177.8451!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(231.2533!, 18.0!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UsePadding = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel16
        '
        Me.XrLabel16.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 177.8451!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(100.0001!, 18.0!)
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UsePadding = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "Korrektur-Faktor"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel17
        '
        Me.XrLabel17.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_STEH_WUCHSREGION_LANG]")})
        Me.XrLabel17.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(495.7466!, 159.8451!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(231.2533!, 18.00002!)
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UsePadding = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel20
        '
        Me.XrLabel20.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(395.7466!, 159.8451!)
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.XrLabel20.SizeF = New System.Drawing.SizeF(100.0001!, 18.00002!)
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.StylePriority.UsePadding = False
        Me.XrLabel20.StylePriority.UseTextAlignment = False
        Me.XrLabel20.Text = "Wuchsregion"
        Me.XrLabel20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'R_StehAufnahme
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.drSum, Me.drProtokolData, Me.ReportFooter})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me._tel, Me._Ort, Me._fullname})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.DesignerOptions.ShowExportWarnings = False
        Me.DesignerOptions.ShowPrintingWarnings = False
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.HorizontalContentSplitting = DevExpress.XtraPrinting.HorizontalContentSplitting.Smart
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 75.0!, 75.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ParameterPanelLayoutItems.AddRange(New DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem() {New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_KOPFs, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPFs, Me.pID_ACL, Me.pID_USERS, Me.pID_AdrMandant})
        Me.Version = "22.1"
        CType(Me.xrtHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSumData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSumCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSumTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents xrlWBPLZORT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlWBStasse As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlWBAnrede As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlWBName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlProtollValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlProtoll As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlFooterProtollValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlFooterProtoll As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrpiPage As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents drSum As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbSum As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrtSumData As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghSum As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrtSumCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghSumFooter As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents xrtSumTotal As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents drProtokolData As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbProtokollData As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ghProtokollCaption As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents gfProtokollTotal As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents xrtHeader As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrBemerkungIntern As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrBemerkungExtern As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents pID_KOPFs As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel59 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel58 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel57 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel56 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel54 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel28 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel29 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel33 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel34 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel38 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel39 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents _tel As DevExpress.XtraReports.UI.CalculatedField
    Private WithEvents _Ort As DevExpress.XtraReports.UI.CalculatedField
    Private WithEvents _fullname As DevExpress.XtraReports.UI.CalculatedField
End Class
