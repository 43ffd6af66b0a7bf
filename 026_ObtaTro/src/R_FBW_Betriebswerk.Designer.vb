<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class R_FBW_Betriebswerk
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter9 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter10 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter11 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter12 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery7 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter13 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter14 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery8 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter15 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter16 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery9 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter17 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter18 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery10 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter19 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter20 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery11 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter21 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter22 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery12 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter23 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_FBW_Betriebswerk))
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_T_QUASATOR = New DevExpress.XtraReports.Parameters.Parameter()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.DetailReport = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbQuasator = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtWO = New DevExpress.XtraReports.UI.XRTable()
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
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        CType(Me.xrtWO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 75.0!
        Me.TopMargin.Name = "TopMargin"
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 75.0!
        Me.BottomMargin.Name = "BottomMargin"
        '
        'Detail
        '
        Me.Detail.HeightF = 11.45833!
        Me.Detail.Name = "Detail"
        '
        'pID_KOPF
        '
        Me.pID_KOPF.Name = "pID_KOPF"
        Me.pID_KOPF.Type = GetType(Integer)
        Me.pID_KOPF.ValueInfo = "0"
        Me.pID_KOPF.Visible = False
        '
        'pID_T_QUASATOR
        '
        Me.pID_T_QUASATOR.Name = "pID_T_QUASATOR"
        Me.pID_T_QUASATOR.Type = GetType(Integer)
        Me.pID_T_QUASATOR.ValueInfo = "0"
        Me.pID_T_QUASATOR.Visible = False
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbhost.example\SQL2012;initial catalog=OBNEZO_20130208_dev;multipleactivere" &
    "sultsets=True;integrated security=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""251"" Height=""541"" />"
        StoredProcQuery1.Name = "cust_wfp_FBW_QUASATOR_BESTAND_SEL"
        QueryParameter1.Name = "@pID_FBW_KOPF"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter2.Name = "@pID_T_WALDDORT"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery1.Parameters.Add(QueryParameter1)
        StoredProcQuery1.Parameters.Add(QueryParameter2)
        StoredProcQuery1.StoredProcName = "cust_wfp_FBW_QUASATOR_BESTAND_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""291"" Y=""20"" Width=""226"" Height=""141"" />"
        StoredProcQuery2.Name = "cust_wfp_FBW_WALDFUNKTION_SEL"
        QueryParameter3.Name = "@pID_FBW_KOPF"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter4.Name = "@pID_T_WALDDORT"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery2.Parameters.Add(QueryParameter3)
        StoredProcQuery2.Parameters.Add(QueryParameter4)
        StoredProcQuery2.StoredProcName = "cust_wfp_FBW_WALDFUNKTION_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""537"" Y=""20"" Width=""236"" Height=""141"" />"
        StoredProcQuery3.Name = "cust_wfp_FBW_VOLLZUG_SUMME_SEL"
        QueryParameter5.Name = "@pID_FBW_KOPF"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter6.Name = "@pID_T_WALDDORT"
        QueryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter6.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery3.Parameters.Add(QueryParameter5)
        StoredProcQuery3.Parameters.Add(QueryParameter6)
        StoredProcQuery3.StoredProcName = "cust_wfp_FBW_VOLLZUG_SUMME_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""793"" Y=""20"" Width=""188"" Height=""261"" />"
        StoredProcQuery4.Name = "cust_wfp_FBW_VOLLZUG_SEL"
        QueryParameter7.Name = "@pID_FBW_KOPF"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter8.Name = "@pID_T_WALDDORT"
        QueryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery4.Parameters.Add(QueryParameter7)
        StoredProcQuery4.Parameters.Add(QueryParameter8)
        StoredProcQuery4.StoredProcName = "cust_wfp_FBW_VOLLZUG_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""1001"" Y=""20"" Width=""300"" Height=""281"" />"
        StoredProcQuery5.Name = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SUMME_SEL"
        QueryParameter9.Name = "@pID_FBW_KOPF"
        QueryParameter9.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter9.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter10.Name = "@pID_T_WALDDORT"
        QueryParameter10.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter10.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery5.Parameters.Add(QueryParameter9)
        StoredProcQuery5.Parameters.Add(QueryParameter10)
        StoredProcQuery5.StoredProcName = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SUMME_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""1321"" Y=""20"" Width=""289"" Height=""401"" />"
        StoredProcQuery6.Name = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SEL"
        QueryParameter11.Name = "@pID_FBW_KOPF"
        QueryParameter11.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter11.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter12.Name = "@pID_T_WALDDORT"
        QueryParameter12.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter12.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery6.Parameters.Add(QueryParameter11)
        StoredProcQuery6.Parameters.Add(QueryParameter12)
        StoredProcQuery6.StoredProcName = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SEL"
        StoredProcQuery7.MetaSerializable = "<Meta X=""1630"" Y=""20"" Width=""237"" Height=""361"" />"
        StoredProcQuery7.Name = "cust_wfp_FBW_PLANUNG_SUMME_SEL"
        QueryParameter13.Name = "@pID_FBW_KOPF"
        QueryParameter13.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter13.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter14.Name = "@pID_T_WALDDORT"
        QueryParameter14.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter14.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery7.Parameters.Add(QueryParameter13)
        StoredProcQuery7.Parameters.Add(QueryParameter14)
        StoredProcQuery7.StoredProcName = "cust_wfp_FBW_PLANUNG_SUMME_SEL"
        StoredProcQuery8.MetaSerializable = "<Meta X=""1887"" Y=""20"" Width=""189"" Height=""501"" />"
        StoredProcQuery8.Name = "cust_wfp_FBW_PLANUNG_SEL"
        QueryParameter15.Name = "@pID_FBW_KOPF"
        QueryParameter15.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter15.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter16.Name = "@pID_T_WALDDORT"
        QueryParameter16.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter16.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery8.Parameters.Add(QueryParameter15)
        StoredProcQuery8.Parameters.Add(QueryParameter16)
        StoredProcQuery8.StoredProcName = "cust_wfp_FBW_PLANUNG_SEL"
        StoredProcQuery9.MetaSerializable = "<Meta X=""2096"" Y=""20"" Width=""300"" Height=""141"" />"
        StoredProcQuery9.Name = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SUMME_SEL"
        QueryParameter17.Name = "@pID_FBW_KOPF"
        QueryParameter17.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter17.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter18.Name = "@pID_T_WALDDORT"
        QueryParameter18.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter18.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery9.Parameters.Add(QueryParameter17)
        StoredProcQuery9.Parameters.Add(QueryParameter18)
        StoredProcQuery9.StoredProcName = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SUMME_SEL"
        StoredProcQuery10.MetaSerializable = "<Meta X=""2416"" Y=""20"" Width=""291"" Height=""261"" />"
        StoredProcQuery10.Name = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SEL"
        QueryParameter19.Name = "@pID_FBW_KOPF"
        QueryParameter19.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter19.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter20.Name = "@pID_T_WALDDORT"
        QueryParameter20.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter20.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery10.Parameters.Add(QueryParameter19)
        StoredProcQuery10.Parameters.Add(QueryParameter20)
        StoredProcQuery10.StoredProcName = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SEL"
        StoredProcQuery11.MetaSerializable = "<Meta X=""2727"" Y=""20"" Width=""178"" Height=""161"" />"
        StoredProcQuery11.Name = "wfp_FBW_KOPF_KARTE_SEL"
        QueryParameter21.Name = "@pID_FBW_KOPF"
        QueryParameter21.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter21.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        QueryParameter22.Name = "@pID_T_WALDDORT"
        QueryParameter22.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter22.Value = New DevExpress.DataAccess.Expression("?pID_T_QUASATOR", GetType(Integer))
        StoredProcQuery11.Parameters.Add(QueryParameter21)
        StoredProcQuery11.Parameters.Add(QueryParameter22)
        StoredProcQuery11.StoredProcName = "wfp_FBW_KOPF_KARTE_SEL"
        StoredProcQuery12.MetaSerializable = "<Meta X=""1350"" Y=""500"" Width=""232"" Height=""321"" />"
        StoredProcQuery12.Name = "wfp_FBW_KOPF_SEL"
        QueryParameter23.Name = "@pID_FBW_KOPF"
        QueryParameter23.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter23.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery12.Parameters.Add(QueryParameter23)
        StoredProcQuery12.StoredProcName = "wfp_FBW_KOPF_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6, StoredProcQuery7, StoredProcQuery8, StoredProcQuery9, StoredProcQuery10, StoredProcQuery11, StoredProcQuery12})
        MasterDetailInfo1.DetailQueryName = "wfp_FBW_KOPF_KARTE_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo3.DetailQueryName = "cust_wfp_FBW_BAUMARTENBESCHREIBUNG_SUMME_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo4.DetailQueryName = "cust_wfp_FBW_PLANUNG_SEL"
        RelationColumnInfo4.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo4.ParentKeyColumn = "ID"
        MasterDetailInfo4.KeyColumns.Add(RelationColumnInfo4)
        MasterDetailInfo4.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo5.DetailQueryName = "cust_wfp_FBW_PLANUNG_SUMME_SEL"
        RelationColumnInfo5.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo5.ParentKeyColumn = "ID"
        MasterDetailInfo5.KeyColumns.Add(RelationColumnInfo5)
        MasterDetailInfo5.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo6.DetailQueryName = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SEL"
        RelationColumnInfo6.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo6.ParentKeyColumn = "ID"
        MasterDetailInfo6.KeyColumns.Add(RelationColumnInfo6)
        MasterDetailInfo6.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo7.DetailQueryName = "cust_wfp_FBW_STANDORTSBESCHREIBUNG_SUMME_SEL"
        RelationColumnInfo7.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo7.ParentKeyColumn = "ID"
        MasterDetailInfo7.KeyColumns.Add(RelationColumnInfo7)
        MasterDetailInfo7.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo8.DetailQueryName = "cust_wfp_FBW_VOLLZUG_SEL"
        RelationColumnInfo8.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo8.ParentKeyColumn = "ID"
        MasterDetailInfo8.KeyColumns.Add(RelationColumnInfo8)
        MasterDetailInfo8.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo9.DetailQueryName = "cust_wfp_FBW_VOLLZUG_SUMME_SEL"
        RelationColumnInfo9.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo9.ParentKeyColumn = "ID"
        MasterDetailInfo9.KeyColumns.Add(RelationColumnInfo9)
        MasterDetailInfo9.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo10.DetailQueryName = "cust_wfp_FBW_WALDFUNKTION_SEL"
        RelationColumnInfo10.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo10.ParentKeyColumn = "ID"
        MasterDetailInfo10.KeyColumns.Add(RelationColumnInfo10)
        MasterDetailInfo10.MasterQueryName = "wfp_FBW_KOPF_SEL"
        MasterDetailInfo11.DetailQueryName = "cust_wfp_FBW_QUASATOR_BESTAND_SEL"
        RelationColumnInfo11.NestedKeyColumn = "ID_FBW_KOPF"
        RelationColumnInfo11.ParentKeyColumn = "ID"
        MasterDetailInfo11.KeyColumns.Add(RelationColumnInfo11)
        MasterDetailInfo11.MasterQueryName = "wfp_FBW_KOPF_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3, MasterDetailInfo4, MasterDetailInfo5, MasterDetailInfo6, MasterDetailInfo7, MasterDetailInfo8, MasterDetailInfo9, MasterDetailInfo10, MasterDetailInfo11})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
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
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbQuasator})
        Me.DetailReport.DataMember = "wfp_FBW_KOPF_SEL.wfp_FBW_KOPF_SELcust_wfp_FBW_QUASATOR_BESTAND_SEL"
        Me.DetailReport.DataSource = Me.sdsReport
        Me.DetailReport.Level = 0
        Me.DetailReport.Name = "DetailReport"
        '
        'dbQuasator
        '
        Me.dbQuasator.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtWO})
        Me.dbQuasator.Name = "dbQuasator"
        '
        'xrtWO
        '
        Me.xrtWO.LocationFloat = New DevExpress.Utils.PointFloat(23.95833!, 10.00001!)
        Me.xrtWO.Name = "xrtWO"
        Me.xrtWO.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.xrtWO.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow2, Me.XrTableRow3})
        Me.xrtWO.SizeF = New System.Drawing.SizeF(703.0417!, 75.0!)
        Me.xrtWO.StylePriority.UseTextAlignment = False
        Me.xrtWO.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Multiline = True
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "Quasator"
        Me.XrTableCell1.Weight = 0.85183427767265826R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO_KURZ]")})
        Me.XrTableCell2.Multiline = True
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 1.1481657223273418R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Multiline = True
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Weight = 1.0R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Multiline = True
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Text = "Hektar"
        Me.XrTableCell4.Weight = 0.74811837513733181R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HEKTAR]")})
        Me.XrTableCell5.Multiline = True
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.TextFormatString = "{0:N4}"
        Me.XrTableCell5.Weight = 1.2518816248626683R
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Multiline = True
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Text = "NA"
        Me.XrTableCell6.Weight = 0.85183427767265826R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_NA_KURZ]")})
        Me.XrTableCell7.Multiline = True
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 1.1481657223273418R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Multiline = True
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Weight = 1.0R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Multiline = True
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Text = "Nutzungssatz"
        Me.XrTableCell9.Weight = 0.74811837513733181R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUTZUNGSSATZ]")})
        Me.XrTableCell10.Multiline = True
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.Weight = 1.2518816248626683R
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Multiline = True
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Text = "Massenermittlung"
        Me.XrTableCell11.Weight = 0.85183427767265826R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_FBW_MASSENERMITTLUNG_KURZ]")})
        Me.XrTableCell12.Multiline = True
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Text = "XrTableCell12"
        Me.XrTableCell12.Weight = 1.1481657223273418R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Multiline = True
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Weight = 1.0R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Multiline = True
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Weight = 1.0R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Multiline = True
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Weight = 1.0R
        '
        'R_FBW_Betriebswerk
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.Detail, Me.DetailReport})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_FBW_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 75.0!, 75.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_T_QUASATOR, Me.pID_USERS, Me.pID_ACL})
        Me.Version = "21.1"
        CType(Me.xrtWO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_T_QUASATOR As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbQuasator As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrtWO As DevExpress.XtraReports.UI.XRTable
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
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
End Class
