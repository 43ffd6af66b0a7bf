Partial Class F_Lager_Buchung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        rcHAB = New DevExpress.XtraBars.Ribbon.RibbonControl()
        badc = New DevExpress.XtraBars.BarAndDockingController(components)
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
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
        bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        bbiHABauswahl = New DevExpress.XtraBars.BarButtonItem()
        bbiZert = New DevExpress.XtraBars.BarButtonItem()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        gcLager = New DevExpress.XtraGrid.GridControl()
        gvLager = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcData = New DevExpress.XtraEditors.GroupControl()
        lcMe2a = New DevExpress.XtraEditors.LabelControl()
        lcMe1a = New DevExpress.XtraEditors.LabelControl()
        ucnPreisEinh2 = New ObraBex.ucNumber()
        ucnPreisEinh1 = New ObraBex.ucNumber()
        lcMe3 = New DevExpress.XtraEditors.LabelControl()
        ucnLagerStand = New ObraBex.ucNumber()
        teInventur = New DevExpress.XtraEditors.TimeEdit()
        lcMe2 = New DevExpress.XtraEditors.LabelControl()
        ucnMenge2 = New ObraBex.ucNumber()
        uchQuelllager = New ObraBex.ucHelp()
        uchQualitat = New ObraBex.ucHelp()
        lcMe1 = New DevExpress.XtraEditors.LabelControl()
        ucnMenge1 = New ObraBex.ucNumber()
        ucdDatum = New ObraBex.ucDate()
        CType(rcHAB, ComponentModel.ISupportInitialize).BeginInit()
        CType(badc, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmExport, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        CType(GroupControl1, ComponentModel.ISupportInitialize).BeginInit()
        GroupControl1.SuspendLayout()
        CType(gcLager, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvLager, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcData, ComponentModel.ISupportInitialize).BeginInit()
        gcData.SuspendLayout()
        CType(teInventur.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' rcHAB
        ' 
        rcHAB.ApplicationButtonImageOptions.Image = My.Resources.Images.NG
        rcHAB.Controller = badc
        rcHAB.ExpandCollapseItem.Id = 0
        rcHAB.Images = svgImageSmall
        rcHAB.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcHAB.ExpandCollapseItem, bbiClose, bbiPrintPreview, bbiExport, bbiExportToPDF, bbiExportToXLSX, bbiExportToHTML, bbiExportToText, bbiExportToMHT, bbiExportToXLS, bbiExportToRTF, bbiNeu, bbiBearbeiten, bbiSpeichern, bbiAbbrechen, bbiLoschen, bbiHABauswahl, bbiZert})
        rcHAB.LargeImages = svgImageLarge
        rcHAB.Location = New Point(0, 0)
        rcHAB.MaxItemId = 149
        rcHAB.Name = "rcHAB"
        rcHAB.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu, rpExport})
        rcHAB.Size = New Size(713, 158)
        rcHAB.StatusBar = RibbonStatusBar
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
        pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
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
        ' bbiNeu
        ' 
        bbiNeu.Caption = "Neu$"
        bbiNeu.Id = 142
        bbiNeu.ImageOptions.ImageKey = "new"
        bbiNeu.ImageOptions.LargeImageKey = "new"
        bbiNeu.Name = "bbiNeu"
        ' 
        ' bbiBearbeiten
        ' 
        bbiBearbeiten.Caption = "Bearbeiten$"
        bbiBearbeiten.Id = 143
        bbiBearbeiten.ImageOptions.ImageKey = "edit"
        bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        bbiBearbeiten.Name = "bbiBearbeiten"
        ' 
        ' bbiSpeichern
        ' 
        bbiSpeichern.Caption = "Speichern$"
        bbiSpeichern.CausesValidation = True
        bbiSpeichern.Id = 144
        bbiSpeichern.ImageOptions.ImageKey = "save"
        bbiSpeichern.ImageOptions.LargeImageKey = "save"
        bbiSpeichern.Name = "bbiSpeichern"
        ' 
        ' bbiAbbrechen
        ' 
        bbiAbbrechen.Caption = "Abbrechen$"
        bbiAbbrechen.Id = 145
        bbiAbbrechen.ImageOptions.ImageKey = "undo"
        bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        bbiAbbrechen.Name = "bbiAbbrechen"
        ' 
        ' bbiLoschen
        ' 
        bbiLoschen.Caption = "Loschen$"
        bbiLoschen.Id = 146
        bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        bbiLoschen.Name = "bbiLoschen"
        ' 
        ' bbiHABauswahl
        ' 
        bbiHABauswahl.Caption = "HAB-Auswahl$"
        bbiHABauswahl.Id = 147
        bbiHABauswahl.ImageOptions.ImageKey = "inserttablecells"
        bbiHABauswahl.ImageOptions.LargeImageKey = "inserttablecells"
        bbiHABauswahl.Name = "bbiHABauswahl"
        ' 
        ' bbiZert
        ' 
        bbiZert.Caption = "Zert$"
        bbiZert.Id = 148
        bbiZert.ImageOptions.ImageKey = "inserttablecells"
        bbiZert.ImageOptions.LargeImageKey = "inserttablecells"
        bbiZert.Name = "bbiZert"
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
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgSpecialAktionen, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgAktionen
        ' 
        rpgAktionen.ItemLinks.Add(bbiNeu)
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.ItemLinks.Add(bbiLoschen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgAktionen.Text = "Aktionen$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.ItemLinks.Add(bbiHABauswahl)
        rpgSpecialAktionen.ItemLinks.Add(bbiZert)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "SpecialAktionen$"
        ' 
        ' rpgClose
        ' 
        rpgClose.AllowTextClipping = False
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.Text = "Beenden$"
        ' 
        ' rpExport
        ' 
        rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgExport})
        rpExport.Name = "rpExport"
        rpExport.Text = "Druck und Export$"
        ' 
        ' rpgExport
        ' 
        rpgExport.AllowTextClipping = False
        rpgExport.ItemLinks.Add(bbiPrintPreview)
        rpgExport.ItemLinks.Add(bbiExport)
        rpgExport.Name = "rpgExport"
        rpgExport.Text = "Druck und Export$"
        ' 
        ' RibbonStatusBar
        ' 
        RibbonStatusBar.Location = New Point(0, 531)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rcHAB
        RibbonStatusBar.Size = New Size(713, 24)
        ' 
        ' GroupControl1
        ' 
        GroupControl1.Controls.Add(gcLager)
        GroupControl1.Controls.Add(gcData)
        GroupControl1.Dock = DockStyle.Fill
        GroupControl1.Location = New Point(0, 158)
        GroupControl1.Name = "GroupControl1"
        GroupControl1.ShowCaption = False
        GroupControl1.Size = New Size(713, 373)
        GroupControl1.TabIndex = 0
        GroupControl1.Text = "GroupControl1"
        ' 
        ' gcLager
        ' 
        gcLager.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcLager.EmbeddedNavigator.Buttons.Append.Visible = False
        gcLager.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcLager.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcLager.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcLager.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcLager.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcLager.Location = New Point(5, 10)
        gcLager.MainView = gvLager
        gcLager.Name = "gcLager"
        gcLager.Size = New Size(700, 225)
        gcLager.TabIndex = 0
        gcLager.UseEmbeddedNavigator = True
        gcLager.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvLager})
        ' 
        ' gvLager
        ' 
        gvLager.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvLager.GridControl = gcLager
        gvLager.Name = "gvLager"
        gvLager.OptionsBehavior.Editable = False
        gvLager.OptionsSelection.EnableAppearanceFocusedCell = False
        gvLager.OptionsView.ColumnAutoWidth = False
        gvLager.OptionsView.ShowGroupPanel = False
        ' 
        ' gcData
        ' 
        gcData.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcData.Controls.Add(lcMe2a)
        gcData.Controls.Add(lcMe1a)
        gcData.Controls.Add(ucnPreisEinh2)
        gcData.Controls.Add(ucnPreisEinh1)
        gcData.Controls.Add(lcMe3)
        gcData.Controls.Add(ucnLagerStand)
        gcData.Controls.Add(teInventur)
        gcData.Controls.Add(lcMe2)
        gcData.Controls.Add(ucnMenge2)
        gcData.Controls.Add(uchQuelllager)
        gcData.Controls.Add(uchQualitat)
        gcData.Controls.Add(lcMe1)
        gcData.Controls.Add(ucnMenge1)
        gcData.Controls.Add(ucdDatum)
        gcData.Location = New Point(5, 270)
        gcData.Name = "gcData"
        gcData.ShowCaption = False
        gcData.Size = New Size(700, 95)
        gcData.TabIndex = 1
        gcData.Text = "GroupControl2"
        ' 
        ' lcMe2a
        ' 
        lcMe2a.Location = New Point(435, 75)
        lcMe2a.Name = "lcMe2a"
        lcMe2a.Size = New Size(39, 13)
        lcMe2a.TabIndex = 12
        lcMe2a.Text = "lcMe2a$"
        ' 
        ' lcMe1a
        ' 
        lcMe1a.Location = New Point(190, 75)
        lcMe1a.Name = "lcMe1a"
        lcMe1a.Size = New Size(39, 13)
        lcMe1a.TabIndex = 11
        lcMe1a.Text = "lcMe1a$"
        ' 
        ' ucnPreisEinh2
        ' 
        ucnPreisEinh2.Location = New Point(260, 70)
        ucnPreisEinh2.Margin = New Padding(0)
        ucnPreisEinh2.Name = "ucnPreisEinh2"
        ucnPreisEinh2.Size = New Size(170, 20)
        ucnPreisEinh2.TabIndex = 10
        ucnPreisEinh2.TabStop = False
        ucnPreisEinh2.ValueCaption = "PreisEinh$"
        ucnPreisEinh2.ValueDecimal = 6
        ucnPreisEinh2.ValueLock = True
        ucnPreisEinh2.ValueLongVisible = False
        ucnPreisEinh2.ValueThousandSeparator = True
        ' 
        ' ucnPreisEinh1
        ' 
        ucnPreisEinh1.Location = New Point(15, 70)
        ucnPreisEinh1.Margin = New Padding(0)
        ucnPreisEinh1.Name = "ucnPreisEinh1"
        ucnPreisEinh1.Size = New Size(170, 20)
        ucnPreisEinh1.TabIndex = 9
        ucnPreisEinh1.ValueCaption = "PreisEinh$"
        ucnPreisEinh1.ValueDecimal = 6
        ucnPreisEinh1.ValueLongVisible = False
        ucnPreisEinh1.ValueRequired = True
        ucnPreisEinh1.ValueThousandSeparator = True
        ' 
        ' lcMe3
        ' 
        lcMe3.Location = New Point(610, 35)
        lcMe3.Name = "lcMe3"
        lcMe3.Size = New Size(26, 13)
        lcMe3.TabIndex = 8
        lcMe3.Text = "Me3$"
        ' 
        ' ucnLagerStand
        ' 
        ucnLagerStand.Location = New Point(435, 30)
        ucnLagerStand.Margin = New Padding(0)
        ucnLagerStand.Name = "ucnLagerStand"
        ucnLagerStand.Size = New Size(170, 20)
        ucnLagerStand.TabIndex = 7
        ucnLagerStand.TabStop = False
        ucnLagerStand.ValueCaption = "LagerStand$"
        ucnLagerStand.ValueDecimal = 3
        ucnLagerStand.ValueLock = True
        ucnLagerStand.ValueLongVisible = False
        ucnLagerStand.ValueThousandSeparator = True
        ' 
        ' teInventur
        ' 
        teInventur.EditValue = New Date(2023, 3, 28, 0, 0, 0, 0)
        teInventur.Location = New Point(190, 10)
        teInventur.Name = "teInventur"
        teInventur.Properties.MaskSettings.Set("mask", "T")
        teInventur.Size = New Size(70, 20)
        teInventur.TabIndex = 1
        ' 
        ' lcMe2
        ' 
        lcMe2.Location = New Point(435, 55)
        lcMe2.Name = "lcMe2"
        lcMe2.Size = New Size(26, 13)
        lcMe2.TabIndex = 6
        lcMe2.Text = "Me2$"
        ' 
        ' ucnMenge2
        ' 
        ucnMenge2.Location = New Point(260, 50)
        ucnMenge2.Margin = New Padding(0)
        ucnMenge2.Name = "ucnMenge2"
        ucnMenge2.Size = New Size(170, 20)
        ucnMenge2.TabIndex = 4
        ucnMenge2.ValueCaption = "Menge Quellager$"
        ucnMenge2.ValueDecimal = 3
        ucnMenge2.ValueLongVisible = False
        ucnMenge2.ValueRequired = True
        ucnMenge2.ValueThousandSeparator = True
        ' 
        ' uchQuelllager
        ' 
        uchQuelllager.Location = New Point(260, 30)
        uchQuelllager.Margin = New Padding(0)
        uchQuelllager.Name = "uchQuelllager"
        uchQuelllager.Size = New Size(170, 20)
        uchQuelllager.TabIndex = 4
        uchQuelllager.TabStop = False
        uchQuelllager.ValueCaption = "Quelllager$"
        uchQuelllager.ValueLock = True
        uchQuelllager.ValueLongVisible = False
        ' 
        ' uchQualitat
        ' 
        uchQualitat.Location = New Point(15, 30)
        uchQualitat.Margin = New Padding(0)
        uchQualitat.Name = "uchQualitat"
        uchQualitat.Size = New Size(170, 20)
        uchQualitat.TabIndex = 2
        uchQualitat.ValueCaption = "Qualitat$"
        uchQualitat.ValueLongVisible = False
        uchQualitat.ValueRequired = True
        ' 
        ' lcMe1
        ' 
        lcMe1.Location = New Point(190, 55)
        lcMe1.Name = "lcMe1"
        lcMe1.Size = New Size(26, 13)
        lcMe1.TabIndex = 2
        lcMe1.Text = "Me1$"
        ' 
        ' ucnMenge1
        ' 
        ucnMenge1.Location = New Point(15, 50)
        ucnMenge1.Margin = New Padding(0)
        ucnMenge1.Name = "ucnMenge1"
        ucnMenge1.Size = New Size(170, 20)
        ucnMenge1.TabIndex = 3
        ucnMenge1.ValueCaption = "Menge$"
        ucnMenge1.ValueDecimal = 3
        ucnMenge1.ValueLongVisible = False
        ucnMenge1.ValueRequired = True
        ucnMenge1.ValueThousandSeparator = True
        ' 
        ' ucdDatum
        ' 
        ucdDatum.Location = New Point(15, 10)
        ucdDatum.Name = "ucdDatum"
        ucdDatum.Size = New Size(170, 20)
        ucdDatum.TabIndex = 0
        ucdDatum.Value = ""
        ucdDatum.ValueCaption = "Datum$"
        ucdDatum.ValueLongVisible = False
        ucdDatum.ValueRequired = True
        ' 
        ' F_Lager_Buchung
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(713, 555)
        Controls.Add(GroupControl1)
        Controls.Add(RibbonStatusBar)
        Controls.Add(rcHAB)
        IconOptions.Image = My.Resources.Images.NG
        MinimizeBox = False
        MinimumSize = New Size(713, 410)
        Name = "F_Lager_Buchung"
        Ribbon = rcHAB
        StartPosition = FormStartPosition.Manual
        StatusBar = RibbonStatusBar
        Text = "Buchung$"
        CType(rcHAB, ComponentModel.ISupportInitialize).EndInit()
        CType(badc, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(pmExport, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        CType(GroupControl1, ComponentModel.ISupportInitialize).EndInit()
        GroupControl1.ResumeLayout(False)
        CType(gcLager, ComponentModel.ISupportInitialize).EndInit()
        CType(gvLager, ComponentModel.ISupportInitialize).EndInit()
        CType(gcData, ComponentModel.ISupportInitialize).EndInit()
        gcData.ResumeLayout(False)
        gcData.PerformLayout()
        CType(teInventur.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
