<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_EUDR
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_EUDR))
        Dim XrWatermark1 As DevExpress.XtraReports.UI.XRWatermark = New DevExpress.XtraReports.UI.XRWatermark()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.tblKopf = New DevExpress.XtraReports.UI.XRTable()
        Me.rowReferenzCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellReferenzCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellTaetigkeitCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowReferenz = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellReferenz = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellTaetigkeit = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowInterneRefCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellInterneRefCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowInterneRef = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellInterneRef = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowOperatorCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellOperatorCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowOpName = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellOpNameCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellOpName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowOpAdresse = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellOpAdresseCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellOpAdresse = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowOpLand = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellOpLandCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellOpLand = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellOpIsoCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellOpIso = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowOpVat = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellOpVatCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellOpVat = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowVertreterCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellVertreterCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowVtName = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellVtNameCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellVtName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowVtAdresse = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellVtAdresseCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellVtAdresse = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowVtLand = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellVtLandCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellVtLand = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellVtIsoCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellVtIso = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellLeer11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowRohstoffe = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellRohstoffe = New DevExpress.XtraReports.UI.XRTableCell()
        Me.phKopf = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.lblStatus = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTitel = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblErstelltAm = New DevExpress.XtraReports.UI.XRLabel()
        Me.drProdukt = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dProdukt = New DevExpress.XtraReports.UI.DetailBand()
        Me.pnlHs = New DevExpress.XtraReports.UI.XRPanel()
        Me.lblHsKapitel = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblHsPosition = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblHsBeschreibung = New DevExpress.XtraReports.UI.XRLabel()
        Me.tblMenge = New DevExpress.XtraReports.UI.XRTable()
        Me.rowMengeCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellBeschreibungCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellNettoCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSchaetzungCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellEinheitenCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowMenge = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellBeschreibung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellNetto = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSchaetzung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellEinheiten = New DevExpress.XtraReports.UI.XRTableCell()
        Me.drArten = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.rhArten = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.tblArtenCap = New DevExpress.XtraReports.UI.XRTable()
        Me.rowArtenCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellWissNameCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellGebrNameCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.dArten = New DevExpress.XtraReports.UI.DetailBand()
        Me.tblArten = New DevExpress.XtraReports.UI.XRTable()
        Me.rowArten = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellWissName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellGebrName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.drErzeuger = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.rhErzeuger = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.tblErzeugerCap = New DevExpress.XtraReports.UI.XRTable()
        Me.rowErzeugerCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellErzeugerCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellErzLandCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.dErzeuger = New DevExpress.XtraReports.UI.DetailBand()
        Me.tblErzeuger = New DevExpress.XtraReports.UI.XRTable()
        Me.rowErzeuger = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellErzeuger = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellErzLand = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghProduct = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell38 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rfAenderungen = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.lblAenderungen = New DevExpress.XtraReports.UI.XRLabel()
        Me.tblAenderungen = New DevExpress.XtraReports.UI.XRTable()
        Me.rowAendCap = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellAendStatusCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellAendDatumCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellAendUserCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowAendErstellt = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellErstelltCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellErstelltDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellErstelltUser = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowAendEingereicht = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellEingereichtCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellEingereichtDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellEingereichtUser = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowAendAmend = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellAmendCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellAmendDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellAmendUser = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rowAendVerfuegbar = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellVerfuegbarCap = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellVerfuegbarDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellVerfuegbarUser = New DevExpress.XtraReports.UI.XRTableCell()
        Me.pfFuss = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.lblSprache = New DevExpress.XtraReports.UI.XRLabel()
        Me.xpiSeite = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.xsValue = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.xsCaption = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.xsField = New DevExpress.XtraReports.UI.XRControlStyle()
        CType(Me.tblKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblMenge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblArtenCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblArten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblErzeugerCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblErzeuger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblAenderungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 52.08333!
        Me.TopMargin.Name = "TopMargin"
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 50.0!
        Me.BottomMargin.Name = "BottomMargin"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.tblKopf})
        Me.Detail.HeightF = 236.0!
        Me.Detail.Name = "Detail"
        '
        'tblKopf
        '
        Me.tblKopf.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.tblKopf.Name = "tblKopf"
        Me.tblKopf.Padding = New DevExpress.XtraPrinting.PaddingInfo(4.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.tblKopf.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.rowReferenzCap, Me.rowReferenz, Me.rowInterneRefCap, Me.rowInterneRef, Me.rowOperatorCap, Me.rowOpName, Me.rowOpAdresse, Me.rowOpLand, Me.rowOpVat, Me.rowVertreterCap, Me.rowVtName, Me.rowVtAdresse, Me.rowVtLand, Me.rowRohstoffe})
        Me.tblKopf.SizeF = New System.Drawing.SizeF(725.0!, 236.0!)
        Me.tblKopf.StylePriority.UsePadding = False
        '
        'rowReferenzCap
        '
        Me.rowReferenzCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellReferenzCap, Me.cellTaetigkeitCap})
        Me.rowReferenzCap.Name = "rowReferenzCap"
        Me.rowReferenzCap.Weight = 18.0R
        '
        'cellReferenzCap
        '
        Me.cellReferenzCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellReferenzCap.Name = "cellReferenzCap"
        Me.cellReferenzCap.StyleName = "xsCaption"
        Me.cellReferenzCap.StylePriority.UseBorders = False
        Me.cellReferenzCap.Text = "1. Referenznummer"
        Me.cellReferenzCap.Weight = 372.0R
        '
        'cellTaetigkeitCap
        '
        Me.cellTaetigkeitCap.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellTaetigkeitCap.Name = "cellTaetigkeitCap"
        Me.cellTaetigkeitCap.StyleName = "xsCaption"
        Me.cellTaetigkeitCap.StylePriority.UseBorders = False
        Me.cellTaetigkeitCap.Text = "2. Tätigkeit"
        Me.cellTaetigkeitCap.Weight = 353.0R
        '
        'rowReferenz
        '
        Me.rowReferenz.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellReferenz, Me.cellTaetigkeit})
        Me.rowReferenz.Name = "rowReferenz"
        Me.rowReferenz.Weight = 18.0R
        '
        'cellReferenz
        '
        Me.cellReferenz.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellReferenz.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[REFERENZNUMMER]")})
        Me.cellReferenz.Name = "cellReferenz"
        Me.cellReferenz.StyleName = "xsValue"
        Me.cellReferenz.StylePriority.UseBorders = False
        Me.cellReferenz.Text = "[REFERENZNUMMER]"
        Me.cellReferenz.Weight = 372.0R
        '
        'cellTaetigkeit
        '
        Me.cellTaetigkeit.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.cellTaetigkeit.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_ACTIVITY_TYPE_WERT]")})
        Me.cellTaetigkeit.Name = "cellTaetigkeit"
        Me.cellTaetigkeit.StyleName = "xsValue"
        Me.cellTaetigkeit.StylePriority.UseBorders = False
        Me.cellTaetigkeit.Text = "[TAETIGKEIT]"
        Me.cellTaetigkeit.Weight = 353.0R
        '
        'rowInterneRefCap
        '
        Me.rowInterneRefCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellInterneRefCap, Me.cellLeer1})
        Me.rowInterneRefCap.Name = "rowInterneRefCap"
        Me.rowInterneRefCap.Weight = 18.0R
        '
        'cellInterneRefCap
        '
        Me.cellInterneRefCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellInterneRefCap.Name = "cellInterneRefCap"
        Me.cellInterneRefCap.StyleName = "xsCaption"
        Me.cellInterneRefCap.StylePriority.UseBorders = False
        Me.cellInterneRefCap.Text = "Interne Ref. des Unternehmens"
        Me.cellInterneRefCap.Weight = 372.0R
        '
        'cellLeer1
        '
        Me.cellLeer1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer1.Name = "cellLeer1"
        Me.cellLeer1.StylePriority.UseBorders = False
        Me.cellLeer1.Weight = 353.0R
        '
        'rowInterneRef
        '
        Me.rowInterneRef.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellInterneRef, Me.cellLeer2})
        Me.rowInterneRef.Name = "rowInterneRef"
        Me.rowInterneRef.Weight = 18.0R
        '
        'cellInterneRef
        '
        Me.cellInterneRef.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellInterneRef.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        Me.cellInterneRef.Name = "cellInterneRef"
        Me.cellInterneRef.StyleName = "xsValue"
        Me.cellInterneRef.StylePriority.UseBorders = False
        Me.cellInterneRef.Text = "[INTERNE_REFERENZ]"
        Me.cellInterneRef.Weight = 372.0R
        '
        'cellLeer2
        '
        Me.cellLeer2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer2.Name = "cellLeer2"
        Me.cellLeer2.StylePriority.UseBorders = False
        Me.cellLeer2.Weight = 353.0R
        '
        'rowOperatorCap
        '
        Me.rowOperatorCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellOperatorCap, Me.cellLeer3})
        Me.rowOperatorCap.Name = "rowOperatorCap"
        Me.rowOperatorCap.Weight = 18.0R
        '
        'cellOperatorCap
        '
        Me.cellOperatorCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellOperatorCap.Name = "cellOperatorCap"
        Me.cellOperatorCap.StyleName = "xsCaption"
        Me.cellOperatorCap.StylePriority.UseBorders = False
        Me.cellOperatorCap.Text = "3. Name und Adresse des Marktteilnehmers/Händlers"
        Me.cellOperatorCap.Weight = 372.0R
        '
        'cellLeer3
        '
        Me.cellLeer3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer3.Name = "cellLeer3"
        Me.cellLeer3.StylePriority.UseBorders = False
        Me.cellLeer3.Weight = 353.0R
        '
        'rowOpName
        '
        Me.rowOpName.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellOpNameCap, Me.cellOpName, Me.cellLeer4})
        Me.rowOpName.Name = "rowOpName"
        Me.rowOpName.Weight = 18.0R
        '
        'cellOpNameCap
        '
        Me.cellOpNameCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellOpNameCap.Name = "cellOpNameCap"
        Me.cellOpNameCap.StyleName = "xsCaption"
        Me.cellOpNameCap.StylePriority.UseBorders = False
        Me.cellOpNameCap.Text = "Name"
        Me.cellOpNameCap.Weight = 80.0R
        '
        'cellOpName
        '
        Me.cellOpName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([IST_ADR_EUDR], [ADR_EUDR_NAME], [ADR_MANDANT_NAME])")})
        Me.cellOpName.Name = "cellOpName"
        Me.cellOpName.StyleName = "xsValue"
        Me.cellOpName.Text = "[OP_NAME]"
        Me.cellOpName.Weight = 292.0R
        '
        'cellLeer4
        '
        Me.cellLeer4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer4.Name = "cellLeer4"
        Me.cellLeer4.StylePriority.UseBorders = False
        Me.cellLeer4.Weight = 353.0R
        '
        'rowOpAdresse
        '
        Me.rowOpAdresse.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellOpAdresseCap, Me.cellOpAdresse, Me.cellLeer5})
        Me.rowOpAdresse.Name = "rowOpAdresse"
        Me.rowOpAdresse.Weight = 18.0R
        '
        'cellOpAdresseCap
        '
        Me.cellOpAdresseCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellOpAdresseCap.Name = "cellOpAdresseCap"
        Me.cellOpAdresseCap.StyleName = "xsCaption"
        Me.cellOpAdresseCap.StylePriority.UseBorders = False
        Me.cellOpAdresseCap.Text = "Adresse"
        Me.cellOpAdresseCap.Weight = 80.0R
        '
        'cellOpAdresse
        '
        Me.cellOpAdresse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([IST_ADR_EUDR], [ADR_EUDR_ADRESSE], [ADR_MANDANT_ADRESSE])")})
        Me.cellOpAdresse.Name = "cellOpAdresse"
        Me.cellOpAdresse.StyleName = "xsValue"
        Me.cellOpAdresse.Text = "[OP_ADRESSE]"
        Me.cellOpAdresse.Weight = 292.0R
        '
        'cellLeer5
        '
        Me.cellLeer5.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer5.Name = "cellLeer5"
        Me.cellLeer5.StylePriority.UseBorders = False
        Me.cellLeer5.Weight = 353.0R
        '
        'rowOpLand
        '
        Me.rowOpLand.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellOpLandCap, Me.cellOpLand, Me.cellOpIsoCap, Me.cellOpIso, Me.cellLeer6})
        Me.rowOpLand.Name = "rowOpLand"
        Me.rowOpLand.Weight = 18.0R
        '
        'cellOpLandCap
        '
        Me.cellOpLandCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellOpLandCap.Name = "cellOpLandCap"
        Me.cellOpLandCap.StyleName = "xsCaption"
        Me.cellOpLandCap.StylePriority.UseBorders = False
        Me.cellOpLandCap.Text = "Land"
        Me.cellOpLandCap.Weight = 80.0R
        '
        'cellOpLand
        '
        Me.cellOpLand.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([IST_ADR_EUDR], [ADR_EUDR_NATIONEN_LANG], [ADR_MANDANT_NATIONEN_LANG])")})
        Me.cellOpLand.Name = "cellOpLand"
        Me.cellOpLand.StyleName = "xsValue"
        Me.cellOpLand.Text = "[OP_LAND]"
        Me.cellOpLand.Weight = 100.0R
        '
        'cellOpIsoCap
        '
        Me.cellOpIsoCap.Name = "cellOpIsoCap"
        Me.cellOpIsoCap.StyleName = "xsCaption"
        Me.cellOpIsoCap.Text = "ISO-Ländercode"
        Me.cellOpIsoCap.Weight = 115.0R
        Me.cellOpIsoCap.WordWrap = False
        '
        'cellOpIso
        '
        Me.cellOpIso.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([IST_ADR_EUDR], [ADR_EUDR_NATIONEN], [ADR_MANDANT_NATIONEN])")})
        Me.cellOpIso.Name = "cellOpIso"
        Me.cellOpIso.StyleName = "xsValue"
        Me.cellOpIso.Text = "[OP_ISO]"
        Me.cellOpIso.Weight = 77.0R
        '
        'cellLeer6
        '
        Me.cellLeer6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer6.Name = "cellLeer6"
        Me.cellLeer6.StylePriority.UseBorders = False
        Me.cellLeer6.Weight = 353.0R
        '
        'rowOpVat
        '
        Me.rowOpVat.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellOpVatCap, Me.cellOpVat, Me.cellLeer7})
        Me.rowOpVat.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Not IsNullOrEmpty(Iif([IST_ADR_EUDR], [ADR_EUDR_IDEN_VALUE], [ADR_MANDANT_I" & _
                    "DEN_VALUE]))")})
        Me.rowOpVat.Name = "rowOpVat"
        Me.rowOpVat.Weight = 18.0R
        '
        'cellOpVatCap
        '
        Me.cellOpVatCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellOpVatCap.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Upper(Iif([IST_ADR_EUDR], [ADR_EUDR_IDEN_TYP], [ADR_MANDANT_IDEN_TYP]))")})
        Me.cellOpVatCap.Name = "cellOpVatCap"
        Me.cellOpVatCap.StyleName = "xsCaption"
        Me.cellOpVatCap.StylePriority.UseBorders = False
        Me.cellOpVatCap.Text = "VAT"
        Me.cellOpVatCap.Weight = 80.0R
        '
        'cellOpVat
        '
        Me.cellOpVat.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([IST_ADR_EUDR], [ADR_EUDR_IDEN_VALUE], [ADR_MANDANT_IDEN_VALUE])")})
        Me.cellOpVat.Name = "cellOpVat"
        Me.cellOpVat.StyleName = "xsValue"
        Me.cellOpVat.Text = "[OP_VAT]"
        Me.cellOpVat.Weight = 292.0R
        '
        'cellLeer7
        '
        Me.cellLeer7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer7.Name = "cellLeer7"
        Me.cellLeer7.StylePriority.UseBorders = False
        Me.cellLeer7.Weight = 353.0R
        '
        'rowVertreterCap
        '
        Me.rowVertreterCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellVertreterCap, Me.cellLeer8})
        Me.rowVertreterCap.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "[IST_ADR_EUDR]")})
        Me.rowVertreterCap.Name = "rowVertreterCap"
        Me.rowVertreterCap.Weight = 18.0R
        '
        'cellVertreterCap
        '
        Me.cellVertreterCap.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellVertreterCap.Name = "cellVertreterCap"
        Me.cellVertreterCap.StyleName = "xsCaption"
        Me.cellVertreterCap.StylePriority.UseBorders = False
        Me.cellVertreterCap.Text = "Bevollmächtigter"
        Me.cellVertreterCap.Weight = 372.0R
        '
        'cellLeer8
        '
        Me.cellLeer8.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer8.Name = "cellLeer8"
        Me.cellLeer8.StylePriority.UseBorders = False
        Me.cellLeer8.Weight = 353.0R
        '
        'rowVtName
        '
        Me.rowVtName.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellVtNameCap, Me.cellVtName, Me.cellLeer9})
        Me.rowVtName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "[IST_ADR_EUDR]")})
        Me.rowVtName.Name = "rowVtName"
        Me.rowVtName.Weight = 18.0R
        '
        'cellVtNameCap
        '
        Me.cellVtNameCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellVtNameCap.Name = "cellVtNameCap"
        Me.cellVtNameCap.StyleName = "xsCaption"
        Me.cellVtNameCap.StylePriority.UseBorders = False
        Me.cellVtNameCap.Text = "Name"
        Me.cellVtNameCap.Weight = 80.0R
        '
        'cellVtName
        '
        Me.cellVtName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_MANDANT_NAME]")})
        Me.cellVtName.Name = "cellVtName"
        Me.cellVtName.StyleName = "xsValue"
        Me.cellVtName.Text = "[VT_NAME]"
        Me.cellVtName.Weight = 292.0R
        '
        'cellLeer9
        '
        Me.cellLeer9.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer9.Name = "cellLeer9"
        Me.cellLeer9.StylePriority.UseBorders = False
        Me.cellLeer9.Weight = 353.0R
        '
        'rowVtAdresse
        '
        Me.rowVtAdresse.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellVtAdresseCap, Me.cellVtAdresse, Me.cellLeer10})
        Me.rowVtAdresse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "[IST_ADR_EUDR]")})
        Me.rowVtAdresse.Name = "rowVtAdresse"
        Me.rowVtAdresse.Weight = 18.0R
        '
        'cellVtAdresseCap
        '
        Me.cellVtAdresseCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellVtAdresseCap.Name = "cellVtAdresseCap"
        Me.cellVtAdresseCap.StyleName = "xsCaption"
        Me.cellVtAdresseCap.StylePriority.UseBorders = False
        Me.cellVtAdresseCap.Text = "Adresse"
        Me.cellVtAdresseCap.Weight = 80.0R
        '
        'cellVtAdresse
        '
        Me.cellVtAdresse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_MANDANT_ADRESSE]")})
        Me.cellVtAdresse.Name = "cellVtAdresse"
        Me.cellVtAdresse.StyleName = "xsValue"
        Me.cellVtAdresse.Text = "[VT_ADRESSE]"
        Me.cellVtAdresse.Weight = 292.0R
        '
        'cellLeer10
        '
        Me.cellLeer10.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer10.Name = "cellLeer10"
        Me.cellLeer10.StylePriority.UseBorders = False
        Me.cellLeer10.Weight = 353.0R
        '
        'rowVtLand
        '
        Me.rowVtLand.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellVtLandCap, Me.cellVtLand, Me.cellVtIsoCap, Me.cellVtIso, Me.cellLeer11})
        Me.rowVtLand.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "[IST_ADR_EUDR]")})
        Me.rowVtLand.Name = "rowVtLand"
        Me.rowVtLand.Weight = 18.0R
        '
        'cellVtLandCap
        '
        Me.cellVtLandCap.Borders = CType(DevExpress.XtraPrinting.BorderSide.Left, DevExpress.XtraPrinting.BorderSide)
        Me.cellVtLandCap.Name = "cellVtLandCap"
        Me.cellVtLandCap.StyleName = "xsCaption"
        Me.cellVtLandCap.StylePriority.UseBorders = False
        Me.cellVtLandCap.Text = "Land"
        Me.cellVtLandCap.Weight = 80.0R
        '
        'cellVtLand
        '
        Me.cellVtLand.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_MANDANT_NATIONEN_LANG]")})
        Me.cellVtLand.Name = "cellVtLand"
        Me.cellVtLand.StyleName = "xsValue"
        Me.cellVtLand.Text = "[VT_LAND]"
        Me.cellVtLand.Weight = 100.0R
        '
        'cellVtIsoCap
        '
        Me.cellVtIsoCap.Name = "cellVtIsoCap"
        Me.cellVtIsoCap.StyleName = "xsCaption"
        Me.cellVtIsoCap.Text = "ISO-Ländercode"
        Me.cellVtIsoCap.Weight = 115.0R
        Me.cellVtIsoCap.WordWrap = False
        '
        'cellVtIso
        '
        Me.cellVtIso.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_MANDANT_NATIONEN]")})
        Me.cellVtIso.Name = "cellVtIso"
        Me.cellVtIso.StyleName = "xsValue"
        Me.cellVtIso.Text = "[VT_ISO]"
        Me.cellVtIso.Weight = 77.0R
        '
        'cellLeer11
        '
        Me.cellLeer11.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellLeer11.Name = "cellLeer11"
        Me.cellLeer11.StylePriority.UseBorders = False
        Me.cellLeer11.Weight = 353.0R
        '
        'rowRohstoffe
        '
        Me.rowRohstoffe.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellRohstoffe})
        Me.rowRohstoffe.Name = "rowRohstoffe"
        Me.rowRohstoffe.Weight = 2.0000152587890625R
        '
        'cellRohstoffe
        '
        Me.cellRohstoffe.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.cellRohstoffe.Name = "cellRohstoffe"
        Me.cellRohstoffe.StylePriority.UseBorders = False
        Me.cellRohstoffe.StylePriority.UseTextAlignment = False
        Me.cellRohstoffe.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellRohstoffe.Weight = 725.0R
        '
        'phKopf
        '
        Me.phKopf.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblStatus, Me.lblTitel, Me.lblErstelltAm})
        Me.phKopf.HeightF = 30.0!
        Me.phKopf.Name = "phKopf"
        '
        'lblStatus
        '
        Me.lblStatus.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "'Status : ' + [T_EUDR_STATUS_LANG]")})
        Me.lblStatus.Font = New DevExpress.Drawing.DXFont("Arial", 13.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblStatus.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.lblStatus.SizeF = New System.Drawing.SizeF(240.0!, 28.0!)
        Me.lblStatus.StylePriority.UseFont = False
        Me.lblStatus.StylePriority.UsePadding = False
        Me.lblStatus.StylePriority.UseTextAlignment = False
        Me.lblStatus.Text = "Status : [STATUS]"
        Me.lblStatus.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'lblTitel
        '
        Me.lblTitel.Font = New DevExpress.Drawing.DXFont("Arial", 13.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblTitel.LocationFloat = New DevExpress.Utils.PointFloat(240.0!, 0.0!)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.SizeF = New System.Drawing.SizeF(185.0!, 28.0!)
        Me.lblTitel.StylePriority.UseFont = False
        Me.lblTitel.StylePriority.UseTextAlignment = False
        Me.lblTitel.Text = "Sorgfaltserklärung"
        Me.lblTitel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomCenter
        '
        'lblErstelltAm
        '
        Me.lblErstelltAm.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "'Erstellt am : ' + FormatString('{0:dd.MM.yyyy HH:mm:ss}', Now())")})
        Me.lblErstelltAm.Font = New DevExpress.Drawing.DXFont("Arial", 13.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblErstelltAm.LocationFloat = New DevExpress.Utils.PointFloat(425.0!, 0.0!)
        Me.lblErstelltAm.Name = "lblErstelltAm"
        Me.lblErstelltAm.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.lblErstelltAm.SizeF = New System.Drawing.SizeF(300.0!, 28.0!)
        Me.lblErstelltAm.StylePriority.UseFont = False
        Me.lblErstelltAm.StylePriority.UsePadding = False
        Me.lblErstelltAm.StylePriority.UseTextAlignment = False
        Me.lblErstelltAm.Text = "Erstellt am : [ERSTELLT_AM]"
        Me.lblErstelltAm.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomRight
        '
        'drProdukt
        '
        Me.drProdukt.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dProdukt, Me.drArten, Me.drErzeuger, Me.ghProduct})
        Me.drProdukt.DataMember = "wfp_REP_EUDR_SEL.wfp_REP_EUDR_SELwfp_REP_EUDR_PRODUKT_SEL"
        Me.drProdukt.DataSource = Me.sdsReport
        Me.drProdukt.Level = 0
        Me.drProdukt.Name = "drProdukt"
        Me.drProdukt.ReportPrintOptions.DetailCountOnEmptyDataSource = 0
        '
        'dProdukt
        '
        Me.dProdukt.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.pnlHs, Me.tblMenge})
        Me.dProdukt.HeightF = 123.4034!
        Me.dProdukt.Name = "dProdukt"
        '
        'pnlHs
        '
        Me.pnlHs.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.pnlHs.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblHsKapitel, Me.lblHsPosition, Me.lblHsBeschreibung})
        Me.pnlHs.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.pnlHs.Name = "pnlHs"
        Me.pnlHs.SizeF = New System.Drawing.SizeF(725.0!, 89.40341!)
        Me.pnlHs.StylePriority.UseBorders = False
        '
        'lblHsKapitel
        '
        Me.lblHsKapitel.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "'(' + ToStr([POSITION]) + ') ' + Iif(Len([NHM_NUMMER]) >= 2, Substring([NHM_NUMMER], 0, " & _
                    "2), [NHM_NUMMER])")})
        Me.lblHsKapitel.LocationFloat = New DevExpress.Utils.PointFloat(1.999984!, 7.999987!)
        Me.lblHsKapitel.Name = "lblHsKapitel"
        Me.lblHsKapitel.SizeF = New System.Drawing.SizeF(714.7716!, 18.0!)
        Me.lblHsKapitel.StyleName = "xsField"
        Me.lblHsKapitel.Text = "(1) [HS_KAPITEL]"
        '
        'lblHsPosition
        '
        Me.lblHsPosition.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "'- ' + Iif(Len([NHM_NUMMER]) >= 4, Substring([NHM_NUMMER], 0, 4), [NHM_NUMMER]) + '  ' + [NH" & _
                    "M_TEXT]")})
        Me.lblHsPosition.LocationFloat = New DevExpress.Utils.PointFloat(19.99999!, 32.0!)
        Me.lblHsPosition.Multiline = True
        Me.lblHsPosition.Name = "lblHsPosition"
        Me.lblHsPosition.SizeF = New System.Drawing.SizeF(696.7716!, 18.0!)
        Me.lblHsPosition.StyleName = "xsField"
        '
        'lblHsBeschreibung
        '
        Me.lblHsBeschreibung.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "'-   ' + [BESCHREIBUNG]")})
        Me.lblHsBeschreibung.LocationFloat = New DevExpress.Utils.PointFloat(18.2284!, 64.58334!)
        Me.lblHsBeschreibung.Multiline = True
        Me.lblHsBeschreibung.Name = "lblHsBeschreibung"
        Me.lblHsBeschreibung.SizeF = New System.Drawing.SizeF(696.7716!, 18.00001!)
        Me.lblHsBeschreibung.StyleName = "xsField"
        Me.lblHsBeschreibung.Text = "-   [BESCHREIBUNG]"
        '
        'tblMenge
        '
        Me.tblMenge.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tblMenge.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 89.40341!)
        Me.tblMenge.Name = "tblMenge"
        Me.tblMenge.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.tblMenge.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.rowMengeCap, Me.rowMenge})
        Me.tblMenge.SizeF = New System.Drawing.SizeF(725.0001!, 33.99999!)
        Me.tblMenge.StylePriority.UseBorders = False
        '
        'rowMengeCap
        '
        Me.rowMengeCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellBeschreibungCap, Me.cellNettoCap, Me.cellSchaetzungCap, Me.cellEinheitenCap})
        Me.rowMengeCap.Name = "rowMengeCap"
        Me.rowMengeCap.StylePriority.UseTextAlignment = False
        Me.rowMengeCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.rowMengeCap.Weight = 1.3R
        '
        'cellBeschreibungCap
        '
        Me.cellBeschreibungCap.Multiline = True
        Me.cellBeschreibungCap.Name = "cellBeschreibungCap"
        Me.cellBeschreibungCap.Text = "Beschreibung des Rohstoffs/Erzeugnisses"
        Me.cellBeschreibungCap.Weight = 1.0R
        '
        'cellNettoCap
        '
        Me.cellNettoCap.Name = "cellNettoCap"
        Me.cellNettoCap.Text = "Eigenmasse (kg)"
        Me.cellNettoCap.Weight = 1.052413279159941R
        '
        'cellSchaetzungCap
        '
        Me.cellSchaetzungCap.Name = "cellSchaetzungCap"
        Me.cellSchaetzungCap.Text = "% Schätzung oder Abweichung"
        Me.cellSchaetzungCap.Weight = 0.9475867208400591R
        '
        'cellEinheitenCap
        '
        Me.cellEinheitenCap.Name = "cellEinheitenCap"
        Me.cellEinheitenCap.Text = "Zusätzliche Einheiten"
        Me.cellEinheitenCap.TextFormatString = "{0:N1}"
        Me.cellEinheitenCap.Weight = 1.0R
        '
        'rowMenge
        '
        Me.rowMenge.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellBeschreibung, Me.cellNetto, Me.cellSchaetzung, Me.cellEinheiten})
        Me.rowMenge.Name = "rowMenge"
        Me.rowMenge.StyleName = "xsValue"
        Me.rowMenge.Weight = 1.0R
        '
        'cellBeschreibung
        '
        Me.cellBeschreibung.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BESCHREIBUNG]")})
        Me.cellBeschreibung.Name = "cellBeschreibung"
        Me.cellBeschreibung.Text = "[MENGE_BESCHREIBUNG]"
        Me.cellBeschreibung.Weight = 1.0R
        '
        'cellNetto
        '
        Me.cellNetto.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MASSE_KG]")})
        Me.cellNetto.Name = "cellNetto"
        Me.cellNetto.TextFormatString = "{0:N1}"
        Me.cellNetto.Weight = 1.052413279159941R
        '
        'cellSchaetzung
        '
        Me.cellSchaetzung.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SCHAETZUNG]")})
        Me.cellSchaetzung.Name = "cellSchaetzung"
        Me.cellSchaetzung.Text = "[SCHAETZUNG]"
        Me.cellSchaetzung.TextFormatString = "{0:N1}"
        Me.cellSchaetzung.Weight = 0.9475867208400591R
        '
        'cellEinheiten
        '
        Me.cellEinheiten.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MASSE_FM]")})
        Me.cellEinheiten.Name = "cellEinheiten"
        Me.cellEinheiten.TextFormatString = "{0:N1}"
        Me.cellEinheiten.Weight = 1.0R
        '
        'drArten
        '
        Me.drArten.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.rhArten, Me.dArten})
        Me.drArten.DataMember = "wfp_REP_EUDR_SEL.wfp_REP_EUDR_SELwfp_REP_EUDR_PRODUKT_SEL.wfp_REP_EUDR_PRODUKT_SELwfp_REP_EUDR_PRODUKT_DETAIL_SEL"
        Me.drArten.DataSource = Me.sdsReport
        Me.drArten.Level = 0
        Me.drArten.Name = "drArten"
        Me.drArten.ReportPrintOptions.DetailCountOnEmptyDataSource = 0
        '
        'rhArten
        '
        Me.rhArten.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.tblArtenCap})
        Me.rhArten.HeightF = 15.0!
        Me.rhArten.Name = "rhArten"
        '
        'tblArtenCap
        '
        Me.tblArtenCap.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tblArtenCap.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.tblArtenCap.Name = "tblArtenCap"
        Me.tblArtenCap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.tblArtenCap.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.rowArtenCap})
        Me.tblArtenCap.SizeF = New System.Drawing.SizeF(725.0001!, 15.0!)
        Me.tblArtenCap.StylePriority.UseBorders = False
        Me.tblArtenCap.StylePriority.UseTextAlignment = False
        Me.tblArtenCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'rowArtenCap
        '
        Me.rowArtenCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellWissNameCap, Me.cellGebrNameCap})
        Me.rowArtenCap.Name = "rowArtenCap"
        Me.rowArtenCap.Weight = 1.0R
        '
        'cellWissNameCap
        '
        Me.cellWissNameCap.Name = "cellWissNameCap"
        Me.cellWissNameCap.Text = "Wissenschaftlicher Name"
        Me.cellWissNameCap.Weight = 373.02613819603005R
        '
        'cellGebrNameCap
        '
        Me.cellGebrNameCap.Name = "cellGebrNameCap"
        Me.cellGebrNameCap.Text = "Gebräuchlicher Name"
        Me.cellGebrNameCap.Weight = 353.97386180396995R
        '
        'dArten
        '
        Me.dArten.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.tblArten})
        Me.dArten.HeightF = 15.0!
        Me.dArten.Name = "dArten"
        '
        'tblArten
        '
        Me.tblArten.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tblArten.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.tblArten.Name = "tblArten"
        Me.tblArten.Padding = New DevExpress.XtraPrinting.PaddingInfo(4.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.tblArten.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.rowArten})
        Me.tblArten.SizeF = New System.Drawing.SizeF(725.0001!, 15.0!)
        Me.tblArten.StyleName = "xsValue"
        Me.tblArten.StylePriority.UseBorders = False
        Me.tblArten.StylePriority.UsePadding = False
        '
        'rowArten
        '
        Me.rowArten.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellWissName, Me.cellGebrName})
        Me.rowArten.Name = "rowArten"
        Me.rowArten.Weight = 1.0R
        '
        'cellWissName
        '
        Me.cellWissName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME_LATEIN]")})
        Me.cellWissName.Name = "cellWissName"
        Me.cellWissName.Text = "[WISS_NAME]"
        Me.cellWissName.Weight = 373.02613819603005R
        '
        'cellGebrName
        '
        Me.cellGebrName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        Me.cellGebrName.Name = "cellGebrName"
        Me.cellGebrName.Text = "[GEBR_NAME]"
        Me.cellGebrName.Weight = 353.97386180396995R
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=sqlserver.example\SQL2016;database=OBNEZO_20130208_dev;integrated security=True" & _
            ";multipleactiveresultsets=true;xpoprovider=MSSqlServer;encrypt=false"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""285"" Height=""153"" />"
        StoredProcQuery1.Name = "wfp_REP_EUDR_PRODUKT_DETAIL_SEL"
        QueryParameter1.Name = "@pID_KOPF"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1})
        StoredProcQuery1.StoredProcName = "wfp_REP_EUDR_PRODUKT_DETAIL_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""325"" Y=""20"" Width=""300"" Height=""203"" />"
        StoredProcQuery2.Name = "wfp_REP_EUDR_PRODUKT_PRODUZENT_SEL"
        QueryParameter2.Name = "@pID_KOPF"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter2})
        StoredProcQuery2.StoredProcName = "wfp_REP_EUDR_PRODUKT_PRODUZENT_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""645"" Y=""20"" Width=""232"" Height=""253"" />"
        StoredProcQuery3.Name = "wfp_REP_EUDR_PRODUKT_SEL"
        QueryParameter3.Name = "@pID_KOPF"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter3})
        StoredProcQuery3.StoredProcName = "wfp_REP_EUDR_PRODUKT_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""897"" Y=""20"" Width=""247"" Height=""1453"" />"
        StoredProcQuery4.Name = "wfp_REP_EUDR_SEL"
        QueryParameter4.Name = "@pID_KOPF"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter4})
        StoredProcQuery4.StoredProcName = "wfp_REP_EUDR_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""1164"" Y=""20"" Width=""222"" Height=""178"" />"
        StoredProcQuery5.Name = "wfp_REP_EUDR_STATUS_SEL"
        QueryParameter5.Name = "@pID_KOPF"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter5})
        StoredProcQuery5.StoredProcName = "wfp_REP_EUDR_STATUS_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5})
        MasterDetailInfo1.DetailQueryName = "wfp_REP_EUDR_PRODUKT_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_EUDR_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_EUDR_SEL"
        MasterDetailInfo2.DetailQueryName = "wfp_REP_EUDR_PRODUKT_DETAIL_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_EUDR_PRODUKT"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "wfp_REP_EUDR_PRODUKT_SEL"
        MasterDetailInfo3.DetailQueryName = "wfp_REP_EUDR_PRODUKT_PRODUZENT_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_EUDR_PRODUKT"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "wfp_REP_EUDR_PRODUKT_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'drErzeuger
        '
        Me.drErzeuger.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.rhErzeuger, Me.dErzeuger})
        Me.drErzeuger.DataMember = "wfp_REP_EUDR_SEL.wfp_REP_EUDR_SELwfp_REP_EUDR_PRODUKT_SEL.wfp_REP_EUDR_PRODUKT_SELwfp_REP_EUDR_PRODUKT_PRODUZENT_SEL"
        Me.drErzeuger.DataSource = Me.sdsReport
        Me.drErzeuger.Level = 1
        Me.drErzeuger.Name = "drErzeuger"
        Me.drErzeuger.ReportPrintOptions.DetailCountOnEmptyDataSource = 0
        '
        'rhErzeuger
        '
        Me.rhErzeuger.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.tblErzeugerCap})
        Me.rhErzeuger.HeightF = 15.0!
        Me.rhErzeuger.Name = "rhErzeuger"
        '
        'tblErzeugerCap
        '
        Me.tblErzeugerCap.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tblErzeugerCap.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.tblErzeugerCap.Name = "tblErzeugerCap"
        Me.tblErzeugerCap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.tblErzeugerCap.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.rowErzeugerCap})
        Me.tblErzeugerCap.SizeF = New System.Drawing.SizeF(725.0001!, 15.0!)
        Me.tblErzeugerCap.StylePriority.UseBorders = False
        Me.tblErzeugerCap.StylePriority.UseTextAlignment = False
        Me.tblErzeugerCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'rowErzeugerCap
        '
        Me.rowErzeugerCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellErzeugerCap, Me.cellErzLandCap})
        Me.rowErzeugerCap.Name = "rowErzeugerCap"
        Me.rowErzeugerCap.Weight = 1.0R
        '
        'cellErzeugerCap
        '
        Me.cellErzeugerCap.Name = "cellErzeugerCap"
        Me.cellErzeugerCap.Text = "Name des Erzeugers"
        Me.cellErzeugerCap.Weight = 373.02613819603005R
        '
        'cellErzLandCap
        '
        Me.cellErzLandCap.Name = "cellErzLandCap"
        Me.cellErzLandCap.Text = "Erzeugungsland"
        Me.cellErzLandCap.Weight = 353.97386180396995R
        '
        'dErzeuger
        '
        Me.dErzeuger.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.tblErzeuger})
        Me.dErzeuger.HeightF = 15.0!
        Me.dErzeuger.Name = "dErzeuger"
        '
        'tblErzeuger
        '
        Me.tblErzeuger.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tblErzeuger.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.tblErzeuger.Name = "tblErzeuger"
        Me.tblErzeuger.Padding = New DevExpress.XtraPrinting.PaddingInfo(4.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.tblErzeuger.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.rowErzeuger})
        Me.tblErzeuger.SizeF = New System.Drawing.SizeF(725.0001!, 15.0!)
        Me.tblErzeuger.StyleName = "xsValue"
        Me.tblErzeuger.StylePriority.UseBorders = False
        Me.tblErzeuger.StylePriority.UsePadding = False
        '
        'rowErzeuger
        '
        Me.rowErzeuger.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellErzeuger, Me.cellErzLand})
        Me.rowErzeuger.Name = "rowErzeuger"
        Me.rowErzeuger.Weight = 1.0R
        '
        'cellErzeuger
        '
        Me.cellErzeuger.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        Me.cellErzeuger.Name = "cellErzeuger"
        Me.cellErzeuger.Text = "[ERZEUGER_NAME]"
        Me.cellErzeuger.Weight = 373.02613819603005R
        '
        'cellErzLand
        '
        Me.cellErzLand.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_NATIONEN_LANG]")})
        Me.cellErzLand.Name = "cellErzLand"
        Me.cellErzLand.Text = "[ERZEUGER_LAND]"
        Me.cellErzLand.Weight = 353.97386180396995R
        '
        'ghProduct
        '
        Me.ghProduct.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.ghProduct.HeightF = 30.0!
        Me.ghProduct.Name = "ghProduct"
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(4.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow14})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(725.0!, 30.0!)
        Me.XrTable1.StylePriority.UsePadding = False
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell38})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Weight = 30.0R
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseBorders = False
        Me.XrTableCell38.StylePriority.UseTextAlignment = False
        Me.XrTableCell38.Text = "6. Rohstoffe/Erzeugnisse"
        Me.XrTableCell38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell38.Weight = 725.0R
        '
        'rfAenderungen
        '
        Me.rfAenderungen.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblAenderungen, Me.tblAenderungen})
        Me.rfAenderungen.HeightF = 175.0!
        Me.rfAenderungen.KeepTogether = True
        Me.rfAenderungen.Name = "rfAenderungen"
        '
        'lblAenderungen
        '
        Me.lblAenderungen.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.lblAenderungen.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblAenderungen.Name = "lblAenderungen"
        Me.lblAenderungen.SizeF = New System.Drawing.SizeF(725.0!, 30.0!)
        Me.lblAenderungen.StylePriority.UseBorders = False
        Me.lblAenderungen.StylePriority.UseTextAlignment = False
        Me.lblAenderungen.Text = "Letzte Änderungen"
        Me.lblAenderungen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tblAenderungen
        '
        Me.tblAenderungen.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.tblAenderungen.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 29.99999!)
        Me.tblAenderungen.Name = "tblAenderungen"
        Me.tblAenderungen.Padding = New DevExpress.XtraPrinting.PaddingInfo(4.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.tblAenderungen.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.rowAendCap, Me.rowAendErstellt, Me.rowAendEingereicht, Me.rowAendAmend, Me.rowAendVerfuegbar})
        Me.tblAenderungen.SizeF = New System.Drawing.SizeF(725.0001!, 145.0!)
        Me.tblAenderungen.StylePriority.UseBorders = False
        Me.tblAenderungen.StylePriority.UsePadding = False
        Me.tblAenderungen.StylePriority.UseTextAlignment = False
        Me.tblAenderungen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'rowAendCap
        '
        Me.rowAendCap.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellAendStatusCap, Me.cellAendDatumCap, Me.cellAendUserCap})
        Me.rowAendCap.Name = "rowAendCap"
        Me.rowAendCap.StylePriority.UseTextAlignment = False
        Me.rowAendCap.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.rowAendCap.Weight = 1.0R
        '
        'cellAendStatusCap
        '
        Me.cellAendStatusCap.Name = "cellAendStatusCap"
        Me.cellAendStatusCap.Text = "EUDR Status"
        Me.cellAendStatusCap.Weight = 249.0R
        '
        'cellAendDatumCap
        '
        Me.cellAendDatumCap.Name = "cellAendDatumCap"
        Me.cellAendDatumCap.Text = "Date"
        Me.cellAendDatumCap.Weight = 247.0R
        '
        'cellAendUserCap
        '
        Me.cellAendUserCap.Name = "cellAendUserCap"
        Me.cellAendUserCap.Text = "User"
        Me.cellAendUserCap.Weight = 231.0R
        '
        'rowAendErstellt
        '
        Me.rowAendErstellt.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellErstelltCap, Me.cellErstelltDatum, Me.cellErstelltUser})
        Me.rowAendErstellt.Name = "rowAendErstellt"
        Me.rowAendErstellt.Weight = 1.0R
        '
        'cellErstelltCap
        '
        Me.cellErstelltCap.Name = "cellErstelltCap"
        Me.cellErstelltCap.Text = "Creation date"
        Me.cellErstelltCap.Weight = 249.0R
        '
        'cellErstelltDatum
        '
        Me.cellErstelltDatum.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_ERSTELLT]")})
        Me.cellErstelltDatum.Name = "cellErstelltDatum"
        Me.cellErstelltDatum.StyleName = "xsValue"
        Me.cellErstelltDatum.Text = "[DATUM_ERSTELLT]"
        Me.cellErstelltDatum.TextFormatString = "{0:dd.MM.yyyy HH:mm:ss}"
        Me.cellErstelltDatum.Weight = 247.0R
        '
        'cellErstelltUser
        '
        Me.cellErstelltUser.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[USER_ERSTELLT]")})
        Me.cellErstelltUser.Name = "cellErstelltUser"
        Me.cellErstelltUser.StyleName = "xsValue"
        Me.cellErstelltUser.Weight = 231.0R
        '
        'rowAendEingereicht
        '
        Me.rowAendEingereicht.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellEingereichtCap, Me.cellEingereichtDatum, Me.cellEingereichtUser})
        Me.rowAendEingereicht.Name = "rowAendEingereicht"
        Me.rowAendEingereicht.Weight = 1.0R
        '
        'cellEingereichtCap
        '
        Me.cellEingereichtCap.Name = "cellEingereichtCap"
        Me.cellEingereichtCap.Text = "Submission Date"
        Me.cellEingereichtCap.Weight = 249.0R
        '
        'cellEingereichtDatum
        '
        Me.cellEingereichtDatum.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_EINGEREICHT]")})
        Me.cellEingereichtDatum.Name = "cellEingereichtDatum"
        Me.cellEingereichtDatum.StyleName = "xsValue"
        Me.cellEingereichtDatum.Text = "[DATUM_EINGEREICHT]"
        Me.cellEingereichtDatum.TextFormatString = "{0:dd.MM.yyyy HH:mm:ss}"
        Me.cellEingereichtDatum.Weight = 247.0R
        '
        'cellEingereichtUser
        '
        Me.cellEingereichtUser.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[USER_EINGEREICHT]")})
        Me.cellEingereichtUser.Name = "cellEingereichtUser"
        Me.cellEingereichtUser.StyleName = "xsValue"
        Me.cellEingereichtUser.Text = "[USER_EINGEREICHT]"
        Me.cellEingereichtUser.Weight = 231.0R
        '
        'rowAendAmend
        '
        Me.rowAendAmend.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellAmendCap, Me.cellAmendDatum, Me.cellAmendUser})
        Me.rowAendAmend.Name = "rowAendAmend"
        Me.rowAendAmend.Weight = 1.0R
        '
        'cellAmendCap
        '
        Me.cellAmendCap.Name = "cellAmendCap"
        Me.cellAmendCap.Text = "Amend cutoff date"
        Me.cellAmendCap.Weight = 249.0R
        '
        'cellAmendDatum
        '
        Me.cellAmendDatum.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_AMEND]")})
        Me.cellAmendDatum.Name = "cellAmendDatum"
        Me.cellAmendDatum.StyleName = "xsValue"
        Me.cellAmendDatum.Text = "[DATUM_AMEND]"
        Me.cellAmendDatum.TextFormatString = "{0:dd.MM.yyyy HH:mm:ss}"
        Me.cellAmendDatum.Weight = 247.0R
        '
        'cellAmendUser
        '
        Me.cellAmendUser.Name = "cellAmendUser"
        Me.cellAmendUser.StyleName = "xsValue"
        Me.cellAmendUser.Weight = 231.0R
        '
        'rowAendVerfuegbar
        '
        Me.rowAendVerfuegbar.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellVerfuegbarCap, Me.cellVerfuegbarDatum, Me.cellVerfuegbarUser})
        Me.rowAendVerfuegbar.Name = "rowAendVerfuegbar"
        Me.rowAendVerfuegbar.Weight = 1.0R
        '
        'cellVerfuegbarCap
        '
        Me.cellVerfuegbarCap.Name = "cellVerfuegbarCap"
        Me.cellVerfuegbarCap.Text = "Available date"
        Me.cellVerfuegbarCap.Weight = 249.0R
        '
        'cellVerfuegbarDatum
        '
        Me.cellVerfuegbarDatum.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_VERFUEGBAR]")})
        Me.cellVerfuegbarDatum.Name = "cellVerfuegbarDatum"
        Me.cellVerfuegbarDatum.StyleName = "xsValue"
        Me.cellVerfuegbarDatum.Text = "[DATUM_VERFUEGBAR]"
        Me.cellVerfuegbarDatum.TextFormatString = "{0:dd.MM.yyyy HH:mm:ss}"
        Me.cellVerfuegbarDatum.Weight = 247.0R
        '
        'cellVerfuegbarUser
        '
        Me.cellVerfuegbarUser.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[USER_VERFUEGBAR]")})
        Me.cellVerfuegbarUser.Name = "cellVerfuegbarUser"
        Me.cellVerfuegbarUser.StyleName = "xsValue"
        Me.cellVerfuegbarUser.Weight = 231.0R
        '
        'pfFuss
        '
        Me.pfFuss.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblSprache, Me.xpiSeite})
        Me.pfFuss.HeightF = 30.0!
        Me.pfFuss.Name = "pfFuss"
        '
        'lblSprache
        '
        Me.lblSprache.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.0!)
        Me.lblSprache.Name = "lblSprache"
        Me.lblSprache.SizeF = New System.Drawing.SizeF(100.0!, 15.0!)
        Me.lblSprache.Text = "de"
        '
        'xpiSeite
        '
        Me.xpiSeite.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xpiSeite.LocationFloat = New DevExpress.Utils.PointFloat(576.7717!, 10.0!)
        Me.xpiSeite.Name = "xpiSeite"
        Me.xpiSeite.SizeF = New System.Drawing.SizeF(150.0!, 15.0!)
        Me.xpiSeite.StylePriority.UseFont = False
        Me.xpiSeite.StylePriority.UseTextAlignment = False
        Me.xpiSeite.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.xpiSeite.TextFormatString = "{0} / {1}"
        '
        'pID_KOPF
        '
        Me.pID_KOPF.Description = "ID_KOPF"
        Me.pID_KOPF.Name = "pID_KOPF"
        Me.pID_KOPF.Type = GetType(Integer)
        Me.pID_KOPF.ValueInfo = "0"
        Me.pID_KOPF.Visible = False
        '
        'pID_USERS
        '
        Me.pID_USERS.Description = "ID_USERS"
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "ID_ACL"
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'xsValue
        '
        Me.xsValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xsValue.Name = "xsValue"
        '
        'xsCaption
        '
        Me.xsCaption.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xsCaption.Name = "xsCaption"
        '
        'xsField
        '
        Me.xsField.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xsField.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xsField.Name = "xsField"
        '
        'EUDR_Vorlage
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.phKopf, Me.Detail, Me.drProdukt, Me.rfAenderungen, Me.pfFuss})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_EUDR_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 52.08333!, 50.0!)
        Me.PageHeightF = 1169.291!
        Me.PageWidthF = 826.7717!
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_USERS, Me.pID_ACL})
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.xsValue, Me.xsCaption, Me.xsField})
        Me.Version = "25.2"
        XrWatermark1.Id = "Watermark1"
        Me.Watermarks.AddRange(New DevExpress.XtraPrinting.Drawing.Watermark() {XrWatermark1})
        CType(Me.tblKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblMenge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblArtenCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblArten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblErzeugerCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblErzeuger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblAenderungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents phKopf As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents lblStatus As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblErstelltAm As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents tblKopf As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents rowReferenzCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellReferenzCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellTaetigkeitCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowReferenz As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellReferenz As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellTaetigkeit As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowInterneRefCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellInterneRefCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowInterneRef As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellInterneRef As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowOperatorCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellOperatorCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowOpName As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellOpNameCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellOpName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowOpAdresse As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellOpAdresseCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellOpAdresse As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowOpLand As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellOpLandCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellOpLand As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellOpIsoCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellOpIso As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowOpVat As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellOpVatCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellOpVat As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowVertreterCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellVertreterCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowVtName As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellVtNameCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellVtName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowVtAdresse As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellVtAdresseCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellVtAdresse As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowVtLand As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellVtLandCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellVtLand As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellVtIsoCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellVtIso As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellLeer11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents drProdukt As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dProdukt As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents pnlHs As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents lblHsKapitel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHsPosition As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHsBeschreibung As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents tblMenge As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents rowMengeCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellBeschreibungCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellNettoCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSchaetzungCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellEinheitenCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowMenge As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellBeschreibung As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellNetto As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSchaetzung As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellEinheiten As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents drArten As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents rhArten As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents tblArtenCap As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents rowArtenCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellWissNameCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGebrNameCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents dArten As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents tblArten As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents rowArten As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellWissName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellGebrName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents drErzeuger As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents rhErzeuger As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents tblErzeugerCap As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents rowErzeugerCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellErzeugerCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellErzLandCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents dErzeuger As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents tblErzeuger As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents rowErzeuger As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellErzeuger As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellErzLand As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rfAenderungen As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents lblAenderungen As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents tblAenderungen As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents rowAendCap As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellAendStatusCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellAendDatumCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellAendUserCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowAendErstellt As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellErstelltCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellErstelltDatum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellErstelltUser As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowAendEingereicht As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellEingereichtCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellEingereichtDatum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellEingereichtUser As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowAendAmend As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellAmendCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellAmendDatum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellAmendUser As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rowAendVerfuegbar As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellVerfuegbarCap As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellVerfuegbarDatum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellVerfuegbarUser As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents pfFuss As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents lblSprache As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xpiSeite As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents xsValue As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents xsCaption As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents xsField As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents rowRohstoffe As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellRohstoffe As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghProduct As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow14 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell38 As DevExpress.XtraReports.UI.XRTableCell
End Class
