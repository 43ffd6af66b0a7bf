Partial Class ucHabTabHabdaten
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucHabTabHabdaten))
        rcHAB = New DevExpress.XtraBars.Ribbon.RibbonControl()
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        bbiExport = New DevExpress.XtraBars.BarButtonItem()
        pmExport = New DevExpress.XtraBars.PopupMenu(components)
        bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        bbiHDSUbernehmen = New DevExpress.XtraBars.BarButtonItem()
        bbiEinzelstamm = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
        bbiRechDefault = New DevExpress.XtraBars.BarButtonItem()
        bbiVertikal = New DevExpress.XtraBars.BarButtonItem()
        bbiHorizontal = New DevExpress.XtraBars.BarButtonItem()
        bbiMengen = New DevExpress.XtraBars.BarButtonItem()
        bbiMantel = New DevExpress.XtraBars.BarButtonItem()
        bbiDocNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiDocOpen = New DevExpress.XtraBars.BarButtonItem()
        bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem()
        bsiModel_SpaltenPolter = New DevExpress.XtraBars.BarSubItem()
        bbiModelleHabdaten = New DevExpress.XtraBars.BarButtonItem()
        bsiModel_SpaltenHabdaten = New DevExpress.XtraBars.BarSubItem()
        bbiHoehen = New DevExpress.XtraBars.BarButtonItem()
        bbiAusdruckEinfachHolz = New DevExpress.XtraBars.BarButtonItem()
        BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        bbiEmailHab = New DevExpress.XtraBars.BarButtonItem()
        bsiRepTemplate = New DevExpress.XtraBars.BarSubItem()
        bbiCursorSteuerung = New DevExpress.XtraBars.BarButtonItem()
        bbiFolgeFelder = New DevExpress.XtraBars.BarButtonItem()
        bbiPreiskalkulation = New DevExpress.XtraBars.BarButtonItem()
        bbiLosNeubildung = New DevExpress.XtraBars.BarButtonItem()
        bbiAuftrag = New DevExpress.XtraBars.BarButtonItem()
        bbiLieferschein = New DevExpress.XtraBars.BarButtonItem()
        bbiVersandMailDruck = New DevExpress.XtraBars.BarButtonItem()
        bbiHabZertAdd = New DevExpress.XtraBars.BarButtonItem()
        bbiHabZertDelete = New DevExpress.XtraBars.BarButtonItem()
        bbiCIM = New DevExpress.XtraBars.BarButtonItem()
        bbiAlert = New DevExpress.XtraBars.BarButtonItem()
        bbiEUDR_Add = New DevExpress.XtraBars.BarButtonItem()
        bbiEUDR_Del = New DevExpress.XtraBars.BarButtonItem()
        bbiNHholzBuchen = New DevExpress.XtraBars.BarButtonItem()
        bbiAktualisieren = New DevExpress.XtraBars.BarButtonItem()
        bbiVersandMailDruckBckg = New DevExpress.XtraBars.BarButtonItem()
        bbiEUDR_New = New DevExpress.XtraBars.BarButtonItem()
        bbiVermDokument = New DevExpress.XtraBars.BarButtonItem()
        bbiHabZertFill = New DevExpress.XtraBars.BarButtonItem()
        bbiNatural = New DevExpress.XtraBars.BarButtonItem()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgView = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgEUDR = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgHABArten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgRechDefault = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgAuftrag = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpWeitereFunktionen = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgEinzelstammverfolgung = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgZertifizierung = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgVersandmodul = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        gcForm = New DevExpress.XtraEditors.GroupControl()
        sccHab = New DevExpress.XtraEditors.SplitContainerControl()
        gcHabdaten = New DevExpress.XtraGrid.GridControl()
        gvHabdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        xtcHabdaten = New JalviVia.MyTabControl()
        xtpHab = New DevExpress.XtraTab.XtraTabPage()
        ucHDS = New ucHabHDS()
        xtpHolzDoc = New DevExpress.XtraTab.XtraTabPage()
        ucDocHDS = New ucHabDokument()
        xtpHabZert = New DevExpress.XtraTab.XtraTabPage()
        gcHabZertVK = New DevExpress.XtraGrid.GridControl()
        gvHabZertVK = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcHabZertEK = New DevExpress.XtraGrid.GridControl()
        gvHabZertEK = New DevExpress.XtraGrid.Views.Grid.GridView()
        xtpEUDR = New DevExpress.XtraTab.XtraTabPage()
        gcEUDR_EK = New DevExpress.XtraEditors.GroupControl()
        ucEudrDataEK = New CalneRio.ucEUDRGrid()
        CType(rcHAB, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmExport, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcForm, ComponentModel.ISupportInitialize).BeginInit()
        gcForm.SuspendLayout()
        CType(sccHab, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccHab.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccHab.Panel1.SuspendLayout()
        CType(sccHab.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccHab.Panel2.SuspendLayout()
        sccHab.SuspendLayout()
        CType(gcHabdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvHabdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(xtcHabdaten, ComponentModel.ISupportInitialize).BeginInit()
        xtcHabdaten.SuspendLayout()
        xtpHab.SuspendLayout()
        xtpHolzDoc.SuspendLayout()
        xtpHabZert.SuspendLayout()
        CType(gcHabZertVK, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvHabZertVK, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcHabZertEK, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvHabZertEK, ComponentModel.ISupportInitialize).BeginInit()
        xtpEUDR.SuspendLayout()
        CType(gcEUDR_EK, ComponentModel.ISupportInitialize).BeginInit()
        gcEUDR_EK.SuspendLayout()
        SuspendLayout()
        ' 
        ' rcHAB
        ' 
        rcHAB.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcHAB.ApplicationButtonImageOptions.Image"), Image)
        rcHAB.ExpandCollapseItem.Id = 0
        rcHAB.Images = svgImageSmall
        rcHAB.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcHAB.ExpandCollapseItem, bbiNeu, bbiBearbeiten, bbiSpeichern, bbiAbbrechen, bbiLoschen, bbiClose, bbiPrintPreview, bbiExport, bbiExportToPDF, bbiExportToXLSX, bbiExportToHTML, bbiExportToText, bbiExportToMHT, bbiExportToXLS, bbiExportToRTF, bbiInfo, bbiHDSUbernehmen, bbiEinzelstamm, bbiSpeichernClose, bbiRechDefault, bbiVertikal, bbiHorizontal, bbiMengen, bbiMantel, bbiDocNeu, bbiDocOpen, bbiDocLoschen, bsiModel_SpaltenPolter, bbiModelleHabdaten, bsiModel_SpaltenHabdaten, bbiHoehen, bbiAusdruckEinfachHolz, BarButtonItem2, bbiEmailHab, bsiRepTemplate, bbiCursorSteuerung, bbiFolgeFelder, bbiPreiskalkulation, bbiLosNeubildung, bbiAuftrag, bbiLieferschein, bbiVersandMailDruck, bbiHabZertAdd, bbiHabZertDelete, bbiCIM, bbiAlert, bbiEUDR_Add, bbiEUDR_Del, bbiNHholzBuchen, bbiAktualisieren, bbiVersandMailDruckBckg, bbiEUDR_New, bbiVermDokument, bbiHabZertFill, bbiNatural})
        rcHAB.LargeImages = svgImageLarge
        rcHAB.Location = New Point(0, 0)
        rcHAB.MaxItemId = 154
        rcHAB.Name = "rcHAB"
        rcHAB.PageHeaderItemLinks.Add(bbiInfo)
        rcHAB.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu, rpWeitereFunktionen, rpExport})
        rcHAB.Size = New Size(732, 150)
        ' 
        ' svgImageSmall
        ' 
        svgImageSmall.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("PercentStyle", "WfpSVGImageGallery.Icons.PercentStyle.svg", "WfpSVGImageGallery")
        ' 
        ' bbiNeu
        ' 
        bbiNeu.Caption = "Neu$"
        bbiNeu.Id = 1
        bbiNeu.ImageOptions.ImageKey = "new"
        bbiNeu.ImageOptions.LargeImageKey = "new"
        bbiNeu.Name = "bbiNeu"
        bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiBearbeiten
        ' 
        bbiBearbeiten.Caption = "Bearbeiten$"
        bbiBearbeiten.Id = 2
        bbiBearbeiten.ImageOptions.ImageKey = "edit"
        bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        bbiBearbeiten.Name = "bbiBearbeiten"
        bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiSpeichern
        ' 
        bbiSpeichern.Caption = "Speichern$"
        bbiSpeichern.CausesValidation = True
        bbiSpeichern.Id = 3
        bbiSpeichern.ImageOptions.ImageKey = "save"
        bbiSpeichern.ImageOptions.LargeImageKey = "save"
        bbiSpeichern.Name = "bbiSpeichern"
        bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiAbbrechen
        ' 
        bbiAbbrechen.Caption = "Abbrechen$"
        bbiAbbrechen.Id = 4
        bbiAbbrechen.ImageOptions.ImageKey = "undo"
        bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        bbiAbbrechen.Name = "bbiAbbrechen"
        bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiLoschen
        ' 
        bbiLoschen.Caption = "Löschen$"
        bbiLoschen.Id = 5
        bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        bbiLoschen.Name = "bbiLoschen"
        bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiClose
        ' 
        bbiClose.Caption = "Schließen$"
        bbiClose.Id = 6
        bbiClose.ImageOptions.ImageKey = "close"
        bbiClose.ImageOptions.LargeImageKey = "close"
        bbiClose.Name = "bbiClose"
        bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiPrintPreview
        ' 
        bbiPrintPreview.Caption = "Druck Preview$"
        bbiPrintPreview.Id = 7
        bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
        bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
        bbiPrintPreview.Name = "bbiPrintPreview"
        ' 
        ' bbiExport
        ' 
        bbiExport.ActAsDropDown = True
        bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        bbiExport.Caption = "Export$"
        bbiExport.DropDownControl = pmExport
        bbiExport.Id = 8
        bbiExport.ImageOptions.ImageKey = "exportas"
        bbiExport.ImageOptions.LargeImageKey = "exportas"
        bbiExport.Name = "bbiExport"
        ' 
        ' pmExport
        ' 
        pmExport.ItemLinks.Add(bbiExportToPDF)
        pmExport.ItemLinks.Add(bbiExportToXLSX)
        pmExport.ItemLinks.Add(bbiExportToHTML)
        pmExport.ItemLinks.Add(bbiExportToText)
        pmExport.ItemLinks.Add(bbiExportToMHT)
        pmExport.ItemLinks.Add(bbiExportToXLS)
        pmExport.ItemLinks.Add(bbiExportToRTF)
        pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        pmExport.Name = "pmExport"
        pmExport.Ribbon = rcHAB
        ' 
        ' bbiExportToPDF
        ' 
        bbiExportToPDF.Caption = "Export to PDF"
        bbiExportToPDF.Id = 9
        bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
        bbiExportToPDF.Name = "bbiExportToPDF"
        ' 
        ' bbiExportToXLSX
        ' 
        bbiExportToXLSX.Caption = "Export to XLSX"
        bbiExportToXLSX.Id = 10
        bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        bbiExportToXLSX.Name = "bbiExportToXLSX"
        ' 
        ' bbiExportToHTML
        ' 
        bbiExportToHTML.Caption = "Export to HTML"
        bbiExportToHTML.Id = 11
        bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        bbiExportToHTML.Name = "bbiExportToHTML"
        ' 
        ' bbiExportToText
        ' 
        bbiExportToText.Caption = "Export to Text"
        bbiExportToText.Id = 12
        bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
        bbiExportToText.Name = "bbiExportToText"
        ' 
        ' bbiExportToMHT
        ' 
        bbiExportToMHT.Caption = "Export to MHT"
        bbiExportToMHT.Id = 13
        bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        bbiExportToMHT.Name = "bbiExportToMHT"
        ' 
        ' bbiExportToXLS
        ' 
        bbiExportToXLS.Caption = "Export to XLS"
        bbiExportToXLS.Id = 14
        bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
        bbiExportToXLS.Name = "bbiExportToXLS"
        ' 
        ' bbiExportToRTF
        ' 
        bbiExportToRTF.Caption = "Export to RTF"
        bbiExportToRTF.Id = 15
        bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        bbiExportToRTF.Name = "bbiExportToRTF"
        ' 
        ' bbiInfo
        ' 
        bbiInfo.Caption = "Info$"
        bbiInfo.Id = 17
        bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        bbiInfo.Name = "bbiInfo"
        ' 
        ' bbiHDSUbernehmen
        ' 
        bbiHDSUbernehmen.Caption = "HDS übernehmen$"
        bbiHDSUbernehmen.Id = 18
        bbiHDSUbernehmen.ImageOptions.ImageKey = "expandfieldpivottable"
        bbiHDSUbernehmen.ImageOptions.LargeImageKey = "expandfieldpivottable"
        bbiHDSUbernehmen.Name = "bbiHDSUbernehmen"
        ' 
        ' bbiEinzelstamm
        ' 
        bbiEinzelstamm.Caption = "Einzelstamm$"
        bbiEinzelstamm.Id = 22
        bbiEinzelstamm.ImageOptions.ImageKey = "redtoblack"
        bbiEinzelstamm.ImageOptions.LargeImageKey = "redtoblack"
        bbiEinzelstamm.Name = "bbiEinzelstamm"
        ' 
        ' bbiSpeichernClose
        ' 
        bbiSpeichernClose.Caption = "Speichern und Schließen$"
        bbiSpeichernClose.CausesValidation = True
        bbiSpeichernClose.Id = 33
        bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        bbiSpeichernClose.Name = "bbiSpeichernClose"
        bbiSpeichernClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiRechDefault
        ' 
        bbiRechDefault.Caption = "HAB-Vermaktung$"
        bbiRechDefault.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiRechDefault.Id = 34
        bbiRechDefault.ImageOptions.ImageKey = "definednameuseinformula"
        bbiRechDefault.ImageOptions.LargeImageKey = "definednameuseinformula"
        bbiRechDefault.Name = "bbiRechDefault"
        ' 
        ' bbiVertikal
        ' 
        bbiVertikal.Caption = "Vertikal Bezeichnungen$"
        bbiVertikal.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiVertikal.Id = 35
        bbiVertikal.Name = "bbiVertikal"
        ' 
        ' bbiHorizontal
        ' 
        bbiHorizontal.Caption = "Horizontal Bezeichnungen$"
        bbiHorizontal.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiHorizontal.Id = 36
        bbiHorizontal.Name = "bbiHorizontal"
        ' 
        ' bbiMengen
        ' 
        bbiMengen.Caption = "Mengen$"
        bbiMengen.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiMengen.CausesValidation = True
        bbiMengen.Id = 37
        bbiMengen.ImageOptions.ImageKey = "5quarters"
        bbiMengen.ImageOptions.LargeImageKey = "5quarters"
        bbiMengen.Name = "bbiMengen"
        ' 
        ' bbiMantel
        ' 
        bbiMantel.Caption = "Mantel$"
        bbiMantel.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiMantel.Id = 38
        bbiMantel.ImageOptions.ImageKey = "createconemanhattanbarchart"
        bbiMantel.ImageOptions.LargeImageKey = "createconemanhattanbarchart"
        bbiMantel.Name = "bbiMantel"
        bbiMantel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' 
        ' bbiDocNeu
        ' 
        bbiDocNeu.Caption = "Neu$"
        bbiDocNeu.Id = 39
        bbiDocNeu.ImageOptions.ImageKey = "addfile"
        bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
        bbiDocNeu.Name = "bbiDocNeu"
        ' 
        ' bbiDocOpen
        ' 
        bbiDocOpen.Caption = "Öffnen$"
        bbiDocOpen.Id = 40
        bbiDocOpen.ImageOptions.ImageKey = "open2"
        bbiDocOpen.ImageOptions.LargeImageKey = "open2"
        bbiDocOpen.Name = "bbiDocOpen"
        ' 
        ' bbiDocLoschen
        ' 
        bbiDocLoschen.Caption = "Löschen$"
        bbiDocLoschen.Id = 41
        bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
        bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
        bbiDocLoschen.Name = "bbiDocLoschen"
        ' 
        ' bsiModel_SpaltenPolter
        ' 
        bsiModel_SpaltenPolter.Caption = "Modelle$"
        bsiModel_SpaltenPolter.Id = 46
        bsiModel_SpaltenPolter.ImageOptions.ImageKey = "allowuserstoeditranges"
        bsiModel_SpaltenPolter.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        bsiModel_SpaltenPolter.Name = "bsiModel_SpaltenPolter"
        ' 
        ' bbiModelleHabdaten
        ' 
        bbiModelleHabdaten.Caption = "Modelle speichern$"
        bbiModelleHabdaten.Id = 56
        bbiModelleHabdaten.ImageOptions.ImageKey = "saveas"
        bbiModelleHabdaten.ImageOptions.LargeImageKey = "saveas"
        bbiModelleHabdaten.Name = "bbiModelleHabdaten"
        ' 
        ' bsiModel_SpaltenHabdaten
        ' 
        bsiModel_SpaltenHabdaten.Caption = "Modelle$"
        bsiModel_SpaltenHabdaten.Id = 47
        bsiModel_SpaltenHabdaten.ImageOptions.ImageKey = "allowuserstoeditranges"
        bsiModel_SpaltenHabdaten.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        bsiModel_SpaltenHabdaten.Name = "bsiModel_SpaltenHabdaten"
        ' 
        ' bbiHoehen
        ' 
        bbiHoehen.Caption = "Höhen$"
        bbiHoehen.Id = 109
        bbiHoehen.ImageOptions.ImageKey = "cellsautoheight"
        bbiHoehen.ImageOptions.LargeImageKey = "cellsautoheight"
        bbiHoehen.Name = "bbiHoehen"
        bbiHoehen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' 
        ' bbiAusdruckEinfachHolz
        ' 
        bbiAusdruckEinfachHolz.Caption = "Einfacher Holzlistenausdruck$"
        bbiAusdruckEinfachHolz.Id = 124
        bbiAusdruckEinfachHolz.ImageOptions.ImageKey = "printquick"
        bbiAusdruckEinfachHolz.ImageOptions.LargeImageKey = "printquick"
        bbiAusdruckEinfachHolz.Name = "bbiAusdruckEinfachHolz"
        ' 
        ' BarButtonItem2
        ' 
        BarButtonItem2.Caption = "HAB"
        BarButtonItem2.Id = 125
        BarButtonItem2.Name = "BarButtonItem2"
        ' 
        ' bbiEmailHab
        ' 
        bbiEmailHab.Caption = "Drucken – per Mail senden$"
        bbiEmailHab.Id = 127
        bbiEmailHab.ImageOptions.ImageKey = "actions_send"
        bbiEmailHab.ImageOptions.LargeImageKey = "actions_send"
        bbiEmailHab.Name = "bbiEmailHab"
        ' 
        ' bsiRepTemplate
        ' 
        bsiRepTemplate.Caption = "RepTemplates"
        bsiRepTemplate.Id = 128
        bsiRepTemplate.ImageOptions.ImageKey = "definename"
        bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
        bsiRepTemplate.Name = "bsiRepTemplate"
        ' 
        ' bbiCursorSteuerung
        ' 
        bbiCursorSteuerung.Caption = "CursorSteuerung$"
        bbiCursorSteuerung.Id = 129
        bbiCursorSteuerung.ImageOptions.ImageKey = "itemtypechecked"
        bbiCursorSteuerung.ImageOptions.LargeImageKey = "itemtypechecked"
        bbiCursorSteuerung.Name = "bbiCursorSteuerung"
        ' 
        ' bbiFolgeFelder
        ' 
        bbiFolgeFelder.Caption = "FolgeFelder$"
        bbiFolgeFelder.Id = 130
        bbiFolgeFelder.ImageOptions.ImageKey = "insertfield"
        bbiFolgeFelder.ImageOptions.LargeImageKey = "insertfield"
        bbiFolgeFelder.Name = "bbiFolgeFelder"
        ' 
        ' bbiPreiskalkulation
        ' 
        bbiPreiskalkulation.Caption = "Preiskalkulation$"
        bbiPreiskalkulation.Id = 131
        bbiPreiskalkulation.ImageOptions.ImageKey = "accounting"
        bbiPreiskalkulation.ImageOptions.LargeImageKey = "accounting"
        bbiPreiskalkulation.Name = "bbiPreiskalkulation"
        ' 
        ' bbiLosNeubildung
        ' 
        bbiLosNeubildung.Caption = "Los" & vbCrLf & "Neubildung$"
        bbiLosNeubildung.Id = 132
        bbiLosNeubildung.ImageOptions.ImageKey = "reddatabargradient"
        bbiLosNeubildung.ImageOptions.LargeImageKey = "reddatabargradient"
        bbiLosNeubildung.Name = "bbiLosNeubildung"
        ' 
        ' bbiAuftrag
        ' 
        bbiAuftrag.Caption = "Auftrag$"
        bbiAuftrag.Id = 133
        bbiAuftrag.ImageOptions.ImageKey = "productorderdetail-21"
        bbiAuftrag.ImageOptions.LargeImageKey = "productorderdetail-21"
        bbiAuftrag.Name = "bbiAuftrag"
        ' 
        ' bbiLieferschein
        ' 
        bbiLieferschein.Caption = "Lieferschein$"
        bbiLieferschein.Id = 134
        bbiLieferschein.ImageOptions.ImageKey = "shopping_delivery"
        bbiLieferschein.ImageOptions.LargeImageKey = "shopping_delivery"
        bbiLieferschein.Name = "bbiLieferschein"
        ' 
        ' bbiVersandMailDruck
        ' 
        bbiVersandMailDruck.Caption = "VersandMailDruck$"
        bbiVersandMailDruck.Id = 136
        bbiVersandMailDruck.ImageOptions.ImageKey = "actions_send"
        bbiVersandMailDruck.ImageOptions.LargeImageKey = "actions_send"
        bbiVersandMailDruck.Name = "bbiVersandMailDruck"
        ' 
        ' bbiHabZertAdd
        ' 
        bbiHabZertAdd.Caption = "Einkauf Zert. Hinzufügen$ "
        bbiHabZertAdd.Id = 137
        bbiHabZertAdd.ImageOptions.ImageKey = "actions_add"
        bbiHabZertAdd.ImageOptions.LargeImageKey = "actions_add"
        bbiHabZertAdd.Name = "bbiHabZertAdd"
        ' 
        ' bbiHabZertDelete
        ' 
        bbiHabZertDelete.Caption = "Einkauf Zert. Loschen$"
        bbiHabZertDelete.Id = 138
        bbiHabZertDelete.ImageOptions.ImageKey = "actions_remove"
        bbiHabZertDelete.ImageOptions.LargeImageKey = "actions_remove"
        bbiHabZertDelete.Name = "bbiHabZertDelete"
        ' 
        ' bbiCIM
        ' 
        bbiCIM.Caption = "CIM$"
        bbiCIM.Id = 141
        bbiCIM.ImageOptions.ImageKey = "circularlayout"
        bbiCIM.ImageOptions.LargeImageKey = "circularlayout"
        bbiCIM.Name = "bbiCIM"
        ' 
        ' bbiAlert
        ' 
        bbiAlert.Caption = "Alert$"
        bbiAlert.Id = 142
        bbiAlert.ImageOptions.ImageKey = "bo_notifications"
        bbiAlert.ImageOptions.LargeImageKey = "bo_notifications"
        bbiAlert.Name = "bbiAlert"
        ' 
        ' bbiEUDR_Add
        ' 
        bbiEUDR_Add.Caption = "EUDR_Add$"
        bbiEUDR_Add.Id = 144
        bbiEUDR_Add.ImageOptions.ImageKey = "actions_add"
        bbiEUDR_Add.ImageOptions.LargeImageKey = "actions_add"
        bbiEUDR_Add.Name = "bbiEUDR_Add"
        ' 
        ' bbiEUDR_Del
        ' 
        bbiEUDR_Del.Caption = "EUDR_Del$"
        bbiEUDR_Del.Id = 145
        bbiEUDR_Del.ImageOptions.ImageKey = "actions_remove"
        bbiEUDR_Del.ImageOptions.LargeImageKey = "actions_remove"
        bbiEUDR_Del.Name = "bbiEUDR_Del"
        ' 
        ' bbiNHholzBuchen
        ' 
        bbiNHholzBuchen.Caption = "NH-Holz buchen$"
        bbiNHholzBuchen.Id = 147
        bbiNHholzBuchen.ImageOptions.ImageKey = "PercentStyle"
        bbiNHholzBuchen.ImageOptions.LargeImageKey = "PercentStyle"
        bbiNHholzBuchen.Name = "bbiNHholzBuchen"
        ' 
        ' bbiAktualisieren
        ' 
        bbiAktualisieren.Caption = "Aktualisieren$"
        bbiAktualisieren.Id = 148
        bbiAktualisieren.ImageOptions.ImageKey = "actions_refresh"
        bbiAktualisieren.ImageOptions.LargeImageKey = "actions_refresh"
        bbiAktualisieren.Name = "bbiAktualisieren"
        ' 
        ' bbiVersandMailDruckBckg
        ' 
        bbiVersandMailDruckBckg.Caption = "VersandMailDruck bcg$"
        bbiVersandMailDruckBckg.Id = 149
        bbiVersandMailDruckBckg.ImageOptions.ImageKey = "actions_send"
        bbiVersandMailDruckBckg.ImageOptions.LargeImageKey = "actions_send"
        bbiVersandMailDruckBckg.Name = "bbiVersandMailDruckBckg"
        ' 
        ' bbiEUDR_New
        ' 
        bbiEUDR_New.Caption = "New$"
        bbiEUDR_New.Id = 150
        bbiEUDR_New.ImageOptions.ImageKey = "new"
        bbiEUDR_New.ImageOptions.LargeImageKey = "new"
        bbiEUDR_New.Name = "bbiEUDR_New"
        ' 
        ' bbiVermDokument
        ' 
        bbiVermDokument.Caption = "VermDokument$"
        bbiVermDokument.Id = 151
        bbiVermDokument.ImageOptions.ImageKey = "inserttableofcontents"
        bbiVermDokument.ImageOptions.LargeImageKey = "inserttableofcontents"
        bbiVermDokument.Name = "bbiVermDokument"
        ' 
        ' bbiHabZertFill
        ' 
        bbiHabZertFill.Caption = "Zertifizierungsbefüllung$"
        bbiHabZertFill.Id = 152
        bbiHabZertFill.ImageOptions.ImageKey = "filldown"
        bbiHabZertFill.ImageOptions.LargeImageKey = "filldown"
        bbiHabZertFill.Name = "bbiHabZertFill"
        ' 
        ' bbiNatural
        ' 
        bbiNatural.Caption = "Natural$"
        bbiNatural.Id = 153
        bbiNatural.ImageOptions.ImageKey = "insertpiemap"
        bbiNatural.ImageOptions.LargeImageKey = "insertpiemap"
        bbiNatural.Name = "bbiNatural"
        ' 
        ' svgImageLarge
        ' 
        svgImageLarge.ImageSize = New Size(32, 32)
        svgImageLarge.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("PercentStyle", "WfpSVGImageGallery.Icons.PercentStyle.svg", "WfpSVGImageGallery")
        ' 
        ' rpMainMenu
        ' 
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgView, rpgEUDR, rpgDokumenten, rpgHABArten, rpgSpecialAktionen, rpgRechDefault, rpgAuftrag, rpgInfo, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgAktionen
        ' 
        rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgAktionen.ItemLinks.Add(bbiNeu)
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiSpeichernClose)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.ItemLinks.Add(bbiLoschen)
        rpgAktionen.ItemLinks.Add(bbiAktualisieren)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgAktionen.Text = "Aktionen$"
        ' 
        ' rpgView
        ' 
        rpgView.ItemLinks.Add(bbiModelleHabdaten, True)
        rpgView.ItemLinks.Add(bsiModel_SpaltenHabdaten)
        rpgView.Name = "rpgView"
        rpgView.Text = "Verzeichnismodelle$"
        ' 
        ' rpgEUDR
        ' 
        rpgEUDR.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgEUDR.ItemLinks.Add(bbiEUDR_New)
        rpgEUDR.ItemLinks.Add(bbiEUDR_Add)
        rpgEUDR.ItemLinks.Add(bbiEUDR_Del)
        rpgEUDR.Name = "rpgEUDR"
        rpgEUDR.Text = "EUDR$"
        ' 
        ' rpgDokumenten
        ' 
        rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgDokumenten.ItemLinks.Add(bbiDocNeu)
        rpgDokumenten.ItemLinks.Add(bbiDocOpen)
        rpgDokumenten.ItemLinks.Add(bbiDocLoschen)
        rpgDokumenten.Name = "rpgDokumenten"
        rpgDokumenten.Text = "Anhänge$"
        ' 
        ' rpgHABArten
        ' 
        rpgHABArten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgHABArten.Name = "rpgHABArten"
        rpgHABArten.Text = "HAB-Arten$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.AllowTextClipping = False
        rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgSpecialAktionen.ItemLinks.Add(bbiMengen)
        rpgSpecialAktionen.ItemLinks.Add(bbiMantel)
        rpgSpecialAktionen.ItemLinks.Add(bbiHoehen)
        rpgSpecialAktionen.ItemLinks.Add(bbiLosNeubildung)
        rpgSpecialAktionen.ItemLinks.Add(bbiLieferschein)
        rpgSpecialAktionen.ItemLinks.Add(bbiCIM)
        rpgSpecialAktionen.ItemLinks.Add(bbiNHholzBuchen)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Spezial Aktionen$"
        ' 
        ' rpgRechDefault
        ' 
        rpgRechDefault.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgRechDefault.ItemLinks.Add(bbiRechDefault)
        rpgRechDefault.ItemLinks.Add(bbiPreiskalkulation)
        rpgRechDefault.Name = "rpgRechDefault"
        rpgRechDefault.Text = "Rechnungen$"
        ' 
        ' rpgAuftrag
        ' 
        rpgAuftrag.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgAuftrag.ItemLinks.Add(bbiAuftrag)
        rpgAuftrag.ItemLinks.Add(bbiNatural)
        rpgAuftrag.Name = "rpgAuftrag"
        rpgAuftrag.Text = "Auftrag KLR$"
        ' 
        ' rpgInfo
        ' 
        rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgInfo.ItemLinks.Add(bbiInfo)
        rpgInfo.Name = "rpgInfo"
        rpgInfo.Text = "Info$"
        rpgInfo.Visible = False
        ' 
        ' rpgClose
        ' 
        rpgClose.AllowTextClipping = False
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.Text = "Beenden$"
        ' 
        ' rpWeitereFunktionen
        ' 
        rpWeitereFunktionen.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgEinzelstammverfolgung, rpgSpecialAktionen2, rpgZertifizierung})
        rpWeitereFunktionen.Name = "rpWeitereFunktionen"
        rpWeitereFunktionen.Text = "Weitere Funktionen$"
        ' 
        ' rpgEinzelstammverfolgung
        ' 
        rpgEinzelstammverfolgung.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgEinzelstammverfolgung.ItemLinks.Add(bbiHDSUbernehmen)
        rpgEinzelstammverfolgung.ItemLinks.Add(bbiEinzelstamm)
        rpgEinzelstammverfolgung.Name = "rpgEinzelstammverfolgung"
        rpgEinzelstammverfolgung.Text = "Einzelstammverfolgung$"
        ' 
        ' rpgSpecialAktionen2
        ' 
        rpgSpecialAktionen2.ItemLinks.Add(bbiCursorSteuerung)
        rpgSpecialAktionen2.ItemLinks.Add(bbiFolgeFelder)
        rpgSpecialAktionen2.ItemLinks.Add(bbiAlert)
        rpgSpecialAktionen2.ItemLinks.Add(bbiVermDokument)
        rpgSpecialAktionen2.Name = "rpgSpecialAktionen2"
        rpgSpecialAktionen2.Text = "Spezial Aktionen$"
        ' 
        ' rpgZertifizierung
        ' 
        rpgZertifizierung.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgZertifizierung.ItemLinks.Add(bbiHabZertAdd)
        rpgZertifizierung.ItemLinks.Add(bbiHabZertDelete)
        rpgZertifizierung.ItemLinks.Add(bbiHabZertFill)
        rpgZertifizierung.Name = "rpgZertifizierung"
        rpgZertifizierung.Text = "Zertifizierung$"
        ' 
        ' rpExport
        ' 
        rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgExport, rpgVersandmodul})
        rpExport.Name = "rpExport"
        rpExport.Text = "Druck und Export$"
        ' 
        ' rpgExport
        ' 
        rpgExport.AllowTextClipping = False
        rpgExport.ItemLinks.Add(bbiPrintPreview)
        rpgExport.ItemLinks.Add(bbiExport)
        rpgExport.ItemLinks.Add(bsiRepTemplate)
        rpgExport.ItemLinks.Add(bbiAusdruckEinfachHolz)
        rpgExport.ItemLinks.Add(bbiEmailHab, False, "", "", True)
        rpgExport.Name = "rpgExport"
        rpgExport.Text = "Druck und Export$"
        ' 
        ' rpgVersandmodul
        ' 
        rpgVersandmodul.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgVersandmodul.ItemLinks.Add(bbiVersandMailDruck)
        rpgVersandmodul.ItemLinks.Add(bbiVersandMailDruckBckg)
        rpgVersandmodul.Name = "rpgVersandmodul"
        rpgVersandmodul.Text = "Versandmodul$"
        ' 
        ' gcForm
        ' 
        gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        gcForm.Controls.Add(sccHab)
        gcForm.Dock = DockStyle.Fill
        gcForm.Location = New Point(0, 150)
        gcForm.Name = "gcForm"
        gcForm.ShowCaption = False
        gcForm.Size = New Size(732, 610)
        gcForm.TabIndex = 4
        gcForm.Text = "GroupControl1"
        ' 
        ' sccHab
        ' 
        sccHab.Dock = DockStyle.Fill
        sccHab.Horizontal = False
        sccHab.Location = New Point(0, 0)
        sccHab.Name = "sccHab"
        ' 
        ' sccHab.Panel1
        ' 
        sccHab.Panel1.Controls.Add(gcHabdaten)
        sccHab.Panel1.MinSize = 150
        sccHab.Panel1.Padding = New Padding(5)
        sccHab.Panel1.Text = "Panel1"
        ' 
        ' sccHab.Panel2
        ' 
        sccHab.Panel2.Controls.Add(xtcHabdaten)
        sccHab.Panel2.MinSize = 400
        sccHab.Panel2.Padding = New Padding(5)
        sccHab.Panel2.Text = "Panel2"
        sccHab.Size = New Size(732, 610)
        sccHab.SplitterPosition = 150
        sccHab.TabIndex = 4
        ' 
        ' gcHabdaten
        ' 
        gcHabdaten.Dock = DockStyle.Fill
        gcHabdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcHabdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcHabdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcHabdaten.Location = New Point(5, 5)
        gcHabdaten.MainView = gvHabdaten
        gcHabdaten.Name = "gcHabdaten"
        gcHabdaten.Size = New Size(722, 140)
        gcHabdaten.TabIndex = 2
        gcHabdaten.UseEmbeddedNavigator = True
        gcHabdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvHabdaten})
        ' 
        ' gvHabdaten
        ' 
        gvHabdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvHabdaten.GridControl = gcHabdaten
        gvHabdaten.Name = "gvHabdaten"
        gvHabdaten.OptionsBehavior.Editable = False
        gvHabdaten.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHabdaten.OptionsView.ColumnAutoWidth = False
        gvHabdaten.OptionsView.ShowFooter = True
        gvHabdaten.OptionsView.ShowGroupPanel = False
        ' 
        ' xtcHabdaten
        ' 
        xtcHabdaten.Dock = DockStyle.Fill
        xtcHabdaten.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        xtcHabdaten.Location = New Point(5, 5)
        xtcHabdaten.Name = "xtcHabdaten"
        xtcHabdaten.SelectedTabPage = xtpHab
        xtcHabdaten.Size = New Size(722, 440)
        xtcHabdaten.TabIndex = 3
        xtcHabdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpHab, xtpHolzDoc, xtpHabZert, xtpEUDR})
        ' 
        ' xtpHab
        ' 
        xtpHab.Controls.Add(ucHDS)
        xtpHab.Name = "xtpHab"
        xtpHab.Size = New Size(720, 415)
        xtpHab.Text = "Habdaten$"
        ' 
        ' ucHDS
        ' 
        ucHDS.Dock = DockStyle.Fill
        ucHDS.Location = New Point(0, 0)
        ucHDS.Name = "ucHDS"
        ucHDS.Size = New Size(720, 415)
        ucHDS.TabIndex = 0
        ' 
        ' xtpHolzDoc
        ' 
        xtpHolzDoc.Controls.Add(ucDocHDS)
        xtpHolzDoc.Name = "xtpHolzDoc"
        xtpHolzDoc.Size = New Size(720, 415)
        xtpHolzDoc.Text = "Holz-Anhang$"
        ' 
        ' ucDocHDS
        ' 
        ucDocHDS.Dock = DockStyle.Fill
        ucDocHDS.Location = New Point(0, 0)
        ucDocHDS.Name = "ucDocHDS"
        ucDocHDS.Size = New Size(720, 415)
        ucDocHDS.TabIndex = 0
        ' 
        ' xtpHabZert
        ' 
        xtpHabZert.Controls.Add(gcHabZertVK)
        xtpHabZert.Controls.Add(gcHabZertEK)
        xtpHabZert.Name = "xtpHabZert"
        xtpHabZert.Size = New Size(720, 415)
        xtpHabZert.Text = "Zertifizierung$"
        ' 
        ' gcHabZertVK
        ' 
        gcHabZertVK.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcHabZertVK.EmbeddedNavigator.Buttons.Append.Visible = False
        gcHabZertVK.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcHabZertVK.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcHabZertVK.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcHabZertVK.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcHabZertVK.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcHabZertVK.Location = New Point(4, 220)
        gcHabZertVK.MainView = gvHabZertVK
        gcHabZertVK.Name = "gcHabZertVK"
        gcHabZertVK.Size = New Size(776, 220)
        gcHabZertVK.TabIndex = 3
        gcHabZertVK.UseEmbeddedNavigator = True
        gcHabZertVK.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvHabZertVK})
        ' 
        ' gvHabZertVK
        ' 
        gvHabZertVK.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvHabZertVK.GridControl = gcHabZertVK
        gvHabZertVK.Name = "gvHabZertVK"
        gvHabZertVK.OptionsBehavior.Editable = False
        gvHabZertVK.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvHabZertVK.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHabZertVK.OptionsView.ColumnAutoWidth = False
        gvHabZertVK.OptionsView.ShowFooter = True
        gvHabZertVK.OptionsView.ShowGroupPanel = False
        gvHabZertVK.OptionsView.ShowViewCaption = True
        gvHabZertVK.ViewCaption = "HabZert VK$"
        ' 
        ' gcHabZertEK
        ' 
        gcHabZertEK.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcHabZertEK.EmbeddedNavigator.Buttons.Append.Visible = False
        gcHabZertEK.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcHabZertEK.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcHabZertEK.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcHabZertEK.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcHabZertEK.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcHabZertEK.Location = New Point(5, 5)
        gcHabZertEK.MainView = gvHabZertEK
        gcHabZertEK.Name = "gcHabZertEK"
        gcHabZertEK.Size = New Size(775, 210)
        gcHabZertEK.TabIndex = 2
        gcHabZertEK.UseEmbeddedNavigator = True
        gcHabZertEK.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvHabZertEK})
        ' 
        ' gvHabZertEK
        ' 
        gvHabZertEK.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvHabZertEK.GridControl = gcHabZertEK
        gvHabZertEK.Name = "gvHabZertEK"
        gvHabZertEK.OptionsBehavior.Editable = False
        gvHabZertEK.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvHabZertEK.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHabZertEK.OptionsView.ColumnAutoWidth = False
        gvHabZertEK.OptionsView.ShowFooter = True
        gvHabZertEK.OptionsView.ShowGroupPanel = False
        gvHabZertEK.OptionsView.ShowViewCaption = True
        gvHabZertEK.ViewCaption = "HabZert EK$"
        ' 
        ' xtpEUDR
        ' 
        xtpEUDR.Controls.Add(gcEUDR_EK)
        xtpEUDR.Name = "xtpEUDR"
        xtpEUDR.Size = New Size(720, 415)
        xtpEUDR.Text = "EUDR$"
        ' 
        ' gcEUDR_EK
        ' 
        gcEUDR_EK.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcEUDR_EK.Controls.Add(ucEudrDataEK)
        gcEUDR_EK.Location = New Point(5, 5)
        gcEUDR_EK.Name = "gcEUDR_EK"
        gcEUDR_EK.Size = New Size(710, 405)
        gcEUDR_EK.TabIndex = 0
        gcEUDR_EK.Text = "EUDR EK$"
        ' 
        ' ucEudrDataEK
        ' 
        ucEudrDataEK.Dock = DockStyle.Fill
        ucEudrDataEK.Location = New Point(2, 23)
        ucEudrDataEK.Name = "ucEudrDataEK"
        ucEudrDataEK.Size = New Size(706, 380)
        ucEudrDataEK.TabIndex = 0
        ' 
        ' ucHabTabHabdaten
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcForm)
        Controls.Add(rcHAB)
        Name = "ucHabTabHabdaten"
        Size = New Size(732, 760)
        CType(rcHAB, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(pmExport, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        CType(gcForm, ComponentModel.ISupportInitialize).EndInit()
        gcForm.ResumeLayout(False)
        CType(sccHab.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccHab.Panel1.ResumeLayout(False)
        CType(sccHab.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccHab.Panel2.ResumeLayout(False)
        CType(sccHab, ComponentModel.ISupportInitialize).EndInit()
        sccHab.ResumeLayout(False)
        CType(gcHabdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(gvHabdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(xtcHabdaten, ComponentModel.ISupportInitialize).EndInit()
        xtcHabdaten.ResumeLayout(False)
        xtpHab.ResumeLayout(False)
        xtpHolzDoc.ResumeLayout(False)
        xtpHabZert.ResumeLayout(False)
        CType(gcHabZertVK, ComponentModel.ISupportInitialize).EndInit()
        CType(gvHabZertVK, ComponentModel.ISupportInitialize).EndInit()
        CType(gcHabZertEK, ComponentModel.ISupportInitialize).EndInit()
        CType(gvHabZertEK, ComponentModel.ISupportInitialize).EndInit()
        xtpEUDR.ResumeLayout(False)
        CType(gcEUDR_EK, ComponentModel.ISupportInitialize).EndInit()
        gcEUDR_EK.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
