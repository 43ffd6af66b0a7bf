Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CalneRio.WfpForm
Partial Class F_BELLEREL_Polter_Mengen
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  'Wichtig: Der folgende Prozeduraufruf ist für den Windows Form-Designer erforderlich.
'Er kann mit dem Windows Form-Designer geändert werden.  
'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
<System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BELLEREL_Polter_Mengen))
    Me.rcBELLEREL_Mengen = New DevExpress.XtraBars.Ribbon.RibbonControl()
    Me.badcBELLEREL_Mengen = New DevExpress.XtraBars.BarAndDockingController(Me.components)
    Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
    Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
    Me.bbiAktualisieren = New DevExpress.XtraBars.BarButtonItem()
    Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
    Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
    Me.gcForm = New DevExpress.XtraEditors.GroupControl()
    Me.gcErfassungDatei = New DevExpress.XtraEditors.GroupControl()
    Me.ucnLAGERWERT_EUR = New ObraBex.ucNumber()
    Me.ucnDPR_GESAMT_LAGER2 = New ObraBex.ucNumber()
    Me.ucnDPR_GESAMT_LAGER = New ObraBex.ucNumber()
    Me.ucnDPR_DL3_SONST2 = New ObraBex.ucNumber()
    Me.ucnDPR_DL3_SONST = New ObraBex.ucNumber()
    Me.ucnDPR_DL2_SONST2 = New ObraBex.ucNumber()
    Me.ucnDPR_DL2_SONST = New ObraBex.ucNumber()
    Me.ucnDPR_DL1_SONST2 = New ObraBex.ucNumber()
    Me.ucnDPR_DL1_SONST = New ObraBex.ucNumber()
    Me.ucnDPR_RUECKUNG2 = New ObraBex.ucNumber()
    Me.ucnDPR_RUECKUNG = New ObraBex.ucNumber()
    Me.ucnDPR_EINSCHLAG2 = New ObraBex.ucNumber()
    Me.ucnDPR_EINSCHLAG = New ObraBex.ucNumber()
    Me.ucnDPR_EINKAUF2 = New ObraBex.ucNumber()
    Me.ucnDPR_EINKAUF = New ObraBex.ucNumber()
    Me.ucnDPR_VERKAUF2 = New ObraBex.ucNumber()
    Me.ucnDPR_VERKAUF = New ObraBex.ucNumber()
    Me.uchMe4 = New ObraBex.ucHelp()
    Me.uchMe3 = New ObraBex.ucHelp()
    Me.ucnURSPRUNG_MENGE2 = New ObraBex.ucNumber()
    Me.ucnURSPRUNG_MENGE = New ObraBex.ucNumber()
    Me.ucnFREI3_MENGE2 = New ObraBex.ucNumber()
    Me.ucnFREI2_MENGE2 = New ObraBex.ucNumber()
    Me.ucnFREI1_MENGE2 = New ObraBex.ucNumber()
    Me.ucnVERKAUF_MENGE2 = New ObraBex.ucNumber()
    Me.ucnGEMELDET_RESTMANGE2 = New ObraBex.ucNumber()
    Me.ucnVERFUEGBAR_MENGE2 = New ObraBex.ucNumber()
    Me.uchMe2 = New ObraBex.ucHelp()
    Me.ucnUFAKT_KUBATUR = New ObraBex.ucNumber()
    Me.ucnLAGER_MENGE2 = New ObraBex.ucNumber()
    Me.ucnLIEFERSCHEIN_MENGE2 = New ObraBex.ucNumber()
    Me.ucnDISPO_MENGE2 = New ObraBex.ucNumber()
    Me.ucnFREI3_MENGE = New ObraBex.ucNumber()
    Me.ucnFREI2_MENGE = New ObraBex.ucNumber()
    Me.ucnFREI1_MENGE = New ObraBex.ucNumber()
    Me.ucnVERKAUF_MENGE = New ObraBex.ucNumber()
    Me.ucnGEMELDET_RESTMANGE = New ObraBex.ucNumber()
    Me.ucnVERFUEGBAR_MENGE = New ObraBex.ucNumber()
    Me.ucnLAGER_MENGE = New ObraBex.ucNumber()
    Me.ucnLIEFERSCHEIN_MENGE = New ObraBex.ucNumber()
    Me.ucnDISPO_MENGE = New ObraBex.ucNumber()
    Me.uchMe = New ObraBex.ucHelp()
    CType(Me.rcBELLEREL_Mengen, ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.badcBELLEREL_Mengen, ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gcForm, ComponentModel.ISupportInitialize).BeginInit()
    Me.gcForm.SuspendLayout()
    CType(Me.gcErfassungDatei, ComponentModel.ISupportInitialize).BeginInit()
    Me.gcErfassungDatei.SuspendLayout()
    Me.SuspendLayout()
    '
    'rcBELLEREL_Mengen
    '
    Me.rcBELLEREL_Mengen.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcBELLEREL_Mengen.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
    Me.rcBELLEREL_Mengen.Controller = Me.badcBELLEREL_Mengen
    Me.rcBELLEREL_Mengen.ExpandCollapseItem.Id = 0
    Me.rcBELLEREL_Mengen.Images = Me.svgImageSmall
    Me.rcBELLEREL_Mengen.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcBELLEREL_Mengen.ExpandCollapseItem, Me.bbiClose, Me.bbiInfo, Me.bbiAktualisieren})
    Me.rcBELLEREL_Mengen.LargeImages = Me.svgImageLarge
    Me.rcBELLEREL_Mengen.Location = New System.Drawing.Point(0, 0)
    Me.rcBELLEREL_Mengen.MaxItemId = 8
    Me.rcBELLEREL_Mengen.Name = "rcBELLEREL_Mengen"
    Me.rcBELLEREL_Mengen.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
    Me.rcBELLEREL_Mengen.Size = New System.Drawing.Size(514, 158)
    Me.rcBELLEREL_Mengen.StatusBar = Me.RibbonStatusBar
    '
    'badcBELLEREL_Mengen
    '
    Me.badcBELLEREL_Mengen.PaintStyleName = "Skin"
    Me.badcBELLEREL_Mengen.PropertiesBar.AllowLinkLighting = False
    '
    'svgImageSmall
    '
    Me.svgImageSmall.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
    Me.svgImageSmall.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
    '
    'bbiClose
    '
    Me.bbiClose.Caption = "Schließen$"
    Me.bbiClose.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
    Me.bbiClose.CausesValidation = True
    Me.bbiClose.Id = 4
    Me.bbiClose.ImageOptions.ImageKey = "close"
    Me.bbiClose.ImageOptions.LargeImageKey = "close"
    Me.bbiClose.Name = "bbiClose"
    Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiInfo
    '
    Me.bbiInfo.Caption = "Info$"
    Me.bbiInfo.Id = 6
    Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
    Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
    Me.bbiInfo.Name = "bbiInfo"
    '
    'bbiAktualisieren
    '
    Me.bbiAktualisieren.Caption = "Aktualisieren$"
    Me.bbiAktualisieren.Id = 7
    Me.bbiAktualisieren.ImageOptions.ImageKey = "actions_refresh"
    Me.bbiAktualisieren.ImageOptions.LargeImageKey = "actions_refresh"
    Me.bbiAktualisieren.Name = "bbiAktualisieren"
    '
    'svgImageLarge
    '
    Me.svgImageLarge.ImageSize = New System.Drawing.Size(32, 32)
    Me.svgImageLarge.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
    Me.svgImageLarge.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
    '
    'rpMainMenu
    '
    Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgInfo, Me.rpgClose})
    Me.rpMainMenu.Name = "rpMainMenu"
    Me.rpMainMenu.Text = "Hauptmenu$"
    '
    'rpgAktionen
    '
    Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgAktionen.ItemLinks.Add(Me.bbiAktualisieren)
    Me.rpgAktionen.Name = "rpgAktionen"
    Me.rpgAktionen.Text = "Aktionen$"
    '
    'rpgInfo
    '
    Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
    Me.rpgInfo.Name = "rpgInfo"
    Me.rpgInfo.Text = "Info$"
    '
    'rpgClose
    '
    Me.rpgClose.AllowTextClipping = False
    Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
    Me.rpgClose.ItemLinks.Add(Me.bbiClose)
    Me.rpgClose.Name = "rpgClose"
    Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
    Me.rpgClose.Text = "Beenden$"
    '
    'RibbonStatusBar
    '
    Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 445)
    Me.RibbonStatusBar.Name = "RibbonStatusBar"
    Me.RibbonStatusBar.Ribbon = Me.rcBELLEREL_Mengen
    Me.RibbonStatusBar.Size = New System.Drawing.Size(514, 24)
    '
    'gcForm
    '
    Me.gcForm.Controls.Add(Me.gcErfassungDatei)
    Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcForm.Location = New System.Drawing.Point(0, 158)
    Me.gcForm.Name = "gcForm"
    Me.gcForm.ShowCaption = False
    Me.gcForm.Size = New System.Drawing.Size(514, 287)
    Me.gcForm.TabIndex = 8
    Me.gcForm.Text = "GroupControl1"
    '
    'gcErfassungDatei
    '
    Me.gcErfassungDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcErfassungDatei.Controls.Add(Me.ucnLAGERWERT_EUR)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_GESAMT_LAGER2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_GESAMT_LAGER)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_DL3_SONST2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_DL3_SONST)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_DL2_SONST2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_DL2_SONST)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_DL1_SONST2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_DL1_SONST)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_RUECKUNG2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_RUECKUNG)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_EINSCHLAG2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_EINSCHLAG)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_EINKAUF2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_EINKAUF)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_VERKAUF2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDPR_VERKAUF)
    Me.gcErfassungDatei.Controls.Add(Me.uchMe4)
    Me.gcErfassungDatei.Controls.Add(Me.uchMe3)
    Me.gcErfassungDatei.Controls.Add(Me.ucnURSPRUNG_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnURSPRUNG_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnFREI3_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnFREI2_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnFREI1_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnVERKAUF_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnGEMELDET_RESTMANGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnVERFUEGBAR_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.uchMe2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnUFAKT_KUBATUR)
    Me.gcErfassungDatei.Controls.Add(Me.ucnLAGER_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnLIEFERSCHEIN_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDISPO_MENGE2)
    Me.gcErfassungDatei.Controls.Add(Me.ucnFREI3_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnFREI2_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnFREI1_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnVERKAUF_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnGEMELDET_RESTMANGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnVERFUEGBAR_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnLAGER_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnLIEFERSCHEIN_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.ucnDISPO_MENGE)
    Me.gcErfassungDatei.Controls.Add(Me.uchMe)
    Me.gcErfassungDatei.Location = New System.Drawing.Point(5, 5)
    Me.gcErfassungDatei.Name = "gcErfassungDatei"
    Me.gcErfassungDatei.Size = New System.Drawing.Size(504, 280)
    Me.gcErfassungDatei.TabIndex = 6
    Me.gcErfassungDatei.Text = "Poltermengen Logistik$"
    '
    'ucnLAGERWERT_EUR
    '
    Me.ucnLAGERWERT_EUR.Location = New System.Drawing.Point(255, 250)
    Me.ucnLAGERWERT_EUR.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnLAGERWERT_EUR.Name = "ucnLAGERWERT_EUR"
    Me.ucnLAGERWERT_EUR.Size = New System.Drawing.Size(170, 20)
    Me.ucnLAGERWERT_EUR.TabIndex = 42
    Me.ucnLAGERWERT_EUR.TabStop = False
    Me.ucnLAGERWERT_EUR.ValueCaption = "Gesamt Lagerwert €$"
    Me.ucnLAGERWERT_EUR.ValueDecimal = 2
    Me.ucnLAGERWERT_EUR.ValueLock = True
    Me.ucnLAGERWERT_EUR.ValueLongVisible = False
    Me.ucnLAGERWERT_EUR.ValueSize = 9
    '
    'ucnDPR_GESAMT_LAGER2
    '
    Me.ucnDPR_GESAMT_LAGER2.Location = New System.Drawing.Point(425, 230)
    Me.ucnDPR_GESAMT_LAGER2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_GESAMT_LAGER2.Name = "ucnDPR_GESAMT_LAGER2"
    Me.ucnDPR_GESAMT_LAGER2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_GESAMT_LAGER2.TabIndex = 41
    Me.ucnDPR_GESAMT_LAGER2.TabStop = False
    Me.ucnDPR_GESAMT_LAGER2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_GESAMT_LAGER2.ValueCaptionVisible = False
    Me.ucnDPR_GESAMT_LAGER2.ValueDecimal = 4
    Me.ucnDPR_GESAMT_LAGER2.ValueLock = True
    Me.ucnDPR_GESAMT_LAGER2.ValueLongVisible = False
    Me.ucnDPR_GESAMT_LAGER2.ValueSize = 8
    Me.ucnDPR_GESAMT_LAGER2.ValueWidth = 70
    '
    'ucnDPR_GESAMT_LAGER
    '
    Me.ucnDPR_GESAMT_LAGER.Location = New System.Drawing.Point(255, 230)
    Me.ucnDPR_GESAMT_LAGER.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_GESAMT_LAGER.Name = "ucnDPR_GESAMT_LAGER"
    Me.ucnDPR_GESAMT_LAGER.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_GESAMT_LAGER.TabIndex = 40
    Me.ucnDPR_GESAMT_LAGER.TabStop = False
    Me.ucnDPR_GESAMT_LAGER.ValueCaption = "D-Pr Lagerwert €$"
    Me.ucnDPR_GESAMT_LAGER.ValueDecimal = 4
    Me.ucnDPR_GESAMT_LAGER.ValueLock = True
    Me.ucnDPR_GESAMT_LAGER.ValueLongVisible = False
    Me.ucnDPR_GESAMT_LAGER.ValueSize = 8
    '
    'ucnDPR_DL3_SONST2
    '
    Me.ucnDPR_DL3_SONST2.Location = New System.Drawing.Point(425, 190)
    Me.ucnDPR_DL3_SONST2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_DL3_SONST2.Name = "ucnDPR_DL3_SONST2"
    Me.ucnDPR_DL3_SONST2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_DL3_SONST2.TabIndex = 39
    Me.ucnDPR_DL3_SONST2.TabStop = False
    Me.ucnDPR_DL3_SONST2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_DL3_SONST2.ValueCaptionVisible = False
    Me.ucnDPR_DL3_SONST2.ValueDecimal = 4
    Me.ucnDPR_DL3_SONST2.ValueLock = True
    Me.ucnDPR_DL3_SONST2.ValueLongVisible = False
    Me.ucnDPR_DL3_SONST2.ValueSize = 8
    Me.ucnDPR_DL3_SONST2.ValueWidth = 70
    '
    'ucnDPR_DL3_SONST
    '
    Me.ucnDPR_DL3_SONST.Location = New System.Drawing.Point(255, 190)
    Me.ucnDPR_DL3_SONST.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_DL3_SONST.Name = "ucnDPR_DL3_SONST"
    Me.ucnDPR_DL3_SONST.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_DL3_SONST.TabIndex = 38
    Me.ucnDPR_DL3_SONST.TabStop = False
    Me.ucnDPR_DL3_SONST.ValueCaption = "D-Pr Dl3-Sonst$"
    Me.ucnDPR_DL3_SONST.ValueDecimal = 4
    Me.ucnDPR_DL3_SONST.ValueLock = True
    Me.ucnDPR_DL3_SONST.ValueLongVisible = False
    Me.ucnDPR_DL3_SONST.ValueSize = 8
    '
    'ucnDPR_DL2_SONST2
    '
    Me.ucnDPR_DL2_SONST2.Location = New System.Drawing.Point(425, 170)
    Me.ucnDPR_DL2_SONST2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_DL2_SONST2.Name = "ucnDPR_DL2_SONST2"
    Me.ucnDPR_DL2_SONST2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_DL2_SONST2.TabIndex = 37
    Me.ucnDPR_DL2_SONST2.TabStop = False
    Me.ucnDPR_DL2_SONST2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_DL2_SONST2.ValueCaptionVisible = False
    Me.ucnDPR_DL2_SONST2.ValueDecimal = 4
    Me.ucnDPR_DL2_SONST2.ValueLock = True
    Me.ucnDPR_DL2_SONST2.ValueLongVisible = False
    Me.ucnDPR_DL2_SONST2.ValueSize = 8
    Me.ucnDPR_DL2_SONST2.ValueWidth = 70
    '
    'ucnDPR_DL2_SONST
    '
    Me.ucnDPR_DL2_SONST.Location = New System.Drawing.Point(255, 170)
    Me.ucnDPR_DL2_SONST.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_DL2_SONST.Name = "ucnDPR_DL2_SONST"
    Me.ucnDPR_DL2_SONST.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_DL2_SONST.TabIndex = 36
    Me.ucnDPR_DL2_SONST.TabStop = False
    Me.ucnDPR_DL2_SONST.ValueCaption = "D-Pr Dl2-Sonst$"
    Me.ucnDPR_DL2_SONST.ValueDecimal = 4
    Me.ucnDPR_DL2_SONST.ValueLock = True
    Me.ucnDPR_DL2_SONST.ValueLongVisible = False
    Me.ucnDPR_DL2_SONST.ValueSize = 8
    '
    'ucnDPR_DL1_SONST2
    '
    Me.ucnDPR_DL1_SONST2.Location = New System.Drawing.Point(425, 150)
    Me.ucnDPR_DL1_SONST2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_DL1_SONST2.Name = "ucnDPR_DL1_SONST2"
    Me.ucnDPR_DL1_SONST2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_DL1_SONST2.TabIndex = 35
    Me.ucnDPR_DL1_SONST2.TabStop = False
    Me.ucnDPR_DL1_SONST2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_DL1_SONST2.ValueCaptionVisible = False
    Me.ucnDPR_DL1_SONST2.ValueDecimal = 4
    Me.ucnDPR_DL1_SONST2.ValueLock = True
    Me.ucnDPR_DL1_SONST2.ValueLongVisible = False
    Me.ucnDPR_DL1_SONST2.ValueSize = 8
    Me.ucnDPR_DL1_SONST2.ValueWidth = 70
    '
    'ucnDPR_DL1_SONST
    '
    Me.ucnDPR_DL1_SONST.Location = New System.Drawing.Point(255, 150)
    Me.ucnDPR_DL1_SONST.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_DL1_SONST.Name = "ucnDPR_DL1_SONST"
    Me.ucnDPR_DL1_SONST.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_DL1_SONST.TabIndex = 34
    Me.ucnDPR_DL1_SONST.TabStop = False
    Me.ucnDPR_DL1_SONST.ValueCaption = "D-Pr Dl1-Sonst$"
    Me.ucnDPR_DL1_SONST.ValueDecimal = 4
    Me.ucnDPR_DL1_SONST.ValueLock = True
    Me.ucnDPR_DL1_SONST.ValueLongVisible = False
    Me.ucnDPR_DL1_SONST.ValueSize = 8
    '
    'ucnDPR_RUECKUNG2
    '
    Me.ucnDPR_RUECKUNG2.Location = New System.Drawing.Point(425, 130)
    Me.ucnDPR_RUECKUNG2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_RUECKUNG2.Name = "ucnDPR_RUECKUNG2"
    Me.ucnDPR_RUECKUNG2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_RUECKUNG2.TabIndex = 33
    Me.ucnDPR_RUECKUNG2.TabStop = False
    Me.ucnDPR_RUECKUNG2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_RUECKUNG2.ValueCaptionVisible = False
    Me.ucnDPR_RUECKUNG2.ValueDecimal = 4
    Me.ucnDPR_RUECKUNG2.ValueLock = True
    Me.ucnDPR_RUECKUNG2.ValueLongVisible = False
    Me.ucnDPR_RUECKUNG2.ValueSize = 8
    Me.ucnDPR_RUECKUNG2.ValueWidth = 70
    '
    'ucnDPR_RUECKUNG
    '
    Me.ucnDPR_RUECKUNG.Location = New System.Drawing.Point(255, 130)
    Me.ucnDPR_RUECKUNG.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_RUECKUNG.Name = "ucnDPR_RUECKUNG"
    Me.ucnDPR_RUECKUNG.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_RUECKUNG.TabIndex = 32
    Me.ucnDPR_RUECKUNG.TabStop = False
    Me.ucnDPR_RUECKUNG.ValueCaption = "D-Pr Rückung$"
    Me.ucnDPR_RUECKUNG.ValueDecimal = 4
    Me.ucnDPR_RUECKUNG.ValueLock = True
    Me.ucnDPR_RUECKUNG.ValueLongVisible = False
    Me.ucnDPR_RUECKUNG.ValueSize = 8
    '
    'ucnDPR_EINSCHLAG2
    '
    Me.ucnDPR_EINSCHLAG2.Location = New System.Drawing.Point(425, 110)
    Me.ucnDPR_EINSCHLAG2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_EINSCHLAG2.Name = "ucnDPR_EINSCHLAG2"
    Me.ucnDPR_EINSCHLAG2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_EINSCHLAG2.TabIndex = 31
    Me.ucnDPR_EINSCHLAG2.TabStop = False
    Me.ucnDPR_EINSCHLAG2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_EINSCHLAG2.ValueCaptionVisible = False
    Me.ucnDPR_EINSCHLAG2.ValueDecimal = 4
    Me.ucnDPR_EINSCHLAG2.ValueLock = True
    Me.ucnDPR_EINSCHLAG2.ValueLongVisible = False
    Me.ucnDPR_EINSCHLAG2.ValueSize = 8
    Me.ucnDPR_EINSCHLAG2.ValueWidth = 70
    '
    'ucnDPR_EINSCHLAG
    '
    Me.ucnDPR_EINSCHLAG.Location = New System.Drawing.Point(255, 110)
    Me.ucnDPR_EINSCHLAG.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_EINSCHLAG.Name = "ucnDPR_EINSCHLAG"
    Me.ucnDPR_EINSCHLAG.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_EINSCHLAG.TabIndex = 30
    Me.ucnDPR_EINSCHLAG.TabStop = False
    Me.ucnDPR_EINSCHLAG.ValueCaption = "D-Pr Einschlag$"
    Me.ucnDPR_EINSCHLAG.ValueDecimal = 4
    Me.ucnDPR_EINSCHLAG.ValueLock = True
    Me.ucnDPR_EINSCHLAG.ValueLongVisible = False
    Me.ucnDPR_EINSCHLAG.ValueSize = 8
    '
    'ucnDPR_EINKAUF2
    '
    Me.ucnDPR_EINKAUF2.Location = New System.Drawing.Point(425, 90)
    Me.ucnDPR_EINKAUF2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_EINKAUF2.Name = "ucnDPR_EINKAUF2"
    Me.ucnDPR_EINKAUF2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_EINKAUF2.TabIndex = 29
    Me.ucnDPR_EINKAUF2.TabStop = False
    Me.ucnDPR_EINKAUF2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_EINKAUF2.ValueCaptionVisible = False
    Me.ucnDPR_EINKAUF2.ValueDecimal = 4
    Me.ucnDPR_EINKAUF2.ValueLock = True
    Me.ucnDPR_EINKAUF2.ValueLongVisible = False
    Me.ucnDPR_EINKAUF2.ValueSize = 8
    Me.ucnDPR_EINKAUF2.ValueWidth = 70
    '
    'ucnDPR_EINKAUF
    '
    Me.ucnDPR_EINKAUF.Location = New System.Drawing.Point(255, 90)
    Me.ucnDPR_EINKAUF.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_EINKAUF.Name = "ucnDPR_EINKAUF"
    Me.ucnDPR_EINKAUF.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_EINKAUF.TabIndex = 28
    Me.ucnDPR_EINKAUF.TabStop = False
    Me.ucnDPR_EINKAUF.ValueCaption = "D-Pr Einkauf$"
    Me.ucnDPR_EINKAUF.ValueDecimal = 4
    Me.ucnDPR_EINKAUF.ValueLock = True
    Me.ucnDPR_EINKAUF.ValueLongVisible = False
    Me.ucnDPR_EINKAUF.ValueSize = 8
    '
    'ucnDPR_VERKAUF2
    '
    Me.ucnDPR_VERKAUF2.Location = New System.Drawing.Point(425, 70)
    Me.ucnDPR_VERKAUF2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_VERKAUF2.Name = "ucnDPR_VERKAUF2"
    Me.ucnDPR_VERKAUF2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDPR_VERKAUF2.TabIndex = 27
    Me.ucnDPR_VERKAUF2.TabStop = False
    Me.ucnDPR_VERKAUF2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDPR_VERKAUF2.ValueCaptionVisible = False
    Me.ucnDPR_VERKAUF2.ValueDecimal = 4
    Me.ucnDPR_VERKAUF2.ValueLock = True
    Me.ucnDPR_VERKAUF2.ValueLongVisible = False
    Me.ucnDPR_VERKAUF2.ValueSize = 8
    Me.ucnDPR_VERKAUF2.ValueWidth = 70
    '
    'ucnDPR_VERKAUF
    '
    Me.ucnDPR_VERKAUF.Location = New System.Drawing.Point(255, 70)
    Me.ucnDPR_VERKAUF.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDPR_VERKAUF.Name = "ucnDPR_VERKAUF"
    Me.ucnDPR_VERKAUF.Size = New System.Drawing.Size(170, 20)
    Me.ucnDPR_VERKAUF.TabIndex = 26
    Me.ucnDPR_VERKAUF.TabStop = False
    Me.ucnDPR_VERKAUF.ValueCaption = "D-Pr Verkauf$"
    Me.ucnDPR_VERKAUF.ValueDecimal = 4
    Me.ucnDPR_VERKAUF.ValueLock = True
    Me.ucnDPR_VERKAUF.ValueLongVisible = False
    Me.ucnDPR_VERKAUF.ValueSize = 8
    '
    'uchMe4
    '
    Me.uchMe4.Location = New System.Drawing.Point(425, 50)
    Me.uchMe4.Margin = New System.Windows.Forms.Padding(0)
    Me.uchMe4.Name = "uchMe4"
    Me.uchMe4.Size = New System.Drawing.Size(70, 20)
    Me.uchMe4.TabIndex = 25
    Me.uchMe4.TabStop = False
    Me.uchMe4.ValueCaption = "Mengeneinheit$"
    Me.uchMe4.ValueCaptionVisible = False
    Me.uchMe4.ValueLock = True
    Me.uchMe4.ValueLongVisible = False
    Me.uchMe4.ValueWidth = 70
    '
    'uchMe3
    '
    Me.uchMe3.Location = New System.Drawing.Point(355, 50)
    Me.uchMe3.Margin = New System.Windows.Forms.Padding(0)
    Me.uchMe3.Name = "uchMe3"
    Me.uchMe3.Size = New System.Drawing.Size(70, 20)
    Me.uchMe3.TabIndex = 24
    Me.uchMe3.TabStop = False
    Me.uchMe3.Value = "Rm"
    Me.uchMe3.ValueCaption = "Mengeneinheit$"
    Me.uchMe3.ValueCaptionVisible = False
    Me.uchMe3.ValueLock = True
    Me.uchMe3.ValueLongVisible = False
    Me.uchMe3.ValueWidth = 70
    '
    'ucnURSPRUNG_MENGE2
    '
    Me.ucnURSPRUNG_MENGE2.Location = New System.Drawing.Point(175, 70)
    Me.ucnURSPRUNG_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnURSPRUNG_MENGE2.Name = "ucnURSPRUNG_MENGE2"
    Me.ucnURSPRUNG_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnURSPRUNG_MENGE2.TabIndex = 23
    Me.ucnURSPRUNG_MENGE2.TabStop = False
    Me.ucnURSPRUNG_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnURSPRUNG_MENGE2.ValueCaptionVisible = False
    Me.ucnURSPRUNG_MENGE2.ValueDecimal = 3
    Me.ucnURSPRUNG_MENGE2.ValueLock = True
    Me.ucnURSPRUNG_MENGE2.ValueLongVisible = False
    Me.ucnURSPRUNG_MENGE2.ValueSize = 6
    Me.ucnURSPRUNG_MENGE2.ValueWidth = 70
    '
    'ucnURSPRUNG_MENGE
    '
    Me.ucnURSPRUNG_MENGE.Location = New System.Drawing.Point(5, 70)
    Me.ucnURSPRUNG_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnURSPRUNG_MENGE.Name = "ucnURSPRUNG_MENGE"
    Me.ucnURSPRUNG_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnURSPRUNG_MENGE.TabIndex = 3
    Me.ucnURSPRUNG_MENGE.TabStop = False
    Me.ucnURSPRUNG_MENGE.ValueCaption = "Ursprungsmenge$"
    Me.ucnURSPRUNG_MENGE.ValueDecimal = 3
    Me.ucnURSPRUNG_MENGE.ValueLock = True
    Me.ucnURSPRUNG_MENGE.ValueLongVisible = False
    Me.ucnURSPRUNG_MENGE.ValueSize = 6
    '
    'ucnFREI3_MENGE2
    '
    Me.ucnFREI3_MENGE2.Location = New System.Drawing.Point(175, 250)
    Me.ucnFREI3_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFREI3_MENGE2.Name = "ucnFREI3_MENGE2"
    Me.ucnFREI3_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnFREI3_MENGE2.TabIndex = 22
    Me.ucnFREI3_MENGE2.TabStop = False
    Me.ucnFREI3_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnFREI3_MENGE2.ValueCaptionVisible = False
    Me.ucnFREI3_MENGE2.ValueDecimal = 3
    Me.ucnFREI3_MENGE2.ValueLock = True
    Me.ucnFREI3_MENGE2.ValueLongVisible = False
    Me.ucnFREI3_MENGE2.ValueSize = 6
    Me.ucnFREI3_MENGE2.ValueWidth = 70
    '
    'ucnFREI2_MENGE2
    '
    Me.ucnFREI2_MENGE2.Location = New System.Drawing.Point(175, 230)
    Me.ucnFREI2_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFREI2_MENGE2.Name = "ucnFREI2_MENGE2"
    Me.ucnFREI2_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnFREI2_MENGE2.TabIndex = 21
    Me.ucnFREI2_MENGE2.TabStop = False
    Me.ucnFREI2_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnFREI2_MENGE2.ValueCaptionVisible = False
    Me.ucnFREI2_MENGE2.ValueDecimal = 3
    Me.ucnFREI2_MENGE2.ValueLock = True
    Me.ucnFREI2_MENGE2.ValueLongVisible = False
    Me.ucnFREI2_MENGE2.ValueSize = 6
    Me.ucnFREI2_MENGE2.ValueWidth = 70
    '
    'ucnFREI1_MENGE2
    '
    Me.ucnFREI1_MENGE2.Location = New System.Drawing.Point(175, 210)
    Me.ucnFREI1_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFREI1_MENGE2.Name = "ucnFREI1_MENGE2"
    Me.ucnFREI1_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnFREI1_MENGE2.TabIndex = 20
    Me.ucnFREI1_MENGE2.TabStop = False
    Me.ucnFREI1_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnFREI1_MENGE2.ValueCaptionVisible = False
    Me.ucnFREI1_MENGE2.ValueDecimal = 3
    Me.ucnFREI1_MENGE2.ValueLock = True
    Me.ucnFREI1_MENGE2.ValueLongVisible = False
    Me.ucnFREI1_MENGE2.ValueSize = 6
    Me.ucnFREI1_MENGE2.ValueWidth = 70
    '
    'ucnVERKAUF_MENGE2
    '
    Me.ucnVERKAUF_MENGE2.Location = New System.Drawing.Point(175, 190)
    Me.ucnVERKAUF_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnVERKAUF_MENGE2.Name = "ucnVERKAUF_MENGE2"
    Me.ucnVERKAUF_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnVERKAUF_MENGE2.TabIndex = 19
    Me.ucnVERKAUF_MENGE2.TabStop = False
    Me.ucnVERKAUF_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnVERKAUF_MENGE2.ValueCaptionVisible = False
    Me.ucnVERKAUF_MENGE2.ValueDecimal = 3
    Me.ucnVERKAUF_MENGE2.ValueLock = True
    Me.ucnVERKAUF_MENGE2.ValueLongVisible = False
    Me.ucnVERKAUF_MENGE2.ValueSize = 6
    Me.ucnVERKAUF_MENGE2.ValueWidth = 70
    '
    'ucnGEMELDET_RESTMANGE2
    '
    Me.ucnGEMELDET_RESTMANGE2.Location = New System.Drawing.Point(175, 170)
    Me.ucnGEMELDET_RESTMANGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGEMELDET_RESTMANGE2.Name = "ucnGEMELDET_RESTMANGE2"
    Me.ucnGEMELDET_RESTMANGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnGEMELDET_RESTMANGE2.TabIndex = 18
    Me.ucnGEMELDET_RESTMANGE2.TabStop = False
    Me.ucnGEMELDET_RESTMANGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnGEMELDET_RESTMANGE2.ValueCaptionVisible = False
    Me.ucnGEMELDET_RESTMANGE2.ValueDecimal = 3
    Me.ucnGEMELDET_RESTMANGE2.ValueLock = True
    Me.ucnGEMELDET_RESTMANGE2.ValueLongVisible = False
    Me.ucnGEMELDET_RESTMANGE2.ValueSize = 6
    Me.ucnGEMELDET_RESTMANGE2.ValueWidth = 70
    '
    'ucnVERFUEGBAR_MENGE2
    '
    Me.ucnVERFUEGBAR_MENGE2.Location = New System.Drawing.Point(175, 150)
    Me.ucnVERFUEGBAR_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnVERFUEGBAR_MENGE2.Name = "ucnVERFUEGBAR_MENGE2"
    Me.ucnVERFUEGBAR_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnVERFUEGBAR_MENGE2.TabIndex = 17
    Me.ucnVERFUEGBAR_MENGE2.TabStop = False
    Me.ucnVERFUEGBAR_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnVERFUEGBAR_MENGE2.ValueCaptionVisible = False
    Me.ucnVERFUEGBAR_MENGE2.ValueDecimal = 3
    Me.ucnVERFUEGBAR_MENGE2.ValueLock = True
    Me.ucnVERFUEGBAR_MENGE2.ValueLongVisible = False
    Me.ucnVERFUEGBAR_MENGE2.ValueSize = 6
    Me.ucnVERFUEGBAR_MENGE2.ValueWidth = 70
    '
    'uchMe2
    '
    Me.uchMe2.Location = New System.Drawing.Point(175, 50)
    Me.uchMe2.Margin = New System.Windows.Forms.Padding(0)
    Me.uchMe2.Name = "uchMe2"
    Me.uchMe2.Size = New System.Drawing.Size(70, 20)
    Me.uchMe2.TabIndex = 2
    Me.uchMe2.TabStop = False
    Me.uchMe2.ValueCaption = "Mengeneinheit$"
    Me.uchMe2.ValueCaptionVisible = False
    Me.uchMe2.ValueLock = True
    Me.uchMe2.ValueLongVisible = False
    Me.uchMe2.ValueWidth = 70
    '
    'ucnUFAKT_KUBATUR
    '
    Me.ucnUFAKT_KUBATUR.Location = New System.Drawing.Point(75, 30)
    Me.ucnUFAKT_KUBATUR.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnUFAKT_KUBATUR.Name = "ucnUFAKT_KUBATUR"
    Me.ucnUFAKT_KUBATUR.Size = New System.Drawing.Size(170, 20)
    Me.ucnUFAKT_KUBATUR.TabIndex = 1
    Me.ucnUFAKT_KUBATUR.TabStop = False
    Me.ucnUFAKT_KUBATUR.ValueCaption = "D-U-fakt auf Fm$"
    Me.ucnUFAKT_KUBATUR.ValueDecimal = 6
    Me.ucnUFAKT_KUBATUR.ValueLock = True
    Me.ucnUFAKT_KUBATUR.ValueLongVisible = False
    Me.ucnUFAKT_KUBATUR.ValueSize = 9
    '
    'ucnLAGER_MENGE2
    '
    Me.ucnLAGER_MENGE2.Location = New System.Drawing.Point(175, 130)
    Me.ucnLAGER_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnLAGER_MENGE2.Name = "ucnLAGER_MENGE2"
    Me.ucnLAGER_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnLAGER_MENGE2.TabIndex = 16
    Me.ucnLAGER_MENGE2.TabStop = False
    Me.ucnLAGER_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnLAGER_MENGE2.ValueCaptionVisible = False
    Me.ucnLAGER_MENGE2.ValueDecimal = 3
    Me.ucnLAGER_MENGE2.ValueLock = True
    Me.ucnLAGER_MENGE2.ValueLongVisible = False
    Me.ucnLAGER_MENGE2.ValueSize = 6
    Me.ucnLAGER_MENGE2.ValueWidth = 70
    '
    'ucnLIEFERSCHEIN_MENGE2
    '
    Me.ucnLIEFERSCHEIN_MENGE2.Location = New System.Drawing.Point(175, 110)
    Me.ucnLIEFERSCHEIN_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnLIEFERSCHEIN_MENGE2.Name = "ucnLIEFERSCHEIN_MENGE2"
    Me.ucnLIEFERSCHEIN_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnLIEFERSCHEIN_MENGE2.TabIndex = 15
    Me.ucnLIEFERSCHEIN_MENGE2.TabStop = False
    Me.ucnLIEFERSCHEIN_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnLIEFERSCHEIN_MENGE2.ValueCaptionVisible = False
    Me.ucnLIEFERSCHEIN_MENGE2.ValueDecimal = 3
    Me.ucnLIEFERSCHEIN_MENGE2.ValueLock = True
    Me.ucnLIEFERSCHEIN_MENGE2.ValueLongVisible = False
    Me.ucnLIEFERSCHEIN_MENGE2.ValueSize = 6
    Me.ucnLIEFERSCHEIN_MENGE2.ValueWidth = 70
    '
    'ucnDISPO_MENGE2
    '
    Me.ucnDISPO_MENGE2.Location = New System.Drawing.Point(175, 90)
    Me.ucnDISPO_MENGE2.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDISPO_MENGE2.Name = "ucnDISPO_MENGE2"
    Me.ucnDISPO_MENGE2.Size = New System.Drawing.Size(70, 20)
    Me.ucnDISPO_MENGE2.TabIndex = 14
    Me.ucnDISPO_MENGE2.TabStop = False
    Me.ucnDISPO_MENGE2.ValueCaption = "Ursprungsmenge$"
    Me.ucnDISPO_MENGE2.ValueCaptionVisible = False
    Me.ucnDISPO_MENGE2.ValueDecimal = 3
    Me.ucnDISPO_MENGE2.ValueLock = True
    Me.ucnDISPO_MENGE2.ValueLongVisible = False
    Me.ucnDISPO_MENGE2.ValueSize = 6
    Me.ucnDISPO_MENGE2.ValueWidth = 70
    '
    'ucnFREI3_MENGE
    '
    Me.ucnFREI3_MENGE.Location = New System.Drawing.Point(5, 250)
    Me.ucnFREI3_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFREI3_MENGE.Name = "ucnFREI3_MENGE"
    Me.ucnFREI3_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnFREI3_MENGE.TabIndex = 12
    Me.ucnFREI3_MENGE.TabStop = False
    Me.ucnFREI3_MENGE.ValueCaption = "Freimenge 3$"
    Me.ucnFREI3_MENGE.ValueDecimal = 3
    Me.ucnFREI3_MENGE.ValueLock = True
    Me.ucnFREI3_MENGE.ValueLongVisible = False
    Me.ucnFREI3_MENGE.ValueSize = 6
    '
    'ucnFREI2_MENGE
    '
    Me.ucnFREI2_MENGE.Location = New System.Drawing.Point(5, 230)
    Me.ucnFREI2_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFREI2_MENGE.Name = "ucnFREI2_MENGE"
    Me.ucnFREI2_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnFREI2_MENGE.TabIndex = 11
    Me.ucnFREI2_MENGE.TabStop = False
    Me.ucnFREI2_MENGE.ValueCaption = "Freimenge 2$"
    Me.ucnFREI2_MENGE.ValueDecimal = 3
    Me.ucnFREI2_MENGE.ValueLock = True
    Me.ucnFREI2_MENGE.ValueLongVisible = False
    Me.ucnFREI2_MENGE.ValueSize = 6
    '
    'ucnFREI1_MENGE
    '
    Me.ucnFREI1_MENGE.Location = New System.Drawing.Point(5, 210)
    Me.ucnFREI1_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFREI1_MENGE.Name = "ucnFREI1_MENGE"
    Me.ucnFREI1_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnFREI1_MENGE.TabIndex = 10
    Me.ucnFREI1_MENGE.TabStop = False
    Me.ucnFREI1_MENGE.ValueCaption = "Freimenge 1$"
    Me.ucnFREI1_MENGE.ValueDecimal = 3
    Me.ucnFREI1_MENGE.ValueLock = True
    Me.ucnFREI1_MENGE.ValueLongVisible = False
    Me.ucnFREI1_MENGE.ValueSize = 6
    '
    'ucnVERKAUF_MENGE
    '
    Me.ucnVERKAUF_MENGE.Location = New System.Drawing.Point(5, 190)
    Me.ucnVERKAUF_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnVERKAUF_MENGE.Name = "ucnVERKAUF_MENGE"
    Me.ucnVERKAUF_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnVERKAUF_MENGE.TabIndex = 9
    Me.ucnVERKAUF_MENGE.TabStop = False
    Me.ucnVERKAUF_MENGE.ValueCaption = "Verkaufsmenge$"
    Me.ucnVERKAUF_MENGE.ValueDecimal = 3
    Me.ucnVERKAUF_MENGE.ValueLock = True
    Me.ucnVERKAUF_MENGE.ValueLongVisible = False
    Me.ucnVERKAUF_MENGE.ValueSize = 6
    '
    'ucnGEMELDET_RESTMANGE
    '
    Me.ucnGEMELDET_RESTMANGE.Location = New System.Drawing.Point(5, 170)
    Me.ucnGEMELDET_RESTMANGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGEMELDET_RESTMANGE.Name = "ucnGEMELDET_RESTMANGE"
    Me.ucnGEMELDET_RESTMANGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnGEMELDET_RESTMANGE.TabIndex = 8
    Me.ucnGEMELDET_RESTMANGE.TabStop = False
    Me.ucnGEMELDET_RESTMANGE.ValueCaption = "Gemeldete Menge$"
    Me.ucnGEMELDET_RESTMANGE.ValueDecimal = 3
    Me.ucnGEMELDET_RESTMANGE.ValueLock = True
    Me.ucnGEMELDET_RESTMANGE.ValueLongVisible = False
    Me.ucnGEMELDET_RESTMANGE.ValueSize = 6
    '
    'ucnVERFUEGBAR_MENGE
    '
    Me.ucnVERFUEGBAR_MENGE.Location = New System.Drawing.Point(5, 150)
    Me.ucnVERFUEGBAR_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnVERFUEGBAR_MENGE.Name = "ucnVERFUEGBAR_MENGE"
    Me.ucnVERFUEGBAR_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnVERFUEGBAR_MENGE.TabIndex = 7
    Me.ucnVERFUEGBAR_MENGE.TabStop = False
    Me.ucnVERFUEGBAR_MENGE.ValueCaption = "Verfügbare Menge$"
    Me.ucnVERFUEGBAR_MENGE.ValueDecimal = 3
    Me.ucnVERFUEGBAR_MENGE.ValueLock = True
    Me.ucnVERFUEGBAR_MENGE.ValueLongVisible = False
    Me.ucnVERFUEGBAR_MENGE.ValueSize = 6
    '
    'ucnLAGER_MENGE
    '
    Me.ucnLAGER_MENGE.Location = New System.Drawing.Point(5, 130)
    Me.ucnLAGER_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnLAGER_MENGE.Name = "ucnLAGER_MENGE"
    Me.ucnLAGER_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnLAGER_MENGE.TabIndex = 6
    Me.ucnLAGER_MENGE.TabStop = False
    Me.ucnLAGER_MENGE.ValueCaption = "Lagermenge$"
    Me.ucnLAGER_MENGE.ValueDecimal = 3
    Me.ucnLAGER_MENGE.ValueLock = True
    Me.ucnLAGER_MENGE.ValueLongVisible = False
    Me.ucnLAGER_MENGE.ValueSize = 6
    '
    'ucnLIEFERSCHEIN_MENGE
    '
    Me.ucnLIEFERSCHEIN_MENGE.Location = New System.Drawing.Point(5, 110)
    Me.ucnLIEFERSCHEIN_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnLIEFERSCHEIN_MENGE.Name = "ucnLIEFERSCHEIN_MENGE"
    Me.ucnLIEFERSCHEIN_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnLIEFERSCHEIN_MENGE.TabIndex = 5
    Me.ucnLIEFERSCHEIN_MENGE.TabStop = False
    Me.ucnLIEFERSCHEIN_MENGE.ValueCaption = "Lieferschein Menge$"
    Me.ucnLIEFERSCHEIN_MENGE.ValueDecimal = 3
    Me.ucnLIEFERSCHEIN_MENGE.ValueLock = True
    Me.ucnLIEFERSCHEIN_MENGE.ValueLongVisible = False
    Me.ucnLIEFERSCHEIN_MENGE.ValueSize = 6
    '
    'ucnDISPO_MENGE
    '
    Me.ucnDISPO_MENGE.Location = New System.Drawing.Point(5, 90)
    Me.ucnDISPO_MENGE.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnDISPO_MENGE.Name = "ucnDISPO_MENGE"
    Me.ucnDISPO_MENGE.Size = New System.Drawing.Size(170, 20)
    Me.ucnDISPO_MENGE.TabIndex = 4
    Me.ucnDISPO_MENGE.TabStop = False
    Me.ucnDISPO_MENGE.ValueCaption = "Disponierte Menge$"
    Me.ucnDISPO_MENGE.ValueDecimal = 3
    Me.ucnDISPO_MENGE.ValueLock = True
    Me.ucnDISPO_MENGE.ValueLongVisible = False
    Me.ucnDISPO_MENGE.ValueSize = 6
    '
    'uchMe
    '
    Me.uchMe.Location = New System.Drawing.Point(5, 50)
    Me.uchMe.Margin = New System.Windows.Forms.Padding(0)
    Me.uchMe.Name = "uchMe"
    Me.uchMe.Size = New System.Drawing.Size(170, 20)
    Me.uchMe.TabIndex = 0
    Me.uchMe.TabStop = False
    Me.uchMe.ValueCaption = "Mengeneinheit$"
    Me.uchMe.ValueLock = True
    Me.uchMe.ValueLongVisible = False
    '
    'F_BELLEREL_Polter_Mengen
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(514, 469)
    Me.Controls.Add(Me.gcForm)
    Me.Controls.Add(Me.RibbonStatusBar)
    Me.Controls.Add(Me.rcBELLEREL_Mengen)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.IconOptions.Icon = CType(resources.GetObject("F_BELLEREL_Polter_Mengen.IconOptions.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(468, 448)
    Me.Name = "F_BELLEREL_Polter_Mengen"
    Me.Ribbon = Me.rcBELLEREL_Mengen
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.StatusBar = Me.RibbonStatusBar
    Me.Text = "Projekt Mengen$"
    CType(Me.rcBELLEREL_Mengen, ComponentModel.ISupportInitialize).EndInit()
    CType(Me.badcBELLEREL_Mengen, ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gcForm, ComponentModel.ISupportInitialize).EndInit()
    Me.gcForm.ResumeLayout(False)
    CType(Me.gcErfassungDatei, ComponentModel.ISupportInitialize).EndInit()
    Me.gcErfassungDatei.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
