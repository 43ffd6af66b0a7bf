Partial Class F_Steh_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_Steh_Anderung))
        rcAdr = New DevExpress.XtraBars.Ribbon.RibbonControl()
        badcHABAnderungDx = New DevExpress.XtraBars.BarAndDockingController(components)
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bbiAuswahlFields = New DevExpress.XtraBars.BarButtonItem()
        bbiLoschenAlles = New DevExpress.XtraBars.BarButtonItem()
        bbiAbfrageAnzeigen = New DevExpress.XtraBars.BarButtonItem()
        bbiSerienAnderung = New DevExpress.XtraBars.BarButtonItem()
        BarListItem1 = New DevExpress.XtraBars.BarListItem()
        bsiInfo = New DevExpress.XtraBars.BarStaticItem()
        bbiHIZ = New DevExpress.XtraBars.BarButtonItem()
        bbiModelle = New DevExpress.XtraBars.BarButtonItem()
        bsiModelle = New DevExpress.XtraBars.BarSubItem()
        bbiAnderungClose = New DevExpress.XtraBars.BarButtonItem()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgKonfiguration = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        pmExport = New DevExpress.XtraBars.PopupMenu(components)
        xtcStehProtokoll = New DevExpress.XtraTab.XtraTabControl()
        xtpStehProtokollKopf = New DevExpress.XtraTab.XtraTabPage()
        gcMain = New DevExpress.XtraEditors.GroupControl()
        gcK_L_R = New DevExpress.XtraEditors.GroupControl()
        uchProjekt = New ObraBex.ucHelp()
        uchBetriebsNr = New ObraBex.ucHelp()
        gcZusatzStatistik = New DevExpress.XtraEditors.GroupControl()
        uchRelTable14 = New ObraBex.ucHelp()
        uchRelTable13 = New ObraBex.ucHelp()
        uchRelTable16 = New ObraBex.ucHelp()
        uchRelTable15 = New ObraBex.ucHelp()
        uchRelTable10 = New ObraBex.ucHelp()
        uchRelTable9 = New ObraBex.ucHelp()
        uchRelTable12 = New ObraBex.ucHelp()
        uchRelTable11 = New ObraBex.ucHelp()
        uchRelTable6 = New ObraBex.ucHelp()
        uchRelTable5 = New ObraBex.ucHelp()
        uchRelTable8 = New ObraBex.ucHelp()
        uchRelTable7 = New ObraBex.ucHelp()
        uchRelTable2 = New ObraBex.ucHelp()
        uchRelTable1 = New ObraBex.ucHelp()
        uchRelTable4 = New ObraBex.ucHelp()
        uchRelTable3 = New ObraBex.ucHelp()
        gcProtokolKopf = New DevExpress.XtraEditors.GroupControl()
        uchACLorg = New ObraBex.ucHelp()
        uchFWJ = New ObraBex.ucHelp()
        uchAuftragKopf = New ObraBex.ucHelp()
        uchGemarkung = New ObraBex.ucHelp()
        uchQuasator = New ObraBex.ucHelp()
        uchWaldbesitzer = New ObraBex.ucHelp()
        uctZusatzText = New ObraBex.ucText()
        ucdProtokoll = New ObraBex.ucDate()
        ucrBemerkungIntern = New ObraBex.ucRTF()
        ucrBemerkungExtern = New ObraBex.ucRTF()
        xtpStamm = New DevExpress.XtraTab.XtraTabPage()
        gcProtokol = New DevExpress.XtraEditors.GroupControl()
        uctParzelle = New ObraBex.ucText()
        uchKalamitat = New ObraBex.ucHelp()
        uchNA = New ObraBex.ucHelp()
        CType(rcAdr, ComponentModel.ISupportInitialize).BeginInit()
        CType(badcHABAnderungDx, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmExport, ComponentModel.ISupportInitialize).BeginInit()
        CType(xtcStehProtokoll, ComponentModel.ISupportInitialize).BeginInit()
        xtcStehProtokoll.SuspendLayout()
        xtpStehProtokollKopf.SuspendLayout()
        CType(gcMain, ComponentModel.ISupportInitialize).BeginInit()
        gcMain.SuspendLayout()
        CType(gcK_L_R, ComponentModel.ISupportInitialize).BeginInit()
        gcK_L_R.SuspendLayout()
        CType(gcZusatzStatistik, ComponentModel.ISupportInitialize).BeginInit()
        gcZusatzStatistik.SuspendLayout()
        CType(gcProtokolKopf, ComponentModel.ISupportInitialize).BeginInit()
        gcProtokolKopf.SuspendLayout()
        xtpStamm.SuspendLayout()
        CType(gcProtokol, ComponentModel.ISupportInitialize).BeginInit()
        gcProtokol.SuspendLayout()
        SuspendLayout()
        ' 
        ' rcAdr
        ' 
        rcAdr.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcAdr.ApplicationButtonImageOptions.Image"), Image)
        rcAdr.Controller = badcHABAnderungDx
        rcAdr.ExpandCollapseItem.Id = 0
        rcAdr.Images = svgImageSmall
        rcAdr.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcAdr.ExpandCollapseItem, bbiClose, bbiAuswahlFields, bbiLoschenAlles, bbiAbfrageAnzeigen, bbiSerienAnderung, BarListItem1, bsiInfo, bbiHIZ, bbiModelle, bsiModelle, bbiAnderungClose})
        rcAdr.LargeImages = svgImageLarge
        rcAdr.Location = New Point(0, 0)
        rcAdr.MaxItemId = 19
        rcAdr.Name = "rcAdr"
        rcAdr.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu})
        rcAdr.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        rcAdr.Size = New Size(778, 158)
        rcAdr.StatusBar = RibbonStatusBar
        ' 
        ' badcHABAnderungDx
        ' 
        badcHABAnderungDx.PaintStyleName = "Skin"
        badcHABAnderungDx.PropertiesBar.AllowLinkLighting = False
        badcHABAnderungDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        ' bbiClose
        ' 
        bbiClose.Caption = "Schließen$"
        bbiClose.Id = 1
        bbiClose.ImageOptions.ImageKey = "close"
        bbiClose.ImageOptions.LargeImageKey = "close"
        bbiClose.Name = "bbiClose"
        bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiAuswahlFields
        ' 
        bbiAuswahlFields.Caption = "Auswahl Felder$"
        bbiAuswahlFields.Id = 2
        bbiAuswahlFields.ImageOptions.ImageKey = "tableautofitcontents"
        bbiAuswahlFields.ImageOptions.LargeImageKey = "tableautofitcontents"
        bbiAuswahlFields.Name = "bbiAuswahlFields"
        ' 
        ' bbiLoschenAlles
        ' 
        bbiLoschenAlles.Caption = "Alles löschen$"
        bbiLoschenAlles.Id = 3
        bbiLoschenAlles.ImageOptions.ImageKey = "actions_trash"
        bbiLoschenAlles.ImageOptions.LargeImageKey = "actions_trash"
        bbiLoschenAlles.Name = "bbiLoschenAlles"
        ' 
        ' bbiAbfrageAnzeigen
        ' 
        bbiAbfrageAnzeigen.Caption = "Anzeigen$"
        bbiAbfrageAnzeigen.CloseRadialMenuOnItemClick = True
        bbiAbfrageAnzeigen.Id = 4
        bbiAbfrageAnzeigen.ImageOptions.ImageKey = "singlemasterfilter"
        bbiAbfrageAnzeigen.ImageOptions.LargeImageKey = "singlemasterfilter"
        bbiAbfrageAnzeigen.Name = "bbiAbfrageAnzeigen"
        ' 
        ' bbiSerienAnderung
        ' 
        bbiSerienAnderung.Caption = "Serienänderung$"
        bbiSerienAnderung.CausesValidation = True
        bbiSerienAnderung.Id = 5
        bbiSerienAnderung.ImageOptions.ImageKey = "trackingchanges_allmarkup"
        bbiSerienAnderung.ImageOptions.LargeImageKey = "trackingchanges_allmarkup"
        bbiSerienAnderung.Name = "bbiSerienAnderung"
        ' 
        ' BarListItem1
        ' 
        BarListItem1.Caption = "BarListItem1"
        BarListItem1.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        BarListItem1.Id = 1
        BarListItem1.Name = "BarListItem1"
        ' 
        ' bsiInfo
        ' 
        bsiInfo.Caption = "Anzahl$"
        bsiInfo.Id = 4
        bsiInfo.ImageOptions.ImageKey = "imageimport"
        bsiInfo.Name = "bsiInfo"
        bsiInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ' 
        ' bbiHIZ
        ' 
        bbiHIZ.Caption = "Holz$"
        bbiHIZ.Id = 10
        bbiHIZ.ImageOptions.ImageKey = "inserttablecells"
        bbiHIZ.ImageOptions.LargeImageKey = "inserttablecells"
        bbiHIZ.Name = "bbiHIZ"
        ' 
        ' bbiModelle
        ' 
        bbiModelle.Caption = "Modelle einstellen$"
        bbiModelle.Id = 11
        bbiModelle.ImageOptions.ImageKey = "saveas"
        bbiModelle.ImageOptions.LargeImageKey = "saveas"
        bbiModelle.Name = "bbiModelle"
        ' 
        ' bsiModelle
        ' 
        bsiModelle.Caption = "Modelle$"
        bsiModelle.Id = 12
        bsiModelle.ImageOptions.ImageKey = "allowuserstoeditranges"
        bsiModelle.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        bsiModelle.Name = "bsiModelle"
        ' 
        ' bbiAnderungClose
        ' 
        bbiAnderungClose.Caption = "Seriienänderung und Schließen$"
        bbiAnderungClose.Id = 13
        bbiAnderungClose.ImageOptions.ImageKey = "trackingchanges_allmarkup"
        bbiAnderungClose.ImageOptions.LargeImageKey = "trackingchanges_allmarkup"
        bbiAnderungClose.Name = "bbiAnderungClose"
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
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgKonfiguration, rpgSpecialAktionen, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgKonfiguration
        ' 
        rpgKonfiguration.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgKonfiguration.ItemLinks.Add(bbiModelle)
        rpgKonfiguration.ItemLinks.Add(bsiModelle)
        rpgKonfiguration.Name = "rpgKonfiguration"
        rpgKonfiguration.Text = "Konfiguration$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.AllowTextClipping = False
        rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgSpecialAktionen.ItemLinks.Add(bbiAuswahlFields)
        rpgSpecialAktionen.ItemLinks.Add(bbiLoschenAlles)
        rpgSpecialAktionen.ItemLinks.Add(bbiHIZ)
        rpgSpecialAktionen.ItemLinks.Add(bbiAbfrageAnzeigen, True)
        rpgSpecialAktionen.ItemLinks.Add(bbiSerienAnderung)
        rpgSpecialAktionen.ItemLinks.Add(bbiAnderungClose)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Spezial Aktionen$"
        ' 
        ' rpgClose
        ' 
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgClose.Text = "Beenden$"
        ' 
        ' RibbonStatusBar
        ' 
        RibbonStatusBar.ItemLinks.Add(bsiInfo)
        RibbonStatusBar.Location = New Point(0, 645)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rcAdr
        RibbonStatusBar.Size = New Size(778, 24)
        ' 
        ' pmExport
        ' 
        pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        pmExport.Name = "pmExport"
        ' 
        ' xtcStehProtokoll
        ' 
        xtcStehProtokoll.Dock = DockStyle.Fill
        xtcStehProtokoll.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        xtcStehProtokoll.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        xtcStehProtokoll.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        xtcStehProtokoll.Location = New Point(0, 158)
        xtcStehProtokoll.Margin = New Padding(0)
        xtcStehProtokoll.Name = "xtcStehProtokoll"
        xtcStehProtokoll.SelectedTabPage = xtpStehProtokollKopf
        xtcStehProtokoll.Size = New Size(778, 487)
        xtcStehProtokoll.TabIndex = 11
        xtcStehProtokoll.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpStehProtokollKopf, xtpStamm})
        ' 
        ' xtpStehProtokollKopf
        ' 
        xtpStehProtokollKopf.Controls.Add(gcMain)
        xtpStehProtokollKopf.Name = "xtpStehProtokollKopf"
        xtpStehProtokollKopf.Size = New Size(721, 485)
        xtpStehProtokollKopf.Text = "&Kopf$"
        ' 
        ' gcMain
        ' 
        gcMain.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcMain.Controls.Add(gcK_L_R)
        gcMain.Controls.Add(gcZusatzStatistik)
        gcMain.Controls.Add(gcProtokolKopf)
        gcMain.Controls.Add(ucrBemerkungIntern)
        gcMain.Controls.Add(ucrBemerkungExtern)
        gcMain.Location = New Point(5, 5)
        gcMain.Name = "gcMain"
        gcMain.ShowCaption = False
        gcMain.Size = New Size(708, 475)
        gcMain.TabIndex = 0
        gcMain.Text = "GroupControl1"
        ' 
        ' gcK_L_R
        ' 
        gcK_L_R.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcK_L_R.Controls.Add(uchProjekt)
        gcK_L_R.Controls.Add(uchBetriebsNr)
        gcK_L_R.Location = New Point(5, 415)
        gcK_L_R.Name = "gcK_L_R"
        gcK_L_R.Size = New Size(698, 55)
        gcK_L_R.TabIndex = 2
        gcK_L_R.Text = "Kosten-Leistungs-Rechnung$"
        ' 
        ' uchProjekt
        ' 
        uchProjekt.Location = New Point(10, 30)
        uchProjekt.Margin = New Padding(0)
        uchProjekt.Name = "uchProjekt"
        uchProjekt.Size = New Size(340, 20)
        uchProjekt.TabIndex = 0
        uchProjekt.ValueCaption = "Projekt$"
        uchProjekt.valueDataTableSQL = Nothing
        uchProjekt.ValueModel = Nothing
        ' 
        ' uchBetriebsNr
        ' 
        uchBetriebsNr.Location = New Point(355, 30)
        uchBetriebsNr.Margin = New Padding(0)
        uchBetriebsNr.Name = "uchBetriebsNr"
        uchBetriebsNr.Size = New Size(340, 20)
        uchBetriebsNr.TabIndex = 1
        uchBetriebsNr.ValueCaption = "Betriebsnummer$"
        uchBetriebsNr.valueDataTableSQL = Nothing
        uchBetriebsNr.ValueModel = Nothing
        ' 
        ' gcZusatzStatistik
        ' 
        gcZusatzStatistik.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcZusatzStatistik.Controls.Add(uchRelTable14)
        gcZusatzStatistik.Controls.Add(uchRelTable13)
        gcZusatzStatistik.Controls.Add(uchRelTable16)
        gcZusatzStatistik.Controls.Add(uchRelTable15)
        gcZusatzStatistik.Controls.Add(uchRelTable10)
        gcZusatzStatistik.Controls.Add(uchRelTable9)
        gcZusatzStatistik.Controls.Add(uchRelTable12)
        gcZusatzStatistik.Controls.Add(uchRelTable11)
        gcZusatzStatistik.Controls.Add(uchRelTable6)
        gcZusatzStatistik.Controls.Add(uchRelTable5)
        gcZusatzStatistik.Controls.Add(uchRelTable8)
        gcZusatzStatistik.Controls.Add(uchRelTable7)
        gcZusatzStatistik.Controls.Add(uchRelTable2)
        gcZusatzStatistik.Controls.Add(uchRelTable1)
        gcZusatzStatistik.Controls.Add(uchRelTable4)
        gcZusatzStatistik.Controls.Add(uchRelTable3)
        gcZusatzStatistik.Location = New Point(5, 215)
        gcZusatzStatistik.Name = "gcZusatzStatistik"
        gcZusatzStatistik.Size = New Size(698, 195)
        gcZusatzStatistik.TabIndex = 1
        gcZusatzStatistik.Text = "Zusatzdaten für die Statistik$"
        ' 
        ' uchRelTable14
        ' 
        uchRelTable14.Location = New Point(355, 130)
        uchRelTable14.Margin = New Padding(0)
        uchRelTable14.Name = "uchRelTable14"
        uchRelTable14.Size = New Size(340, 20)
        uchRelTable14.TabIndex = 13
        uchRelTable14.ValueCaption = "Reltable14$"
        uchRelTable14.valueDataTableSQL = Nothing
        uchRelTable14.ValueModel = Nothing
        ' 
        ' uchRelTable13
        ' 
        uchRelTable13.Location = New Point(355, 110)
        uchRelTable13.Margin = New Padding(0)
        uchRelTable13.Name = "uchRelTable13"
        uchRelTable13.Size = New Size(340, 20)
        uchRelTable13.TabIndex = 12
        uchRelTable13.ValueCaption = "Reltable13$"
        uchRelTable13.valueDataTableSQL = Nothing
        uchRelTable13.ValueModel = Nothing
        ' 
        ' uchRelTable16
        ' 
        uchRelTable16.Location = New Point(355, 170)
        uchRelTable16.Margin = New Padding(0)
        uchRelTable16.Name = "uchRelTable16"
        uchRelTable16.Size = New Size(340, 20)
        uchRelTable16.TabIndex = 15
        uchRelTable16.ValueCaption = "Reltable16$"
        uchRelTable16.valueDataTableSQL = Nothing
        uchRelTable16.ValueModel = Nothing
        ' 
        ' uchRelTable15
        ' 
        uchRelTable15.Location = New Point(355, 150)
        uchRelTable15.Margin = New Padding(0)
        uchRelTable15.Name = "uchRelTable15"
        uchRelTable15.Size = New Size(340, 20)
        uchRelTable15.TabIndex = 14
        uchRelTable15.ValueCaption = "Reltable15$"
        uchRelTable15.valueDataTableSQL = Nothing
        uchRelTable15.ValueModel = Nothing
        ' 
        ' uchRelTable10
        ' 
        uchRelTable10.Location = New Point(355, 50)
        uchRelTable10.Margin = New Padding(0)
        uchRelTable10.Name = "uchRelTable10"
        uchRelTable10.Size = New Size(340, 20)
        uchRelTable10.TabIndex = 9
        uchRelTable10.ValueCaption = "Reltable10$"
        uchRelTable10.valueDataTableSQL = Nothing
        uchRelTable10.ValueModel = Nothing
        ' 
        ' uchRelTable9
        ' 
        uchRelTable9.Location = New Point(355, 30)
        uchRelTable9.Margin = New Padding(0)
        uchRelTable9.Name = "uchRelTable9"
        uchRelTable9.Size = New Size(340, 20)
        uchRelTable9.TabIndex = 8
        uchRelTable9.ValueCaption = "Reltable9$"
        uchRelTable9.valueDataTableSQL = Nothing
        uchRelTable9.ValueModel = Nothing
        ' 
        ' uchRelTable12
        ' 
        uchRelTable12.Location = New Point(355, 90)
        uchRelTable12.Margin = New Padding(0)
        uchRelTable12.Name = "uchRelTable12"
        uchRelTable12.Size = New Size(340, 20)
        uchRelTable12.TabIndex = 11
        uchRelTable12.ValueCaption = "Reltable12$"
        uchRelTable12.valueDataTableSQL = Nothing
        uchRelTable12.ValueModel = Nothing
        ' 
        ' uchRelTable11
        ' 
        uchRelTable11.Location = New Point(355, 70)
        uchRelTable11.Margin = New Padding(0)
        uchRelTable11.Name = "uchRelTable11"
        uchRelTable11.Size = New Size(340, 20)
        uchRelTable11.TabIndex = 10
        uchRelTable11.ValueCaption = "Reltable11$"
        uchRelTable11.valueDataTableSQL = Nothing
        uchRelTable11.ValueModel = Nothing
        ' 
        ' uchRelTable6
        ' 
        uchRelTable6.Location = New Point(10, 130)
        uchRelTable6.Margin = New Padding(0)
        uchRelTable6.Name = "uchRelTable6"
        uchRelTable6.Size = New Size(340, 20)
        uchRelTable6.TabIndex = 5
        uchRelTable6.ValueCaption = "Reltable6$"
        uchRelTable6.valueDataTableSQL = Nothing
        uchRelTable6.ValueModel = Nothing
        ' 
        ' uchRelTable5
        ' 
        uchRelTable5.Location = New Point(10, 110)
        uchRelTable5.Margin = New Padding(0)
        uchRelTable5.Name = "uchRelTable5"
        uchRelTable5.Size = New Size(340, 20)
        uchRelTable5.TabIndex = 4
        uchRelTable5.ValueCaption = "Reltable5$"
        uchRelTable5.valueDataTableSQL = Nothing
        uchRelTable5.ValueModel = Nothing
        ' 
        ' uchRelTable8
        ' 
        uchRelTable8.Location = New Point(10, 170)
        uchRelTable8.Margin = New Padding(0)
        uchRelTable8.Name = "uchRelTable8"
        uchRelTable8.Size = New Size(340, 20)
        uchRelTable8.TabIndex = 7
        uchRelTable8.ValueCaption = "Reltable8$"
        uchRelTable8.valueDataTableSQL = Nothing
        uchRelTable8.ValueModel = Nothing
        ' 
        ' uchRelTable7
        ' 
        uchRelTable7.Location = New Point(10, 150)
        uchRelTable7.Margin = New Padding(0)
        uchRelTable7.Name = "uchRelTable7"
        uchRelTable7.Size = New Size(340, 20)
        uchRelTable7.TabIndex = 6
        uchRelTable7.ValueCaption = "Reltable7$"
        uchRelTable7.valueDataTableSQL = Nothing
        uchRelTable7.ValueModel = Nothing
        ' 
        ' uchRelTable2
        ' 
        uchRelTable2.Location = New Point(10, 50)
        uchRelTable2.Margin = New Padding(0)
        uchRelTable2.Name = "uchRelTable2"
        uchRelTable2.Size = New Size(340, 20)
        uchRelTable2.TabIndex = 1
        uchRelTable2.ValueCaption = "Reltable2$"
        uchRelTable2.valueDataTableSQL = Nothing
        uchRelTable2.ValueModel = Nothing
        ' 
        ' uchRelTable1
        ' 
        uchRelTable1.Location = New Point(10, 30)
        uchRelTable1.Margin = New Padding(0)
        uchRelTable1.Name = "uchRelTable1"
        uchRelTable1.Size = New Size(340, 20)
        uchRelTable1.TabIndex = 0
        uchRelTable1.ValueCaption = "Reltable1$"
        uchRelTable1.valueDataTableSQL = Nothing
        uchRelTable1.ValueModel = Nothing
        ' 
        ' uchRelTable4
        ' 
        uchRelTable4.Location = New Point(10, 90)
        uchRelTable4.Margin = New Padding(0)
        uchRelTable4.Name = "uchRelTable4"
        uchRelTable4.Size = New Size(340, 20)
        uchRelTable4.TabIndex = 3
        uchRelTable4.ValueCaption = "Reltable4$"
        uchRelTable4.valueDataTableSQL = Nothing
        uchRelTable4.ValueModel = Nothing
        ' 
        ' uchRelTable3
        ' 
        uchRelTable3.Location = New Point(10, 70)
        uchRelTable3.Margin = New Padding(0)
        uchRelTable3.Name = "uchRelTable3"
        uchRelTable3.Size = New Size(340, 20)
        uchRelTable3.TabIndex = 2
        uchRelTable3.ValueCaption = "Reltable3$"
        uchRelTable3.valueDataTableSQL = Nothing
        uchRelTable3.ValueModel = Nothing
        ' 
        ' gcProtokolKopf
        ' 
        gcProtokolKopf.Controls.Add(uchACLorg)
        gcProtokolKopf.Controls.Add(uchFWJ)
        gcProtokolKopf.Controls.Add(uchAuftragKopf)
        gcProtokolKopf.Controls.Add(uchGemarkung)
        gcProtokolKopf.Controls.Add(uchQuasator)
        gcProtokolKopf.Controls.Add(uchWaldbesitzer)
        gcProtokolKopf.Controls.Add(uctZusatzText)
        gcProtokolKopf.Controls.Add(ucdProtokoll)
        gcProtokolKopf.Location = New Point(5, 5)
        gcProtokolKopf.Name = "gcProtokolKopf"
        gcProtokolKopf.Size = New Size(355, 205)
        gcProtokolKopf.TabIndex = 0
        gcProtokolKopf.Text = "Protokoll$"
        ' 
        ' uchACLorg
        ' 
        uchACLorg.Location = New Point(10, 180)
        uchACLorg.Margin = New Padding(0)
        uchACLorg.Name = "uchACLorg"
        uchACLorg.Size = New Size(340, 20)
        uchACLorg.TabIndex = 11
        uchACLorg.TabStop = False
        uchACLorg.ValueCaption = "Org. Einheit$"
        uchACLorg.valueDataTableSQL = Nothing
        uchACLorg.ValueLock = True
        uchACLorg.ValueModel = Nothing
        uchACLorg.Visible = False
        ' 
        ' uchFWJ
        ' 
        uchFWJ.Location = New Point(10, 50)
        uchFWJ.Margin = New Padding(0)
        uchFWJ.Name = "uchFWJ"
        uchFWJ.Size = New Size(340, 20)
        uchFWJ.TabIndex = 5
        uchFWJ.ValueCaption = "FWJ$"
        uchFWJ.valueDataTableSQL = Nothing
        uchFWJ.ValueModel = Nothing
        ' 
        ' uchAuftragKopf
        ' 
        uchAuftragKopf.Location = New Point(10, 90)
        uchAuftragKopf.Margin = New Padding(0)
        uchAuftragKopf.Name = "uchAuftragKopf"
        uchAuftragKopf.Size = New Size(340, 20)
        uchAuftragKopf.TabIndex = 7
        uchAuftragKopf.ValueCaption = "Auftragkopf$"
        uchAuftragKopf.valueDataTableSQL = Nothing
        uchAuftragKopf.ValueModel = Nothing
        ' 
        ' uchGemarkung
        ' 
        uchGemarkung.Location = New Point(10, 150)
        uchGemarkung.Margin = New Padding(0)
        uchGemarkung.Name = "uchGemarkung"
        uchGemarkung.Size = New Size(340, 20)
        uchGemarkung.TabIndex = 10
        uchGemarkung.ValueCaption = "Gemarkung$"
        uchGemarkung.valueDataTableSQL = Nothing
        uchGemarkung.ValueModel = Nothing
        ' 
        ' uchQuasator
        ' 
        uchQuasator.Location = New Point(10, 130)
        uchQuasator.Margin = New Padding(0)
        uchQuasator.Name = "uchQuasator"
        uchQuasator.Size = New Size(340, 20)
        uchQuasator.TabIndex = 9
        uchQuasator.ValueCaption = "Quasator$"
        uchQuasator.valueDataTableSQL = Nothing
        uchQuasator.ValueModel = Nothing
        ' 
        ' uchWaldbesitzer
        ' 
        uchWaldbesitzer.Location = New Point(10, 110)
        uchWaldbesitzer.Margin = New Padding(0)
        uchWaldbesitzer.Name = "uchWaldbesitzer"
        uchWaldbesitzer.Size = New Size(340, 20)
        uchWaldbesitzer.TabIndex = 8
        uchWaldbesitzer.ValueCaption = "Waldbesitzer$"
        uchWaldbesitzer.valueDataTableSQL = Nothing
        uchWaldbesitzer.ValueModel = Nothing
        ' 
        ' uctZusatzText
        ' 
        uctZusatzText.Location = New Point(10, 70)
        uctZusatzText.Margin = New Padding(0)
        uctZusatzText.Name = "uctZusatzText"
        uctZusatzText.Size = New Size(340, 20)
        uctZusatzText.TabIndex = 6
        uctZusatzText.ValueCaption = "Zustext$"
        uctZusatzText.ValueMaxLenght = 40
        uctZusatzText.ValueSizeLong = True
        ' 
        ' ucdProtokoll
        ' 
        ucdProtokoll.Location = New Point(10, 30)
        ucdProtokoll.Name = "ucdProtokoll"
        ucdProtokoll.Size = New Size(170, 20)
        ucdProtokoll.TabIndex = 1
        ucdProtokoll.Value = ""
        ucdProtokoll.ValueCaption = "Datum$"
        ucdProtokoll.ValueLongVisible = False
        ucdProtokoll.ValueRequired = True
        ' 
        ' ucrBemerkungIntern
        ' 
        ucrBemerkungIntern.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrBemerkungIntern.Location = New Point(365, 5)
        ucrBemerkungIntern.Margin = New Padding(0)
        ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        ucrBemerkungIntern.Size = New Size(338, 100)
        ucrBemerkungIntern.TabIndex = 11
        ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        ucrBemerkungIntern.ValueMaxLenght = 2000
        ' 
        ' ucrBemerkungExtern
        ' 
        ucrBemerkungExtern.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrBemerkungExtern.Location = New Point(365, 110)
        ucrBemerkungExtern.Margin = New Padding(0)
        ucrBemerkungExtern.Name = "ucrBemerkungExtern"
        ucrBemerkungExtern.Size = New Size(338, 100)
        ucrBemerkungExtern.TabIndex = 12
        ucrBemerkungExtern.ValueCaption = "Bemerkung extern$"
        ucrBemerkungExtern.ValueMaxLenght = 2000
        ' 
        ' xtpStamm
        ' 
        xtpStamm.Controls.Add(gcProtokol)
        xtpStamm.Name = "xtpStamm"
        xtpStamm.Size = New Size(721, 485)
        xtpStamm.Text = "&Holzart$"
        ' 
        ' gcProtokol
        ' 
        gcProtokol.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcProtokol.Controls.Add(uctParzelle)
        gcProtokol.Controls.Add(uchKalamitat)
        gcProtokol.Controls.Add(uchNA)
        gcProtokol.Location = New Point(5, 10)
        gcProtokol.Name = "gcProtokol"
        gcProtokol.ShowCaption = False
        gcProtokol.Size = New Size(708, 80)
        gcProtokol.TabIndex = 3
        gcProtokol.Text = "GroupControl1"
        ' 
        ' uctParzelle
        ' 
        uctParzelle.Location = New Point(10, 50)
        uctParzelle.Margin = New Padding(0)
        uctParzelle.Name = "uctParzelle"
        uctParzelle.Size = New Size(170, 20)
        uctParzelle.TabIndex = 7
        uctParzelle.ValueCaption = "Parzelle$"
        uctParzelle.ValueLongVisible = False
        uctParzelle.ValueMaxLenght = 10
        ' 
        ' uchKalamitat
        ' 
        uchKalamitat.Location = New Point(10, 30)
        uchKalamitat.Margin = New Padding(0)
        uchKalamitat.Name = "uchKalamitat"
        uchKalamitat.Size = New Size(340, 20)
        uchKalamitat.TabIndex = 6
        uchKalamitat.ValueCaption = "Kalamität$"
        uchKalamitat.valueDataTableSQL = Nothing
        uchKalamitat.ValueModel = Nothing
        ' 
        ' uchNA
        ' 
        uchNA.Location = New Point(10, 10)
        uchNA.Margin = New Padding(0)
        uchNA.Name = "uchNA"
        uchNA.Size = New Size(340, 20)
        uchNA.TabIndex = 5
        uchNA.ValueCaption = "Nutzungsart$"
        uchNA.valueDataTableSQL = Nothing
        uchNA.ValueModel = Nothing
        ' 
        ' F_Steh_Anderung
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(778, 669)
        Controls.Add(xtcStehProtokoll)
        Controls.Add(RibbonStatusBar)
        Controls.Add(rcAdr)
        IconOptions.Icon = CType(resources.GetObject("F_Steh_Anderung.IconOptions.Icon"), Icon)
        MinimizeBox = False
        MinimumSize = New Size(778, 669)
        Name = "F_Steh_Anderung"
        Ribbon = rcAdr
        StartPosition = FormStartPosition.Manual
        StatusBar = RibbonStatusBar
        Text = "F_Steh_Anderung$"
        CType(rcAdr, ComponentModel.ISupportInitialize).EndInit()
        CType(badcHABAnderungDx, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        CType(pmExport, ComponentModel.ISupportInitialize).EndInit()
        CType(xtcStehProtokoll, ComponentModel.ISupportInitialize).EndInit()
        xtcStehProtokoll.ResumeLayout(False)
        xtpStehProtokollKopf.ResumeLayout(False)
        CType(gcMain, ComponentModel.ISupportInitialize).EndInit()
        gcMain.ResumeLayout(False)
        CType(gcK_L_R, ComponentModel.ISupportInitialize).EndInit()
        gcK_L_R.ResumeLayout(False)
        CType(gcZusatzStatistik, ComponentModel.ISupportInitialize).EndInit()
        gcZusatzStatistik.ResumeLayout(False)
        CType(gcProtokolKopf, ComponentModel.ISupportInitialize).EndInit()
        gcProtokolKopf.ResumeLayout(False)
        xtpStamm.ResumeLayout(False)
        CType(gcProtokol, ComponentModel.ISupportInitialize).EndInit()
        gcProtokol.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
