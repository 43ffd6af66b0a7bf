Imports DevExpress.XtraPrinting.BarCode


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_LgsaANH
#Region " Designer generated code "

    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    
    'Required by the Designer   
    'It can be modified using the Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_LgsaANH))
        Dim Code128Generator1 As Code128Generator = New DevExpress.XtraPrinting.BarCode.Code128Generator
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery7 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo
        Dim RelationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo
        Dim MasterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo
        Dim RelationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo
        Dim MasterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo
        Dim MasterDetailInfo4 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo
        Dim RelationColumnInfo4 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.xrbcNummer = New DevExpress.XtraReports.UI.XRBarCode
        Me.xrlNumerVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlNumer = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlAnlieferungVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlBMVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlTAVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlAnlieferung = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlBM = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlTA = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlLieferdatum = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlLieferdatumVal = New DevExpress.XtraReports.UI.XRLabel
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.rtfMandantHeader = New DevExpress.XtraReports.UI.XRRichText
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.xrpiSeiteNummer = New DevExpress.XtraReports.UI.XRPageInfo
        Me.xrlDate = New DevExpress.XtraReports.UI.XRLabel
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter
        Me.pID_ADR_Mandatnt = New DevExpress.XtraReports.Parameters.Parameter
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.DetailReport = New DevExpress.XtraReports.UI.DetailReportBand
        Me.dbDetail = New DevExpress.XtraReports.UI.DetailBand
        Me.xrtData = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell
        Me.ghCaption = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.xrtCaption = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell
        Me.gfTotal = New DevExpress.XtraReports.UI.GroupFooterBand
        Me.xrtTotal = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell
        Me.xrlLieferschein = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlLieferscheinVal = New DevExpress.XtraReports.UI.XRLabel
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlLieferscheinVal, Me.xrlLieferschein, Me.xrbcNummer, Me.xrlNumerVal, Me.xrlNumer, Me.xrlAnlieferungVal, Me.xrlBMVal, Me.xrlTAVal, Me.xrlAnlieferung, Me.xrlBM, Me.xrlTA, Me.xrlLieferdatum, Me.xrlLieferdatumVal})
        Me.Detail.HeightF = 168.9379!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrbcNummer
        '
        Me.xrbcNummer.AutoModule = True
        Me.xrbcNummer.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrbcNummer.LocationFloat = New DevExpress.Utils.PointFloat(352.4894!, 10.0!)
        Me.xrbcNummer.Name = "xrbcNummer"
        Me.xrbcNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 10, 0, 0, 100.0!)
        Me.xrbcNummer.SizeF = New System.Drawing.SizeF(314.5106!, 69.00002!)
        Code128Generator1.CharacterSet = DevExpress.XtraPrinting.BarCode.Code128Charset.CharsetAuto
        Me.xrbcNummer.Symbology = Code128Generator1
        '
        'xrlNumerVal
        '
        Me.xrlNumerVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrlNumerVal.LocationFloat = New DevExpress.Utils.PointFloat(142.5741!, 0.0!)
        Me.xrlNumerVal.Multiline = True
        Me.xrlNumerVal.Name = "xrlNumerVal"
        Me.xrlNumerVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNumerVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlNumerVal.Text = "xrlNumerVal"
        '
        'xrlNumer
        '
        Me.xrlNumer.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlNumer.LocationFloat = New DevExpress.Utils.PointFloat(9.999954!, 0.0!)
        Me.xrlNumer.Multiline = True
        Me.xrlNumer.Name = "xrlNumer"
        Me.xrlNumer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNumer.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlNumer.StylePriority.UseFont = False
        Me.xrlNumer.Text = "Annahmeschein-Nr."
        '
        'xrlAnlieferungVal
        '
        Me.xrlAnlieferungVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AB_NUMMER]")})
        Me.xrlAnlieferungVal.LocationFloat = New DevExpress.Utils.PointFloat(142.5741!, 79.00003!)
        Me.xrlAnlieferungVal.Multiline = True
        Me.xrlAnlieferungVal.Name = "xrlAnlieferungVal"
        Me.xrlAnlieferungVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAnlieferungVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlAnlieferungVal.Text = "xrlAnlieferungVal"
        '
        'xrlBMVal
        '
        Me.xrlBMVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BM_NUMMER]")})
        Me.xrlBMVal.LocationFloat = New DevExpress.Utils.PointFloat(142.5741!, 56.00003!)
        Me.xrlBMVal.Multiline = True
        Me.xrlBMVal.Name = "xrlBMVal"
        Me.xrlBMVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBMVal.SizeF = New System.Drawing.SizeF(191.6276!, 22.99999!)
        Me.xrlBMVal.Text = "xrlBMVal"
        '
        'xrlTAVal
        '
        Me.xrlTAVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TA_NUMMER]")})
        Me.xrlTAVal.LocationFloat = New DevExpress.Utils.PointFloat(142.5741!, 102.0!)
        Me.xrlTAVal.Multiline = True
        Me.xrlTAVal.Name = "xrlTAVal"
        Me.xrlTAVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTAVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlTAVal.Text = "xrlTAVal"
        '
        'xrlAnlieferung
        '
        Me.xrlAnlieferung.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAnlieferung.LocationFloat = New DevExpress.Utils.PointFloat(10.00004!, 79.00003!)
        Me.xrlAnlieferung.Multiline = True
        Me.xrlAnlieferung.Name = "xrlAnlieferung"
        Me.xrlAnlieferung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAnlieferung.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlAnlieferung.StylePriority.UseFont = False
        Me.xrlAnlieferung.Text = "Anlieferung"
        '
        'xrlBM
        '
        Me.xrlBM.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlBM.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 56.00002!)
        Me.xrlBM.Multiline = True
        Me.xrlBM.Name = "xrlBM"
        Me.xrlBM.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBM.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlBM.StylePriority.UseFont = False
        Me.xrlBM.Text = "Bereitstellung"
        '
        'xrlTA
        '
        Me.xrlTA.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTA.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 102.0!)
        Me.xrlTA.Multiline = True
        Me.xrlTA.Name = "xrlTA"
        Me.xrlTA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTA.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlTA.StylePriority.UseFont = False
        Me.xrlTA.Text = "Transportauftrag"
        '
        'xrlLieferdatum
        '
        Me.xrlLieferdatum.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlLieferdatum.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 23.00002!)
        Me.xrlLieferdatum.Multiline = True
        Me.xrlLieferdatum.Name = "xrlLieferdatum"
        Me.xrlLieferdatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLieferdatum.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlLieferdatum.StylePriority.UseFont = False
        Me.xrlLieferdatum.Text = "Datum"
        '
        'xrlLieferdatumVal
        '
        Me.xrlLieferdatumVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_ANNAHMESCHEIN]")})
        Me.xrlLieferdatumVal.LocationFloat = New DevExpress.Utils.PointFloat(142.5741!, 23.00002!)
        Me.xrlLieferdatumVal.Multiline = True
        Me.xrlLieferdatumVal.Name = "xrlLieferdatumVal"
        Me.xrlLieferdatumVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLieferdatumVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlLieferdatumVal.Text = "xrlLieferdatumVal"
        Me.xrlLieferdatumVal.TextFormatString = "{0:d}"
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rtfMandantHeader})
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'rtfMandantHeader
        '
        Me.rtfMandantHeader.CanShrink = True
        Me.rtfMandantHeader.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[wfp_REP_ADR_MANDANT_SEL].[RTF_BERICHTINFO]")})
        Me.rtfMandantHeader.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.rtfMandantHeader.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 20.79167!)
        Me.rtfMandantHeader.Name = "rtfMandantHeader"
        Me.rtfMandantHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.rtfMandantHeader.SerializableRtfString = resources.GetString("rtfMandantHeader.SerializableRtfString")
        Me.rtfMandantHeader.SizeF = New System.Drawing.SizeF(657.0001!, 69.20832!)
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiSeiteNummer, Me.xrlDate, Me.xrpiDate})
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpiSeiteNummer
        '
        Me.xrpiSeiteNummer.LocationFloat = New DevExpress.Utils.PointFloat(603.0417!, 10.00002!)
        Me.xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        Me.xrpiSeiteNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiSeiteNummer.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
        Me.xrpiSeiteNummer.SizeF = New System.Drawing.SizeF(63.95825!, 23.0!)
        Me.xrpiSeiteNummer.StylePriority.UseFont = False
        '
        'xrlDate
        '
        Me.xrlDate.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 9.999974!)
        Me.xrlDate.Name = "xrlDate"
        Me.xrlDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDate.SizeF = New System.Drawing.SizeF(59.7086!, 23.0!)
        Me.xrlDate.StylePriority.UseFont = False
        Me.xrlDate.Text = "Datum"
        '
        'xrpiDate
        '
        Me.xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(69.70857!, 9.999974!)
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.SizeF = New System.Drawing.SizeF(88.81744!, 23.0!)
        Me.xrpiDate.StylePriority.UseFont = False
        Me.xrpiDate.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'pID_KOPF
        '
        Me.pID_KOPF.Description = "Annahmeschein ID"
        Me.pID_KOPF.Name = "pID_KOPF"
        Me.pID_KOPF.Type = GetType(Integer)
        Me.pID_KOPF.ValueInfo = "0"
        Me.pID_KOPF.Visible = False
        '
        'pID_ADR_Mandatnt
        '
        Me.pID_ADR_Mandatnt.Description = "Mandant Adr ID"
        Me.pID_ADR_Mandatnt.Name = "pID_ADR_Mandatnt"
        Me.pID_ADR_Mandatnt.Visible = False
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbserver.example\SQL2012;initial catalog=OBNEZO_20130208_dev;multipleactivere" &
    "sultsets=True;integrated security=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""100"" Height=""71"" />"
        StoredProcQuery1.Name = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL"
        QueryParameter1.Name = "@pID_ANNAHMESCHEIN"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("[Parameters.pID_KOPF]", GetType(Integer))
        StoredProcQuery1.Parameters.Add(QueryParameter1)
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""140"" Y=""20"" Width=""100"" Height=""71"" />"
        StoredProcQuery2.Name = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        QueryParameter2.Name = "@pID_ANNAHMESCHEIN"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("[Parameters.pID_KOPF]", GetType(Integer))
        StoredProcQuery2.Parameters.Add(QueryParameter2)
        StoredProcQuery2.StoredProcName = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""620"" Y=""20"" Width=""100"" Height=""1516"" />"
        StoredProcQuery3.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter3.Name = "@ID_ADRs"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("[Parameters.pID_ADR_Mandatnt]", GetType(String))
        QueryParameter4.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter4.Type = GetType(Integer)
        QueryParameter4.ValueInfo = "0"
        StoredProcQuery3.Parameters.Add(QueryParameter3)
        StoredProcQuery3.Parameters.Add(QueryParameter4)
        StoredProcQuery3.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""880"" Y=""10"" Width=""100"" Height=""394"" />"
        StoredProcQuery4.Name = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL"
        QueryParameter5.Name = "@pID_ANNAHMESCHEIN"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("[Parameters.pID_KOPF]", GetType(Integer))
        StoredProcQuery4.Parameters.Add(QueryParameter5)
        StoredProcQuery4.StoredProcName = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""1100"" Y=""30"" Width=""100"" Height=""1193"" />"
        StoredProcQuery5.Name = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        QueryParameter6.Name = "@pID_ANNAHMESCHEIN"
        QueryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter6.Value = New DevExpress.DataAccess.Expression("[Parameters.pID_KOPF]", GetType(Integer))
        StoredProcQuery5.Parameters.Add(QueryParameter6)
        StoredProcQuery5.StoredProcName = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""270"" Y=""30"" Width=""300"" Height=""71"" />"
        StoredProcQuery6.Name = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL"
        QueryParameter7.Name = "@pID_ANNAHMESCHEIN"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery6.Parameters.Add(QueryParameter7)
        StoredProcQuery6.StoredProcName = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL"
        StoredProcQuery7.MetaSerializable = "<Meta X=""1220"" Y=""30"" Width=""275"" Height=""173"" />"
        StoredProcQuery7.Name = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL"
        QueryParameter8.Name = "@pID_ANNAHMESCHEIN"
        QueryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery7.Parameters.Add(QueryParameter8)
        StoredProcQuery7.StoredProcName = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6, StoredProcQuery7})
        MasterDetailInfo1.DetailQueryName = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_ANNAHMESCHEIN"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        MasterDetailInfo1.Name = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_SELwfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL"
        MasterDetailInfo2.DetailQueryName = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_ANNAHMESCHEIN"
        RelationColumnInfo2.ParentKeyColumn = "ID_ANNAHMESCHEIN"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        MasterDetailInfo2.Name = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_SELcust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_" &
    "SEL"
        MasterDetailInfo3.DetailQueryName = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_ANNAHMESCHEIN"
        RelationColumnInfo3.ParentKeyColumn = "ID_ANNAHMESCHEIN"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        MasterDetailInfo4.DetailQueryName = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL"
        RelationColumnInfo4.NestedKeyColumn = "ID_ANNAHMESCHEIN"
        RelationColumnInfo4.ParentKeyColumn = "ID"
        MasterDetailInfo4.KeyColumns.Add(RelationColumnInfo4)
        MasterDetailInfo4.MasterQueryName = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3, MasterDetailInfo4})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbDetail, Me.ghCaption, Me.gfTotal})
        Me.DetailReport.DataMember = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL.wfp_REP_BRIRIVO_ANNAHMESCHEIN_SELwfp_REP_BRIRIVO_" &
    "ANNAHMESCHEIN_DETAIL_SEL"
        Me.DetailReport.DataSource = Me.sdsReport
        Me.DetailReport.Level = 0
        Me.DetailReport.Name = "DetailReport"
        '
        'dbDetail
        '
        Me.dbDetail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtData})
        Me.dbDetail.HeightF = 25.0!
        Me.dbDetail.Name = "dbDetail"
        '
        'xrtData
        '
        Me.xrtData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtData.Name = "xrtData"
        Me.xrtData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.xrtData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.xrtData.SizeF = New System.Drawing.SizeF(677.0!, 25.0!)
        Me.xrtData.StylePriority.UsePadding = False
        Me.xrtData.StylePriority.UseTextAlignment = False
        Me.xrtData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell4, Me.XrTableCell2, Me.XrTableCell5, Me.XrTableCell3, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORDNUNG]")})
        Me.XrTableCell1.Multiline = True
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.28879516691717827R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell4.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_TRANSPORTMITTEL_KURZ]")})
        Me.XrTableCell4.Multiline = True
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.6713550066137949R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TRANSPORTMITTEL_NR]")})
        Me.XrTableCell2.Multiline = True
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 0.49202972817808344R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MENGE]")})
        Me.XrTableCell5.Multiline = True
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.StylePriority.UsePadding = False
        Me.XrTableCell5.StylePriority.UseTextAlignment = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell5.TextFormatString = "{0:n2}"
        Me.XrTableCell5.Weight = 0.40037493797313506R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell3.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_ME_KURZ]")})
        Me.XrTableCell3.Multiline = True
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.32864591747830507R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell6.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_HOLZSORTE_KURZ]")})
        Me.XrTableCell6.Multiline = True
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.StylePriority.UsePadding = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.28879473867937594R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell7.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_HOLZART_KURZ]")})
        Me.XrTableCell7.Multiline = True
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.StylePriority.UsePadding = False
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.3087203280788405R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell8.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AUFTRAG_NAME]")})
        Me.XrTableCell8.Multiline = True
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.StylePriority.UsePadding = False
        Me.XrTableCell8.Text = "XrTableCell8"
        Me.XrTableCell8.Weight = 1.221284176081287R
        '
        'ghCaption
        '
        Me.ghCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtCaption})
        Me.ghCaption.HeightF = 25.0!
        Me.ghCaption.Name = "ghCaption"
        Me.ghCaption.RepeatEveryPage = True
        '
        'xrtCaption
        '
        Me.xrtCaption.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtCaption.Name = "xrtCaption"
        Me.xrtCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.xrtCaption.SizeF = New System.Drawing.SizeF(677.0!, 25.0!)
        Me.xrtCaption.StylePriority.UseFont = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.XrTableCell16})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableRow2.StylePriority.UsePadding = False
        Me.XrTableRow2.StylePriority.UseTextAlignment = False
        Me.XrTableRow2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Multiline = True
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.Text = "Nr."
        Me.XrTableCell9.Weight = 0.28879516691717827R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell10.Multiline = True
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UsePadding = False
        Me.XrTableCell10.Text = "Transportmittel"
        Me.XrTableCell10.Weight = 0.6713550066137949R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell11.Multiline = True
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.Text = "Transp. Nr."
        Me.XrTableCell11.Weight = 0.49202972817808344R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell12.Multiline = True
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UsePadding = False
        Me.XrTableCell12.Text = "Menge"
        Me.XrTableCell12.Weight = 0.40037475766248143R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.Multiline = True
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.Text = "Einheit"
        Me.XrTableCell13.Weight = 0.32864591747830507R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.Multiline = True
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UsePadding = False
        Me.XrTableCell14.Text = "HS"
        Me.XrTableCell14.Weight = 0.28879491899002957R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.Multiline = True
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.StylePriority.UsePadding = False
        Me.XrTableCell15.Text = "HA"
        Me.XrTableCell15.Weight = 0.3087203280788405R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableCell16.Multiline = True
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.StylePriority.UsePadding = False
        Me.XrTableCell16.Text = "Auftrag"
        Me.XrTableCell16.Weight = 1.221284176081287R
        '
        'gfTotal
        '
        Me.gfTotal.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtTotal})
        Me.gfTotal.HeightF = 34.375!
        Me.gfTotal.Name = "gfTotal"
        '
        'xrtTotal
        '
        Me.xrtTotal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtTotal.Name = "xrtTotal"
        Me.xrtTotal.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.xrtTotal.SizeF = New System.Drawing.SizeF(677.0!, 25.0!)
        Me.xrtTotal.StylePriority.UseFont = False
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell19, Me.XrTableCell20, Me.XrTableCell24})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableRow3.StylePriority.UsePadding = False
        Me.XrTableRow3.StylePriority.UseTextAlignment = False
        Me.XrTableRow3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell19.Multiline = True
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.Text = "Summe"
        Me.XrTableCell19.Weight = 1.4521799017090566R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell20.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([MENGE])")})
        Me.XrTableCell20.Multiline = True
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell20.StylePriority.UseBorders = False
        Me.XrTableCell20.StylePriority.UsePadding = False
        Me.XrTableCell20.StylePriority.UseTextAlignment = False
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell20.Summary = XrSummary1
        Me.XrTableCell20.Text = "Menge"
        Me.XrTableCell20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell20.TextFormatString = "{0:n2}"
        Me.XrTableCell20.Weight = 0.40037475766248143R
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableCell24.Multiline = True
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell24.StylePriority.UseBorders = False
        Me.XrTableCell24.StylePriority.UsePadding = False
        Me.XrTableCell24.Weight = 2.1474455752675228R
        '
        'xrlLieferschein
        '
        Me.xrlLieferschein.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlLieferschein.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 125.0!)
        Me.xrlLieferschein.Multiline = True
        Me.xrlLieferschein.Name = "xrlLieferschein"
        Me.xrlLieferschein.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLieferschein.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlLieferschein.StylePriority.UseFont = False
        Me.xrlLieferschein.Text = "Lieferschein"
        '
        'xrlLieferscheinVal
        '
        Me.xrlLieferscheinVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LI_NUMMER]")})
        Me.xrlLieferscheinVal.LocationFloat = New DevExpress.Utils.PointFloat(142.5741!, 125.0!)
        Me.xrlLieferscheinVal.Multiline = True
        Me.xrlLieferscheinVal.Name = "xrlLieferscheinVal"
        Me.xrlLieferscheinVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLieferscheinVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlLieferscheinVal.Text = "xrlTAVal"
        '
        'R_LgsaANH
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.DetailReport})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(75.0!, 75.0!, 100.0!, 100.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_ADR_Mandatnt})
        Me.Version = "19.1"
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ADR_Mandatnt As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents rtfMandantHeader As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrlNumerVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlNumer As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAnlieferungVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBMVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlTAVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAnlieferung As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBM As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlTA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLieferdatum As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLieferdatumVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrbcNummer As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbDetail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrtData As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghCaption As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrtCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents gfTotal As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents xrtTotal As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell24 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrpiDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrpiSeiteNummer As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrlLieferscheinVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLieferschein As DevExpress.XtraReports.UI.XRLabel
End Class
