<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_Foerder
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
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
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_Foerder))
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrlDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpiSeiteNummer = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlUrl = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlInfo = New DevExpress.XtraReports.UI.XRLabel()
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pTYP = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiDate, Me.xrlDate})
        Me.TopMargin.HeightF = 75.0!
        Me.TopMargin.Name = "TopMargin"
        '
        'xrpiDate
        '
        Me.xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(629.0835!, 42.0!)
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.SizeF = New System.Drawing.SizeF(88.81744!, 23.0!)
        Me.xrpiDate.StylePriority.UseFont = False
        Me.xrpiDate.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'xrlDate
        '
        Me.xrlDate.LocationFloat = New DevExpress.Utils.PointFloat(569.375!, 42.0!)
        Me.xrlDate.Name = "xrlDate"
        Me.xrlDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDate.SizeF = New System.Drawing.SizeF(59.7086!, 23.0!)
        Me.xrlDate.StylePriority.UseFont = False
        Me.xrlDate.Text = "Datum"
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiSeiteNummer})
        Me.BottomMargin.HeightF = 75.0!
        Me.BottomMargin.Name = "BottomMargin"
        '
        'xrpiSeiteNummer
        '
        Me.xrpiSeiteNummer.LocationFloat = New DevExpress.Utils.PointFloat(653.0417!, 10.00001!)
        Me.xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        Me.xrpiSeiteNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiSeiteNummer.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
        Me.xrpiSeiteNummer.SizeF = New System.Drawing.SizeF(63.95825!, 23.0!)
        Me.xrpiSeiteNummer.StylePriority.UseFont = False
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlUrl, Me.xrlInfo})
        Me.Detail.Name = "Detail"
        '
        'xrlUrl
        '
        Me.xrlUrl.AllowMarkupText = True
        Me.xrlUrl.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, CType((DevExpress.Drawing.DXFontStyle.Bold Or DevExpress.Drawing.DXFontStyle.Underline), DevExpress.Drawing.DXFontStyle))
        Me.xrlUrl.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 53.08334!)
        Me.xrlUrl.Multiline = True
        Me.xrlUrl.Name = "xrlUrl"
        Me.xrlUrl.NavigateUrl = "https://www.ixrira.com/"
        Me.xrlUrl.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlUrl.SizeF = New System.Drawing.SizeF(689.9167!, 23.0!)
        Me.xrlUrl.StylePriority.UseFont = False
        Me.xrlUrl.Target = "_blank"
        Me.xrlUrl.Text = "Ixrira GmbH"
        '
        'xrlInfo
        '
        Me.xrlInfo.LocationFloat = New DevExpress.Utils.PointFloat(27.08333!, 9.999998!)
        Me.xrlInfo.Multiline = True
        Me.xrlInfo.Name = "xrlInfo"
        Me.xrlInfo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlInfo.SizeF = New System.Drawing.SizeF(689.9167!, 23.0!)
        Me.xrlInfo.Text = "Bitte wenden Sie sich mit Ihren Anliegen an die Technische-Service"
        '
        'pID_KOPF
        '
        Me.pID_KOPF.Description = "ID FOERDER_KOPF"
        Me.pID_KOPF.Name = "pID_KOPF"
        Me.pID_KOPF.Type = GetType(Integer)
        Me.pID_KOPF.ValueInfo = "0"
        Me.pID_KOPF.Visible = False
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbserver.example\SQL2012;initial catalog=OBNEZO_20130208_dev;multipleactiverese" &
    "ts=True;integrated security=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""780"" Y=""350"" Width=""300"" Height=""181"" />"
        StoredProcQuery1.Name = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_DETAIL_SEL"
        QueryParameter1.Name = "@pID_FOERDER_KOPF"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery1.Parameters.Add(QueryParameter1)
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_DETAIL_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""30"" Y=""20"" Width=""300"" Height=""181"" />"
        StoredProcQuery2.Name = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_FUSS_SEL"
        QueryParameter2.Name = "@pID_FOERDER_KOPF"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery2.Parameters.Add(QueryParameter2)
        StoredProcQuery2.StoredProcName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_FUSS_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""400"" Y=""20"" Width=""300"" Height=""281"" />"
        StoredProcQuery3.Name = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL"
        QueryParameter3.Name = "@pID_FOERDER_KOPF"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery3.Parameters.Add(QueryParameter3)
        StoredProcQuery3.StoredProcName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""780"" Y=""20"" Width=""293"" Height=""201"" />"
        StoredProcQuery4.Name = "cust_wfp_REP_FORDER_TATIGKEIT_DETAIL_SEL"
        QueryParameter4.Name = "@pID_FOERDER_KOPF"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery4.Parameters.Add(QueryParameter4)
        StoredProcQuery4.StoredProcName = "cust_wfp_REP_FORDER_TATIGKEIT_DETAIL_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4})
        MasterDetailInfo1.DetailQueryName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_FUSS_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_FORDER_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "cust_wfp_REP_FORDER_TATIGKEIT_DETAIL_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_FORDER_KOPF"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL"
        MasterDetailInfo3.DetailQueryName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_DETAIL_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_FORDER_KOPF"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'pID_USERS
        '
        Me.pID_USERS.Description = "Users ID"
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "ACL ID"
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'pTYP
        '
        Me.pTYP.Description = "FORDER_LEIST / FORDER_TATIG"
        Me.pTYP.Name = "pTYP"
        Me.pTYP.Visible = False
        '
        'R_Foerder
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.Detail})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 75.0!, 75.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_USERS, Me.pID_ACL, Me.pTYP})
        Me.Version = "20.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents xrpiDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrlDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrpiSeiteNummer As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrlUrl As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlInfo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents pTYP As DevExpress.XtraReports.Parameters.Parameter
End Class
