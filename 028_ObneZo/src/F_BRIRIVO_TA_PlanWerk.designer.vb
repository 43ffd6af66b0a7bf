Partial Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BRIRIVO_TA_PlanWerk))
        gvDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcVertrag = New DevExpress.XtraGrid.GridControl()
        gvVertrag = New DevExpress.XtraGrid.Views.Grid.GridView()
        rc = New DevExpress.XtraBars.Ribbon.RibbonControl()
        badc = New DevExpress.XtraBars.BarAndDockingController(components)
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bbiTAAssistent = New DevExpress.XtraBars.BarButtonItem()
        beiLieferInterval = New DevExpress.XtraBars.BarEditItem()
        riLiferInverval = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        bbiAutoAssistent = New DevExpress.XtraBars.BarButtonItem()
        bbiANAssistent = New DevExpress.XtraBars.BarButtonItem()
        btgsColHarmExpand = New DevExpress.XtraBars.BarToggleSwitchItem()
        bbiHarmCopyLastWeek = New DevExpress.XtraBars.BarButtonItem()
        bbiHarmCopyWeek = New DevExpress.XtraBars.BarButtonItem()
        bbiHarmStandart = New DevExpress.XtraBars.BarButtonItem()
        bbiDisponiert = New DevExpress.XtraBars.BarButtonItem()
        bbiBmKopy = New DevExpress.XtraBars.BarButtonItem()
        bbiCheckAll = New DevExpress.XtraBars.BarButtonItem()
        bbiCheckNone = New DevExpress.XtraBars.BarButtonItem()
        bbiAktualisieren = New DevExpress.XtraBars.BarButtonItem()
        beiFilteriFrachter = New DevExpress.XtraBars.BarEditItem()
        riFilteriFrachter = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        RepositoryItemSearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        beiFilterHolzart = New DevExpress.XtraBars.BarEditItem()
        riFilterHolzart = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        beiFilterTransportMittel = New DevExpress.XtraBars.BarEditItem()
        riFilterTransportMittel = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgFilter = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgPlan = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgHarm = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RepositoryItemSearchControl1 = New DevExpress.XtraEditors.Repository.RepositoryItemSearchControl()
        RepositoryItemSearchControl2 = New DevExpress.XtraEditors.Repository.RepositoryItemSearchControl()
        RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        RepositoryItemSearchLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        RepositoryItemSearchLookUpEdit2View = New DevExpress.XtraGrid.Views.Grid.GridView()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        sccMain = New DevExpress.XtraEditors.SplitContainerControl()
        gcControlsHS = New DevExpress.XtraEditors.GroupControl()
        SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        ucnBetriebTimeBis = New ObraBex.ucNumber()
        ucnTimeslot = New ObraBex.ucNumber()
        ucnBetriebTimeVon = New ObraBex.ucNumber()
        uchHS = New ObraBex.ucHelp()
        sccSubData = New DevExpress.XtraEditors.SplitContainerControl()
        gcControlsMill = New DevExpress.XtraEditors.GroupControl()
        gcMill = New DevExpress.XtraGrid.GridControl()
        gvMill = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcControlsHarm = New DevExpress.XtraEditors.GroupControl()
        sccHarmonogram = New DevExpress.XtraEditors.SplitContainerControl()
        gcHarmPercent = New DevExpress.XtraGrid.GridControl()
        gvHarmPercent = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcHarm = New DevExpress.XtraGrid.GridControl()
        gvHarm = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(gvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gcVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(badc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(riLiferInverval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(riLiferInverval.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(riFilteriFrachter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(riFilterHolzart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(riFilterTransportMittel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSearchControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSearchControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSearchLookUpEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemSearchLookUpEdit2View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sccMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sccMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        sccMain.Panel1.SuspendLayout()
        CType(sccMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        sccMain.Panel2.SuspendLayout()
        sccMain.SuspendLayout()
        CType(gcControlsHS, System.ComponentModel.ISupportInitialize).BeginInit()
        gcControlsHS.SuspendLayout()
        CType(sccSubData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sccSubData.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        sccSubData.Panel1.SuspendLayout()
        CType(sccSubData.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        sccSubData.Panel2.SuspendLayout()
        sccSubData.SuspendLayout()
        CType(gcControlsMill, System.ComponentModel.ISupportInitialize).BeginInit()
        gcControlsMill.SuspendLayout()
        CType(gcMill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvMill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gcControlsHarm, System.ComponentModel.ISupportInitialize).BeginInit()
        gcControlsHarm.SuspendLayout()
        CType(sccHarmonogram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sccHarmonogram.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        sccHarmonogram.Panel1.SuspendLayout()
        CType(sccHarmonogram.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        sccHarmonogram.Panel2.SuspendLayout()
        sccHarmonogram.SuspendLayout()
        CType(gcHarmPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvHarmPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gcHarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvHarm, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gvDetail
        ' 
        gvDetail.GridControl = gcVertrag
        gvDetail.Name = "gvDetail"
        gvDetail.OptionsCustomization.AllowGroup = False
        gvDetail.OptionsView.ShowFooter = True
        gvDetail.OptionsView.ShowGroupPanel = False
        ' 
        ' gcVertrag
        ' 
        gcVertrag.Dock = DockStyle.Fill
        GridLevelNode1.LevelTemplate = gvDetail
        GridLevelNode1.RelationName = "BM_DATA"
        gcVertrag.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        gcVertrag.Location = New System.Drawing.Point(0, 0)
        gcVertrag.MainView = gvVertrag
        gcVertrag.Name = "gcVertrag"
        gcVertrag.Size = New System.Drawing.Size(950, 206)
        gcVertrag.TabIndex = 8
        gcVertrag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvVertrag, gvDetail})
        ' 
        ' gvVertrag
        ' 
        gvVertrag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        gvVertrag.GridControl = gcVertrag
        gvVertrag.Name = "gvVertrag"
        gvVertrag.OptionsBehavior.AutoExpandAllGroups = True
        gvVertrag.OptionsBehavior.Editable = False
        gvVertrag.OptionsBehavior.FocusLeaveOnTab = True
        gvVertrag.OptionsDetail.DetailMode = DevExpress.XtraGrid.Views.Grid.DetailMode.Embedded
        gvVertrag.OptionsDetail.ShowDetailTabs = False
        gvVertrag.OptionsDetail.ShowEmbeddedDetailIndent = DevExpress.Utils.DefaultBoolean.True
        gvVertrag.OptionsFind.AlwaysVisible = True
        gvVertrag.OptionsMenu.ShowSplitItem = False
        gvVertrag.OptionsNavigation.EnterMoveNextColumn = True
        gvVertrag.OptionsSelection.EnableAppearanceFocusedCell = False
        gvVertrag.OptionsSelection.EnableAppearanceFocusedRow = False
        gvVertrag.OptionsView.ColumnAutoWidth = False
        gvVertrag.OptionsView.ShowAutoFilterRow = True
        gvVertrag.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways
        gvVertrag.OptionsView.ShowFooter = True
        gvVertrag.OptionsView.ShowGroupExpandCollapseButtons = False
        ' 
        ' rc
        ' 
        rc.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rc.ApplicationButtonImageOptions.Image"), Drawing.Image)
        rc.Controller = badc
        rc.ExpandCollapseItem.Id = 0
        rc.Images = svgImageSmall
        rc.Items.AddRange(New DevExpress.XtraBars.BarItem() {rc.ExpandCollapseItem, bbiBearbeiten, bbiSpeichern, bbiAbbrechen, bbiClose, bbiTAAssistent, beiLieferInterval, bbiAutoAssistent, bbiANAssistent, btgsColHarmExpand, bbiHarmCopyLastWeek, bbiHarmCopyWeek, bbiHarmStandart, bbiDisponiert, bbiBmKopy, bbiCheckAll, bbiCheckNone, bbiAktualisieren, beiFilteriFrachter, beiFilterHolzart, beiFilterTransportMittel})
        rc.LargeImages = svgImageLarge
        rc.Location = New System.Drawing.Point(0, 0)
        rc.MaxItemId = 35
        rc.Name = "rc"
        rc.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu})
        rc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {riLiferInverval, RepositoryItemSearchControl1, RepositoryItemSearchControl2, RepositoryItemPopupContainerEdit1, RepositoryItemComboBox1, riFilteriFrachter, riFilterHolzart, RepositoryItemSearchLookUpEdit2, riFilterTransportMittel})
        rc.Size = New System.Drawing.Size(950, 158)
        rc.StatusBar = RibbonStatusBar
        ' 
        ' badc
        ' 
        badc.PaintStyleName = "Skin"
        badc.PropertiesBar.AllowLinkLighting = False
        badc.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
        ' 
        ' svgImageSmall
        ' 
        svgImageSmall.Add("3flags", "MidetorSVGImageGallery.Icons.3flags.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("3trafficlightsrimmed", "MidetorSVGImageGallery.Icons.3trafficlightsrimmed.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("5quarters", "MidetorSVGImageGallery.Icons.5quarters.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("about", "MidetorSVGImageGallery.Icons.about.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("accounting", "MidetorSVGImageGallery.Icons.accounting.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_add", "MidetorSVGImageGallery.Icons.actions_add.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_calendar", "MidetorSVGImageGallery.Icons.actions_calendar.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("Actions_Check", "MidetorSVGImageGallery.Icons.Actions_Check.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_comment", "MidetorSVGImageGallery.Icons.actions_comment.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_deletecircled", "MidetorSVGImageGallery.Icons.actions_deletecircled.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_edit", "MidetorSVGImageGallery.Icons.actions_edit.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_flag", "MidetorSVGImageGallery.Icons.actions_flag.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_forbid", "MidetorSVGImageGallery.Icons.actions_forbid.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_fullscreen", "MidetorSVGImageGallery.Icons.actions_fullscreen.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_list", "MidetorSVGImageGallery.Icons.actions_list.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_refresh", "MidetorSVGImageGallery.Icons.actions_refresh.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_remove", "MidetorSVGImageGallery.Icons.actions_remove.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_send", "MidetorSVGImageGallery.Icons.actions_send.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_table", "MidetorSVGImageGallery.Icons.actions_table.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_trash", "MidetorSVGImageGallery.Icons.actions_trash.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_user", "MidetorSVGImageGallery.Icons.actions_user.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_zoom", "MidetorSVGImageGallery.Icons.actions_zoom.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("addfile", "MidetorSVGImageGallery.Icons.addfile.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("alignhorizontalbottom", "MidetorSVGImageGallery.Icons.alignhorizontalbottom.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("alignhorizontalcenter", "MidetorSVGImageGallery.Icons.alignhorizontalcenter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("alignhorizontaltop", "MidetorSVGImageGallery.Icons.alignhorizontaltop.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("alignverticalcenter", "MidetorSVGImageGallery.Icons.alignverticalcenter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("allowuserstoeditranges", "MidetorSVGImageGallery.Icons.allowuserstoeditranges.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("applychanges", "MidetorSVGImageGallery.Icons.applychanges.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("assigntask", "MidetorSVGImageGallery.Icons.assigntask.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("boundimage", "MidetorSVGImageGallery.Icons.boundimage.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_appointment", "MidetorSVGImageGallery.Icons.bo_appointment.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_contact", "MidetorSVGImageGallery.Icons.bo_contact.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_contract", "MidetorSVGImageGallery.Icons.bo_contract.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_department", "MidetorSVGImageGallery.Icons.bo_department.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_employee", "MidetorSVGImageGallery.Icons.bo_employee.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_lead", "MidetorSVGImageGallery.Icons.bo_lead.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_localization", "MidetorSVGImageGallery.Icons.bo_localization.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_mydetails", "MidetorSVGImageGallery.Icons.bo_mydetails.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_notifications", "MidetorSVGImageGallery.Icons.bo_notifications.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_order", "MidetorSVGImageGallery.Icons.bo_order.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_order_item", "MidetorSVGImageGallery.Icons.bo_order_item.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_person", "MidetorSVGImageGallery.Icons.bo_person.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_position", "MidetorSVGImageGallery.Icons.bo_position.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_price", "MidetorSVGImageGallery.Icons.bo_price.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_product_group", "MidetorSVGImageGallery.Icons.bo_product_group.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_security_permission", "MidetorSVGImageGallery.Icons.bo_security_permission.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_security_permission_member", "MidetorSVGImageGallery.Icons.bo_security_permission_member.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_statemachine", "MidetorSVGImageGallery.Icons.bo_statemachine.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_user", "MidetorSVGImageGallery.Icons.bo_user.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("bo_Vendor", "MidetorSVGImageGallery.Icons.bo_Vendor.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("business_businesswoman", "MidetorSVGImageGallery.Icons.business_businesswoman.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("business_cash", "MidetorSVGImageGallery.Icons.business_cash.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("business_euro", "MidetorSVGImageGallery.Icons.business_euro.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("business_eurocircled", "MidetorSVGImageGallery.Icons.business_eurocircled.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("business_money", "MidetorSVGImageGallery.Icons.business_money.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("business_world", "MidetorSVGImageGallery.Icons.business_world.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("calculatenow", "MidetorSVGImageGallery.Icons.calculatenow.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("cancel", "MidetorSVGImageGallery.Icons.cancel.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("cellsautoheight", "MidetorSVGImageGallery.Icons.cellsautoheight.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("chart", "MidetorSVGImageGallery.Icons.chart.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("chartdatalabels_linecenter", "MidetorSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("charttype_bar3d", "MidetorSVGImageGallery.Icons.charttype_bar3d.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("charttype_point", "MidetorSVGImageGallery.Icons.charttype_point.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("charttype_polararea", "MidetorSVGImageGallery.Icons.charttype_polararea.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("charttype_rangebar", "MidetorSVGImageGallery.Icons.charttype_rangebar.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("chartverticalaxis_logscale", "MidetorSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("checkbox", "MidetorSVGImageGallery.Icons.checkbox.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("choroplethmap", "MidetorSVGImageGallery.Icons.choroplethmap.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("circularlayout", "MidetorSVGImageGallery.Icons.circularlayout.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("clearhyperlinks", "MidetorSVGImageGallery.Icons.clearhyperlinks.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("close", "MidetorSVGImageGallery.Icons.close.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("colors", "MidetorSVGImageGallery.Icons.colors.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("conditionalformatting", "MidetorSVGImageGallery.Icons.conditionalformatting.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("copy", "MidetorSVGImageGallery.Icons.copy.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("createconemanhattanbarchart", "MidetorSVGImageGallery.Icons.createconemanhattanbarchart.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("crossdatasourcefiltering", "MidetorSVGImageGallery.Icons.crossdatasourcefiltering.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("customercontactdirectory", "MidetorSVGImageGallery.Icons.customercontactdirectory.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("customerquicklocations", "MidetorSVGImageGallery.Icons.customerquicklocations.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("customerquicksales", "MidetorSVGImageGallery.Icons.customerquicksales.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("datapanel", "MidetorSVGImageGallery.Icons.datapanel.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("defaultmap", "MidetorSVGImageGallery.Icons.defaultmap.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("defaultprinter", "MidetorSVGImageGallery.Icons.defaultprinter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("definednameuseinformula", "MidetorSVGImageGallery.Icons.definednameuseinformula.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("definename", "MidetorSVGImageGallery.Icons.definename.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("del", "MidetorSVGImageGallery.Icons.del.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("deletequery", "MidetorSVGImageGallery.Icons.deletequery.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("deletetable", "MidetorSVGImageGallery.Icons.deletetable.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("documentpdf", "MidetorSVGImageGallery.Icons.documentpdf.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("drilldown", "MidetorSVGImageGallery.Icons.drilldown.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("droplinesnone", "MidetorSVGImageGallery.Icons.droplinesnone.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("edit", "MidetorSVGImageGallery.Icons.edit.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("editdatetimeperiods", "MidetorSVGImageGallery.Icons.editdatetimeperiods.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("editfilter", "MidetorSVGImageGallery.Icons.editfilter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("editnames", "MidetorSVGImageGallery.Icons.editnames.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("editquery", "MidetorSVGImageGallery.Icons.editquery.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("editrangepermission", "MidetorSVGImageGallery.Icons.editrangepermission.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("employeeprofile", "MidetorSVGImageGallery.Icons.employeeprofile.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("employeequickexellece", "MidetorSVGImageGallery.Icons.employeequickexellece.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("employeequickwelcome", "MidetorSVGImageGallery.Icons.employeequickwelcome.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("expandbookmark", "MidetorSVGImageGallery.Icons.expandbookmark.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("expandcollapse", "MidetorSVGImageGallery.Icons.expandcollapse.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("expandfieldpivottable", "MidetorSVGImageGallery.Icons.expandfieldpivottable.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("Export", "MidetorSVGImageGallery.Icons.Export.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("exportas", "MidetorSVGImageGallery.Icons.exportas.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("exportdiagram_jpeg", "MidetorSVGImageGallery.Icons.exportdiagram_jpeg.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("exportfile", "MidetorSVGImageGallery.Icons.exportfile.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToCSV", "MidetorSVGImageGallery.Icons.ExportToCSV.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToDOC", "MidetorSVGImageGallery.Icons.ExportToDOC.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToDOCX", "MidetorSVGImageGallery.Icons.ExportToDOCX.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToEPUB", "MidetorSVGImageGallery.Icons.ExportToEPUB.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToHTML", "MidetorSVGImageGallery.Icons.ExportToHTML.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToIMG", "MidetorSVGImageGallery.Icons.ExportToIMG.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToMHT", "MidetorSVGImageGallery.Icons.ExportToMHT.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToODT", "MidetorSVGImageGallery.Icons.ExportToODT.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToPDF", "MidetorSVGImageGallery.Icons.ExportToPDF.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToRTF", "MidetorSVGImageGallery.Icons.ExportToRTF.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToTXT", "MidetorSVGImageGallery.Icons.ExportToTXT.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToXLS", "MidetorSVGImageGallery.Icons.ExportToXLS.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToXPS", "MidetorSVGImageGallery.Icons.ExportToXPS.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("filldown", "MidetorSVGImageGallery.Icons.filldown.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("find", "MidetorSVGImageGallery.Icons.find.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("floatingobjectsendbehindtext", "MidetorSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("folderpanel", "MidetorSVGImageGallery.Icons.folderpanel.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("footer", "MidetorSVGImageGallery.Icons.footer.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("functionscompatibility", "MidetorSVGImageGallery.Icons.functionscompatibility.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("functionsinformation", "MidetorSVGImageGallery.Icons.functionsinformation.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("functionsweb", "MidetorSVGImageGallery.Icons.functionsweb.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("geopointmaps", "MidetorSVGImageGallery.Icons.geopointmaps.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("glyph_mail", "MidetorSVGImageGallery.Icons.glyph_mail.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("glyph_phone", "MidetorSVGImageGallery.Icons.glyph_phone.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("gridcolumnfixedwidth", "MidetorSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("group", "MidetorSVGImageGallery.Icons.group.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("header", "MidetorSVGImageGallery.Icons.header.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("highlight", "MidetorSVGImageGallery.Icons.highlight.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("imageimport", "MidetorSVGImageGallery.Icons.imageimport.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        svgImageSmall.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
        ' 
        ' bbiBearbeiten
        ' 
        bbiBearbeiten.Caption = "Bearbeiten$"
        bbiBearbeiten.Id = 1
        bbiBearbeiten.ImageOptions.ImageKey = "edit"
        bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        bbiBearbeiten.Name = "bbiBearbeiten"
        ' 
        ' bbiSpeichern
        ' 
        bbiSpeichern.Caption = "Speichern$"
        bbiSpeichern.Id = 2
        bbiSpeichern.ImageOptions.ImageKey = "save"
        bbiSpeichern.ImageOptions.LargeImageKey = "save"
        bbiSpeichern.Name = "bbiSpeichern"
        ' 
        ' bbiAbbrechen
        ' 
        bbiAbbrechen.Caption = "Abbrechen$"
        bbiAbbrechen.Id = 3
        bbiAbbrechen.ImageOptions.ImageKey = "undo"
        bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        bbiAbbrechen.Name = "bbiAbbrechen"
        ' 
        ' bbiClose
        ' 
        bbiClose.Caption = "Close$"
        bbiClose.Id = 4
        bbiClose.ImageOptions.ImageKey = "close"
        bbiClose.ImageOptions.LargeImageKey = "close"
        bbiClose.Name = "bbiClose"
        ' 
        ' bbiTAAssistent
        ' 
        bbiTAAssistent.Caption = "Transportaufträge erstellen$"
        bbiTAAssistent.Id = 5
        bbiTAAssistent.ImageOptions.ImageKey = "insertsheet"
        bbiTAAssistent.ImageOptions.LargeImageKey = "insertsheet"
        bbiTAAssistent.Name = "bbiTAAssistent"
        ' 
        ' beiLieferInterval
        ' 
        beiLieferInterval.Caption = "Lieferintervall$"
        beiLieferInterval.Edit = riLiferInverval
        beiLieferInterval.EditWidth = 200
        beiLieferInterval.Id = 8
        beiLieferInterval.ImageOptions.ImageKey = "editdatetimeperiods"
        beiLieferInterval.ImageOptions.LargeImageKey = "editdatetimeperiods"
        beiLieferInterval.Name = "beiLieferInterval"
        ' 
        ' riLiferInverval
        ' 
        riLiferInverval.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
        riLiferInverval.AutoHeight = False
        riLiferInverval.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        riLiferInverval.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        riLiferInverval.DisplayFormat.FormatString = ""
        riLiferInverval.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        riLiferInverval.EditFormat.FormatString = ""
        riLiferInverval.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        riLiferInverval.MaskSettings.Set("mask", "")
        riLiferInverval.Name = "riLiferInverval"
        riLiferInverval.ShowMonthHeaders = False
        riLiferInverval.ShowToday = False
        riLiferInverval.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        ' 
        ' bbiAutoAssistent
        ' 
        bbiAutoAssistent.Caption = "Automatisch TA/DC erstellen$"
        bbiAutoAssistent.Id = 11
        bbiAutoAssistent.ImageOptions.ImageKey = "insertsheet"
        bbiAutoAssistent.ImageOptions.LargeImageKey = "insertsheet"
        bbiAutoAssistent.Name = "bbiAutoAssistent"
        ' 
        ' bbiANAssistent
        ' 
        bbiANAssistent.Caption = "Zufuhrschein  erstellen$"
        bbiANAssistent.Id = 12
        bbiANAssistent.ImageOptions.ImageKey = "insertsheet"
        bbiANAssistent.ImageOptions.LargeImageKey = "insertsheet"
        bbiANAssistent.Name = "bbiANAssistent"
        ' 
        ' btgsColHarmExpand
        ' 
        btgsColHarmExpand.Caption = "Collapse/Expand$"
        btgsColHarmExpand.Id = 16
        btgsColHarmExpand.Name = "btgsColHarmExpand"
        ' 
        ' bbiHarmCopyLastWeek
        ' 
        bbiHarmCopyLastWeek.Caption = "Kopieren von Vorwoche$"
        bbiHarmCopyLastWeek.Id = 17
        bbiHarmCopyLastWeek.ImageOptions.ImageKey = "copy"
        bbiHarmCopyLastWeek.ImageOptions.LargeImageKey = "copy"
        bbiHarmCopyLastWeek.Name = "bbiHarmCopyLastWeek"
        ' 
        ' bbiHarmCopyWeek
        ' 
        bbiHarmCopyWeek.Caption = "Kopieren aus anderer Woche$"
        bbiHarmCopyWeek.Id = 18
        bbiHarmCopyWeek.ImageOptions.ImageKey = "copy"
        bbiHarmCopyWeek.ImageOptions.LargeImageKey = "copy"
        bbiHarmCopyWeek.Name = "bbiHarmCopyWeek"
        ' 
        ' bbiHarmStandart
        ' 
        bbiHarmStandart.Caption = "Standard$"
        bbiHarmStandart.Id = 19
        bbiHarmStandart.ImageOptions.ImageKey = "itemtypechecked"
        bbiHarmStandart.ImageOptions.LargeImageKey = "itemtypechecked"
        bbiHarmStandart.Name = "bbiHarmStandart"
        ' 
        ' bbiDisponiert
        ' 
        bbiDisponiert.Caption = "Auswahl Disponieren$"
        bbiDisponiert.Id = 20
        bbiDisponiert.ImageOptions.ImageKey = "copy"
        bbiDisponiert.ImageOptions.LargeImageKey = "copy"
        bbiDisponiert.Name = "bbiDisponiert"
        ' 
        ' bbiBmKopy
        ' 
        bbiBmKopy.Caption = "Kopie$"
        bbiBmKopy.Id = 21
        bbiBmKopy.ImageOptions.ImageKey = "copy"
        bbiBmKopy.ImageOptions.LargeImageKey = "copy"
        bbiBmKopy.Name = "bbiBmKopy"
        ' 
        ' bbiCheckAll
        ' 
        bbiCheckAll.Caption = "Alles Auswählen$"
        bbiCheckAll.Id = 24
        bbiCheckAll.ImageOptions.ImageKey = "itemtypechecked"
        bbiCheckAll.Name = "bbiCheckAll"
        ' 
        ' bbiCheckNone
        ' 
        bbiCheckNone.Caption = "Auswahl löschen$"
        bbiCheckNone.Id = 25
        bbiCheckNone.ImageOptions.ImageKey = "actions_deletecircled"
        bbiCheckNone.Name = "bbiCheckNone"
        ' 
        ' bbiAktualisieren
        ' 
        bbiAktualisieren.Caption = "Aktualisieren$"
        bbiAktualisieren.CausesValidation = True
        bbiAktualisieren.Id = 26
        bbiAktualisieren.ImageOptions.ImageKey = "actions_refresh"
        bbiAktualisieren.ImageOptions.LargeImageKey = "actions_refresh"
        bbiAktualisieren.Name = "bbiAktualisieren"
        bbiAktualisieren.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' beiFilteriFrachter
        ' 
        beiFilteriFrachter.Caption = "Vorschlag-Frächter$"
        beiFilteriFrachter.CaptionAlignment = DevExpress.Utils.HorzAlignment.Far
        beiFilteriFrachter.CaptionToEditorIndent = 10
        beiFilteriFrachter.Edit = riFilteriFrachter
        beiFilteriFrachter.EditWidth = 150
        beiFilteriFrachter.Id = 31
        beiFilteriFrachter.Name = "beiFilteriFrachter"
        ' 
        ' riFilteriFrachter
        ' 
        riFilteriFrachter.AutoHeight = False
        riFilteriFrachter.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        riFilteriFrachter.Name = "riFilteriFrachter"
        riFilteriFrachter.PopupView = RepositoryItemSearchLookUpEdit1View
        ' 
        ' RepositoryItemSearchLookUpEdit1View
        ' 
        RepositoryItemSearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        RepositoryItemSearchLookUpEdit1View.Name = "RepositoryItemSearchLookUpEdit1View"
        RepositoryItemSearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        RepositoryItemSearchLookUpEdit1View.OptionsView.ShowGroupPanel = False
        ' 
        ' beiFilterHolzart
        ' 
        beiFilterHolzart.Caption = "Sortiment$"
        beiFilterHolzart.CaptionAlignment = DevExpress.Utils.HorzAlignment.Far
        beiFilterHolzart.CaptionToEditorIndent = 10
        beiFilterHolzart.Edit = riFilterHolzart
        beiFilterHolzart.EditWidth = 150
        beiFilterHolzart.Id = 32
        beiFilterHolzart.Name = "beiFilterHolzart"
        ' 
        ' riFilterHolzart
        ' 
        riFilterHolzart.AutoHeight = False
        riFilterHolzart.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        riFilterHolzart.Name = "riFilterHolzart"
        riFilterHolzart.PopupView = GridView1
        ' 
        ' GridView1
        ' 
        GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        GridView1.Name = "GridView1"
        GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        GridView1.OptionsView.ShowGroupPanel = False
        ' 
        ' beiFilterTransportMittel
        ' 
        beiFilterTransportMittel.Caption = "Transportmittel$"
        beiFilterTransportMittel.CaptionAlignment = DevExpress.Utils.HorzAlignment.Far
        beiFilterTransportMittel.CaptionToEditorIndent = 10
        beiFilterTransportMittel.Edit = riFilterTransportMittel
        beiFilterTransportMittel.EditWidth = 150
        beiFilterTransportMittel.Id = 34
        beiFilterTransportMittel.Name = "beiFilterTransportMittel"
        ' 
        ' riFilterTransportMittel
        ' 
        riFilterTransportMittel.AutoHeight = False
        riFilterTransportMittel.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        riFilterTransportMittel.Name = "riFilterTransportMittel"
        riFilterTransportMittel.PopupView = GridView2
        ' 
        ' GridView2
        ' 
        GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        GridView2.Name = "GridView2"
        GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        GridView2.OptionsView.ShowGroupPanel = False
        ' 
        ' svgImageLarge
        ' 
        svgImageLarge.ImageSize = New Size(32, 32)
        svgImageLarge.Add("3flags", "MidetorSVGImageGallery.Icons.3flags.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("3trafficlightsrimmed", "MidetorSVGImageGallery.Icons.3trafficlightsrimmed.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("5quarters", "MidetorSVGImageGallery.Icons.5quarters.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("about", "MidetorSVGImageGallery.Icons.about.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("accounting", "MidetorSVGImageGallery.Icons.accounting.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_add", "MidetorSVGImageGallery.Icons.actions_add.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_calendar", "MidetorSVGImageGallery.Icons.actions_calendar.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("Actions_Check", "MidetorSVGImageGallery.Icons.Actions_Check.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_comment", "MidetorSVGImageGallery.Icons.actions_comment.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_deletecircled", "MidetorSVGImageGallery.Icons.actions_deletecircled.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_edit", "MidetorSVGImageGallery.Icons.actions_edit.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_flag", "MidetorSVGImageGallery.Icons.actions_flag.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_forbid", "MidetorSVGImageGallery.Icons.actions_forbid.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_fullscreen", "MidetorSVGImageGallery.Icons.actions_fullscreen.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_list", "MidetorSVGImageGallery.Icons.actions_list.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_refresh", "MidetorSVGImageGallery.Icons.actions_refresh.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_remove", "MidetorSVGImageGallery.Icons.actions_remove.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_send", "MidetorSVGImageGallery.Icons.actions_send.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_table", "MidetorSVGImageGallery.Icons.actions_table.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_trash", "MidetorSVGImageGallery.Icons.actions_trash.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_user", "MidetorSVGImageGallery.Icons.actions_user.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_zoom", "MidetorSVGImageGallery.Icons.actions_zoom.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("addfile", "MidetorSVGImageGallery.Icons.addfile.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("alignhorizontalbottom", "MidetorSVGImageGallery.Icons.alignhorizontalbottom.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("alignhorizontalcenter", "MidetorSVGImageGallery.Icons.alignhorizontalcenter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("alignhorizontaltop", "MidetorSVGImageGallery.Icons.alignhorizontaltop.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("alignverticalcenter", "MidetorSVGImageGallery.Icons.alignverticalcenter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("allowuserstoeditranges", "MidetorSVGImageGallery.Icons.allowuserstoeditranges.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("applychanges", "MidetorSVGImageGallery.Icons.applychanges.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("assigntask", "MidetorSVGImageGallery.Icons.assigntask.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("boundimage", "MidetorSVGImageGallery.Icons.boundimage.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_appointment", "MidetorSVGImageGallery.Icons.bo_appointment.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_contact", "MidetorSVGImageGallery.Icons.bo_contact.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_contract", "MidetorSVGImageGallery.Icons.bo_contract.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_department", "MidetorSVGImageGallery.Icons.bo_department.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_employee", "MidetorSVGImageGallery.Icons.bo_employee.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_lead", "MidetorSVGImageGallery.Icons.bo_lead.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_localization", "MidetorSVGImageGallery.Icons.bo_localization.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_mydetails", "MidetorSVGImageGallery.Icons.bo_mydetails.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_notifications", "MidetorSVGImageGallery.Icons.bo_notifications.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_order", "MidetorSVGImageGallery.Icons.bo_order.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_order_item", "MidetorSVGImageGallery.Icons.bo_order_item.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_person", "MidetorSVGImageGallery.Icons.bo_person.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_position", "MidetorSVGImageGallery.Icons.bo_position.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_price", "MidetorSVGImageGallery.Icons.bo_price.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_product_group", "MidetorSVGImageGallery.Icons.bo_product_group.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_security_permission", "MidetorSVGImageGallery.Icons.bo_security_permission.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_security_permission_member", "MidetorSVGImageGallery.Icons.bo_security_permission_member.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_statemachine", "MidetorSVGImageGallery.Icons.bo_statemachine.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_user", "MidetorSVGImageGallery.Icons.bo_user.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("bo_Vendor", "MidetorSVGImageGallery.Icons.bo_Vendor.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("business_businesswoman", "MidetorSVGImageGallery.Icons.business_businesswoman.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("business_cash", "MidetorSVGImageGallery.Icons.business_cash.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("business_euro", "MidetorSVGImageGallery.Icons.business_euro.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("business_eurocircled", "MidetorSVGImageGallery.Icons.business_eurocircled.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("business_money", "MidetorSVGImageGallery.Icons.business_money.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("business_world", "MidetorSVGImageGallery.Icons.business_world.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("calculatenow", "MidetorSVGImageGallery.Icons.calculatenow.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("cancel", "MidetorSVGImageGallery.Icons.cancel.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("cellsautoheight", "MidetorSVGImageGallery.Icons.cellsautoheight.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("chart", "MidetorSVGImageGallery.Icons.chart.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("chartdatalabels_linecenter", "MidetorSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("charttype_bar3d", "MidetorSVGImageGallery.Icons.charttype_bar3d.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("charttype_point", "MidetorSVGImageGallery.Icons.charttype_point.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("charttype_polararea", "MidetorSVGImageGallery.Icons.charttype_polararea.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("charttype_rangebar", "MidetorSVGImageGallery.Icons.charttype_rangebar.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("chartverticalaxis_logscale", "MidetorSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("checkbox", "MidetorSVGImageGallery.Icons.checkbox.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("choroplethmap", "MidetorSVGImageGallery.Icons.choroplethmap.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("circularlayout", "MidetorSVGImageGallery.Icons.circularlayout.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("clearhyperlinks", "MidetorSVGImageGallery.Icons.clearhyperlinks.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("close", "MidetorSVGImageGallery.Icons.close.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("colors", "MidetorSVGImageGallery.Icons.colors.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("conditionalformatting", "MidetorSVGImageGallery.Icons.conditionalformatting.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("copy", "MidetorSVGImageGallery.Icons.copy.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("createconemanhattanbarchart", "MidetorSVGImageGallery.Icons.createconemanhattanbarchart.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("crossdatasourcefiltering", "MidetorSVGImageGallery.Icons.crossdatasourcefiltering.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("customercontactdirectory", "MidetorSVGImageGallery.Icons.customercontactdirectory.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("customerquicklocations", "MidetorSVGImageGallery.Icons.customerquicklocations.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("customerquicksales", "MidetorSVGImageGallery.Icons.customerquicksales.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("datapanel", "MidetorSVGImageGallery.Icons.datapanel.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("defaultmap", "MidetorSVGImageGallery.Icons.defaultmap.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("defaultprinter", "MidetorSVGImageGallery.Icons.defaultprinter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("definednameuseinformula", "MidetorSVGImageGallery.Icons.definednameuseinformula.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("definename", "MidetorSVGImageGallery.Icons.definename.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("del", "MidetorSVGImageGallery.Icons.del.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("deletequery", "MidetorSVGImageGallery.Icons.deletequery.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("deletetable", "MidetorSVGImageGallery.Icons.deletetable.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("documentpdf", "MidetorSVGImageGallery.Icons.documentpdf.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("drilldown", "MidetorSVGImageGallery.Icons.drilldown.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("droplinesnone", "MidetorSVGImageGallery.Icons.droplinesnone.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("edit", "MidetorSVGImageGallery.Icons.edit.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("editdatetimeperiods", "MidetorSVGImageGallery.Icons.editdatetimeperiods.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("editfilter", "MidetorSVGImageGallery.Icons.editfilter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("editnames", "MidetorSVGImageGallery.Icons.editnames.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("editquery", "MidetorSVGImageGallery.Icons.editquery.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("editrangepermission", "MidetorSVGImageGallery.Icons.editrangepermission.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("employeeprofile", "MidetorSVGImageGallery.Icons.employeeprofile.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("employeequickexellece", "MidetorSVGImageGallery.Icons.employeequickexellece.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("employeequickwelcome", "MidetorSVGImageGallery.Icons.employeequickwelcome.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("expandbookmark", "MidetorSVGImageGallery.Icons.expandbookmark.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("expandcollapse", "MidetorSVGImageGallery.Icons.expandcollapse.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("expandfieldpivottable", "MidetorSVGImageGallery.Icons.expandfieldpivottable.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("Export", "MidetorSVGImageGallery.Icons.Export.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("exportas", "MidetorSVGImageGallery.Icons.exportas.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("exportdiagram_jpeg", "MidetorSVGImageGallery.Icons.exportdiagram_jpeg.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("exportfile", "MidetorSVGImageGallery.Icons.exportfile.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToCSV", "MidetorSVGImageGallery.Icons.ExportToCSV.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToDOC", "MidetorSVGImageGallery.Icons.ExportToDOC.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToDOCX", "MidetorSVGImageGallery.Icons.ExportToDOCX.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToEPUB", "MidetorSVGImageGallery.Icons.ExportToEPUB.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToHTML", "MidetorSVGImageGallery.Icons.ExportToHTML.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToIMG", "MidetorSVGImageGallery.Icons.ExportToIMG.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToMHT", "MidetorSVGImageGallery.Icons.ExportToMHT.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToODT", "MidetorSVGImageGallery.Icons.ExportToODT.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToPDF", "MidetorSVGImageGallery.Icons.ExportToPDF.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToRTF", "MidetorSVGImageGallery.Icons.ExportToRTF.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToTXT", "MidetorSVGImageGallery.Icons.ExportToTXT.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToXLS", "MidetorSVGImageGallery.Icons.ExportToXLS.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToXPS", "MidetorSVGImageGallery.Icons.ExportToXPS.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("filldown", "MidetorSVGImageGallery.Icons.filldown.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("find", "MidetorSVGImageGallery.Icons.find.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("floatingobjectsendbehindtext", "MidetorSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("folderpanel", "MidetorSVGImageGallery.Icons.folderpanel.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("footer", "MidetorSVGImageGallery.Icons.footer.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("functionscompatibility", "MidetorSVGImageGallery.Icons.functionscompatibility.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("functionsinformation", "MidetorSVGImageGallery.Icons.functionsinformation.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("functionsweb", "MidetorSVGImageGallery.Icons.functionsweb.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("geopointmaps", "MidetorSVGImageGallery.Icons.geopointmaps.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("glyph_mail", "MidetorSVGImageGallery.Icons.glyph_mail.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("glyph_phone", "MidetorSVGImageGallery.Icons.glyph_phone.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("gridcolumnfixedwidth", "MidetorSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("group", "MidetorSVGImageGallery.Icons.group.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("header", "MidetorSVGImageGallery.Icons.header.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("highlight", "MidetorSVGImageGallery.Icons.highlight.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("imageimport", "MidetorSVGImageGallery.Icons.imageimport.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        svgImageLarge.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
        ' 
        ' rpMainMenu
        ' 
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgSpecialAktionen, rpgFilter, rpgPlan, rpgHarm, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgAktionen
        ' 
        rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgAktionen.Text = "Aktionen$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.AllowTextClipping = False
        rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgSpecialAktionen.ItemLinks.Add(bbiAutoAssistent)
        rpgSpecialAktionen.ItemLinks.Add(bbiTAAssistent)
        rpgSpecialAktionen.ItemLinks.Add(bbiANAssistent)
        rpgSpecialAktionen.ItemLinks.Add(bbiBmKopy)
        rpgSpecialAktionen.ItemLinks.Add(bbiAktualisieren)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Special Aktionen$"
        ' 
        ' rpgFilter
        ' 
        rpgFilter.AllowTextClipping = False
        rpgFilter.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgFilter.ItemLinks.Add(beiFilterTransportMittel)
        rpgFilter.ItemLinks.Add(beiFilteriFrachter)
        rpgFilter.ItemLinks.Add(beiFilterHolzart)
        rpgFilter.Name = "rpgFilter"
        rpgFilter.Text = "Filter"
        ' 
        ' rpgPlan
        ' 
        rpgPlan.AllowTextClipping = False
        rpgPlan.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgPlan.ItemLinks.Add(beiLieferInterval)
        rpgPlan.ItemLinks.Add(bbiCheckAll)
        rpgPlan.ItemLinks.Add(bbiCheckNone)
        rpgPlan.Name = "rpgPlan"
        rpgPlan.Text = "Planung$"
        ' 
        ' rpgHarm
        ' 
        rpgHarm.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgHarm.ItemLinks.Add(btgsColHarmExpand)
        rpgHarm.ItemLinks.Add(bbiHarmCopyLastWeek)
        rpgHarm.ItemLinks.Add(bbiHarmCopyWeek)
        rpgHarm.ItemLinks.Add(bbiHarmStandart)
        rpgHarm.ItemLinks.Add(bbiDisponiert)
        rpgHarm.Name = "rpgHarm"
        rpgHarm.Text = "Harmonigram$"
        ' 
        ' rpgClose
        ' 
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgClose.Text = "Close$"
        ' 
        ' RepositoryItemSearchControl1
        ' 
        RepositoryItemSearchControl1.AutoHeight = False
        RepositoryItemSearchControl1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Repository.ClearButton(), New DevExpress.XtraEditors.Repository.SearchButton()})
        RepositoryItemSearchControl1.Name = "RepositoryItemSearchControl1"
        ' 
        ' RepositoryItemSearchControl2
        ' 
        RepositoryItemSearchControl2.AutoHeight = False
        RepositoryItemSearchControl2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Repository.ClearButton(), New DevExpress.XtraEditors.Repository.SearchButton()})
        RepositoryItemSearchControl2.Name = "RepositoryItemSearchControl2"
        ' 
        ' RepositoryItemPopupContainerEdit1
        ' 
        RepositoryItemPopupContainerEdit1.AutoHeight = False
        RepositoryItemPopupContainerEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
        ' 
        ' RepositoryItemComboBox1
        ' 
        RepositoryItemComboBox1.AutoHeight = False
        RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        ' 
        ' RepositoryItemSearchLookUpEdit2
        ' 
        RepositoryItemSearchLookUpEdit2.AutoHeight = False
        RepositoryItemSearchLookUpEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemSearchLookUpEdit2.Name = "RepositoryItemSearchLookUpEdit2"
        RepositoryItemSearchLookUpEdit2.PopupView = RepositoryItemSearchLookUpEdit2View
        ' 
        ' RepositoryItemSearchLookUpEdit2View
        ' 
        RepositoryItemSearchLookUpEdit2View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        RepositoryItemSearchLookUpEdit2View.Name = "RepositoryItemSearchLookUpEdit2View"
        RepositoryItemSearchLookUpEdit2View.OptionsSelection.EnableAppearanceFocusedCell = False
        RepositoryItemSearchLookUpEdit2View.OptionsView.ShowGroupPanel = False
        ' 
        ' RibbonStatusBar
        ' 
        RibbonStatusBar.Location = New System.Drawing.Point(0, 576)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rc
        RibbonStatusBar.Size = New System.Drawing.Size(950, 24)
        ' 
        ' sccMain
        ' 
        sccMain.Dock = DockStyle.Fill
        sccMain.Horizontal = False
        sccMain.Location = New System.Drawing.Point(0, 158)
        sccMain.Name = "sccMain"
        ' 
        ' sccMain.Panel1
        ' 
        sccMain.Panel1.Controls.Add(gcVertrag)
        sccMain.Panel1.MinSize = 200
        sccMain.Panel1.Text = "Panel1"
        ' 
        ' sccMain.Panel2
        ' 
        sccMain.Panel2.Controls.Add(gcControlsHS)
        sccMain.Panel2.Controls.Add(sccSubData)
        sccMain.Panel2.MinSize = 150
        sccMain.Panel2.Text = "Panel2"
        sccMain.Size = New System.Drawing.Size(950, 418)
        sccMain.SplitterPosition = 206
        sccMain.TabIndex = 11
        ' 
        ' gcControlsHS
        ' 
        gcControlsHS.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcControlsHS.Controls.Add(SimpleButton1)
        gcControlsHS.Controls.Add(ucnBetriebTimeBis)
        gcControlsHS.Controls.Add(ucnTimeslot)
        gcControlsHS.Controls.Add(ucnBetriebTimeVon)
        gcControlsHS.Controls.Add(uchHS)
        gcControlsHS.Location = New System.Drawing.Point(7, 6)
        gcControlsHS.Name = "gcControlsHS"
        gcControlsHS.ShowCaption = False
        gcControlsHS.Size = New System.Drawing.Size(934, 51)
        gcControlsHS.TabIndex = 1
        gcControlsHS.Text = "GroupControl1"
        ' 
        ' SimpleButton1
        ' 
        SimpleButton1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        SimpleButton1.Location = New System.Drawing.Point(838, 23)
        SimpleButton1.Name = "SimpleButton1"
        SimpleButton1.Size = New System.Drawing.Size(91, 23)
        SimpleButton1.TabIndex = 4
        SimpleButton1.Text = "Ein/Ausklappen$"
        ' 
        ' ucnBetriebTimeBis
        ' 
        ucnBetriebTimeBis.Location = New System.Drawing.Point(675, 5)
        ucnBetriebTimeBis.Margin = New Padding(0)
        ucnBetriebTimeBis.Name = "ucnBetriebTimeBis"
        ucnBetriebTimeBis.Size = New System.Drawing.Size(70, 20)
        ucnBetriebTimeBis.TabIndex = 3
        ucnBetriebTimeBis.ValueCaption = "Betriebszeit (U)$"
        ucnBetriebTimeBis.ValueCaptionVisible = False
        ucnBetriebTimeBis.ValueLongVisible = False
        ucnBetriebTimeBis.ValueRequired = True
        ucnBetriebTimeBis.ValueSize = 2
        ucnBetriebTimeBis.ValueWidth = 70
        ' 
        ' ucnTimeslot
        ' 
        ucnTimeslot.Location = New System.Drawing.Point(495, 25)
        ucnTimeslot.Margin = New Padding(0)
        ucnTimeslot.Name = "ucnTimeslot"
        ucnTimeslot.Size = New System.Drawing.Size(340, 20)
        ucnTimeslot.TabIndex = 2
        ucnTimeslot.ValueCaption = "Timeslot ( min)$"
        ucnTimeslot.ValueRequired = True
        ucnTimeslot.ValueSize = 3
        ' 
        ' ucnBetriebTimeVon
        ' 
        ucnBetriebTimeVon.Location = New System.Drawing.Point(495, 5)
        ucnBetriebTimeVon.Margin = New Padding(0)
        ucnBetriebTimeVon.Name = "ucnBetriebTimeVon"
        ucnBetriebTimeVon.Size = New System.Drawing.Size(340, 20)
        ucnBetriebTimeVon.TabIndex = 1
        ucnBetriebTimeVon.ValueCaption = "Betriebszeit (U)$"
        ucnBetriebTimeVon.ValueRequired = True
        ucnBetriebTimeVon.ValueSize = 2
        ' 
        ' uchHS
        ' 
        uchHS.Location = New System.Drawing.Point(5, 10)
        uchHS.Margin = New Padding(0)
        uchHS.Name = "uchHS"
        uchHS.Size = New System.Drawing.Size(340, 20)
        uchHS.TabIndex = 0
        uchHS.ValueCaption = "Mill$"
        uchHS.valueDataTableSQL = Nothing
        uchHS.ValueModel = Nothing
        ' 
        ' sccSubData
        ' 
        sccSubData.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        sccSubData.Location = New System.Drawing.Point(0, 62)
        sccSubData.Name = "sccSubData"
        ' 
        ' sccSubData.Panel1
        ' 
        sccSubData.Panel1.Controls.Add(gcControlsMill)
        sccSubData.Panel1.MinSize = 400
        sccSubData.Panel1.Text = "Panel1"
        ' 
        ' sccSubData.Panel2
        ' 
        sccSubData.Panel2.Controls.Add(gcControlsHarm)
        sccSubData.Panel2.MinSize = 400
        sccSubData.Panel2.Text = "Panel2"
        sccSubData.Size = New System.Drawing.Size(950, 140)
        sccSubData.SplitterPosition = 477
        sccSubData.TabIndex = 0
        ' 
        ' gcControlsMill
        ' 
        gcControlsMill.Controls.Add(gcMill)
        gcControlsMill.Dock = DockStyle.Fill
        gcControlsMill.Location = New System.Drawing.Point(0, 0)
        gcControlsMill.Name = "gcControlsMill"
        gcControlsMill.Size = New System.Drawing.Size(477, 140)
        gcControlsMill.TabIndex = 0
        gcControlsMill.Text = "Mill$"
        ' 
        ' gcMill
        ' 
        gcMill.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcMill.EmbeddedNavigator.Buttons.Append.Visible = False
        gcMill.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcMill.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcMill.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcMill.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcMill.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcMill.Location = New System.Drawing.Point(5, 30)
        gcMill.MainView = gvMill
        gcMill.Name = "gcMill"
        gcMill.Size = New System.Drawing.Size(467, 106)
        gcMill.TabIndex = 4
        gcMill.UseEmbeddedNavigator = True
        gcMill.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvMill})
        ' 
        ' gvMill
        ' 
        gvMill.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        gvMill.GridControl = gcMill
        gvMill.Name = "gvMill"
        gvMill.OptionsBehavior.AllowFixedGroups = DevExpress.Utils.DefaultBoolean.True
        gvMill.OptionsBehavior.AutoExpandAllGroups = True
        gvMill.OptionsBehavior.Editable = False
        gvMill.OptionsCustomization.AllowColumnMoving = False
        gvMill.OptionsCustomization.AllowFilter = False
        gvMill.OptionsCustomization.AllowGroup = False
        gvMill.OptionsCustomization.AllowQuickHideColumns = False
        gvMill.OptionsCustomization.AllowSort = False
        gvMill.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvMill.OptionsMenu.EnableColumnMenu = False
        gvMill.OptionsMenu.EnableGroupPanelMenu = False
        gvMill.OptionsSelection.EnableAppearanceFocusedCell = False
        gvMill.OptionsView.AllowCellMerge = True
        gvMill.OptionsView.ColumnAutoWidth = False
        gvMill.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.True
        gvMill.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        gvMill.OptionsView.ShowFooter = True
        gvMill.OptionsView.ShowGroupedColumns = True
        gvMill.OptionsView.ShowGroupPanel = False
        ' 
        ' gcControlsHarm
        ' 
        gcControlsHarm.Controls.Add(sccHarmonogram)
        gcControlsHarm.Dock = DockStyle.Fill
        gcControlsHarm.Location = New System.Drawing.Point(0, 0)
        gcControlsHarm.Name = "gcControlsHarm"
        gcControlsHarm.Size = New System.Drawing.Size(463, 140)
        gcControlsHarm.TabIndex = 1
        gcControlsHarm.Text = "Harmoniegramm$"
        ' 
        ' sccHarmonogram
        ' 
        sccHarmonogram.Dock = DockStyle.Fill
        sccHarmonogram.Horizontal = False
        sccHarmonogram.Location = New System.Drawing.Point(2, 23)
        sccHarmonogram.Name = "sccHarmonogram"
        ' 
        ' sccHarmonogram.Panel1
        ' 
        sccHarmonogram.Panel1.Controls.Add(gcHarmPercent)
        sccHarmonogram.Panel1.MinSize = 50
        sccHarmonogram.Panel1.Text = "Panel1"
        ' 
        ' sccHarmonogram.Panel2
        ' 
        sccHarmonogram.Panel2.Controls.Add(gcHarm)
        sccHarmonogram.Panel2.MinSize = 50
        sccHarmonogram.Panel2.Text = "Panel2"
        sccHarmonogram.Size = New System.Drawing.Size(459, 115)
        sccHarmonogram.SplitterPosition = 31
        sccHarmonogram.TabIndex = 2
        ' 
        ' gcHarmPercent
        ' 
        gcHarmPercent.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcHarmPercent.EmbeddedNavigator.Buttons.Append.Visible = False
        gcHarmPercent.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcHarmPercent.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcHarmPercent.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcHarmPercent.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcHarmPercent.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcHarmPercent.Location = New System.Drawing.Point(5, 5)
        gcHarmPercent.MainView = gvHarmPercent
        gcHarmPercent.Name = "gcHarmPercent"
        gcHarmPercent.Size = New System.Drawing.Size(451, 40)
        gcHarmPercent.TabIndex = 6
        gcHarmPercent.UseEmbeddedNavigator = True
        gcHarmPercent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvHarmPercent})
        ' 
        ' gvHarmPercent
        ' 
        gvHarmPercent.GridControl = gcHarmPercent
        gvHarmPercent.Name = "gvHarmPercent"
        gvHarmPercent.OptionsBehavior.AllowFixedGroups = DevExpress.Utils.DefaultBoolean.True
        gvHarmPercent.OptionsBehavior.AutoExpandAllGroups = True
        gvHarmPercent.OptionsBehavior.Editable = False
        gvHarmPercent.OptionsCustomization.AllowColumnMoving = False
        gvHarmPercent.OptionsCustomization.AllowFilter = False
        gvHarmPercent.OptionsCustomization.AllowGroup = False
        gvHarmPercent.OptionsCustomization.AllowQuickHideColumns = False
        gvHarmPercent.OptionsCustomization.AllowSort = False
        gvHarmPercent.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvHarmPercent.OptionsMenu.EnableColumnMenu = False
        gvHarmPercent.OptionsMenu.EnableGroupPanelMenu = False
        gvHarmPercent.OptionsSelection.EnableAppearanceFocusedRow = False
        gvHarmPercent.OptionsView.ColumnAutoWidth = False
        gvHarmPercent.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.True
        gvHarmPercent.OptionsView.ShowGroupPanel = False
        ' 
        ' gcHarm
        ' 
        gcHarm.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcHarm.EmbeddedNavigator.Buttons.Append.Visible = False
        gcHarm.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcHarm.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcHarm.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcHarm.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcHarm.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcHarm.Location = New System.Drawing.Point(3, 5)
        gcHarm.MainView = gvHarm
        gcHarm.Name = "gcHarm"
        gcHarm.Size = New System.Drawing.Size(452, 46)
        gcHarm.TabIndex = 5
        gcHarm.UseEmbeddedNavigator = True
        gcHarm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvHarm})
        ' 
        ' gvHarm
        ' 
        gvHarm.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        gvHarm.GridControl = gcHarm
        gvHarm.Name = "gvHarm"
        gvHarm.OptionsBehavior.AllowFixedGroups = DevExpress.Utils.DefaultBoolean.True
        gvHarm.OptionsBehavior.AutoExpandAllGroups = True
        gvHarm.OptionsBehavior.Editable = False
        gvHarm.OptionsCustomization.AllowColumnMoving = False
        gvHarm.OptionsCustomization.AllowFilter = False
        gvHarm.OptionsCustomization.AllowGroup = False
        gvHarm.OptionsCustomization.AllowQuickHideColumns = False
        gvHarm.OptionsCustomization.AllowSort = False
        gvHarm.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvHarm.OptionsMenu.EnableColumnMenu = False
        gvHarm.OptionsMenu.EnableGroupPanelMenu = False
        gvHarm.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHarm.OptionsView.ColumnAutoWidth = False
        gvHarm.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.True
        gvHarm.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        gvHarm.OptionsView.ShowFooter = True
        gvHarm.OptionsView.ShowGroupPanel = False
        ' 
        ' F_BRIRIVO_TA_PlanWerk
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(950, 600)
        Controls.Add(sccMain)
        Controls.Add(RibbonStatusBar)
        Controls.Add(rc)
        IconOptions.Icon = CType(resources.GetObject("F_BRIRIVO_TA_PlanWerk.IconOptions.Icon"), Icon)
        MinimumSize = New Size(950, 600)
        Name = "F_BRIRIVO_TA_PlanWerk"
        Ribbon = rc
        StartPosition = FormStartPosition.Manual
        StatusBar = RibbonStatusBar
        Text = "Assistent mit Mengenplanung$"
        CType(gvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(badc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(riLiferInverval.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(riLiferInverval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(riFilteriFrachter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(riFilterHolzart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(riFilterTransportMittel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSearchControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSearchControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSearchLookUpEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemSearchLookUpEdit2View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(sccMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        sccMain.Panel1.ResumeLayout(False)
        CType(sccMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        sccMain.Panel2.ResumeLayout(False)
        CType(sccMain, System.ComponentModel.ISupportInitialize).EndInit()
        sccMain.ResumeLayout(False)
        CType(gcControlsHS, System.ComponentModel.ISupportInitialize).EndInit()
        gcControlsHS.ResumeLayout(False)
        CType(sccSubData.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        sccSubData.Panel1.ResumeLayout(False)
        CType(sccSubData.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        sccSubData.Panel2.ResumeLayout(False)
        CType(sccSubData, System.ComponentModel.ISupportInitialize).EndInit()
        sccSubData.ResumeLayout(False)
        CType(gcControlsMill, System.ComponentModel.ISupportInitialize).EndInit()
        gcControlsMill.ResumeLayout(False)
        CType(gcMill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvMill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcControlsHarm, System.ComponentModel.ISupportInitialize).EndInit()
        gcControlsHarm.ResumeLayout(False)
        CType(sccHarmonogram.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        sccHarmonogram.Panel1.ResumeLayout(False)
        CType(sccHarmonogram.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        sccHarmonogram.Panel2.ResumeLayout(False)
        CType(sccHarmonogram, System.ComponentModel.ISupportInitialize).EndInit()
        sccHarmonogram.ResumeLayout(False)
        CType(gcHarmPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvHarmPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcHarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvHarm, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
