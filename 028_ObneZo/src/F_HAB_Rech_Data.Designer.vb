Partial Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_HAB_Rech_Data))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        rcHAB_Rech_Data = New DevExpress.XtraBars.Ribbon.RibbonControl()
        badcHAB_Rech_Data = New DevExpress.XtraBars.BarAndDockingController(components)
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bciHabArt1 = New DevExpress.XtraBars.BarCheckItem()
        bciHabArt2 = New DevExpress.XtraBars.BarCheckItem()
        bciHabArt3 = New DevExpress.XtraBars.BarCheckItem()
        bciHabArt4 = New DevExpress.XtraBars.BarCheckItem()
        bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
        bbiAddArtikel = New DevExpress.XtraBars.BarButtonItem()
        bbiDelArtikel = New DevExpress.XtraBars.BarButtonItem()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgHABArten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgArtikel = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        gcHabdaten = New DevExpress.XtraGrid.GridControl()
        gvHabdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcDef_Stamm = New DevExpress.XtraGrid.GridControl()
        gvDef_Stamm = New DevExpress.XtraGrid.Views.Grid.GridView()
        riceKunde = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        riceVertrag = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        xtcMain = New DevExpress.XtraTab.XtraTabControl()
        xtpListe = New DevExpress.XtraTab.XtraTabPage()
        sccListe = New DevExpress.XtraEditors.SplitContainerControl()
        gcKopf = New DevExpress.XtraGrid.GridControl()
        gvKopf = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcDef_Liste = New DevExpress.XtraGrid.GridControl()
        gvDef_Liste = New DevExpress.XtraGrid.Views.Grid.GridView()
        xtpLos = New DevExpress.XtraTab.XtraTabPage()
        sccLos = New DevExpress.XtraEditors.SplitContainerControl()
        gcLosdaten = New DevExpress.XtraGrid.GridControl()
        gvLosdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcDef_Los = New DevExpress.XtraGrid.GridControl()
        gvDef_Los = New DevExpress.XtraGrid.Views.Grid.GridView()
        xtpPolter = New DevExpress.XtraTab.XtraTabPage()
        sccPolter = New DevExpress.XtraEditors.SplitContainerControl()
        gcPolterdaten = New DevExpress.XtraGrid.GridControl()
        gvPolterdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcDef_Polter = New DevExpress.XtraGrid.GridControl()
        gvDef_Polter = New DevExpress.XtraGrid.Views.Grid.GridView()
        xtpStamm = New DevExpress.XtraTab.XtraTabPage()
        sccStamm = New DevExpress.XtraEditors.SplitContainerControl()
        xtpArtikel = New DevExpress.XtraTab.XtraTabPage()
        sccArtikel = New DevExpress.XtraEditors.SplitContainerControl()
        gcArtikel = New DevExpress.XtraGrid.GridControl()
        gvArtikel = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcDef_Artikel = New DevExpress.XtraGrid.GridControl()
        gvDef_Artikel = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(rcHAB_Rech_Data, ComponentModel.ISupportInitialize).BeginInit()
        CType(badcHAB_Rech_Data, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcHabdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvHabdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView1, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcDef_Stamm, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDef_Stamm, ComponentModel.ISupportInitialize).BeginInit()
        CType(riceKunde, ComponentModel.ISupportInitialize).BeginInit()
        CType(riceVertrag, ComponentModel.ISupportInitialize).BeginInit()
        CType(xtcMain, ComponentModel.ISupportInitialize).BeginInit()
        xtcMain.SuspendLayout()
        xtpListe.SuspendLayout()
        CType(sccListe, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccListe.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccListe.Panel1.SuspendLayout()
        CType(sccListe.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccListe.Panel2.SuspendLayout()
        sccListe.SuspendLayout()
        CType(gcKopf, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvKopf, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView5, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcDef_Liste, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDef_Liste, ComponentModel.ISupportInitialize).BeginInit()
        xtpLos.SuspendLayout()
        CType(sccLos, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccLos.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccLos.Panel1.SuspendLayout()
        CType(sccLos.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccLos.Panel2.SuspendLayout()
        sccLos.SuspendLayout()
        CType(gcLosdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvLosdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView3, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcDef_Los, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDef_Los, ComponentModel.ISupportInitialize).BeginInit()
        xtpPolter.SuspendLayout()
        CType(sccPolter, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccPolter.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccPolter.Panel1.SuspendLayout()
        CType(sccPolter.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccPolter.Panel2.SuspendLayout()
        sccPolter.SuspendLayout()
        CType(gcPolterdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvPolterdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView2, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcDef_Polter, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDef_Polter, ComponentModel.ISupportInitialize).BeginInit()
        xtpStamm.SuspendLayout()
        CType(sccStamm, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccStamm.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccStamm.Panel1.SuspendLayout()
        CType(sccStamm.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccStamm.Panel2.SuspendLayout()
        sccStamm.SuspendLayout()
        xtpArtikel.SuspendLayout()
        CType(sccArtikel, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccArtikel.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccArtikel.Panel1.SuspendLayout()
        CType(sccArtikel.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccArtikel.Panel2.SuspendLayout()
        sccArtikel.SuspendLayout()
        CType(gcArtikel, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvArtikel, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView6, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcDef_Artikel, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDef_Artikel, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' rcHAB_Rech_Data
        rcHAB_Rech_Data.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcHAB_Rech_Data.ApplicationButtonImageOptions.Image"), Image)
        rcHAB_Rech_Data.Controller = badcHAB_Rech_Data
        rcHAB_Rech_Data.ExpandCollapseItem.Id = 0
        rcHAB_Rech_Data.Images = svgImageSmall
        rcHAB_Rech_Data.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcHAB_Rech_Data.ExpandCollapseItem, bbiBearbeiten, bbiSpeichern, bbiAbbrechen, bbiClose, bciHabArt1, bciHabArt2, bciHabArt3, bciHabArt4, bbiSpeichernClose, bbiAddArtikel, bbiDelArtikel})
        rcHAB_Rech_Data.LargeImages = svgImageLarge
        rcHAB_Rech_Data.Location = New Point(0, 0)
        rcHAB_Rech_Data.MaxItemId = 23
        rcHAB_Rech_Data.Name = "rcHAB_Rech_Data"
        rcHAB_Rech_Data.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu})
        rcHAB_Rech_Data.Size = New Size(688, 158)
        rcHAB_Rech_Data.StatusBar = RibbonStatusBar
        ' badcHAB_Rech_Data
        badcHAB_Rech_Data.PaintStyleName = "Skin"
        badcHAB_Rech_Data.PropertiesBar.AllowLinkLighting = False
        ' svgImageSmall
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
        ' bbiBearbeiten
        bbiBearbeiten.Caption = "Bearbeiten$"
        bbiBearbeiten.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiBearbeiten.Id = 1
        bbiBearbeiten.ImageOptions.ImageKey = "edit"
        bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        bbiBearbeiten.Name = "bbiBearbeiten"
        bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' bbiSpeichern
        bbiSpeichern.Caption = "Speichern$"
        bbiSpeichern.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiSpeichern.CausesValidation = True
        bbiSpeichern.Id = 2
        bbiSpeichern.ImageOptions.ImageKey = "save"
        bbiSpeichern.ImageOptions.LargeImageKey = "save"
        bbiSpeichern.Name = "bbiSpeichern"
        bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' bbiAbbrechen
        bbiAbbrechen.Caption = "Abbrechen$"
        bbiAbbrechen.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiAbbrechen.Id = 3
        bbiAbbrechen.ImageOptions.ImageKey = "undo"
        bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        bbiAbbrechen.Name = "bbiAbbrechen"
        bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' bbiClose
        bbiClose.Caption = "Schließen$"
        bbiClose.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiClose.Id = 4
        bbiClose.ImageOptions.ImageKey = "close"
        bbiClose.ImageOptions.LargeImageKey = "close"
        bbiClose.Name = "bbiClose"
        bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' bciHabArt1
        bciHabArt1.Caption = "HabArt1$"
        bciHabArt1.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bciHabArt1.Id = 14
        bciHabArt1.ImageOptions.ImageKey = "alignhorizontalbottom"
        bciHabArt1.ImageOptions.LargeImageKey = "alignhorizontalbottom"
        bciHabArt1.Name = "bciHabArt1"
        ' bciHabArt2
        bciHabArt2.Caption = "HabArt2$"
        bciHabArt2.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bciHabArt2.Id = 15
        bciHabArt2.ImageOptions.ImageKey = "alignhorizontalcenter"
        bciHabArt2.ImageOptions.LargeImageKey = "alignhorizontalcenter"
        bciHabArt2.Name = "bciHabArt2"
        ' bciHabArt3
        bciHabArt3.Caption = "HabArt3$"
        bciHabArt3.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bciHabArt3.Id = 16
        bciHabArt3.ImageOptions.ImageKey = "alignhorizontaltop"
        bciHabArt3.ImageOptions.LargeImageKey = "alignhorizontaltop"
        bciHabArt3.Name = "bciHabArt3"
        ' bciHabArt4
        bciHabArt4.Caption = "HabArt4$"
        bciHabArt4.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bciHabArt4.Id = 17
        bciHabArt4.ImageOptions.ImageKey = "allowuserstoeditranges"
        bciHabArt4.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        bciHabArt4.Name = "bciHabArt4"
        ' bbiSpeichernClose
        bbiSpeichernClose.Caption = "SpeichernClose$"
        bbiSpeichernClose.Id = 18
        bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        bbiSpeichernClose.Name = "bbiSpeichernClose"
        ' bbiAddArtikel
        bbiAddArtikel.Caption = "Artikel hinzufügen$"
        bbiAddArtikel.Id = 22
        bbiAddArtikel.ImageOptions.ImageKey = "neworder"
        bbiAddArtikel.ImageOptions.LargeImageKey = "neworder"
        bbiAddArtikel.Name = "bbiAddArtikel"
        ' bbiDelArtikel
        bbiDelArtikel.Caption = "Artikel entfernen$"
        bbiDelArtikel.Id = 21
        bbiDelArtikel.ImageOptions.ImageKey = "deletedatasource"
        bbiDelArtikel.ImageOptions.LargeImageKey = "deletedatasource"
        bbiDelArtikel.Name = "bbiDelArtikel"
        ' svgImageLarge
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
        ' rpMainMenu
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgHABArten, rpgArtikel, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' rpgAktionen
        rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiSpeichernClose)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgAktionen.Text = "Aktionen$"
        ' rpgHABArten
        rpgHABArten.ItemLinks.Add(bciHabArt1)
        rpgHABArten.ItemLinks.Add(bciHabArt2)
        rpgHABArten.ItemLinks.Add(bciHabArt3)
        rpgHABArten.ItemLinks.Add(bciHabArt4)
        rpgHABArten.Name = "rpgHABArten"
        rpgHABArten.Text = "HAB-Arten$"
        ' rpgArtikel
        rpgArtikel.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgArtikel.ItemLinks.Add(bbiAddArtikel)
        rpgArtikel.ItemLinks.Add(bbiDelArtikel)
        rpgArtikel.Name = "rpgArtikel"
        rpgArtikel.Text = "Artikel$"
        ' rpgClose
        rpgClose.AllowTextClipping = False
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgClose.Text = "Beenden$"
        ' RibbonStatusBar
        RibbonStatusBar.Location = New Point(0, 487)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rcHAB_Rech_Data
        RibbonStatusBar.Size = New Size(688, 24)
        ' gcHabdaten
        gcHabdaten.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcHabdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcHabdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        GridLevelNode1.RelationName = "Level1"
        gcHabdaten.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        gcHabdaten.Location = New Point(1, 1)
        gcHabdaten.MainView = gvHabdaten
        gcHabdaten.Name = "gcHabdaten"
        gcHabdaten.Size = New Size(671, 157)
        gcHabdaten.TabIndex = 2
        gcHabdaten.UseEmbeddedNavigator = True
        gcHabdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvHabdaten, GridView1})
        ' gvHabdaten
        gvHabdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvHabdaten.GridControl = gcHabdaten
        gvHabdaten.Name = "gvHabdaten"
        gvHabdaten.OptionsBehavior.Editable = False
        gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHabdaten.OptionsView.ColumnAutoWidth = False
        gvHabdaten.OptionsView.ShowGroupPanel = False
        ' GridView1
        GridView1.GridControl = gcHabdaten
        GridView1.Name = "GridView1"
        ' gcDef_Stamm
        gcDef_Stamm.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcDef_Stamm.Location = New Point(1, 4)
        gcDef_Stamm.MainView = gvDef_Stamm
        gcDef_Stamm.Name = "gcDef_Stamm"
        gcDef_Stamm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {riceKunde, riceVertrag})
        gcDef_Stamm.Size = New Size(670, 123)
        gcDef_Stamm.TabIndex = 1402
        gcDef_Stamm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDef_Stamm})
        ' gvDef_Stamm
        gvDef_Stamm.GridControl = gcDef_Stamm
        gvDef_Stamm.Name = "gvDef_Stamm"
        gvDef_Stamm.OptionsCustomization.AllowColumnMoving = False
        gvDef_Stamm.OptionsCustomization.AllowFilter = False
        gvDef_Stamm.OptionsCustomization.AllowGroup = False
        gvDef_Stamm.OptionsCustomization.AllowQuickHideColumns = False
        gvDef_Stamm.OptionsCustomization.AllowSort = False
        gvDef_Stamm.OptionsNavigation.EnterMoveNextColumn = True
        gvDef_Stamm.OptionsSelection.EnableAppearanceFocusedRow = False
        gvDef_Stamm.OptionsView.ColumnAutoWidth = False
        gvDef_Stamm.OptionsView.ShowGroupPanel = False
        ' riceKunde
        riceKunde.AutoHeight = False
        riceKunde.DisplayFormat.FormatString = "###########0"
        riceKunde.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        riceKunde.MaskSettings.Set("mask", "###########0;")
        riceKunde.Name = "riceKunde"
        ' riceVertrag
        riceVertrag.AutoHeight = False
        riceVertrag.MaxLength = 20
        riceVertrag.Name = "riceVertrag"
        ' xtcMain
        xtcMain.Dock = DockStyle.Fill
        xtcMain.Location = New Point(0, 158)
        xtcMain.Name = "xtcMain"
        xtcMain.SelectedTabPage = xtpListe
        xtcMain.Size = New Size(688, 329)
        xtcMain.TabIndex = 1412
        xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpListe, xtpLos, xtpPolter, xtpStamm, xtpArtikel})
        ' xtpListe
        xtpListe.Controls.Add(sccListe)
        xtpListe.Name = "xtpListe"
        xtpListe.Size = New Size(686, 304)
        xtpListe.Text = "Kopfdaten$"
        ' sccListe
        sccListe.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        sccListe.Horizontal = False
        sccListe.Location = New Point(5, 5)
        sccListe.Name = "sccListe"
        ' sccListe.Panel1
        sccListe.Panel1.Controls.Add(gcKopf)
        sccListe.Panel1.MinSize = 120
        sccListe.Panel1.Text = "Panel1"
        ' sccListe.Panel2
        sccListe.Panel2.Controls.Add(gcDef_Liste)
        sccListe.Panel2.MinSize = 120
        sccListe.Panel2.Text = "Panel2"
        sccListe.Size = New Size(673, 287)
        sccListe.SplitterPosition = 160
        sccListe.TabIndex = 1405
        sccListe.Text = "SplitContainerControl1"
        ' gcKopf
        gcKopf.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcKopf.EmbeddedNavigator.Buttons.Append.Visible = False
        gcKopf.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcKopf.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcKopf.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcKopf.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcKopf.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcKopf.Location = New Point(1, 1)
        gcKopf.MainView = gvKopf
        gcKopf.Name = "gcKopf"
        gcKopf.Size = New Size(671, 158)
        gcKopf.TabIndex = 1404
        gcKopf.UseEmbeddedNavigator = True
        gcKopf.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvKopf, GridView5})
        ' gvKopf
        gvKopf.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvKopf.GridControl = gcKopf
        gvKopf.Name = "gvKopf"
        gvKopf.OptionsBehavior.Editable = False
        gvKopf.OptionsSelection.EnableAppearanceFocusedCell = False
        gvKopf.OptionsView.ColumnAutoWidth = False
        gvKopf.OptionsView.ShowGroupPanel = False
        ' GridView5
        GridView5.GridControl = gcKopf
        GridView5.Name = "GridView5"
        ' gcDef_Liste
        gcDef_Liste.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcDef_Liste.Location = New Point(1, 4)
        gcDef_Liste.MainView = gvDef_Liste
        gcDef_Liste.Name = "gcDef_Liste"
        gcDef_Liste.Size = New Size(670, 114)
        gcDef_Liste.TabIndex = 1403
        gcDef_Liste.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDef_Liste})
        ' gvDef_Liste
        gvDef_Liste.GridControl = gcDef_Liste
        gvDef_Liste.Name = "gvDef_Liste"
        gvDef_Liste.OptionsCustomization.AllowColumnMoving = False
        gvDef_Liste.OptionsCustomization.AllowFilter = False
        gvDef_Liste.OptionsCustomization.AllowGroup = False
        gvDef_Liste.OptionsCustomization.AllowQuickHideColumns = False
        gvDef_Liste.OptionsCustomization.AllowSort = False
        gvDef_Liste.OptionsNavigation.EnterMoveNextColumn = True
        gvDef_Liste.OptionsSelection.EnableAppearanceFocusedRow = False
        gvDef_Liste.OptionsView.ColumnAutoWidth = False
        gvDef_Liste.OptionsView.ShowGroupPanel = False
        ' xtpLos
        xtpLos.Controls.Add(sccLos)
        xtpLos.Name = "xtpLos"
        xtpLos.Size = New Size(686, 304)
        xtpLos.Text = "Losdaten$"
        ' sccLos
        sccLos.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        sccLos.Horizontal = False
        sccLos.Location = New Point(5, 5)
        sccLos.Name = "sccLos"
        ' sccLos.Panel1
        sccLos.Panel1.Controls.Add(gcLosdaten)
        sccLos.Panel1.MinSize = 120
        sccLos.Panel1.Text = "Panel1"
        ' sccLos.Panel2
        sccLos.Panel2.Controls.Add(gcDef_Los)
        sccLos.Panel2.MinSize = 120
        sccLos.Panel2.Text = "Panel2"
        sccLos.Size = New Size(673, 287)
        sccLos.SplitterPosition = 160
        sccLos.TabIndex = 1406
        sccLos.Text = "SplitContainerControl1"
        ' gcLosdaten
        gcLosdaten.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcLosdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        gcLosdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcLosdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcLosdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcLosdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcLosdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcLosdaten.Location = New Point(1, 1)
        gcLosdaten.MainView = gvLosdaten
        gcLosdaten.Name = "gcLosdaten"
        gcLosdaten.Size = New Size(671, 158)
        gcLosdaten.TabIndex = 2
        gcLosdaten.UseEmbeddedNavigator = True
        gcLosdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvLosdaten, GridView3})
        ' gvLosdaten
        gvLosdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvLosdaten.GridControl = gcLosdaten
        gvLosdaten.Name = "gvLosdaten"
        gvLosdaten.OptionsBehavior.Editable = False
        gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        gvLosdaten.OptionsView.ColumnAutoWidth = False
        gvLosdaten.OptionsView.ShowGroupPanel = False
        ' GridView3
        GridView3.GridControl = gcLosdaten
        GridView3.Name = "GridView3"
        ' gcDef_Los
        gcDef_Los.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcDef_Los.Location = New Point(1, 4)
        gcDef_Los.MainView = gvDef_Los
        gcDef_Los.Name = "gcDef_Los"
        gcDef_Los.Size = New Size(670, 117)
        gcDef_Los.TabIndex = 1403
        gcDef_Los.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDef_Los})
        ' gvDef_Los
        gvDef_Los.GridControl = gcDef_Los
        gvDef_Los.Name = "gvDef_Los"
        gvDef_Los.OptionsCustomization.AllowColumnMoving = False
        gvDef_Los.OptionsCustomization.AllowFilter = False
        gvDef_Los.OptionsCustomization.AllowGroup = False
        gvDef_Los.OptionsCustomization.AllowQuickHideColumns = False
        gvDef_Los.OptionsCustomization.AllowSort = False
        gvDef_Los.OptionsNavigation.EnterMoveNextColumn = True
        gvDef_Los.OptionsSelection.EnableAppearanceFocusedRow = False
        gvDef_Los.OptionsView.ColumnAutoWidth = False
        gvDef_Los.OptionsView.ShowGroupPanel = False
        ' xtpPolter
        xtpPolter.Controls.Add(sccPolter)
        xtpPolter.Name = "xtpPolter"
        xtpPolter.Size = New Size(686, 304)
        xtpPolter.Text = "Polterdaten$"
        ' sccPolter
        sccPolter.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        sccPolter.Horizontal = False
        sccPolter.Location = New Point(5, 5)
        sccPolter.Name = "sccPolter"
        ' sccPolter.Panel1
        sccPolter.Panel1.Controls.Add(gcPolterdaten)
        sccPolter.Panel1.MinSize = 120
        sccPolter.Panel1.Text = "Panel1"
        ' sccPolter.Panel2
        sccPolter.Panel2.Controls.Add(gcDef_Polter)
        sccPolter.Panel2.MinSize = 120
        sccPolter.Panel2.Text = "Panel2"
        sccPolter.Size = New Size(673, 294)
        sccPolter.SplitterPosition = 160
        sccPolter.TabIndex = 1406
        sccPolter.Text = "SplitContainerControl1"
        ' gcPolterdaten
        gcPolterdaten.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcPolterdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        gcPolterdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcPolterdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcPolterdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcPolterdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcPolterdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcPolterdaten.Location = New Point(1, 1)
        gcPolterdaten.MainView = gvPolterdaten
        gcPolterdaten.Name = "gcPolterdaten"
        gcPolterdaten.Size = New Size(670, 157)
        gcPolterdaten.TabIndex = 2
        gcPolterdaten.UseEmbeddedNavigator = True
        gcPolterdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvPolterdaten, GridView2})
        ' gvPolterdaten
        gvPolterdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvPolterdaten.GridControl = gcPolterdaten
        gvPolterdaten.Name = "gvPolterdaten"
        gvPolterdaten.OptionsBehavior.Editable = False
        gvPolterdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        gvPolterdaten.OptionsView.ColumnAutoWidth = False
        gvPolterdaten.OptionsView.ShowGroupPanel = False
        ' GridView2
        GridView2.GridControl = gcPolterdaten
        GridView2.Name = "GridView2"
        ' gcDef_Polter
        gcDef_Polter.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcDef_Polter.Location = New Point(1, 4)
        gcDef_Polter.MainView = gvDef_Polter
        gcDef_Polter.Name = "gcDef_Polter"
        gcDef_Polter.Size = New Size(669, 118)
        gcDef_Polter.TabIndex = 1403
        gcDef_Polter.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDef_Polter})
        ' gvDef_Polter
        gvDef_Polter.GridControl = gcDef_Polter
        gvDef_Polter.Name = "gvDef_Polter"
        gvDef_Polter.OptionsCustomization.AllowColumnMoving = False
        gvDef_Polter.OptionsCustomization.AllowFilter = False
        gvDef_Polter.OptionsCustomization.AllowGroup = False
        gvDef_Polter.OptionsCustomization.AllowQuickHideColumns = False
        gvDef_Polter.OptionsCustomization.AllowSort = False
        gvDef_Polter.OptionsNavigation.EnterMoveNextColumn = True
        gvDef_Polter.OptionsSelection.EnableAppearanceFocusedRow = False
        gvDef_Polter.OptionsView.ColumnAutoWidth = False
        gvDef_Polter.OptionsView.ShowGroupPanel = False
        ' xtpStamm
        xtpStamm.Controls.Add(sccStamm)
        xtpStamm.Name = "xtpStamm"
        xtpStamm.Size = New Size(686, 304)
        xtpStamm.Text = "Habdaten$"
        ' sccStamm
        sccStamm.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        sccStamm.Horizontal = False
        sccStamm.Location = New Point(5, 5)
        sccStamm.Name = "sccStamm"
        ' sccStamm.Panel1
        sccStamm.Panel1.Controls.Add(gcHabdaten)
        sccStamm.Panel1.MinSize = 120
        sccStamm.Panel1.Text = "Panel1"
        ' sccStamm.Panel2
        sccStamm.Panel2.Controls.Add(gcDef_Stamm)
        sccStamm.Panel2.MinSize = 120
        sccStamm.Panel2.Text = "Panel2"
        sccStamm.Size = New Size(688, 299)
        sccStamm.SplitterPosition = 160
        sccStamm.TabIndex = 1406
        sccStamm.Text = "SplitContainerControl1"
        ' xtpArtikel
        xtpArtikel.Controls.Add(sccArtikel)
        xtpArtikel.Name = "xtpArtikel"
        xtpArtikel.Size = New Size(686, 304)
        xtpArtikel.Text = "Artikel$"
        ' sccArtikel
        sccArtikel.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        sccArtikel.Horizontal = False
        sccArtikel.Location = New Point(7, 9)
        sccArtikel.Name = "sccArtikel"
        ' sccArtikel.Panel1
        sccArtikel.Panel1.Controls.Add(gcArtikel)
        sccArtikel.Panel1.MinSize = 120
        sccArtikel.Panel1.Text = "Panel1"
        ' sccArtikel.Panel2
        sccArtikel.Panel2.Controls.Add(gcDef_Artikel)
        sccArtikel.Panel2.MinSize = 120
        sccArtikel.Panel2.Text = "Panel2"
        sccArtikel.Size = New Size(673, 287)
        sccArtikel.SplitterPosition = 160
        sccArtikel.TabIndex = 1406
        sccArtikel.Text = "SplitContainerControl1"
        ' gcArtikel
        gcArtikel.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcArtikel.EmbeddedNavigator.Buttons.Append.Visible = False
        gcArtikel.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcArtikel.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcArtikel.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcArtikel.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcArtikel.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcArtikel.Location = New Point(1, 1)
        gcArtikel.MainView = gvArtikel
        gcArtikel.Name = "gcArtikel"
        gcArtikel.Size = New Size(671, 158)
        gcArtikel.TabIndex = 1404
        gcArtikel.UseEmbeddedNavigator = True
        gcArtikel.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvArtikel, GridView6})
        ' gvArtikel
        gvArtikel.GridControl = gcArtikel
        gvArtikel.Name = "gvArtikel"
        gvArtikel.OptionsBehavior.Editable = False
        gvArtikel.OptionsSelection.EnableAppearanceFocusedRow = False
        gvArtikel.OptionsView.ColumnAutoWidth = False
        gvArtikel.OptionsView.ShowGroupPanel = False
        ' GridView6
        GridView6.GridControl = gcArtikel
        GridView6.Name = "GridView6"
        ' gcDef_Artikel
        gcDef_Artikel.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcDef_Artikel.Location = New Point(1, 1)
        gcDef_Artikel.MainView = gvDef_Artikel
        gcDef_Artikel.Name = "gcDef_Artikel"
        gcDef_Artikel.Size = New Size(670, 117)
        gcDef_Artikel.TabIndex = 1403
        gcDef_Artikel.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDef_Artikel})
        ' gvDef_Artikel
        gvDef_Artikel.GridControl = gcDef_Artikel
        gvDef_Artikel.Name = "gvDef_Artikel"
        gvDef_Artikel.OptionsCustomization.AllowColumnMoving = False
        gvDef_Artikel.OptionsCustomization.AllowFilter = False
        gvDef_Artikel.OptionsCustomization.AllowGroup = False
        gvDef_Artikel.OptionsCustomization.AllowQuickHideColumns = False
        gvDef_Artikel.OptionsCustomization.AllowSort = False
        gvDef_Artikel.OptionsNavigation.EnterMoveNextColumn = True
        gvDef_Artikel.OptionsSelection.EnableAppearanceFocusedRow = False
        gvDef_Artikel.OptionsView.ColumnAutoWidth = False
        gvDef_Artikel.OptionsView.ShowGroupPanel = False
        ' F_HAB_Rech_Data
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(688, 511)
        Controls.Add(xtcMain)
        Controls.Add(rcHAB_Rech_Data)
        Controls.Add(RibbonStatusBar)
        IconOptions.Icon = CType(resources.GetObject("F_HAB_Rech_Data.IconOptions.Icon"), Icon)
        MinimizeBox = False
        MinimumSize = New Size(688, 511)
        Name = "F_HAB_Rech_Data"
        Ribbon = rcHAB_Rech_Data
        StartPosition = FormStartPosition.Manual
        StatusBar = RibbonStatusBar
        Text = "HAB-Vermarktung$"
        CType(rcHAB_Rech_Data, ComponentModel.ISupportInitialize).EndInit()
        CType(badcHAB_Rech_Data, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        CType(gcHabdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(gvHabdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(GridView1, ComponentModel.ISupportInitialize).EndInit()
        CType(gcDef_Stamm, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDef_Stamm, ComponentModel.ISupportInitialize).EndInit()
        CType(riceKunde, ComponentModel.ISupportInitialize).EndInit()
        CType(riceVertrag, ComponentModel.ISupportInitialize).EndInit()
        CType(xtcMain, ComponentModel.ISupportInitialize).EndInit()
        xtcMain.ResumeLayout(False)
        xtpListe.ResumeLayout(False)
        CType(sccListe.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccListe.Panel1.ResumeLayout(False)
        CType(sccListe.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccListe.Panel2.ResumeLayout(False)
        CType(sccListe, ComponentModel.ISupportInitialize).EndInit()
        sccListe.ResumeLayout(False)
        CType(gcKopf, ComponentModel.ISupportInitialize).EndInit()
        CType(gvKopf, ComponentModel.ISupportInitialize).EndInit()
        CType(GridView5, ComponentModel.ISupportInitialize).EndInit()
        CType(gcDef_Liste, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDef_Liste, ComponentModel.ISupportInitialize).EndInit()
        xtpLos.ResumeLayout(False)
        CType(sccLos.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccLos.Panel1.ResumeLayout(False)
        CType(sccLos.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccLos.Panel2.ResumeLayout(False)
        CType(sccLos, ComponentModel.ISupportInitialize).EndInit()
        sccLos.ResumeLayout(False)
        CType(gcLosdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(gvLosdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(GridView3, ComponentModel.ISupportInitialize).EndInit()
        CType(gcDef_Los, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDef_Los, ComponentModel.ISupportInitialize).EndInit()
        xtpPolter.ResumeLayout(False)
        CType(sccPolter.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccPolter.Panel1.ResumeLayout(False)
        CType(sccPolter.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccPolter.Panel2.ResumeLayout(False)
        CType(sccPolter, ComponentModel.ISupportInitialize).EndInit()
        sccPolter.ResumeLayout(False)
        CType(gcPolterdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(gvPolterdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(GridView2, ComponentModel.ISupportInitialize).EndInit()
        CType(gcDef_Polter, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDef_Polter, ComponentModel.ISupportInitialize).EndInit()
        xtpStamm.ResumeLayout(False)
        CType(sccStamm.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccStamm.Panel1.ResumeLayout(False)
        CType(sccStamm.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccStamm.Panel2.ResumeLayout(False)
        CType(sccStamm, ComponentModel.ISupportInitialize).EndInit()
        sccStamm.ResumeLayout(False)
        xtpArtikel.ResumeLayout(False)
        CType(sccArtikel.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccArtikel.Panel1.ResumeLayout(False)
        CType(sccArtikel.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccArtikel.Panel2.ResumeLayout(False)
        CType(sccArtikel, ComponentModel.ISupportInitialize).EndInit()
        sccArtikel.ResumeLayout(False)
        CType(gcArtikel, ComponentModel.ISupportInitialize).EndInit()
        CType(gvArtikel, ComponentModel.ISupportInitialize).EndInit()
        CType(GridView6, ComponentModel.ISupportInitialize).EndInit()
        CType(gcDef_Artikel, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDef_Artikel, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
