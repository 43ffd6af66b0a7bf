Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraReports.Parameters

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class R_Vertrag_Selektionen
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_Vertrag_Selektionen))
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery7 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter9 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery8 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter10 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery9 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter11 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery10 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter12 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery11 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter13 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery12 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter14 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery13 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter15 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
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
        Dim MasterDetailInfo7 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo7 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo8 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo8 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo9 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo9 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo10 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo10 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo11 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo11 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Me.dbKopf = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlMandantName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMandantAdress = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMandantORT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlNUMMER = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVertragsdatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeNAME = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeSTRASSE = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeORT = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeFIX = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVertragsdatumFIX = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrtZustext1 = New DevExpress.XtraReports.UI.XRRichText()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrpbLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.drbMengen = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbMengen = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcMengenSelektion = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbMengen = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbMengen = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.drbPreis = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbPreis = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPreisSelektion = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbPreis = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbPreis = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rfbPreis = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrPageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrtZustext2 = New DevExpress.XtraReports.UI.XRRichText()
        Me.pIDs_KOPF = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrKunde = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me.xrtZustext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtZustext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbKopf
        '
        Me.dbKopf.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlMandantName, Me.xrlMandantAdress, Me.xrlMandantORT, Me.XrLine3, Me.xrlNUMMER, Me.xrlVertragsdatum, Me.xrlKundeNAME, Me.xrlKundeSTRASSE, Me.xrlKundeORT, Me.xrlKundeFIX, Me.xrlVertragsdatumFIX, Me.xrtZustext1})
        Me.dbKopf.Font = New DevExpress.Drawing.DXFont("Arial Narrow", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.dbKopf.HeightF = 356.25!
        Me.dbKopf.Name = "dbKopf"
        Me.dbKopf.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbKopf.StylePriority.UseFont = False
        Me.dbKopf.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrlMandantName
        '
        Me.xrlMandantName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME_MANDANT]")})
        Me.xrlMandantName.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, CType((DevExpress.Drawing.DXFontStyle.Italic Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle))
        Me.xrlMandantName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 24.31072!)
        Me.xrlMandantName.Name = "xrlMandantName"
        Me.xrlMandantName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMandantName.SizeF = New System.Drawing.SizeF(484.1087!, 28.20833!)
        Me.xrlMandantName.StylePriority.UseFont = False
        '
        'xrlMandantAdress
        '
        Me.xrlMandantAdress.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STRASSE_MANDANT]")})
        Me.xrlMandantAdress.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, CType((DevExpress.Drawing.DXFontStyle.Italic Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle))
        Me.xrlMandantAdress.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 52.51904!)
        Me.xrlMandantAdress.Name = "xrlMandantAdress"
        Me.xrlMandantAdress.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMandantAdress.SizeF = New System.Drawing.SizeF(484.1087!, 22.99999!)
        Me.xrlMandantAdress.StylePriority.UseFont = False
        Me.xrlMandantAdress.StylePriority.UseTextAlignment = False
        Me.xrlMandantAdress.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlMandantORT
        '
        Me.xrlMandantORT.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PLZ_MANDANT] + ' ' + [ORT_MANDANT]")})
        Me.xrlMandantORT.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, CType((DevExpress.Drawing.DXFontStyle.Italic Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle))
        Me.xrlMandantORT.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 75.51902!)
        Me.xrlMandantORT.Name = "xrlMandantORT"
        Me.xrlMandantORT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMandantORT.SizeF = New System.Drawing.SizeF(484.1088!, 22.99999!)
        Me.xrlMandantORT.StylePriority.UseFont = False
        Me.xrlMandantORT.StylePriority.UseTextAlignment = False
        Me.xrlMandantORT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLine3
        '
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 98.51904!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(699.0001!, 10.50002!)
        '
        'xrlNUMMER
        '
        Me.xrlNUMMER.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "'Vertrag ' + [NUMMER]")})
        Me.xrlNUMMER.Font = New DevExpress.Drawing.DXFont("Arial", 12.75!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlNUMMER.LocationFloat = New DevExpress.Utils.PointFloat(199.3371!, 168.7499!)
        Me.xrlNUMMER.Name = "xrlNUMMER"
        Me.xrlNUMMER.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNUMMER.SizeF = New System.Drawing.SizeF(301.7339!, 23.0!)
        Me.xrlNUMMER.StylePriority.UseFont = False
        Me.xrlNUMMER.StylePriority.UseTextAlignment = False
        Me.xrlNUMMER.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrlVertragsdatum
        '
        Me.xrlVertragsdatum.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlVertragsdatum.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlVertragsdatum.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_VERTRAG]")})
        Me.xrlVertragsdatum.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Bold Or DevExpress.Drawing.DXFontStyle.Italic), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlVertragsdatum.LocationFloat = New DevExpress.Utils.PointFloat(130.2916!, 210.5!)
        Me.xrlVertragsdatum.Name = "xrlVertragsdatum"
        Me.xrlVertragsdatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVertragsdatum.SizeF = New System.Drawing.SizeF(248.88!, 18.0!)
        Me.xrlVertragsdatum.StylePriority.UseBorderDashStyle = False
        Me.xrlVertragsdatum.StylePriority.UseBorders = False
        Me.xrlVertragsdatum.StylePriority.UseFont = False
        Me.xrlVertragsdatum.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'xrlKundeNAME
        '
        Me.xrlKundeNAME.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlKundeNAME.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlKundeNAME.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[VORNAME_KUNDE] + ' ' + [NAME_KUNDE]")})
        Me.xrlKundeNAME.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlKundeNAME.LocationFloat = New DevExpress.Utils.PointFloat(130.2917!, 228.5!)
        Me.xrlKundeNAME.Name = "xrlKundeNAME"
        Me.xrlKundeNAME.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeNAME.SizeF = New System.Drawing.SizeF(248.88!, 18.0!)
        Me.xrlKundeNAME.StylePriority.UseBorderDashStyle = False
        Me.xrlKundeNAME.StylePriority.UseBorders = False
        Me.xrlKundeNAME.StylePriority.UseFont = False
        '
        'xrlKundeSTRASSE
        '
        Me.xrlKundeSTRASSE.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlKundeSTRASSE.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlKundeSTRASSE.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STRASSE_KUNDE]")})
        Me.xrlKundeSTRASSE.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlKundeSTRASSE.LocationFloat = New DevExpress.Utils.PointFloat(130.2917!, 246.5!)
        Me.xrlKundeSTRASSE.Name = "xrlKundeSTRASSE"
        Me.xrlKundeSTRASSE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeSTRASSE.SizeF = New System.Drawing.SizeF(248.88!, 18.0!)
        Me.xrlKundeSTRASSE.StylePriority.UseBorderDashStyle = False
        Me.xrlKundeSTRASSE.StylePriority.UseBorders = False
        Me.xrlKundeSTRASSE.StylePriority.UseFont = False
        '
        'xrlKundeORT
        '
        Me.xrlKundeORT.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlKundeORT.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlKundeORT.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PLZ_KUNDE] + ' ' + [ORT_KUNDE]")})
        Me.xrlKundeORT.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlKundeORT.LocationFloat = New DevExpress.Utils.PointFloat(130.2917!, 264.4999!)
        Me.xrlKundeORT.Name = "xrlKundeORT"
        Me.xrlKundeORT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeORT.SizeF = New System.Drawing.SizeF(248.88!, 18.0!)
        Me.xrlKundeORT.StylePriority.UseBorderDashStyle = False
        Me.xrlKundeORT.StylePriority.UseBorders = False
        Me.xrlKundeORT.StylePriority.UseFont = False
        '
        'xrlKundeFIX
        '
        Me.xrlKundeFIX.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlKundeFIX.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlKundeFIX.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlKundeFIX.LocationFloat = New DevExpress.Utils.PointFloat(9.458287!, 228.5!)
        Me.xrlKundeFIX.Name = "xrlKundeFIX"
        Me.xrlKundeFIX.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKundeFIX.SizeF = New System.Drawing.SizeF(120.8333!, 53.99995!)
        Me.xrlKundeFIX.StylePriority.UseBorderDashStyle = False
        Me.xrlKundeFIX.StylePriority.UseBorders = False
        Me.xrlKundeFIX.StylePriority.UseFont = False
        Me.xrlKundeFIX.Text = "Kunde:"
        '
        'xrlVertragsdatumFIX
        '
        Me.xrlVertragsdatumFIX.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.xrlVertragsdatumFIX.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlVertragsdatumFIX.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlVertragsdatumFIX.LocationFloat = New DevExpress.Utils.PointFloat(9.458287!, 210.5!)
        Me.xrlVertragsdatumFIX.Name = "xrlVertragsdatumFIX"
        Me.xrlVertragsdatumFIX.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVertragsdatumFIX.SizeF = New System.Drawing.SizeF(120.8333!, 18.0!)
        Me.xrlVertragsdatumFIX.StylePriority.UseBorderDashStyle = False
        Me.xrlVertragsdatumFIX.StylePriority.UseBorders = False
        Me.xrlVertragsdatumFIX.StylePriority.UseFont = False
        Me.xrlVertragsdatumFIX.Text = "Vertragsdatum:"
        '
        'xrtZustext1
        '
        Me.xrtZustext1.CanShrink = True
        Me.xrtZustext1.Font = New DevExpress.Drawing.DXFont("Arial Narrow", 9.75!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrtZustext1.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 310.3333!)
        Me.xrtZustext1.Name = "xrtZustext1"
        Me.xrtZustext1.SerializableRtfString = resources.GetString("xrtZustext1.SerializableRtfString")
        Me.xrtZustext1.SizeF = New System.Drawing.SizeF(680.0!, 23.0!)
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpbLogo})
        Me.TopMargin.HeightF = 148.6666!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrpbLogo
        '
        Me.xrpbLogo.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrpbLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbLogo.ImageSource"))
        Me.xrpbLogo.LocationFloat = New DevExpress.Utils.PointFloat(466.6667!, 34.37502!)
        Me.xrpbLogo.Name = "xrpbLogo"
        Me.xrpbLogo.SizeF = New System.Drawing.SizeF(138.7503!, 114.2916!)
        Me.xrpbLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
        Me.xrpbLogo.StylePriority.UseBorders = False
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 46.875!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'drbMengen
        '
        Me.drbMengen.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbMengen, Me.rhbMengen, Me.ghbMengen})
        Me.drbMengen.DataMember = "wfp_REP_VERTRAG_KOPF_SEL.wfp_REP_VERTRAG_KOPF_SELwfp_REP_VERTRAG_MENGEN_SEL"
        Me.drbMengen.DataSource = Me.sdsReport
        Me.drbMengen.Level = 0
        Me.drbMengen.Name = "drbMengen"
        '
        'dbMengen
        '
        Me.dbMengen.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.dbMengen.HeightF = 18.0!
        Me.dbMengen.Name = "dbMengen"
        '
        'XrTable1
        '
        Me.XrTable1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(699.0!, 18.0!)
        Me.XrTable1.StylePriority.UseBorders = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.xrtcMengenSelektion})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.StylePriority.UseBorders = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEZEICHNUNG]")})
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.Weight = 0.723896819948668R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MENGE]")})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell2.Weight = 0.77538767943263652R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell3.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KURZ]")})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.Weight = 0.64960897567630189R
        '
        'xrtcMengenSelektion
        '
        Me.xrtcMengenSelektion.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtcMengenSelektion.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SELEKTION_NG]")})
        Me.xrtcMengenSelektion.Multiline = True
        Me.xrtcMengenSelektion.Name = "xrtcMengenSelektion"
        Me.xrtcMengenSelektion.StylePriority.UseBorders = False
        Me.xrtcMengenSelektion.Weight = 0.85110652494239357R
        '
        'rhbMengen
        '
        Me.rhbMengen.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel2})
        Me.rhbMengen.HeightF = 57.29167!
        Me.rhbMengen.Name = "rhbMengen"
        '
        'XrLabel2
        '
        Me.XrLabel2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 27.08333!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(100.0!, 16.75!)
        Me.XrLabel2.StylePriority.UseBorders = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "Positionen"
        '
        'ghbMengen
        '
        Me.ghbMengen.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.ghbMengen.HeightF = 18.0!
        Me.ghbMengen.Name = "ghbMengen"
        Me.ghbMengen.RepeatEveryPage = True
        '
        'XrTable2
        '
        Me.XrTable2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(699.0!, 18.0!)
        Me.XrTable2.StylePriority.UseBorders = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7})
        Me.XrTableRow2.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.StylePriority.UseBorders = False
        Me.XrTableRow2.StylePriority.UseFont = False
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.Text = "Pos. - Bezeichnung"
        Me.XrTableCell4.Weight = 0.7238968490841987R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.Text = "Pos. - Menge"
        Me.XrTableCell5.Weight = 0.77538775601572093R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.Text = "Pos. - Einheit"
        Me.XrTableCell6.Weight = 0.64960895587446348R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.Text = "Selektion"
        Me.XrTableCell7.Weight = 0.85110643902561693R
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=sqlserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated securi" &
    "ty=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""222"" Height=""81"" />"
        StoredProcQuery1.Name = "cust_wfp_REP_VERTRAG_KOPF_SEL"
        QueryParameter1.Name = "@ID_VERTRAG_KOPF"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(Integer))
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1})
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_VERTRAG_KOPF_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""20"" Y=""120"" Width=""259"" Height=""81"" />"
        StoredProcQuery2.Name = "cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL"
        QueryParameter2.Name = "@ID_VERTRAG_KOPF"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter2})
        StoredProcQuery2.StoredProcName = "cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""20"" Y=""220"" Width=""238"" Height=""221"" />"
        StoredProcQuery3.Name = "cust_wfp_REP_VERTRAG_MENGEN_SEL"
        QueryParameter3.Name = "@ID_VERTRAG_KOPF"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter3})
        StoredProcQuery3.StoredProcName = "cust_wfp_REP_VERTRAG_MENGEN_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""30"" Y=""460"" Width=""227"" Height=""41"" />"
        StoredProcQuery4.Name = "cust_wfp_REP_VERTRAG_PREIS_SEL"
        QueryParameter4.Name = "@ID_VERTRAG_KOPF"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(Integer))
        StoredProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter4})
        StoredProcQuery4.StoredProcName = "cust_wfp_REP_VERTRAG_PREIS_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""310"" Y=""30"" Width=""223"" Height=""3201"" />"
        StoredProcQuery5.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter5.Name = "@ID_ADRs"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter6.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter6.Type = GetType(Integer)
        QueryParameter6.ValueInfo = "0"
        StoredProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter5, QueryParameter6})
        StoredProcQuery5.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""840"" Y=""280"" Width=""223"" Height=""3141"" />"
        StoredProcQuery6.Name = "wfp_REP_ADR_KUNDE_SEL"
        QueryParameter7.Name = "@ID_ADRs"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_AdrKunde", GetType(String))
        QueryParameter8.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter8.Type = GetType(Integer)
        QueryParameter8.ValueInfo = "0"
        StoredProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter7, QueryParameter8})
        StoredProcQuery6.StoredProcName = "wfp_REP_ADR_KUNDE_SEL"
        StoredProcQuery7.MetaSerializable = "<Meta X=""820"" Y=""20"" Width=""222"" Height=""241"" />"
        StoredProcQuery7.Name = "wfp_REP_VERTRAG_ABSCHLAG_SEL"
        QueryParameter9.Name = "@ID_VERTRAG_KOPF"
        QueryParameter9.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter9.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery7.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter9})
        StoredProcQuery7.StoredProcName = "wfp_REP_VERTRAG_ABSCHLAG_SEL"
        StoredProcQuery8.MetaSerializable = "<Meta X=""570"" Y=""20"" Width=""244"" Height=""3961"" />"
        StoredProcQuery8.Name = "wfp_REP_VERTRAG_KOPF_SEL"
        QueryParameter10.Name = "@ID_VERTRAG_KOPF"
        QueryParameter10.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter10.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery8.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter10})
        StoredProcQuery8.StoredProcName = "wfp_REP_VERTRAG_KOPF_SEL"
        StoredProcQuery9.MetaSerializable = "<Meta X=""1080"" Y=""20"" Width=""207"" Height=""241"" />"
        StoredProcQuery9.Name = "wfp_REP_VERTRAG_MENGEN_SEL"
        QueryParameter11.Name = "@ID_VERTRAG_KOPF"
        QueryParameter11.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter11.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery9.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter11})
        StoredProcQuery9.StoredProcName = "wfp_REP_VERTRAG_MENGEN_SEL"
        StoredProcQuery10.MetaSerializable = "<Meta X=""1080"" Y=""270"" Width=""196"" Height=""221"" />"
        StoredProcQuery10.Name = "wfp_REP_VERTRAG_PREIS_SEL"
        QueryParameter12.Name = "@ID_VERTRAG_KOPF"
        QueryParameter12.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter12.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery10.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter12})
        StoredProcQuery10.StoredProcName = "wfp_REP_VERTRAG_PREIS_SEL"
        StoredProcQuery11.MetaSerializable = "<Meta X=""1310"" Y=""20"" Width=""203"" Height=""1041"" />"
        StoredProcQuery11.Name = "wfp_REP_VERTRAG_WAREN_SEL"
        QueryParameter13.Name = "@ID_VERTRAG_KOPF"
        QueryParameter13.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter13.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery11.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter13})
        StoredProcQuery11.StoredProcName = "wfp_REP_VERTRAG_WAREN_SEL"
        StoredProcQuery12.MetaSerializable = "<Meta X=""1520"" Y=""20"" Width=""191"" Height=""281"" />"
        StoredProcQuery12.Name = "wfp_REP_VERTRAG_ZERT_SEL"
        QueryParameter14.Name = "@ID_VERTRAG_KOPF"
        QueryParameter14.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter14.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery12.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter14})
        StoredProcQuery12.StoredProcName = "wfp_REP_VERTRAG_ZERT_SEL"
        StoredProcQuery13.MetaSerializable = "<Meta X=""1750"" Y=""20"" Width=""242"" Height=""1361"" />"
        StoredProcQuery13.Name = "wfp_REP_VERTRAG_ZUGEORDNETE_SEL"
        QueryParameter15.Name = "@ID_VERTRAG_KOPF"
        QueryParameter15.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter15.Value = New DevExpress.DataAccess.Expression("?pIDs_KOPF", GetType(String))
        StoredProcQuery13.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter15})
        StoredProcQuery13.StoredProcName = "wfp_REP_VERTRAG_ZUGEORDNETE_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6, StoredProcQuery7, StoredProcQuery8, StoredProcQuery9, StoredProcQuery10, StoredProcQuery11, StoredProcQuery12, StoredProcQuery13})
        MasterDetailInfo1.DetailQueryName = "cust_wfp_REP_VERTRAG_KOPF_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_RECH_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "cust_wfp_REP_VERTRAG_MENGEN_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_VERTRAG"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo3.DetailQueryName = "wfp_REP_VERTRAG_ABSCHLAG_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_VERTRAG_KOPF"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo4.DetailQueryName = "wfp_REP_VERTRAG_PREIS_SEL"
        RelationColumnInfo4.NestedKeyColumn = "ID_VERTRAG"
        RelationColumnInfo4.ParentKeyColumn = "ID"
        MasterDetailInfo4.KeyColumns.Add(RelationColumnInfo4)
        MasterDetailInfo4.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo5.DetailQueryName = "wfp_REP_VERTRAG_MENGEN_SEL"
        RelationColumnInfo5.NestedKeyColumn = "ID_VERTRAG"
        RelationColumnInfo5.ParentKeyColumn = "ID"
        MasterDetailInfo5.KeyColumns.Add(RelationColumnInfo5)
        MasterDetailInfo5.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo6.DetailQueryName = "wfp_REP_VERTRAG_WAREN_SEL"
        RelationColumnInfo6.NestedKeyColumn = "ID_VERTRAG_KOPF"
        RelationColumnInfo6.ParentKeyColumn = "ID"
        MasterDetailInfo6.KeyColumns.Add(RelationColumnInfo6)
        MasterDetailInfo6.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo7.DetailQueryName = "wfp_REP_VERTRAG_ZERT_SEL"
        RelationColumnInfo7.NestedKeyColumn = "ID_VERTRAG_KOPF"
        RelationColumnInfo7.ParentKeyColumn = "ID"
        MasterDetailInfo7.KeyColumns.Add(RelationColumnInfo7)
        MasterDetailInfo7.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo8.DetailQueryName = "wfp_REP_VERTRAG_ZUGEORDNETE_SEL"
        RelationColumnInfo8.NestedKeyColumn = "ID_VERTRAG_KOPF_KV"
        RelationColumnInfo8.ParentKeyColumn = "ID"
        MasterDetailInfo8.KeyColumns.Add(RelationColumnInfo8)
        MasterDetailInfo8.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo9.DetailQueryName = "cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL"
        RelationColumnInfo9.NestedKeyColumn = "ID_VERTRAG_MENGEN"
        RelationColumnInfo9.ParentKeyColumn = "ID"
        MasterDetailInfo9.KeyColumns.Add(RelationColumnInfo9)
        MasterDetailInfo9.MasterQueryName = "wfp_REP_VERTRAG_MENGEN_SEL"
        MasterDetailInfo10.DetailQueryName = "wfp_REP_ADR_MANDANT_SEL"
        RelationColumnInfo10.NestedKeyColumn = "ID"
        RelationColumnInfo10.ParentKeyColumn = "ID_MANDANT"
        MasterDetailInfo10.KeyColumns.Add(RelationColumnInfo10)
        MasterDetailInfo10.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        MasterDetailInfo11.DetailQueryName = "wfp_REP_ADR_KUNDE_SEL"
        RelationColumnInfo11.NestedKeyColumn = "ID"
        RelationColumnInfo11.ParentKeyColumn = "ID_KUNDE"
        MasterDetailInfo11.KeyColumns.Add(RelationColumnInfo11)
        MasterDetailInfo11.MasterQueryName = "wfp_REP_VERTRAG_KOPF_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3, MasterDetailInfo4, MasterDetailInfo5, MasterDetailInfo6, MasterDetailInfo7, MasterDetailInfo8, MasterDetailInfo9, MasterDetailInfo10, MasterDetailInfo11})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo2})
        Me.PageFooter.HeightF = 52.08333!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(532.2917!, 29.08331!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(143.0127!, 23.0!)
        Me.XrPageInfo2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrPageInfo2.TextFormatString = "Seite {0}/{1}"
        '
        'drbPreis
        '
        Me.drbPreis.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbPreis, Me.rhbPreis, Me.ghbPreis, Me.rfbPreis})
        Me.drbPreis.DataMember = "wfp_REP_VERTRAG_KOPF_SEL.wfp_REP_VERTRAG_KOPF_SELwfp_REP_VERTRAG_PREIS_SEL"
        Me.drbPreis.DataSource = Me.sdsReport
        Me.drbPreis.Level = 1
        Me.drbPreis.Name = "drbPreis"
        '
        'dbPreis
        '
        Me.dbPreis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable4})
        Me.dbPreis.HeightF = 18.0!
        Me.dbPreis.Name = "dbPreis"
        '
        'XrTable4
        '
        Me.XrTable4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTable4.LocationFloat = New DevExpress.Utils.PointFloat(1.000023!, 0.0!)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.XrTable4.SizeF = New System.Drawing.SizeF(699.0!, 18.0!)
        Me.XrTable4.StylePriority.UseBorders = False
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.xrtcPreisSelektion})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.StylePriority.UseBorders = False
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEZEICHNUNG]")})
        Me.XrTableCell13.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.StylePriority.UseFont = False
        Me.XrTableCell13.Weight = 0.723896819948668R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PREIS]")})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseTextAlignment = False
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell14.Weight = 0.77538767943263652R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KURZ]")})
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.Weight = 0.64960897567630189R
        '
        'xrtcPreisSelektion
        '
        Me.xrtcPreisSelektion.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtcPreisSelektion.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SELEKTION_NG]")})
        Me.xrtcPreisSelektion.Multiline = True
        Me.xrtcPreisSelektion.Name = "xrtcPreisSelektion"
        Me.xrtcPreisSelektion.StylePriority.UseBorders = False
        Me.xrtcPreisSelektion.Weight = 0.85110652494239357R
        '
        'rhbPreis
        '
        Me.rhbPreis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1})
        Me.rhbPreis.HeightF = 59.375!
        Me.rhbPreis.Name = "rhbPreis"
        '
        'XrLabel1
        '
        Me.XrLabel1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 25.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(100.0!, 18.0!)
        Me.XrLabel1.StylePriority.UseBorders = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "Preise"
        '
        'ghbPreis
        '
        Me.ghbPreis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable3})
        Me.ghbPreis.HeightF = 18.0!
        Me.ghbPreis.Name = "ghbPreis"
        Me.ghbPreis.RepeatEveryPage = True
        '
        'XrTable3
        '
        Me.XrTable3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(1.000023!, 0.0!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(699.0!, 18.0!)
        Me.XrTable3.StylePriority.UseBorders = False
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12})
        Me.XrTableRow3.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, CType((DevExpress.Drawing.DXFontStyle.Regular Or DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.StylePriority.UseBorders = False
        Me.XrTableRow3.StylePriority.UseFont = False
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.Text = "Preis - Bezeichnung"
        Me.XrTableCell9.Weight = 0.7238968490841987R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.Text = "Preis  - Preis"
        Me.XrTableCell10.Weight = 0.77538775601572093R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.Text = "Preis  - Einheit"
        Me.XrTableCell11.Weight = 0.64960895587446348R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.Text = "Selektion"
        Me.XrTableCell12.Weight = 0.85110643902561693R
        '
        'rfbPreis
        '
        Me.rfbPreis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageBreak1})
        Me.rfbPreis.HeightF = 2.0!
        Me.rfbPreis.Name = "rfbPreis"
        '
        'XrPageBreak1
        '
        Me.XrPageBreak1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrPageBreak1.Name = "XrPageBreak1"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtZustext2})
        Me.ReportFooter.HeightF = 43.75!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'xrtZustext2
        '
        Me.xrtZustext2.CanShrink = True
        Me.xrtZustext2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.75!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point)
        Me.xrtZustext2.LocationFloat = New DevExpress.Utils.PointFloat(1.000023!, 9.999974!)
        Me.xrtZustext2.Name = "xrtZustext2"
        Me.xrtZustext2.SerializableRtfString = resources.GetString("xrtZustext2.SerializableRtfString")
        Me.xrtZustext2.SizeF = New System.Drawing.SizeF(698.0!, 23.0!)
        '
        'pIDs_KOPF
        '
        Me.pIDs_KOPF.Enabled = False
        Me.pIDs_KOPF.Name = "pIDs_KOPF"
        Me.pIDs_KOPF.Type = GetType(Integer)
        Me.pIDs_KOPF.ValueInfo = "0"
        Me.pIDs_KOPF.Visible = False
        '
        'pID_AdrKunde
        '
        Me.pID_AdrKunde.Enabled = False
        Me.pID_AdrKunde.Name = "pID_AdrKunde"
        Me.pID_AdrKunde.Visible = False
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
        'R_Vertrag_Selektionen
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbKopf, Me.TopMargin, Me.BottomMargin, Me.drbMengen, Me.PageFooter, Me.drbPreis, Me.ReportFooter})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_VERTRAG_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Margins = New DevExpress.Drawing.DXMargins(83.0!, 67.0!, 149.0!, 47.0!)
        Me.ParameterPanelLayoutItems.AddRange(New DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem() {New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pIDs_KOPF, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrKunde, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pIDs_KOPF, Me.pID_ACL, Me.pID_USERS, Me.pID_AdrKunde, Me.pID_AdrMandant})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "22.1"
        CType(Me.xrtZustext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtZustext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
