Imports DevExpress.XtraReports.UI

Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(R_Adr02))
        Dim customStringConnectionParameters3 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim storedProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery7 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery8 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim queryParameter9 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery9 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter10 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery10 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter11 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery11 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter12 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery12 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter13 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim masterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo4 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo4 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo5 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo5 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo6 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo6 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo7 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo7 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo8 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo8 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo9 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo9 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo10 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo10 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo11 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo11 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo12 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo12 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        '
        'xrtcStandart
        '
        Me.xrtcStandart.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcStandart.Weight = 0.18437487316131593R
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        customStringConnectionParameters3.ConnectionString = "xpoprovider=MSSqlServer;data source=dbserver.example\SQL2016;initial catalog=OBNEZO_2013" &
                                                             "0208_dev;integrated security=True"
        Me.sdsReport.ConnectionParameters = customStringConnectionParameters3
        Me.sdsReport.Name = "sdsReport"
        storedProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""193"" Height=""421"" />"
        storedProcQuery1.Name = "wfp_REP_ADR_ANSPRECH_SEL"
        queryParameter1.Name = "@ID_ADRs"
        queryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter1})
        storedProcQuery1.StoredProcName = "wfp_REP_ADR_ANSPRECH_SEL"
        storedProcQuery2.MetaSerializable = "<Meta X=""233"" Y=""20"" Width=""164"" Height=""401"" />"
        storedProcQuery2.Name = "wfp_REP_ADR_BANK_SEL"
        queryParameter2.Name = "@ID_ADRs"
        queryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter2})
        storedProcQuery2.StoredProcName = "wfp_REP_ADR_BANK_SEL"
        storedProcQuery3.MetaSerializable = "<Meta X=""417"" Y=""20"" Width=""196"" Height=""261"" />"
        storedProcQuery3.Name = "wfp_REP_ADR_BEITRAEGE_SEL"
        queryParameter3.Name = "@ID_ADRs"
        queryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter3})
        storedProcQuery3.StoredProcName = "wfp_REP_ADR_BEITRAEGE_SEL"
        storedProcQuery4.MetaSerializable = "<Meta X=""420"" Y=""290"" Width=""202"" Height=""121"" />"
        storedProcQuery4.Name = "wfp_REP_ADR_DOKUMENTE_SEL"
        queryParameter4.Name = "@ID_ADRs"
        queryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter4})
        storedProcQuery4.StoredProcName = "wfp_REP_ADR_DOKUMENTE_SEL"
        storedProcQuery5.MetaSerializable = "<Meta X=""630"" Y=""20"" Width=""221"" Height=""141"" />"
        storedProcQuery5.Name = "wfp_REP_ADR_GEBUHREN_FBG_SEL"
        queryParameter5.Name = "@ID_ADRs"
        queryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter5})
        storedProcQuery5.StoredProcName = "wfp_REP_ADR_GEBUHREN_FBG_SEL"
        storedProcQuery6.MetaSerializable = "<Meta X=""630"" Y=""170"" Width=""218"" Height=""361"" />"
        storedProcQuery6.Name = "wfp_REP_ADR_GEMARKUNGEN_SEL"
        queryParameter6.Name = "@ID_ADRs"
        queryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter6.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter6})
        storedProcQuery6.StoredProcName = "wfp_REP_ADR_GEMARKUNGEN_SEL"
        storedProcQuery7.MetaSerializable = "<Meta X=""860"" Y=""20"" Width=""186"" Height=""281"" />"
        storedProcQuery7.Name = "wfp_REP_ADR_JOURNAL_SEL"
        queryParameter7.Name = "@ID_ADRs"
        queryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery7.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter7})
        storedProcQuery7.StoredProcName = "wfp_REP_ADR_JOURNAL_SEL"
        storedProcQuery8.MetaSerializable = "<Meta X=""1060"" Y=""20"" Width=""223"" Height=""3441"" />"
        storedProcQuery8.Name = "wfp_REP_ADR_SEL"
        queryParameter8.Name = "@ID_ADRs"
        queryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        queryParameter9.Name = "@ID_KLEINKUNDE_VERM"
        queryParameter9.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter9.Value = New DevExpress.DataAccess.Expression("?pID_KLEINKUNDE_VERM", GetType(Integer))
        storedProcQuery8.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter8, queryParameter9})
        storedProcQuery8.StoredProcName = "wfp_REP_ADR_SEL"
        storedProcQuery9.MetaSerializable = "<Meta X=""1300"" Y=""20"" Width=""197"" Height=""341"" />"
        storedProcQuery9.Name = "wfp_REP_ADR_QUASATORE_SEL"
        queryParameter10.Name = "@ID_ADRs"
        queryParameter10.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter10.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery9.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter10})
        storedProcQuery9.StoredProcName = "wfp_REP_ADR_QUASATORE_SEL"
        storedProcQuery10.MetaSerializable = "<Meta X=""1520"" Y=""20"" Width=""206"" Height=""621"" />"
        storedProcQuery10.Name = "wfp_REP_ADR_WB_SEL"
        queryParameter11.Name = "@ID_ADRs"
        queryParameter11.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter11.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery10.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter11})
        storedProcQuery10.StoredProcName = "wfp_REP_ADR_WB_SEL"
        storedProcQuery11.MetaSerializable = "<Meta X=""1750"" Y=""20"" Width=""247"" Height=""241"" />"
        storedProcQuery11.Name = "wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        queryParameter12.Name = "@ID_ADRs"
        queryParameter12.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter12.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery11.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter12})
        storedProcQuery11.StoredProcName = "wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        storedProcQuery12.MetaSerializable = "<Meta X=""1750"" Y=""270"" Width=""163"" Height=""261"" />"
        storedProcQuery12.Name = "wfp_REP_ADR_ZERT_SEL"
        queryParameter13.Name = "@ID_ADRs"
        queryParameter13.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter13.Value = New DevExpress.DataAccess.Expression("?pID_ADRs", GetType(String))
        storedProcQuery12.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter13})
        storedProcQuery12.StoredProcName = "wfp_REP_ADR_ZERT_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {storedProcQuery1, storedProcQuery2, storedProcQuery3, storedProcQuery4, storedProcQuery5, storedProcQuery6, storedProcQuery7, storedProcQuery8, storedProcQuery9, storedProcQuery10, storedProcQuery11, storedProcQuery12})
        masterDetailInfo1.DetailQueryName = "wfp_REP_ADR_QUASATORE_SEL"
        relationColumnInfo1.NestedKeyColumn = "ID_ADR"
        relationColumnInfo1.ParentKeyColumn = "ID"
        masterDetailInfo1.KeyColumns.Add(relationColumnInfo1)
        masterDetailInfo1.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo2.DetailQueryName = "wfp_REP_ADR_WB_SEL"
        relationColumnInfo2.NestedKeyColumn = "ID_ADR"
        relationColumnInfo2.ParentKeyColumn = "ID"
        masterDetailInfo2.KeyColumns.Add(relationColumnInfo2)
        masterDetailInfo2.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo3.DetailQueryName = "wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        relationColumnInfo3.NestedKeyColumn = "ID_ADR"
        relationColumnInfo3.ParentKeyColumn = "ID"
        masterDetailInfo3.KeyColumns.Add(relationColumnInfo3)
        masterDetailInfo3.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo4.DetailQueryName = "wfp_REP_ADR_ZERT_SEL"
        relationColumnInfo4.NestedKeyColumn = "ID_ADR"
        relationColumnInfo4.ParentKeyColumn = "ID"
        masterDetailInfo4.KeyColumns.Add(relationColumnInfo4)
        masterDetailInfo4.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo5.DetailQueryName = "wfp_REP_ADR_JOURNAL_SEL"
        relationColumnInfo5.NestedKeyColumn = "ID_ADR"
        relationColumnInfo5.ParentKeyColumn = "ID"
        masterDetailInfo5.KeyColumns.Add(relationColumnInfo5)
        masterDetailInfo5.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo6.DetailQueryName = "wfp_REP_ADR_GEBUHREN_FBG_SEL"
        relationColumnInfo6.NestedKeyColumn = "ID_ADR"
        relationColumnInfo6.ParentKeyColumn = "ID"
        masterDetailInfo6.KeyColumns.Add(relationColumnInfo6)
        masterDetailInfo6.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo7.DetailQueryName = "wfp_REP_ADR_SEL"
        relationColumnInfo7.NestedKeyColumn = "ID"
        relationColumnInfo7.ParentKeyColumn = "ID"
        masterDetailInfo7.KeyColumns.Add(relationColumnInfo7)
        masterDetailInfo7.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo8.DetailQueryName = "wfp_REP_ADR_GEMARKUNGEN_SEL"
        relationColumnInfo8.NestedKeyColumn = "ID_ADR"
        relationColumnInfo8.ParentKeyColumn = "ID"
        masterDetailInfo8.KeyColumns.Add(relationColumnInfo8)
        masterDetailInfo8.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo9.DetailQueryName = "wfp_REP_ADR_DOKUMENTE_SEL"
        relationColumnInfo9.NestedKeyColumn = "ID_ADR"
        relationColumnInfo9.ParentKeyColumn = "ID"
        masterDetailInfo9.KeyColumns.Add(relationColumnInfo9)
        masterDetailInfo9.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo10.DetailQueryName = "wfp_REP_ADR_BEITRAEGE_SEL"
        relationColumnInfo10.NestedKeyColumn = "ID_ADR"
        relationColumnInfo10.ParentKeyColumn = "ID"
        masterDetailInfo10.KeyColumns.Add(relationColumnInfo10)
        masterDetailInfo10.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo11.DetailQueryName = "wfp_REP_ADR_BANK_SEL"
        relationColumnInfo11.NestedKeyColumn = "ID_ADR"
        relationColumnInfo11.ParentKeyColumn = "ID"
        masterDetailInfo11.KeyColumns.Add(relationColumnInfo11)
        masterDetailInfo11.MasterQueryName = "wfp_REP_ADR_SEL"
        masterDetailInfo12.DetailQueryName = "wfp_REP_ADR_ANSPRECH_SEL"
        relationColumnInfo12.NestedKeyColumn = "ID_ADR"
        relationColumnInfo12.ParentKeyColumn = "ID"
        masterDetailInfo12.KeyColumns.Add(relationColumnInfo12)
        masterDetailInfo12.MasterQueryName = "wfp_REP_ADR_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {masterDetailInfo1, masterDetailInfo2, masterDetailInfo3, masterDetailInfo4, masterDetailInfo5, masterDetailInfo6, masterDetailInfo7, masterDetailInfo8, masterDetailInfo9, masterDetailInfo10, masterDetailInfo11, masterDetailInfo12})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'drbBank
        '
        Me.drbBank.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbBank, Me.rhbBank, Me.ghbBank})
        Me.drbBank.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_BANK_SEL"
        Me.drbBank.DataSource = Me.sdsReport
        Me.drbBank.Expanded = False
        Me.drbBank.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbBank.Level = 1
        Me.drbBank.Name = "drbBank"
        Me.drbBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.drbBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbBank
        '
        Me.dbBank.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBankData})
        Me.dbBank.HeightF = 25.0!
        Me.dbBank.Name = "dbBank"
        Me.dbBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.dbBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtBankData
        '
        Me.xrtBankData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBankData.Name = "xrtBankData"
        Me.xrtBankData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1.0!, 1.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtBankData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBankData})
        Me.xrtBankData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBankData.StylePriority.UseBackColor = False
        Me.xrtBankData.StylePriority.UseBorderColor = False
        Me.xrtBankData.StylePriority.UseBorders = False
        Me.xrtBankData.StylePriority.UsePadding = False
        Me.xrtBankData.StylePriority.UseTextAlignment = False
        Me.xrtBankData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBankData
        '
        Me.xrtrBankData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBankBankData, Me.xrtcBankNameData, Me.xrtcBankBICData, Me.xrtcBankKontoData, Me.xrtcBankIBANData, Me.xrtcBankBemerkData, Me.xrtcBankKontoIHData, Me.xrtcBankVonData, Me.xrtcBankBisData, Me.xrtcBankStandData, Me.xrtcBankUnzulData})
        Me.xrtrBankData.Name = "xrtrBankData"
        Me.xrtrBankData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtrBankData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrBankData.Weight = 1.0R
        '
        'xrtcBankBankData
        '
        Me.xrtcBankBankData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_BLZNUMMER]")})
        Me.xrtcBankBankData.Name = "xrtcBankBankData"
        Me.xrtcBankBankData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBankData.Text = "xrtcBankBankData"
        Me.xrtcBankBankData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBankData.Weight = 0.20400000392768292R
        '
        'xrtcBankNameData
        '
        Me.xrtcBankNameData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_BLZLANG]")})
        Me.xrtcBankNameData.Name = "xrtcBankNameData"
        Me.xrtcBankNameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankNameData.Text = "xrtcBankNameData"
        Me.xrtcBankNameData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankNameData.Weight = 0.3960000104783016R
        '
        'xrtcBankBICData
        '
        Me.xrtcBankBICData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BIC]")})
        Me.xrtcBankBICData.Name = "xrtcBankBICData"
        Me.xrtcBankBICData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBICData.Text = "xrtcBankBICData"
        Me.xrtcBankBICData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBICData.Weight = 0.3508762121077814R
        '
        'xrtcBankKontoData
        '
        Me.xrtcBankKontoData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KONTO]")})
        Me.xrtcBankKontoData.Name = "xrtcBankKontoData"
        Me.xrtcBankKontoData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankKontoData.Text = "xrtcBankKontoData"
        Me.xrtcBankKontoData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankKontoData.Weight = 0.249121668508389R
        '
        'xrtcBankIBANData
        '
        Me.xrtcBankIBANData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[IBAN]")})
        Me.xrtcBankIBANData.Name = "xrtcBankIBANData"
        Me.xrtcBankIBANData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankIBANData.Text = "xrtcBankIBANData"
        Me.xrtcBankIBANData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankIBANData.Weight = 0.3000021120815658R
        '
        'xrtcBankBemerkData
        '
        Me.xrtcBankBemerkData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG]")})
        Me.xrtcBankBemerkData.Name = "xrtcBankBemerkData"
        Me.xrtcBankBemerkData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBemerkData.Text = "xrtcBankBemerkData"
        Me.xrtcBankBemerkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBemerkData.Weight = 0.26249999873861507R
        '
        'xrtcBankKontoIHData
        '
        Me.xrtcBankKontoIHData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KONTOINHABER]")})
        Me.xrtcBankKontoIHData.Name = "xrtcBankKontoIHData"
        Me.xrtcBankKontoIHData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankKontoIHData.Text = "xrtcBankKontoIHData"
        Me.xrtcBankKontoIHData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankKontoIHData.Weight = 0.305749872854405R
        '
        'xrtcBankVonData
        '
        Me.xrtcBankVonData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DAT_VON]")})
        Me.xrtcBankVonData.Name = "xrtcBankVonData"
        Me.xrtcBankVonData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankVonData.Text = "xrtcBankVonData"
        Me.xrtcBankVonData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankVonData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcBankVonData.Weight = 0.2550000018610681R
        '
        'xrtcBankBisData
        '
        Me.xrtcBankBisData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DAT_BIS]")})
        Me.xrtcBankBisData.Name = "xrtcBankBisData"
        Me.xrtcBankBisData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBisData.Text = "xrtcBankBisData"
        Me.xrtcBankBisData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBisData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcBankBisData.Weight = 0.255000000930534R
        '
        'xrtcBankStandData
        '
        Me.xrtcBankStandData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrcbBankStandData})
        Me.xrtcBankStandData.Multiline = True
        Me.xrtcBankStandData.Name = "xrtcBankStandData"
        Me.xrtcBankStandData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankStandData.Text = "xrtcBankStandData"
        Me.xrtcBankStandData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankStandData.Weight = 0.19374957368444026R
        '
        'xrcbBankStandData
        '
        Me.xrcbBankStandData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "CheckBoxState", "[STANDART]")})
        Me.xrcbBankStandData.LocationFloat = New DevExpress.Utils.PointFloat(26.0!, 0.0!)
        Me.xrcbBankStandData.Name = "xrcbBankStandData"
        Me.xrcbBankStandData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.xrcbBankStandData.SizeF = New System.Drawing.SizeF(20.0!, 23.0!)
        '
        'xrtcBankUnzulData
        '
        Me.xrtcBankUnzulData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrcbBankUnzulData})
        Me.xrtcBankUnzulData.Name = "xrtcBankUnzulData"
        Me.xrtcBankUnzulData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankUnzulData.Text = "xrtcBankUnzulData"
        Me.xrtcBankUnzulData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankUnzulData.Weight = 0.22800054482721693R
        '
        'xrcbBankUnzulData
        '
        Me.xrcbBankUnzulData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "CheckBoxState", "[UNZULASSIG]")})
        Me.xrcbBankUnzulData.LocationFloat = New DevExpress.Utils.PointFloat(29.12521!, 0.0!)
        Me.xrcbBankUnzulData.Name = "xrcbBankUnzulData"
        Me.xrcbBankUnzulData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.xrcbBankUnzulData.SizeF = New System.Drawing.SizeF(20.0!, 23.0!)
        '
        'rhbBank
        '
        Me.rhbBank.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlBank})
        Me.rhbBank.HeightF = 58.0!
        Me.rhbBank.KeepTogether = True
        Me.rhbBank.Name = "rhbBank"
        Me.rhbBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.rhbBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlBank
        '
        Me.xrlBank.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlBank.Name = "xrlBank"
        Me.xrlBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlBank.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlBank.StylePriority.UseFont = False
        Me.xrlBank.Text = "Bankverbindungen"
        Me.xrlBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbBank
        '
        Me.ghbBank.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBank})
        Me.ghbBank.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbBank.HeightF = 25.0!
        Me.ghbBank.Name = "ghbBank"
        Me.ghbBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.ghbBank.RepeatEveryPage = True
        Me.ghbBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtBank
        '
        Me.xrtBank.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBank.Name = "xrtBank"
        Me.xrtBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(1.0!, 1.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtBank.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBank})
        Me.xrtBank.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBank.StylePriority.UseBackColor = False
        Me.xrtBank.StylePriority.UseBorderColor = False
        Me.xrtBank.StylePriority.UseBorders = False
        Me.xrtBank.StylePriority.UseForeColor = False
        Me.xrtBank.StylePriority.UsePadding = False
        Me.xrtBank.StylePriority.UseTextAlignment = False
        Me.xrtBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBank
        '
        Me.xrtrBank.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBankBank, Me.xrtcBankBankname, Me.xrtcBankBIC, Me.xrtcBankKonto, Me.xrtcBankIBAN, Me.xrtcBankBemerkung, Me.xrtcBankKontoinhaber, Me.xrtcBankDatVon, Me.xrtcBankDatBis, Me.xrtcBankStandart, Me.xrtcBankUnzulassig})
        Me.xrtrBank.Name = "xrtrBank"
        Me.xrtrBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtrBank.StylePriority.UseBackColor = False
        Me.xrtrBank.StylePriority.UseFont = False
        Me.xrtrBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrBank.Weight = 1.0R
        '
        'xrtcBankBank
        '
        Me.xrtcBankBank.Name = "xrtcBankBank"
        Me.xrtcBankBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBank.StylePriority.UseBackColor = False
        Me.xrtcBankBank.StylePriority.UseBorderColor = False
        Me.xrtcBankBank.Text = "Bank"
        Me.xrtcBankBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBank.Weight = 0.20400000381469716R
        '
        'xrtcBankBankname
        '
        Me.xrtcBankBankname.Name = "xrtcBankBankname"
        Me.xrtcBankBankname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBankname.StylePriority.UseBackColor = False
        Me.xrtcBankBankname.StylePriority.UseBorderColor = False
        Me.xrtcBankBankname.Text = "Bankname"
        Me.xrtcBankBankname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBankname.Weight = 0.39600001907348636R
        '
        'xrtcBankBIC
        '
        Me.xrtcBankBIC.Name = "xrtcBankBIC"
        Me.xrtcBankBIC.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBIC.StylePriority.UseBackColor = False
        Me.xrtcBankBIC.StylePriority.UseBorderColor = False
        Me.xrtcBankBIC.Text = "BIC"
        Me.xrtcBankBIC.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBIC.Weight = 0.35087622833251947R
        '
        'xrtcBankKonto
        '
        Me.xrtcBankKonto.Name = "xrtcBankKonto"
        Me.xrtcBankKonto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankKonto.StylePriority.UseBackColor = False
        Me.xrtcBankKonto.StylePriority.UseBorderColor = False
        Me.xrtcBankKonto.Text = "Konto"
        Me.xrtcBankKonto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankKonto.Weight = 0.24912168121337888R
        '
        'xrtcBankIBAN
        '
        Me.xrtcBankIBAN.Name = "xrtcBankIBAN"
        Me.xrtcBankIBAN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankIBAN.StylePriority.UseBackColor = False
        Me.xrtcBankIBAN.StylePriority.UseBorderColor = False
        Me.xrtcBankIBAN.Text = "IBAN"
        Me.xrtcBankIBAN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankIBAN.Weight = 0.30000211334228516R
        '
        'xrtcBankBemerkung
        '
        Me.xrtcBankBemerkung.Name = "xrtcBankBemerkung"
        Me.xrtcBankBemerkung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankBemerkung.StylePriority.UseBackColor = False
        Me.xrtcBankBemerkung.StylePriority.UseBorderColor = False
        Me.xrtcBankBemerkung.Text = "Bemerkung"
        Me.xrtcBankBemerkung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankBemerkung.Weight = 0.2625000038146973R
        '
        'xrtcBankKontoinhaber
        '
        Me.xrtcBankKontoinhaber.Name = "xrtcBankKontoinhaber"
        Me.xrtcBankKontoinhaber.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankKontoinhaber.StylePriority.UseBackColor = False
        Me.xrtcBankKontoinhaber.StylePriority.UseBorderColor = False
        Me.xrtcBankKontoinhaber.Text = "Kontoinhaber"
        Me.xrtcBankKontoinhaber.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankKontoinhaber.Weight = 0.3057498836517334R
        '
        'xrtcBankDatVon
        '
        Me.xrtcBankDatVon.Name = "xrtcBankDatVon"
        Me.xrtcBankDatVon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankDatVon.StylePriority.UseBackColor = False
        Me.xrtcBankDatVon.StylePriority.UseBorderColor = False
        Me.xrtcBankDatVon.Text = "Datum von"
        Me.xrtcBankDatVon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankDatVon.Weight = 0.25500001049041743R
        '
        'xrtcBankDatBis
        '
        Me.xrtcBankDatBis.Name = "xrtcBankDatBis"
        Me.xrtcBankDatBis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankDatBis.Text = "Datum bis"
        Me.xrtcBankDatBis.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankDatBis.Weight = 0.254999806880951R
        '
        'xrtcBankStandart
        '
        Me.xrtcBankStandart.Name = "xrtcBankStandart"
        Me.xrtcBankStandart.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankStandart.Text = "Standart"
        Me.xrtcBankStandart.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankStandart.Weight = 0.19374978518486025R
        '
        'xrtcBankUnzulassig
        '
        Me.xrtcBankUnzulassig.Name = "xrtcBankUnzulassig"
        Me.xrtcBankUnzulassig.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcBankUnzulassig.StylePriority.UseBackColor = False
        Me.xrtcBankUnzulassig.StylePriority.UseBorderColor = False
        Me.xrtcBankUnzulassig.Text = "Unzulässig"
        Me.xrtcBankUnzulassig.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBankUnzulassig.Weight = 0.22800046420097356R
        '
        'drbZertif
        '
        Me.drbZertif.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbZertif, Me.rhbZertif, Me.ghbZertif})
        Me.drbZertif.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_ZERT_SEL"
        Me.drbZertif.DataSource = Me.sdsReport
        Me.drbZertif.Expanded = False
        Me.drbZertif.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbZertif.Level = 2
        Me.drbZertif.Name = "drbZertif"
        Me.drbZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.drbZertif.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbZertif
        '
        Me.dbZertif.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtZertifData})
        Me.dbZertif.HeightF = 25.0!
        Me.dbZertif.Name = "dbZertif"
        Me.dbZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.dbZertif.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtZertifData
        '
        Me.xrtZertifData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtZertifData.Name = "xrtZertifData"
        Me.xrtZertifData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1.0!, 1.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtZertifData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrZertifData})
        Me.xrtZertifData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtZertifData.StylePriority.UseBackColor = False
        Me.xrtZertifData.StylePriority.UseBorderColor = False
        Me.xrtZertifData.StylePriority.UseBorders = False
        Me.xrtZertifData.StylePriority.UsePadding = False
        Me.xrtZertifData.StylePriority.UseTextAlignment = False
        Me.xrtZertifData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrZertifData
        '
        Me.xrtrZertifData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcZertifArtData, Me.xrtcZertifNrData, Me.xrtcZertifVonData, Me.xrtcZertifBisData})
        Me.xrtrZertifData.Name = "xrtrZertifData"
        Me.xrtrZertifData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtrZertifData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrZertifData.Weight = 1.0R
        '
        'xrtcZertifArtData
        '
        Me.xrtcZertifArtData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_ZERT_ARTKURZ]")})
        Me.xrtcZertifArtData.Name = "xrtcZertifArtData"
        Me.xrtcZertifArtData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcZertifArtData.Text = "xrtcZertifArtData"
        Me.xrtcZertifArtData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifArtData.Weight = 0.7499999581513157R
        '
        'xrtcZertifNrData
        '
        Me.xrtcZertifNrData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrtcZertifNrData.Name = "xrtcZertifNrData"
        Me.xrtcZertifNrData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcZertifNrData.Text = "xrtcZertifNrData"
        Me.xrtcZertifNrData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifNrData.Weight = 0.7500000031760378R
        '
        'xrtcZertifVonData
        '
        Me.xrtcZertifVonData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DAT_VON]")})
        Me.xrtcZertifVonData.Name = "xrtcZertifVonData"
        Me.xrtcZertifVonData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcZertifVonData.Text = "xrtcZertifVonData"
        Me.xrtcZertifVonData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifVonData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcZertifVonData.Weight = 0.7500000413007679R
        '
        'xrtcZertifBisData
        '
        Me.xrtcZertifBisData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DAT_BIS]")})
        Me.xrtcZertifBisData.Multiline = True
        Me.xrtcZertifBisData.Name = "xrtcZertifBisData"
        Me.xrtcZertifBisData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtcZertifBisData.Text = "xrtcZertifBisData"
        Me.xrtcZertifBisData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifBisData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcZertifBisData.Weight = 0.7499999973718787R
        '
        'rhbZertif
        '
        Me.rhbZertif.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlZertif})
        Me.rhbZertif.HeightF = 58.0!
        Me.rhbZertif.KeepTogether = True
        Me.rhbZertif.Name = "rhbZertif"
        Me.rhbZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.rhbZertif.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlZertif
        '
        Me.xrlZertif.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlZertif.Name = "xrlZertif"
    End Sub

End Class
