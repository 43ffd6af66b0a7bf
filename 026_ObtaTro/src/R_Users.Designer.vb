<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_Users
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the Code Editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim QrCodeGenerator1 As DevExpress.XtraPrinting.BarCode.QRCodeGenerator = New DevExpress.XtraPrinting.BarCode.QRCodeGenerator()
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_Users))
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpiPage = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.piDatum = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrcQRApp = New DevExpress.XtraReports.UI.XRBarCode()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlUserName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlUserKurz = New DevExpress.XtraReports.UI.XRLabel()
        Me.pIDs_Kopf = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMargin
        '
        Me.TopMargin.Name = "TopMargin"
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiPage, Me.piDatum})
        Me.BottomMargin.Name = "BottomMargin"
        '
        'xrpiPage
        '
        Me.xrpiPage.LocationFloat = New DevExpress.Utils.PointFloat(517.0!, 9.999974!)
        Me.xrpiPage.Name = "xrpiPage"
        Me.xrpiPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiPage.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.xrpiPage.StylePriority.UseTextAlignment = False
        Me.xrpiPage.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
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
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrcQRApp, Me.XrLabel2, Me.XrLabel1, Me.xrlUserName, Me.xrlUserKurz})
        Me.Detail.HeightF = 214.5833!
        Me.Detail.Name = "Detail"
        '
        'xrcQRApp
        '
        Me.xrcQRApp.AutoModule = True
        Me.xrcQRApp.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[APP_SERVICE_URL]+';'+[APP_USERNAME]")})
        Me.xrcQRApp.LocationFloat = New DevExpress.Utils.PointFloat(312.5!, 10.00001!)
        Me.xrcQRApp.Name = "xrcQRApp"
        Me.xrcQRApp.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 10, 0, 0, 100.0!)
        Me.xrcQRApp.SizeF = New System.Drawing.SizeF(258.6667!, 162.5!)
        QrCodeGenerator1.CompactionMode = DevExpress.XtraPrinting.BarCode.QRCodeCompactionMode.Byte
        Me.xrcQRApp.Symbology = QrCodeGenerator1
        '
        'XrLabel2
        '
        Me.XrLabel2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LANG]")})
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(121.4583!, 33.00001!)
        Me.XrLabel2.Multiline = True
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(151.0417!, 23.0!)
        Me.XrLabel2.Text = "XrLabel2"
        '
        'XrLabel1
        '
        Me.XrLabel1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KURZ]")})
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(121.4583!, 10.00001!)
        Me.XrLabel1.Multiline = True
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(151.0417!, 23.0!)
        Me.XrLabel1.Text = "XrLabel1"
        '
        'xrlUserName
        '
        Me.xrlUserName.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 33.00001!)
        Me.xrlUserName.Multiline = True
        Me.xrlUserName.Name = "xrlUserName"
        Me.xrlUserName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlUserName.SizeF = New System.Drawing.SizeF(111.4583!, 23.0!)
        Me.xrlUserName.Text = "Benutzername"
        '
        'xrlUserKurz
        '
        Me.xrlUserKurz.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 10.00001!)
        Me.xrlUserKurz.Multiline = True
        Me.xrlUserKurz.Name = "xrlUserKurz"
        Me.xrlUserKurz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlUserKurz.SizeF = New System.Drawing.SizeF(111.4583!, 23.0!)
        Me.xrlUserKurz.Text = "Benutzer"
        '
        'pIDs_Kopf
        '
        Me.pIDs_Kopf.Enabled = False
        Me.pIDs_Kopf.Name = "pIDs_Kopf"
        Me.pIDs_Kopf.Visible = False
        '
        'pID_AdrMandant
        '
        Me.pID_AdrMandant.Enabled = False
        Me.pID_AdrMandant.Name = "pID_AdrMandant"
        Me.pID_AdrMandant.Type = GetType(Integer)
        Me.pID_AdrMandant.ValueInfo = "0"
        Me.pID_AdrMandant.Visible = False
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated sec" &
    "urity=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""171"" Height=""81"" />"
        StoredProcQuery1.Name = "cust_wfp_REP_USERS_SEL"
        QueryParameter1.Name = "@IDs"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1})
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_USERS_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""211"" Y=""20"" Width=""223"" Height=""3201"" />"
        StoredProcQuery2.Name = "wfp_REP_ADR_Mandant_SEL"
        QueryParameter2.Name = "@ID_ADRs"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter3.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter3.Type = GetType(Integer)
        QueryParameter3.ValueInfo = "0"
        StoredProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter2, QueryParameter3})
        StoredProcQuery2.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""454"" Y=""20"" Width=""225"" Height=""1441"" />"
        StoredProcQuery3.Name = "wfp_REP_USERS_SEL"
        QueryParameter4.Name = "@IDs"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter4})
        StoredProcQuery3.StoredProcName = "wfp_REP_USERS_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3})
        MasterDetailInfo1.DetailQueryName = "cust_wfp_REP_USERS_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_USERS"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_USERS_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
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
        'R_Users
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.Detail})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_USERS_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ParameterPanelLayoutItems.AddRange(New DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem() {New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pIDs_Kopf, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pIDs_Kopf, Me.pID_ACL, Me.pID_USERS, Me.pID_AdrMandant})
        Me.Version = "22.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrcQRApp As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlUserName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlUserKurz As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents piDatum As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrpiPage As DevExpress.XtraReports.UI.XRPageInfo
    Private WithEvents pIDs_Kopf As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
End Class
