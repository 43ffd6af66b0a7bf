Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_StehDM))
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
        MasterDetailInfo1.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_STEH_PROTOKOLL_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "wfp_REP_STEH_PROTOKOLL_DM_SEL"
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
        'drTotal
        '
        Me.drTotal.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbTotaldata, Me.gfTotal})
        Me.drTotal.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"
        Me.drTotal.DataSource = Me.sdsReport
        Me.drTotal.Level = 1
        Me.drTotal.Name = "drTotal"
        '
        'dbTotaldata
        '
        Me.dbTotaldata.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlSubTotal2, Me.xlSubTotal, Me.xrtSubTotal2, Me.XrTable1})
        Me.dbTotaldata.HeightF = 42.08333!
        Me.dbTotaldata.Name = "dbTotaldata"
        '
        'xrlSubTotal2
        '
        Me.xrlSubTotal2.LineWidth = 2.0!
        Me.xrlSubTotal2.LocationFloat = New DevExpress.Utils.PointFloat(1119.0!, 0.0!)
        Me.xrlSubTotal2.Name = "xrlSubTotal2"
        Me.xrlSubTotal2.SizeF = New System.Drawing.SizeF(1119.0!, 2.083333!)
        '
        'xlSubTotal
        '
        Me.xlSubTotal.LineWidth = 2.0!
        Me.xlSubTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xlSubTotal.Name = "xlSubTotal"
        Me.xlSubTotal.SizeF = New System.Drawing.SizeF(1119.0!, 2.083333!)
        '
        'xrtSubTotal2
        '
        Me.xrtSubTotal2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtSubTotal2.LocationFloat = New DevExpress.Utils.PointFloat(1119.0!, 2.083332!)
        Me.xrtSubTotal2.Name = "xrtSubTotal2"
        Me.xrtSubTotal2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 1.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtSubTotal2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow15, Me.XrTableRow12})
        Me.xrtSubTotal2.SizeF = New System.Drawing.SizeF(1119.0!, 40.0!)
        Me.xrtSubTotal2.StyleName = "repStyle_BcgColor"
        Me.xrtSubTotal2.StylePriority.UseFont = False
        Me.xrtSubTotal2.StylePriority.UsePadding = False
        Me.xrtSubTotal2.StylePriority.UseTextAlignment = False
        Me.xrtSubTotal2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow15
        '
        Me.XrTableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell299, Me.XrTableCell300, Me.XrTableCell301, Me.XrTableCell302, Me.XrTableCell303, Me.XrTableCell304, Me.XrTableCell305, Me.XrTableCell306, Me.XrTableCell307, Me.XrTableCell308, Me.XrTableCell309, Me.XrTableCell310, Me.XrTableCell311, Me.XrTableCell312, Me.XrTableCell313, Me.XrTableCell314, Me.XrTableCell315, Me.XrTableCell316, Me.XrTableCell317, Me.XrTableCell318, Me.XrTableCell319, Me.XrTableCell320, Me.XrTableCell321, Me.XrTableCell322, Me.XrTableCell323, Me.XrTableCell324, Me.XrTableCell325, Me.XrTableCell326, Me.XrTableCell327})
        Me.XrTableRow15.Name = "XrTableRow15"
        Me.XrTableRow15.Weight = 0.8000000561373409R
        '
        'XrTableCell299
        '
        Me.XrTableCell299.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell299.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ZUSAMMENZUG]")})
        Me.XrTableCell299.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell299.Name = "XrTableCell299"
        Me.XrTableCell299.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 1.0!, 1.0!, 1.0!, 100.0!)
        Me.XrTableCell299.StylePriority.UseBorders = False
        Me.XrTableCell299.StylePriority.UseFont = False
        Me.XrTableCell299.StylePriority.UsePadding = False
        Me.XrTableCell299.StylePriority.UseTextAlignment = False
        Me.XrTableCell299.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell299.Weight = 1.2716073498724572R
        '
        'XrTableCell300
        '
        Me.XrTableCell300.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell300.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_13_STUCK]")})
        Me.XrTableCell300.Name = "XrTableCell300"
        Me.XrTableCell300.StylePriority.UseBorders = False
        Me.XrTableCell300.Text = "Stz"
        Me.XrTableCell300.Weight = 0.3668370869329759R
        Me.XrTableCell300.WordWrap = False
        '
        'XrTableCell301
        '
        Me.XrTableCell301.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell301.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_13_KUBATUR]")})
        Me.XrTableCell301.Name = "XrTableCell301"
        Me.XrTableCell301.StylePriority.UseBorders = False
        Me.XrTableCell301.Text = "V (Fm)"
        Me.XrTableCell301.Weight = 0.6331629130670241R
        Me.XrTableCell301.WordWrap = False
        '
        'XrTableCell302
        '
        Me.XrTableCell302.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell302.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_14_STUCK]")})
        Me.XrTableCell302.Name = "XrTableCell302"
        Me.XrTableCell302.StylePriority.UseBorders = False
        Me.XrTableCell302.Text = "Stz"
        Me.XrTableCell302.Weight = 0.3668370869329759R
        Me.XrTableCell302.WordWrap = False
        '
        'XrTableCell303
        '
        Me.XrTableCell303.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell303.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_14_KUBATUR]")})
        Me.XrTableCell303.Name = "XrTableCell303"
        Me.XrTableCell303.StylePriority.UseBorders = False
        Me.XrTableCell303.Text = "V (Fm)"
        Me.XrTableCell303.Weight = 0.6331629130670241R
        Me.XrTableCell303.WordWrap = False
        '
        'XrTableCell304
        '
        Me.XrTableCell304.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell304.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_15_STUCK]")})
        Me.XrTableCell304.Name = "XrTableCell304"
        Me.XrTableCell304.StylePriority.UseBorders = False
        Me.XrTableCell304.Text = "Stz"
        Me.XrTableCell304.Weight = 0.3668370869329759R
        Me.XrTableCell304.WordWrap = False
        '
        'XrTableCell305
        '
        Me.XrTableCell305.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell305.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_15_KUBATUR]")})
        Me.XrTableCell305.Name = "XrTableCell305"
        Me.XrTableCell305.StylePriority.UseBorders = False
        Me.XrTableCell305.Text = "V (Fm)"
        Me.XrTableCell305.Weight = 0.6331629130670241R
        Me.XrTableCell305.WordWrap = False
        '
        'XrTableCell306
        '
        Me.XrTableCell306.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell306.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_16_STUCK]")})
        Me.XrTableCell306.Name = "XrTableCell306"
        Me.XrTableCell306.StylePriority.UseBorders = False
        Me.XrTableCell306.Text = "Stz"
        Me.XrTableCell306.Weight = 0.3668370869329759R
        Me.XrTableCell306.WordWrap = False
        '
        'XrTableCell307
        '
        Me.XrTableCell307.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell307.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_16_KUBATUR]")})
        Me.XrTableCell307.Name = "XrTableCell307"
        Me.XrTableCell307.StylePriority.UseBorders = False
        Me.XrTableCell307.Text = "V (Fm)"
        Me.XrTableCell307.Weight = 0.6331629130670241R
        Me.XrTableCell307.WordWrap = False
        '
        'XrTableCell308
        '
        Me.XrTableCell308.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell308.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_17_STUCK]")})
        Me.XrTableCell308.Name = "XrTableCell308"
        Me.XrTableCell308.StylePriority.UseBorders = False
        Me.XrTableCell308.Text = "Stz"
        Me.XrTableCell308.Weight = 0.3668370869329759R
        Me.XrTableCell308.WordWrap = False
        '
        'XrTableCell309
        '
        Me.XrTableCell309.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell309.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_17_KUBATUR]")})
        Me.XrTableCell309.Name = "XrTableCell309"
        Me.XrTableCell309.StylePriority.UseBorders = False
        Me.XrTableCell309.Text = "V (Fm)"
        Me.XrTableCell309.Weight = 0.6331629130670241R
        Me.XrTableCell309.WordWrap = False
        '
        'XrTableCell310
        '
        Me.XrTableCell310.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell310.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_18_STUCK]")})
        Me.XrTableCell310.Name = "XrTableCell310"
        Me.XrTableCell310.StylePriority.UseBorders = False
        Me.XrTableCell310.Text = "Stz"
        Me.XrTableCell310.Weight = 0.3668370869329759R
        Me.XrTableCell310.WordWrap = False
        '
        'XrTableCell311
        '
        Me.XrTableCell311.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell311.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_18_KUBATUR]")})
        Me.XrTableCell311.Name = "XrTableCell311"
        Me.XrTableCell311.StylePriority.UseBorders = False
        Me.XrTableCell311.Text = "V (Fm)"
        Me.XrTableCell311.Weight = 0.6331629130670241R
        Me.XrTableCell311.WordWrap = False
        '
        'XrTableCell312
        '
        Me.XrTableCell312.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell312.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_19_STUCK]")})
        Me.XrTableCell312.Name = "XrTableCell312"
        Me.XrTableCell312.StylePriority.UseBorders = False
        Me.XrTableCell312.Text = "Stz"
        Me.XrTableCell312.Weight = 0.3668370869329759R
        Me.XrTableCell312.WordWrap = False
        '
        'XrTableCell313
        '
        Me.XrTableCell313.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell313.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_19_KUBATUR]")})
        Me.XrTableCell313.Name = "XrTableCell313"
        Me.XrTableCell313.StylePriority.UseBorders = False
        Me.XrTableCell313.Text = "V (Fm)"
        Me.XrTableCell313.Weight = 0.6331629130670241R
        Me.XrTableCell313.WordWrap = False
        '
        'XrTableCell314
        '
        Me.XrTableCell314.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell314.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_20_STUCK]")})
        Me.XrTableCell314.Name = "XrTableCell314"
        Me.XrTableCell314.StylePriority.UseBorders = False
        Me.XrTableCell314.Text = "Stz"
        Me.XrTableCell314.Weight = 0.3668370869329759R
        Me.XrTableCell314.WordWrap = False
        '
        'XrTableCell315
        '
        Me.XrTableCell315.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell315.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_20_KUBATUR]")})
        Me.XrTableCell315.Name = "XrTableCell315"
        Me.XrTableCell315.StylePriority.UseBorders = False
        Me.XrTableCell315.Text = "V (Fm)"
        Me.XrTableCell315.Weight = 0.6331629130670241R
        Me.XrTableCell315.WordWrap = False
        '
        'XrTableCell316
        '
        Me.XrTableCell316.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell316.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_21_STUCK]")})
        Me.XrTableCell316.Name = "XrTableCell316"
        Me.XrTableCell316.StylePriority.UseBorders = False
        Me.XrTableCell316.Text = "Stz"
        Me.XrTableCell316.Weight = 0.3668370869329759R
        Me.XrTableCell316.WordWrap = False
        '
        'XrTableCell317
        '
        Me.XrTableCell317.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell317.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_21_KUBATUR]")})
        Me.XrTableCell317.Name = "XrTableCell317"
        Me.XrTableCell317.StylePriority.UseBorders = False
        Me.XrTableCell317.Text = "V (Fm)"
        Me.XrTableCell317.Weight = 0.6331629130670241R
        Me.XrTableCell317.WordWrap = False
        '
        'XrTableCell318
        '
        Me.XrTableCell318.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell318.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_22_STUCK]")})
        Me.XrTableCell318.Name = "XrTableCell318"
        Me.XrTableCell318.StylePriority.UseBorders = False
        Me.XrTableCell318.Text = "Stz"
        Me.XrTableCell318.Weight = 0.3668370869329759R
        Me.XrTableCell318.WordWrap = False
        '
        'XrTableCell319
        '
        Me.XrTableCell319.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell319.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_22_KUBATUR]")})
        Me.XrTableCell319.Name = "XrTableCell319"
        Me.XrTableCell319.StylePriority.UseBorders = False
        Me.XrTableCell319.Text = "V (Fm)"
        Me.XrTableCell319.Weight = 0.6331629130670241R
        Me.XrTableCell319.WordWrap = False
        '
        'XrTableCell320
        '
        Me.XrTableCell320.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell320.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_23_STUCK]")})
        Me.XrTableCell320.Name = "XrTableCell320"
        Me.XrTableCell320.StylePriority.UseBorders = False
        Me.XrTableCell320.Text = "Stz"
        Me.XrTableCell320.Weight = 0.3668370869329759R
        Me.XrTableCell320.WordWrap = False
        '
        'XrTableCell321
        '
        Me.XrTableCell321.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell321.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_23_KUBATUR]")})
        Me.XrTableCell321.Name = "XrTableCell321"
        Me.XrTableCell321.StylePriority.UseBorders = False
        Me.XrTableCell321.Text = "V (Fm)"
        Me.XrTableCell321.Weight = 0.6331629130670241R
        Me.XrTableCell321.WordWrap = False
        '
        'XrTableCell322
        '
        Me.XrTableCell322.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell322.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_24_STUCK]")})
        Me.XrTableCell322.Name = "XrTableCell322"
        Me.XrTableCell322.StylePriority.UseBorders = False
        Me.XrTableCell322.Text = "Stz"
        Me.XrTableCell322.Weight = 0.3668370869329759R
        Me.XrTableCell322.WordWrap = False
        '
        'XrTableCell323
        '
        Me.XrTableCell323.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell323.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_24_KUBATUR]")})
        Me.XrTableCell323.Name = "XrTableCell323"
        Me.XrTableCell323.StylePriority.UseBorders = False
        Me.XrTableCell323.Text = "V (Fm)"
        Me.XrTableCell323.Weight = 0.6331629130670241R
        Me.XrTableCell323.WordWrap = False
        '
        'XrTableCell324
        '
        Me.XrTableCell324.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell324.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_STUCK_HA]")})
        Me.XrTableCell324.Name = "XrTableCell324"
        Me.XrTableCell324.StylePriority.UseBorders = False
        Me.XrTableCell324.Text = "Stz"
        Me.XrTableCell324.TextFormatString = "{0:#}"
        Me.XrTableCell324.Weight = 0.8846130656571563R
        Me.XrTableCell324.WordWrap = False
        '
        'XrTableCell325
        '
        Me.XrTableCell325.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell325.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_KUBATUR_HA]")})
        Me.XrTableCell325.Name = "XrTableCell325"
        Me.XrTableCell325.StylePriority.UseBorders = False
        Me.XrTableCell325.Text = "V (Fm)"
        Me.XrTableCell325.TextFormatString = "{0:#.00}"
        Me.XrTableCell325.Weight = 0.8846130656571563R
        Me.XrTableCell325.WordWrap = False
        '
        'XrTableCell326
        '
        Me.XrTableCell326.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell326.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AVG_KUBATUR]")})
        Me.XrTableCell326.Name = "XrTableCell326"
        Me.XrTableCell326.StylePriority.UseBorders = False
        Me.XrTableCell326.Text = "ø V"
        Me.XrTableCell326.TextFormatString = "{0:#.00}"
        Me.XrTableCell326.Weight = 0.8846130656571563R
        Me.XrTableCell326.WordWrap = False
        '
        'XrTableCell327
        '
        Me.XrTableCell327.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell327.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AVG_DM]")})
        Me.XrTableCell327.Name = "XrTableCell327"
        Me.XrTableCell327.StylePriority.UseBorders = False
        Me.XrTableCell327.Text = "ø DM"
        Me.XrTableCell327.TextFormatString = "{0:#}"
        Me.XrTableCell327.Weight = 0.8846130656571563R
        Me.XrTableCell327.WordWrap = False
        '
        'XrTableRow12
        '
        Me.XrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell240, Me.XrTableCell241, Me.XrTableCell242, Me.XrTableCell243, Me.XrTableCell244, Me.XrTableCell245, Me.XrTableCell246, Me.XrTableCell247, Me.XrTableCell248, Me.XrTableCell249, Me.XrTableCell250, Me.XrTableCell264, Me.XrTableCell266, Me.XrTableCell267, Me.XrTableCell268, Me.XrTableCell269, Me.XrTableCell270, Me.XrTableCell271, Me.XrTableCell272, Me.XrTableCell273, Me.XrTableCell274, Me.XrTableCell275, Me.XrTableCell276, Me.XrTableCell277, Me.XrTableCell278, Me.XrTableCell292, Me.XrTableCell294, Me.XrTableCell295, Me.XrTableCell296})
        Me.XrTableRow12.Name = "XrTableRow12"
        Me.XrTableRow12.Weight = 0.8000000561373412R
        '
        'XrTableCell240
        '
        Me.XrTableCell240.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell240.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell240.Name = "XrTableCell240"
        Me.XrTableCell240.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 1.0!, 1.0!, 1.0!, 100.0!)
        Me.XrTableCell240.StylePriority.UseBorders = False
        Me.XrTableCell240.StylePriority.UseFont = False
        Me.XrTableCell240.StylePriority.UsePadding = False
        Me.XrTableCell240.StylePriority.UseTextAlignment = False
        Me.XrTableCell240.Text = "%"
        Me.XrTableCell240.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell240.Weight = 1.2716073498724572R
        '
        'XrTableCell241
        '
        Me.XrTableCell241.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell241.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_13_STUCK]")})
        Me.XrTableCell241.Name = "XrTableCell241"
        Me.XrTableCell241.StylePriority.UseBorders = False
        Me.XrTableCell241.Text = "XrTableCell241"
        Me.XrTableCell241.TextFormatString = "{0:0%}"
        Me.XrTableCell241.Weight = 0.3668370869329759R
        Me.XrTableCell241.WordWrap = False
        '
        'XrTableCell242
        '
        Me.XrTableCell242.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell242.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_13_KUB]")})
        Me.XrTableCell242.Name = "XrTableCell242"
        Me.XrTableCell242.StylePriority.UseBorders = False
        Me.XrTableCell242.Text = "XrTableCell242"
        Me.XrTableCell242.TextFormatString = "{0:0%}"
        Me.XrTableCell242.Weight = 0.6331629130670241R
        Me.XrTableCell242.WordWrap = False
        '
        'XrTableCell243
        '
        Me.XrTableCell243.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell243.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_14_STUCK]")})
        Me.XrTableCell243.Name = "XrTableCell243"
        Me.XrTableCell243.StylePriority.UseBorders = False
        Me.XrTableCell243.Text = "XrTableCell243"
        Me.XrTableCell243.TextFormatString = "{0:0%}"
        Me.XrTableCell243.Weight = 0.3668370869329759R
        Me.XrTableCell243.WordWrap = False
        '
        'XrTableCell244
        '
        Me.XrTableCell244.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell244.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_14_KUB]")})
        Me.XrTableCell244.Name = "XrTableCell244"
        Me.XrTableCell244.StylePriority.UseBorders = False
        Me.XrTableCell244.Text = "XrTableCell244"
        Me.XrTableCell244.TextFormatString = "{0:0%}"
        Me.XrTableCell244.Weight = 0.6331629130670241R
        Me.XrTableCell244.WordWrap = False
        '
        'XrTableCell245
        '
        Me.XrTableCell245.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell245.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_15_STUCK]")})
        Me.XrTableCell245.Name = "XrTableCell245"
        Me.XrTableCell245.StylePriority.UseBorders = False
        Me.XrTableCell245.Text = "XrTableCell245"
        Me.XrTableCell245.TextFormatString = "{0:0%}"
        Me.XrTableCell245.Weight = 0.3668370869329759R
        Me.XrTableCell245.WordWrap = False
        '
        'XrTableCell246
        '
        Me.XrTableCell246.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell246.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_15_KUB]")})
        Me.XrTableCell246.Name = "XrTableCell246"
        Me.XrTableCell246.StylePriority.UseBorders = False
        Me.XrTableCell246.Text = "XrTableCell246"
        Me.XrTableCell246.TextFormatString = "{0:0%}"
        Me.XrTableCell246.Weight = 0.6331629130670241R
        Me.XrTableCell246.WordWrap = False
        '
        'XrTableCell247
        '
        Me.XrTableCell247.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell247.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_16_STUCK]")})
        Me.XrTableCell247.Name = "XrTableCell247"
        Me.XrTableCell247.StylePriority.UseBorders = False
        Me.XrTableCell247.Text = "XrTableCell247"
        Me.XrTableCell247.TextFormatString = "{0:0%}"
        Me.XrTableCell247.Weight = 0.3668370869329759R
        Me.XrTableCell247.WordWrap = False
        '
        'XrTableCell248
        '
        Me.XrTableCell248.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell248.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_16_KUB]")})
        Me.XrTableCell248.Name = "XrTableCell248"
        Me.XrTableCell248.StylePriority.UseBorders = False
        Me.XrTableCell248.Text = "XrTableCell248"
        Me.XrTableCell248.TextFormatString = "{0:0%}"
        Me.XrTableCell248.Weight = 0.6331629130670241R
        Me.XrTableCell248.WordWrap = False
        '
        'XrTableCell249
        '
        Me.XrTableCell249.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell249.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_17_STUCK]")})
        Me.XrTableCell249.Name = "XrTableCell249"
        Me.XrTableCell249.StylePriority.UseBorders = False
        Me.XrTableCell249.Text = "XrTableCell249"
        Me.XrTableCell249.TextFormatString = "{0:0%}"
        Me.XrTableCell249.Weight = 0.3668370869329759R
        Me.XrTableCell249.WordWrap = False
        '
        'XrTableCell250
        '
        Me.XrTableCell250.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell250.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_17_KUB]")})
        Me.XrTableCell250.Name = "XrTableCell250"
        Me.XrTableCell250.StylePriority.UseBorders = False
        Me.XrTableCell250.Text = "XrTableCell250"
        Me.XrTableCell250.TextFormatString = "{0:0%}"
        Me.XrTableCell250.Weight = 0.6331629130670241R
        Me.XrTableCell250.WordWrap = False
        '
        'XrTableCell264
        '
        Me.XrTableCell264.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell264.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_18_STUCK]")})
        Me.XrTableCell264.Name = "XrTableCell264"
        Me.XrTableCell264.StylePriority.UseBorders = False
        Me.XrTableCell264.Text = "XrTableCell264"
        Me.XrTableCell264.TextFormatString = "{0:0%}"
        Me.XrTableCell264.Weight = 0.3668370869329759R
        Me.XrTableCell264.WordWrap = False
        '
        'XrTableCell266
        '
        Me.XrTableCell266.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell266.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_18_KUB]")})
        Me.XrTableCell266.Name = "XrTableCell266"
        Me.XrTableCell266.StylePriority.UseBorders = False
        Me.XrTableCell266.Text = "XrTableCell266"
        Me.XrTableCell266.TextFormatString = "{0:0%}"
        Me.XrTableCell266.Weight = 0.6331629130670241R
        Me.XrTableCell266.WordWrap = False
        '
        'XrTableCell267
        '
        Me.XrTableCell267.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell267.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_19_STUCK]")})
        Me.XrTableCell267.Name = "XrTableCell267"
        Me.XrTableCell267.StylePriority.UseBorders = False
        Me.XrTableCell267.Text = "XrTableCell267"
        Me.XrTableCell267.TextFormatString = "{0:0%}"
        Me.XrTableCell267.Weight = 0.3668370869329759R
        Me.XrTableCell267.WordWrap = False
        '
        'XrTableCell268
        '
        Me.XrTableCell268.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell268.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_19_KUB]")})
        Me.XrTableCell268.Name = "XrTableCell268"
        Me.XrTableCell268.StylePriority.UseBorders = False
        Me.XrTableCell268.Text = "XrTableCell268"
        Me.XrTableCell268.TextFormatString = "{0:0%}"
        Me.XrTableCell268.Weight = 0.6331629130670241R
        Me.XrTableCell268.WordWrap = False
        '
        'XrTableCell269
        '
        Me.XrTableCell269.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell269.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_20_STUCK]")})
        Me.XrTableCell269.Name = "XrTableCell269"
        Me.XrTableCell269.StylePriority.UseBorders = False
        Me.XrTableCell269.Text = "XrTableCell269"
        Me.XrTableCell269.TextFormatString = "{0:0%}"
        Me.XrTableCell269.Weight = 0.3668370869329759R
        Me.XrTableCell269.WordWrap = False
        '
        'XrTableCell270
        '
        Me.XrTableCell270.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell270.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_20_KUB]")})
        Me.XrTableCell270.Name = "XrTableCell270"
        Me.XrTableCell270.StylePriority.UseBorders = False
        Me.XrTableCell270.Text = "XrTableCell270"
        Me.XrTableCell270.TextFormatString = "{0:0%}"
        Me.XrTableCell270.Weight = 0.6331629130670241R
        Me.XrTableCell270.WordWrap = False
        '
        'XrTableCell271
        '
        Me.XrTableCell271.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell271.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_21_STUCK]")})
        Me.XrTableCell271.Name = "XrTableCell271"
        Me.XrTableCell271.StylePriority.UseBorders = False
        Me.XrTableCell271.Text = "XrTableCell271"
        Me.XrTableCell271.TextFormatString = "{0:0%}"
        Me.XrTableCell271.Weight = 0.3668370869329759R
        Me.XrTableCell271.WordWrap = False
        '
        'XrTableCell272
        '
        Me.XrTableCell272.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell272.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_21_KUB]")})
        Me.XrTableCell272.Name = "XrTableCell272"
        Me.XrTableCell272.StylePriority.UseBorders = False
        Me.XrTableCell272.Text = "XrTableCell272"
        Me.XrTableCell272.TextFormatString = "{0:0%}"
        Me.XrTableCell272.Weight = 0.6331629130670241R
        Me.XrTableCell272.WordWrap = False
        '
        'XrTableCell273
        '
        Me.XrTableCell273.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell273.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_22_STUCK]")})
        Me.XrTableCell273.Name = "XrTableCell273"
        Me.XrTableCell273.StylePriority.UseBorders = False
        Me.XrTableCell273.Text = "XrTableCell273"
        Me.XrTableCell273.TextFormatString = "{0:0%}"
        Me.XrTableCell273.Weight = 0.3668370869329759R
        Me.XrTableCell273.WordWrap = False
        '
        'XrTableCell274
        '
        Me.XrTableCell274.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell274.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_22_KUB]")})
        Me.XrTableCell274.Name = "XrTableCell274"
        Me.XrTableCell274.StylePriority.UseBorders = False
        Me.XrTableCell274.Text = "XrTableCell274"
        Me.XrTableCell274.TextFormatString = "{0:0%}"
        Me.XrTableCell274.Weight = 0.6331629130670241R
        Me.XrTableCell274.WordWrap = False
    End Sub

End Class
