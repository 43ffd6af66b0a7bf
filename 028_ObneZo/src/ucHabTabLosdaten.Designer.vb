Imports DevExpress.XtraBars.Ribbon

Partial Class ucHabTabLosdaten
  Inherits DevExpress.XtraEditors.XtraUserControl

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucHabTabLosdaten))
    Me.rcHAB = New DevExpress.XtraBars.Ribbon.RibbonControl
    Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
    Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem
    Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem
    Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem
    Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem
    Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem
    Me.bbiClose = New DevExpress.XtraBars.BarButtonItem
    Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem
    Me.bbiExport = New DevExpress.XtraBars.BarButtonItem
    Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
    Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem
    Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem
    Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem
    Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem
    Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem
    Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem
    Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem
    Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem
    Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
    Me.bbiStartPoint = New DevExpress.XtraBars.BarButtonItem
    Me.bbiEndPoint = New DevExpress.XtraBars.BarButtonItem
    Me.bbiShowRoute = New DevExpress.XtraBars.BarButtonItem
    Me.bbiClerarRoute = New DevExpress.XtraBars.BarButtonItem
    Me.bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem
    Me.bbiRechDefault = New DevExpress.XtraBars.BarButtonItem
    Me.bbiVertikal = New DevExpress.XtraBars.BarButtonItem
    Me.bbiHorizontal = New DevExpress.XtraBars.BarButtonItem
    Me.bbiDocNeu = New DevExpress.XtraBars.BarButtonItem
    Me.bbiDocOpen = New DevExpress.XtraBars.BarButtonItem
    Me.bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem
    Me.bciGesperrt = New DevExpress.XtraBars.BarCheckItem
    Me.bciFreigaben = New DevExpress.XtraBars.BarCheckItem
    Me.bbiAusfuhren = New DevExpress.XtraBars.BarButtonItem
    Me.bbiModelleLos = New DevExpress.XtraBars.BarButtonItem
    Me.bsiModel_SpaltenLos = New DevExpress.XtraBars.BarSubItem
    Me.bbiAusdruckEinfachHolz = New DevExpress.XtraBars.BarButtonItem
    Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
    Me.bbiEmailHab = New DevExpress.XtraBars.BarButtonItem
    Me.bsiRepTemplate = New DevExpress.XtraBars.BarSubItem
    Me.bbiPreiskalkulation = New DevExpress.XtraBars.BarButtonItem
    Me.bbiLosNeubildung = New DevExpress.XtraBars.BarButtonItem
    Me.bbiAuftrag = New DevExpress.XtraBars.BarButtonItem
    Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
    Me.bbiVersandMailDruck = New DevExpress.XtraBars.BarButtonItem
    Me.bbiVersandMailDruckBckg = New DevExpress.XtraBars.BarButtonItem
    Me.bbiHabZertFill = New DevExpress.XtraBars.BarButtonItem
    Me.bbiAktualisieren = New DevExpress.XtraBars.BarButtonItem
    Me.beiFontZoom = New DevExpress.XtraBars.BarEditItem
    Me.ribeiFontZoom = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Me.bbiNatural = New DevExpress.XtraBars.BarButtonItem
    Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
    Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage
    Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgView = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgHABArten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgRechDefault = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgAuftrag = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpWeitereFunktionen = New DevExpress.XtraBars.Ribbon.RibbonPage
    Me.rpgZertifizierung = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage
    Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.rpgVersandmodul = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Me.gcForm = New DevExpress.XtraEditors.GroupControl
    Me.sccLos = New DevExpress.XtraEditors.SplitContainerControl
    Me.gcLosdaten = New DevExpress.XtraGrid.GridControl
    Me.gvLosdaten = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.xtcLosdaten = New DevExpress.XtraTab.XtraTabControl
    Me.xtpLos = New DevExpress.XtraTab.XtraTabPage
    Me.xscLos = New DevExpress.XtraEditors.XtraScrollableControl
    Me.ucLos = New ObneZo.ucHabLos
    Me.xtpLosDoc = New DevExpress.XtraTab.XtraTabPage
    Me.ucDocLos = New ObneZo.ucHabDokument
    CType(Me.rcHAB, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ribeiFontZoom, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gcForm.SuspendLayout()
    CType(Me.sccLos, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.sccLos.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.sccLos.Panel1.SuspendLayout()
    CType(Me.sccLos.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.sccLos.Panel2.SuspendLayout()
    Me.sccLos.SuspendLayout()
    CType(Me.gcLosdaten, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gvLosdaten, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.xtcLosdaten, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.xtcLosdaten.SuspendLayout()
    Me.xtpLos.SuspendLayout()
    Me.xscLos.SuspendLayout()
    Me.xtpLosDoc.SuspendLayout()
    Me.SuspendLayout()
    '
    'rcHAB
    '
    Me.rcHAB.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcHAB.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
    '
    '
    '
    Me.rcHAB.ExpandCollapseItem.Id = 0
    Me.rcHAB.Images = Me.svgImageSmall
    Me.rcHAB.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcHAB.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiClose, Me.bbiPrintPreview, Me.bbiExport, Me.bbiExportToPDF, Me.bbiExportToXLSX, Me.bbiExportToHTML, Me.bbiExportToText, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiInfo, Me.BarButtonItem1, Me.bbiStartPoint, Me.bbiEndPoint, Me.bbiShowRoute, Me.bbiClerarRoute, Me.bbiSpeichernClose, Me.bbiRechDefault, Me.bbiVertikal, Me.bbiHorizontal, Me.bbiDocNeu, Me.bbiDocOpen, Me.bbiDocLoschen, Me.bciGesperrt, Me.bciFreigaben, Me.bbiAusfuhren, Me.bbiModelleLos, Me.bsiModel_SpaltenLos, Me.bbiAusdruckEinfachHolz, Me.BarButtonItem2, Me.bbiEmailHab, Me.bsiRepTemplate, Me.bbiPreiskalkulation, Me.bbiLosNeubildung, Me.bbiAuftrag, Me.BarButtonItem3, Me.bbiVersandMailDruck, Me.bbiVersandMailDruckBckg, Me.bbiHabZertFill, Me.bbiAktualisieren, Me.beiFontZoom, Me.bbiNatural})
    Me.rcHAB.LargeImages = Me.svgImageLarge
    Me.rcHAB.Location = New System.Drawing.Point(0, 0)
    Me.rcHAB.MaxItemId = 155
    Me.rcHAB.Name = "rcHAB"
    Me.rcHAB.PageHeaderItemLinks.Add(Me.bbiInfo)
    Me.rcHAB.PageHeaderItemLinks.Add(Me.beiFontZoom)
    Me.rcHAB.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpWeitereFunktionen, Me.rpExport})
    Me.rcHAB.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ribeiFontZoom})
    Me.rcHAB.Size = New System.Drawing.Size(800, 150)
    '
    'svgImageSmall
    '
    Me.svgImageSmall.Add("3flags", "MidetorSVGImageGallery.Icons.3flags.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("3trafficlightsrimmed", "MidetorSVGImageGallery.Icons.3trafficlightsrimmed.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("5quarters", "MidetorSVGImageGallery.Icons.5quarters.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("about", "MidetorSVGImageGallery.Icons.about.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("accounting", "MidetorSVGImageGallery.Icons.accounting.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_add", "MidetorSVGImageGallery.Icons.actions_add.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_calendar", "MidetorSVGImageGallery.Icons.actions_calendar.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("Actions_Check", "MidetorSVGImageGallery.Icons.Actions_Check.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_comment", "MidetorSVGImageGallery.Icons.actions_comment.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_deletecircled", "MidetorSVGImageGallery.Icons.actions_deletecircled.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_edit", "MidetorSVGImageGallery.Icons.actions_edit.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag", "MidetorSVGImageGallery.Icons.actions_flag.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_forbid", "MidetorSVGImageGallery.Icons.actions_forbid.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_fullscreen", "MidetorSVGImageGallery.Icons.actions_fullscreen.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_list", "MidetorSVGImageGallery.Icons.actions_list.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_refresh", "MidetorSVGImageGallery.Icons.actions_refresh.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_remove", "MidetorSVGImageGallery.Icons.actions_remove.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_send", "MidetorSVGImageGallery.Icons.actions_send.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_table", "MidetorSVGImageGallery.Icons.actions_table.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_trash", "MidetorSVGImageGallery.Icons.actions_trash.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_user", "MidetorSVGImageGallery.Icons.actions_user.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_zoom", "MidetorSVGImageGallery.Icons.actions_zoom.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("addfile", "MidetorSVGImageGallery.Icons.addfile.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("alignhorizontalbottom", "MidetorSVGImageGallery.Icons.alignhorizontalbottom.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("alignhorizontalcenter", "MidetorSVGImageGallery.Icons.alignhorizontalcenter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("alignhorizontaltop", "MidetorSVGImageGallery.Icons.alignhorizontaltop.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("alignverticalcenter", "MidetorSVGImageGallery.Icons.alignverticalcenter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("allowuserstoeditranges", "MidetorSVGImageGallery.Icons.allowuserstoeditranges.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("applychanges", "MidetorSVGImageGallery.Icons.applychanges.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("assigntask", "MidetorSVGImageGallery.Icons.assigntask.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("boundimage", "MidetorSVGImageGallery.Icons.boundimage.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_appointment", "MidetorSVGImageGallery.Icons.bo_appointment.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_contact", "MidetorSVGImageGallery.Icons.bo_contact.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_contract", "MidetorSVGImageGallery.Icons.bo_contract.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_department", "MidetorSVGImageGallery.Icons.bo_department.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_employee", "MidetorSVGImageGallery.Icons.bo_employee.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_lead", "MidetorSVGImageGallery.Icons.bo_lead.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_localization", "MidetorSVGImageGallery.Icons.bo_localization.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_mydetails", "MidetorSVGImageGallery.Icons.bo_mydetails.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_notifications", "MidetorSVGImageGallery.Icons.bo_notifications.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_order", "MidetorSVGImageGallery.Icons.bo_order.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_order_item", "MidetorSVGImageGallery.Icons.bo_order_item.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_person", "MidetorSVGImageGallery.Icons.bo_person.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_position", "MidetorSVGImageGallery.Icons.bo_position.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_price", "MidetorSVGImageGallery.Icons.bo_price.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_product_group", "MidetorSVGImageGallery.Icons.bo_product_group.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_security_permission", "MidetorSVGImageGallery.Icons.bo_security_permission.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_security_permission_member", "MidetorSVGImageGallery.Icons.bo_security_permission_member.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_statemachine", "MidetorSVGImageGallery.Icons.bo_statemachine.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_user", "MidetorSVGImageGallery.Icons.bo_user.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("bo_Vendor", "MidetorSVGImageGallery.Icons.bo_Vendor.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("business_businesswoman", "MidetorSVGImageGallery.Icons.business_businesswoman.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("business_cash", "MidetorSVGImageGallery.Icons.business_cash.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("business_euro", "MidetorSVGImageGallery.Icons.business_euro.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("business_eurocircled", "MidetorSVGImageGallery.Icons.business_eurocircled.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("business_money", "MidetorSVGImageGallery.Icons.business_money.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("business_world", "MidetorSVGImageGallery.Icons.business_world.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("calculatenow", "MidetorSVGImageGallery.Icons.calculatenow.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("cancel", "MidetorSVGImageGallery.Icons.cancel.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("cellsautoheight", "MidetorSVGImageGallery.Icons.cellsautoheight.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("chart", "MidetorSVGImageGallery.Icons.chart.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("chartdatalabels_linecenter", "MidetorSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("charttype_bar3d", "MidetorSVGImageGallery.Icons.charttype_bar3d.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("charttype_point", "MidetorSVGImageGallery.Icons.charttype_point.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("charttype_polararea", "MidetorSVGImageGallery.Icons.charttype_polararea.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("charttype_rangebar", "MidetorSVGImageGallery.Icons.charttype_rangebar.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("chartverticalaxis_logscale", "MidetorSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("checkbox", "MidetorSVGImageGallery.Icons.checkbox.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("choroplethmap", "MidetorSVGImageGallery.Icons.choroplethmap.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("circularlayout", "MidetorSVGImageGallery.Icons.circularlayout.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("clearhyperlinks", "MidetorSVGImageGallery.Icons.clearhyperlinks.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("close", "MidetorSVGImageGallery.Icons.close.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("colors", "MidetorSVGImageGallery.Icons.colors.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("conditionalformatting", "MidetorSVGImageGallery.Icons.conditionalformatting.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("copy", "MidetorSVGImageGallery.Icons.copy.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("createconemanhattanbarchart", "MidetorSVGImageGallery.Icons.createconemanhattanbarchart.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("crossdatasourcefiltering", "MidetorSVGImageGallery.Icons.crossdatasourcefiltering.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("customercontactdirectory", "MidetorSVGImageGallery.Icons.customercontactdirectory.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("customerquicklocations", "MidetorSVGImageGallery.Icons.customerquicklocations.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("customerquicksales", "MidetorSVGImageGallery.Icons.customerquicksales.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("datapanel", "MidetorSVGImageGallery.Icons.datapanel.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("defaultmap", "MidetorSVGImageGallery.Icons.defaultmap.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("defaultprinter", "MidetorSVGImageGallery.Icons.defaultprinter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("definednameuseinformula", "MidetorSVGImageGallery.Icons.definednameuseinformula.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("definename", "MidetorSVGImageGallery.Icons.definename.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("del", "MidetorSVGImageGallery.Icons.del.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("deletequery", "MidetorSVGImageGallery.Icons.deletequery.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("deletetable", "MidetorSVGImageGallery.Icons.deletetable.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("documentpdf", "MidetorSVGImageGallery.Icons.documentpdf.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("drilldown", "MidetorSVGImageGallery.Icons.drilldown.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("droplinesnone", "MidetorSVGImageGallery.Icons.droplinesnone.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("edit", "MidetorSVGImageGallery.Icons.edit.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("editdatetimeperiods", "MidetorSVGImageGallery.Icons.editdatetimeperiods.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("editfilter", "MidetorSVGImageGallery.Icons.editfilter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("editnames", "MidetorSVGImageGallery.Icons.editnames.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("editquery", "MidetorSVGImageGallery.Icons.editquery.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("editrangepermission", "MidetorSVGImageGallery.Icons.editrangepermission.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("employeeprofile", "MidetorSVGImageGallery.Icons.employeeprofile.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("employeequickexellece", "MidetorSVGImageGallery.Icons.employeequickexellece.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("employeequickwelcome", "MidetorSVGImageGallery.Icons.employeequickwelcome.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("expandbookmark", "MidetorSVGImageGallery.Icons.expandbookmark.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("expandcollapse", "MidetorSVGImageGallery.Icons.expandcollapse.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("expandfieldpivottable", "MidetorSVGImageGallery.Icons.expandfieldpivottable.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("Export", "MidetorSVGImageGallery.Icons.Export.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("exportas", "MidetorSVGImageGallery.Icons.exportas.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("exportdiagram_jpeg", "MidetorSVGImageGallery.Icons.exportdiagram_jpeg.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("exportfile", "MidetorSVGImageGallery.Icons.exportfile.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToCSV", "MidetorSVGImageGallery.Icons.ExportToCSV.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToDOC", "MidetorSVGImageGallery.Icons.ExportToDOC.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToDOCX", "MidetorSVGImageGallery.Icons.ExportToDOCX.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToEPUB", "MidetorSVGImageGallery.Icons.ExportToEPUB.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToHTML", "MidetorSVGImageGallery.Icons.ExportToHTML.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToIMG", "MidetorSVGImageGallery.Icons.ExportToIMG.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToMHT", "MidetorSVGImageGallery.Icons.ExportToMHT.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToODT", "MidetorSVGImageGallery.Icons.ExportToODT.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToPDF", "MidetorSVGImageGallery.Icons.ExportToPDF.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToRTF", "MidetorSVGImageGallery.Icons.ExportToRTF.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToTXT", "MidetorSVGImageGallery.Icons.ExportToTXT.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToXLS", "MidetorSVGImageGallery.Icons.ExportToXLS.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToXPS", "MidetorSVGImageGallery.Icons.ExportToXPS.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("filldown", "MidetorSVGImageGallery.Icons.filldown.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("find", "MidetorSVGImageGallery.Icons.find.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("floatingobjectsendbehindtext", "MidetorSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("folderpanel", "MidetorSVGImageGallery.Icons.folderpanel.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("footer", "MidetorSVGImageGallery.Icons.footer.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("functionscompatibility", "MidetorSVGImageGallery.Icons.functionscompatibility.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("functionsinformation", "MidetorSVGImageGallery.Icons.functionsinformation.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("functionsweb", "MidetorSVGImageGallery.Icons.functionsweb.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("geopointmaps", "MidetorSVGImageGallery.Icons.geopointmaps.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("glyph_mail", "MidetorSVGImageGallery.Icons.glyph_mail.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("glyph_phone", "MidetorSVGImageGallery.Icons.glyph_phone.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("gridcolumnfixedwidth", "MidetorSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("group", "MidetorSVGImageGallery.Icons.group.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("header", "MidetorSVGImageGallery.Icons.header.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("highlight", "MidetorSVGImageGallery.Icons.highlight.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("imageimport", "MidetorSVGImageGallery.Icons.imageimport.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
    Me.svgImageSmall.Add("PercentStyle", "MidetorSVGImageGallery.Icons.PercentStyle.svg", "MidetorSVGImageGallery")
    '
    'bbiNeu
    '
    Me.bbiNeu.Caption = "Neu$"
    Me.bbiNeu.Id = 1
    Me.bbiNeu.ImageOptions.ImageKey = "new"
    Me.bbiNeu.ImageOptions.LargeImageKey = "new"
    Me.bbiNeu.Name = "bbiNeu"
    Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiBearbeiten
    '
    Me.bbiBearbeiten.Caption = "Bearbeiten$"
    Me.bbiBearbeiten.Id = 2
    Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
    Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
    Me.bbiBearbeiten.Name = "bbiBearbeiten"
    Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiSpeichern
    '
    Me.bbiSpeichern.Caption = "Speichern$"
    Me.bbiSpeichern.CausesValidation = True
    Me.bbiSpeichern.Id = 3
    Me.bbiSpeichern.ImageOptions.ImageKey = "save"
    Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
    Me.bbiSpeichern.Name = "bbiSpeichern"
    Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiAbbrechen
    '
    Me.bbiAbbrechen.Caption = "Abbrechen$"
    Me.bbiAbbrechen.Id = 4
    Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
    Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
    Me.bbiAbbrechen.Name = "bbiAbbrechen"
    Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiLoschen
    '
    Me.bbiLoschen.Caption = "Löschen$"
    Me.bbiLoschen.Id = 5
    Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
    Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
    Me.bbiLoschen.Name = "bbiLoschen"
    Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiClose
    '
    Me.bbiClose.Caption = "Schließen$"
    Me.bbiClose.Id = 6
    Me.bbiClose.ImageOptions.ImageKey = "close"
    Me.bbiClose.ImageOptions.LargeImageKey = "close"
    Me.bbiClose.Name = "bbiClose"
    Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiPrintPreview
    '
    Me.bbiPrintPreview.Caption = "Druck Preview$"
    Me.bbiPrintPreview.Id = 7
    Me.bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
    Me.bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
    Me.bbiPrintPreview.Name = "bbiPrintPreview"
    '
    'bbiExport
    '
    Me.bbiExport.ActAsDropDown = True
    Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
    Me.bbiExport.Caption = "Export$"
    Me.bbiExport.DropDownControl = Me.pmExport
    Me.bbiExport.Id = 8
    Me.bbiExport.ImageOptions.ImageKey = "exportas"
    Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
    Me.bbiExport.Name = "bbiExport"
    '
    'pmExport
    '
    Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
    Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
    Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
    Me.pmExport.Name = "pmExport"
    Me.pmExport.Ribbon = Me.rcHAB
    '
    'bbiExportToPDF
    '
    Me.bbiExportToPDF.Caption = "Export to PDF"
    Me.bbiExportToPDF.Id = 9
    Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
    Me.bbiExportToPDF.Name = "bbiExportToPDF"
    '
    'bbiExportToXLSX
    '
    Me.bbiExportToXLSX.Caption = "Export to XLSX"
    Me.bbiExportToXLSX.Id = 10
    Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
    Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
    '
    'bbiExportToHTML
    '
    Me.bbiExportToHTML.Caption = "Export to HTML"
    Me.bbiExportToHTML.Id = 11
    Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
    Me.bbiExportToHTML.Name = "bbiExportToHTML"
    '
    'bbiExportToText
    '
    Me.bbiExportToText.Caption = "Export to Text"
    Me.bbiExportToText.Id = 12
    Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
    Me.bbiExportToText.Name = "bbiExportToText"
    '
    'bbiExportToMHT
    '
    Me.bbiExportToMHT.Caption = "Export to MHT"
    Me.bbiExportToMHT.Id = 13
    Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
    Me.bbiExportToMHT.Name = "bbiExportToMHT"
    '
    'bbiExportToXLS
    '
    Me.bbiExportToXLS.Caption = "Export to XLS"
    Me.bbiExportToXLS.Id = 14
    Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
    Me.bbiExportToXLS.Name = "bbiExportToXLS"
    '
    'bbiExportToRTF
    '
    Me.bbiExportToRTF.Caption = "Export to RTF"
    Me.bbiExportToRTF.Id = 15
    Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
    Me.bbiExportToRTF.Name = "bbiExportToRTF"
    '
    'bbiInfo
    '
    Me.bbiInfo.Caption = "Info$"
    Me.bbiInfo.Id = 17
    Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
    Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
    Me.bbiInfo.Name = "bbiInfo"
    '
    'BarButtonItem1
    '
    Me.BarButtonItem1.Caption = "BarButtonItem1"
    Me.BarButtonItem1.Id = 23
    Me.BarButtonItem1.Name = "BarButtonItem1"
    '
    'bbiStartPoint
    '
    Me.bbiStartPoint.Caption = "Start Point$"
    Me.bbiStartPoint.Id = 25
    Me.bbiStartPoint.Name = "bbiStartPoint"
    '
    'bbiEndPoint
    '
    Me.bbiEndPoint.Caption = "End Point$"
    Me.bbiEndPoint.Id = 26
    Me.bbiEndPoint.Name = "bbiEndPoint"
    '
    'bbiShowRoute
    '
    Me.bbiShowRoute.Caption = "Show Route$"
    Me.bbiShowRoute.Id = 27
    Me.bbiShowRoute.Name = "bbiShowRoute"
    '
    'bbiClerarRoute
    '
    Me.bbiClerarRoute.Caption = "Clear route$"
    Me.bbiClerarRoute.Id = 28
    Me.bbiClerarRoute.Name = "bbiClerarRoute"
    '
    'bbiSpeichernClose
    '
    Me.bbiSpeichernClose.Caption = "Speichern und Schließen$"
    Me.bbiSpeichernClose.CausesValidation = True
    Me.bbiSpeichernClose.Id = 33
    Me.bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
    Me.bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
    Me.bbiSpeichernClose.Name = "bbiSpeichernClose"
    Me.bbiSpeichernClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
    '
    'bbiRechDefault
    '
    Me.bbiRechDefault.Caption = "HAB-Vermaktung$"
    Me.bbiRechDefault.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
    Me.bbiRechDefault.Id = 34
    Me.bbiRechDefault.ImageOptions.ImageKey = "definednameuseinformula"
    Me.bbiRechDefault.ImageOptions.LargeImageKey = "definednameuseinformula"
    Me.bbiRechDefault.Name = "bbiRechDefault"
    '
    'bbiVertikal
    '
    Me.bbiVertikal.Caption = "Vertikal Bezeichnungen$"
    Me.bbiVertikal.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
    Me.bbiVertikal.Id = 35
    Me.bbiVertikal.Name = "bbiVertikal"
    '
    'bbiHorizontal
    '
    Me.bbiHorizontal.Caption = "Horizontal Bezeichnungen$"
    Me.bbiHorizontal.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
    Me.bbiHorizontal.Id = 36
    Me.bbiHorizontal.Name = "bbiHorizontal"
    '
    'bbiDocNeu
    '
    Me.bbiDocNeu.Caption = "Neu$"
    Me.bbiDocNeu.Id = 39
    Me.bbiDocNeu.ImageOptions.ImageKey = "addfile"
    Me.bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
    Me.bbiDocNeu.Name = "bbiDocNeu"
    '
    'bbiDocOpen
    '
    Me.bbiDocOpen.Caption = "Öffnen$"
    Me.bbiDocOpen.Id = 40
    Me.bbiDocOpen.ImageOptions.ImageKey = "open2"
    Me.bbiDocOpen.ImageOptions.LargeImageKey = "open2"
    Me.bbiDocOpen.Name = "bbiDocOpen"
    '
    'bbiDocLoschen
    '
    Me.bbiDocLoschen.Caption = "Löschen$"
    Me.bbiDocLoschen.Id = 41
    Me.bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
    Me.bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
    Me.bbiDocLoschen.Name = "bbiDocLoschen"
    '
    'bciGesperrt
    '
    Me.bciGesperrt.Caption = "Gesperrt$"
    Me.bciGesperrt.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
    Me.bciGesperrt.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
    Me.bciGesperrt.Id = 42
    Me.bciGesperrt.ImageOptions.ImageKey = "actions_forbid"
    Me.bciGesperrt.ImageOptions.LargeImageKey = "actions_forbid"
    Me.bciGesperrt.Name = "bciGesperrt"
    '
    'bciFreigaben
    '
    Me.bciFreigaben.Caption = "Freigaben$"
    Me.bciFreigaben.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
    Me.bciFreigaben.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
    Me.bciFreigaben.Id = 43
    Me.bciFreigaben.ImageOptions.ImageKey = "security_key"
    Me.bciFreigaben.ImageOptions.LargeImageKey = "security_key"
    Me.bciFreigaben.Name = "bciFreigaben"
    '
    'bbiAusfuhren
    '
    Me.bbiAusfuhren.Caption = "Ausführen$"
    Me.bbiAusfuhren.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
    Me.bbiAusfuhren.Id = 50
    Me.bbiAusfuhren.ImageOptions.ImageKey = "movepivottable"
    Me.bbiAusfuhren.ImageOptions.LargeImageKey = "movepivottable"
    Me.bbiAusfuhren.Name = "bbiAusfuhren"
    '
    'bbiModelleLos
    '
    Me.bbiModelleLos.Caption = "Modelle speichern$"
    Me.bbiModelleLos.Id = 54
    Me.bbiModelleLos.ImageOptions.ImageKey = "saveas"
    Me.bbiModelleLos.ImageOptions.LargeImageKey = "saveas"
    Me.bbiModelleLos.Name = "bbiModelleLos"
    '
    'bsiModel_SpaltenLos
    '
    Me.bsiModel_SpaltenLos.Caption = "Modelle$"
    Me.bsiModel_SpaltenLos.Id = 45
    Me.bsiModel_SpaltenLos.ImageOptions.ImageKey = "allowuserstoeditranges"
    Me.bsiModel_SpaltenLos.ImageOptions.LargeImageKey = "allowuserstoeditranges"
    Me.bsiModel_SpaltenLos.Name = "bsiModel_SpaltenLos"
    '
    'bbiAusdruckEinfachHolz
    '
    Me.bbiAusdruckEinfachHolz.Caption = "Einfacher Holzlistenausdruck$"
    Me.bbiAusdruckEinfachHolz.Id = 124
    Me.bbiAusdruckEinfachHolz.ImageOptions.ImageKey = "printquick"
    Me.bbiAusdruckEinfachHolz.ImageOptions.LargeImageKey = "printquick"
    Me.bbiAusdruckEinfachHolz.Name = "bbiAusdruckEinfachHolz"
    '
    'BarButtonItem2
    '
    Me.BarButtonItem2.Caption = "HAB"
    Me.BarButtonItem2.Id = 125
    Me.BarButtonItem2.Name = "BarButtonItem2"
    '
    'bbiEmailHab
    '
    Me.bbiEmailHab.Caption = "Drucken – per Mail senden$"
    Me.bbiEmailHab.Id = 127
    Me.bbiEmailHab.ImageOptions.ImageKey = "actions_send"
    Me.bbiEmailHab.ImageOptions.LargeImageKey = "actions_send"
    Me.bbiEmailHab.Name = "bbiEmailHab"
    '
    'bsiRepTemplate
    '
    Me.bsiRepTemplate.Caption = "RepTemplates"
    Me.bsiRepTemplate.Id = 128
    Me.bsiRepTemplate.ImageOptions.ImageKey = "definename"
    Me.bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
    Me.bsiRepTemplate.Name = "bsiRepTemplate"
    '
    'bbiPreiskalkulation
    '
    Me.bbiPreiskalkulation.Caption = "Preiskalkulation$"
    Me.bbiPreiskalkulation.Id = 131
    Me.bbiPreiskalkulation.ImageOptions.ImageKey = "accounting"
    Me.bbiPreiskalkulation.ImageOptions.LargeImageKey = "accounting"
    Me.bbiPreiskalkulation.Name = "bbiPreiskalkulation"
    '
    'bbiLosNeubildung
    '
    Me.bbiLosNeubildung.Caption = "Los" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Neubildung$"
    Me.bbiLosNeubildung.Id = 132
    Me.bbiLosNeubildung.ImageOptions.ImageKey = "reddatabargradient"
    Me.bbiLosNeubildung.ImageOptions.LargeImageKey = "reddatabargradient"
    Me.bbiLosNeubildung.Name = "bbiLosNeubildung"
    '
    'bbiAuftrag
    '
    Me.bbiAuftrag.Caption = "Auftrag$"
    Me.bbiAuftrag.Id = 133
    Me.bbiAuftrag.ImageOptions.ImageKey = "productorderdetail-21"
    Me.bbiAuftrag.ImageOptions.LargeImageKey = "productorderdetail-21"
    Me.bbiAuftrag.Name = "bbiAuftrag"
    '
    'BarButtonItem3
    '
    Me.BarButtonItem3.Caption = "BarButtonItem3"
    Me.BarButtonItem3.Id = 135
    Me.BarButtonItem3.Name = "BarButtonItem3"
    '
    'bbiVersandMailDruck
    '
    Me.bbiVersandMailDruck.Caption = "VersandMailDruck$"
    Me.bbiVersandMailDruck.Id = 136
    Me.bbiVersandMailDruck.ImageOptions.ImageKey = "actions_send"
    Me.bbiVersandMailDruck.ImageOptions.LargeImageKey = "actions_send"
    Me.bbiVersandMailDruck.Name = "bbiVersandMailDruck"
    '
    'bbiVersandMailDruckBckg
    '
    Me.bbiVersandMailDruckBckg.Caption = "VersandMailDruck Background$"
    Me.bbiVersandMailDruckBckg.Id = 154
    Me.bbiVersandMailDruckBckg.ImageOptions.ImageKey = "actions_send"
    Me.bbiVersandMailDruckBckg.ImageOptions.LargeImageKey = "actions_send"
    Me.bbiVersandMailDruckBckg.Name = "bbiVersandMailDruckBckg"
    '
    'bbiHabZertFill
    '
    Me.bbiHabZertFill.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
    Me.bbiHabZertFill.Caption = "Zertifizierungsbefüllung$"
    Me.bbiHabZertFill.Id = 140
    Me.bbiHabZertFill.ImageOptions.ImageKey = "filldown"
    Me.bbiHabZertFill.ImageOptions.LargeImageKey = "filldown"
    Me.bbiHabZertFill.Name = "bbiHabZertFill"
    '
    'bbiAktualisieren
    '
    Me.bbiAktualisieren.Caption = "Aktualisieren$"
    Me.bbiAktualisieren.Id = 148
    Me.bbiAktualisieren.ImageOptions.ImageKey = "actions_refresh"
    Me.bbiAktualisieren.ImageOptions.LargeImageKey = "actions_refresh"
    Me.bbiAktualisieren.Name = "bbiAktualisieren"
    '
    'beiFontZoom
    '
    Me.beiFontZoom.Caption = " "
    Me.beiFontZoom.Edit = Me.ribeiFontZoom
    Me.beiFontZoom.EditWidth = 150
    Me.beiFontZoom.Hint = "Font Size"
    Me.beiFontZoom.Id = 151
    Me.beiFontZoom.Name = "beiFontZoom"
    '
    'ribeiFontZoom
    '
    Me.ribeiFontZoom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.ribeiFontZoom.EditValueChangedDelay = 1250
    Me.ribeiFontZoom.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
    Me.ribeiFontZoom.Maximum = 18
    Me.ribeiFontZoom.Minimum = 7
    Me.ribeiFontZoom.Name = "ribeiFontZoom"
    Me.ribeiFontZoom.ShowValueToolTip = True
    Me.ribeiFontZoom.SmallChangeUseMode = DevExpress.XtraEditors.Repository.SmallChangeUseMode.ArrowKeysAndMouse
    '
    'bbiNatural
    '
    Me.bbiNatural.Caption = "Natural$"
    Me.bbiNatural.Id = 153
    Me.bbiNatural.ImageOptions.ImageKey = "insertpiemap"
    Me.bbiNatural.ImageOptions.LargeImageKey = "insertpiemap"
    Me.bbiNatural.Name = "bbiNatural"
    '
    'svgImageLarge
    '
    Me.svgImageLarge.ImageSize = New System.Drawing.Size(32, 32)
    Me.svgImageLarge.Add("3flags", "MidetorSVGImageGallery.Icons.3flags.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("3trafficlightsrimmed", "MidetorSVGImageGallery.Icons.3trafficlightsrimmed.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("5quarters", "MidetorSVGImageGallery.Icons.5quarters.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("about", "MidetorSVGImageGallery.Icons.about.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("accounting", "MidetorSVGImageGallery.Icons.accounting.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_add", "MidetorSVGImageGallery.Icons.actions_add.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_calendar", "MidetorSVGImageGallery.Icons.actions_calendar.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("Actions_Check", "MidetorSVGImageGallery.Icons.Actions_Check.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_comment", "MidetorSVGImageGallery.Icons.actions_comment.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_deletecircled", "MidetorSVGImageGallery.Icons.actions_deletecircled.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_edit", "MidetorSVGImageGallery.Icons.actions_edit.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag", "MidetorSVGImageGallery.Icons.actions_flag.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_forbid", "MidetorSVGImageGallery.Icons.actions_forbid.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_fullscreen", "MidetorSVGImageGallery.Icons.actions_fullscreen.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_list", "MidetorSVGImageGallery.Icons.actions_list.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_refresh", "MidetorSVGImageGallery.Icons.actions_refresh.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_remove", "MidetorSVGImageGallery.Icons.actions_remove.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_send", "MidetorSVGImageGallery.Icons.actions_send.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_table", "MidetorSVGImageGallery.Icons.actions_table.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_trash", "MidetorSVGImageGallery.Icons.actions_trash.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_user", "MidetorSVGImageGallery.Icons.actions_user.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_zoom", "MidetorSVGImageGallery.Icons.actions_zoom.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("addfile", "MidetorSVGImageGallery.Icons.addfile.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("alignhorizontalbottom", "MidetorSVGImageGallery.Icons.alignhorizontalbottom.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("alignhorizontalcenter", "MidetorSVGImageGallery.Icons.alignhorizontalcenter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("alignhorizontaltop", "MidetorSVGImageGallery.Icons.alignhorizontaltop.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("alignverticalcenter", "MidetorSVGImageGallery.Icons.alignverticalcenter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("allowuserstoeditranges", "MidetorSVGImageGallery.Icons.allowuserstoeditranges.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("applychanges", "MidetorSVGImageGallery.Icons.applychanges.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("assigntask", "MidetorSVGImageGallery.Icons.assigntask.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("boundimage", "MidetorSVGImageGallery.Icons.boundimage.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_appointment", "MidetorSVGImageGallery.Icons.bo_appointment.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_contact", "MidetorSVGImageGallery.Icons.bo_contact.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_contract", "MidetorSVGImageGallery.Icons.bo_contract.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_department", "MidetorSVGImageGallery.Icons.bo_department.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_employee", "MidetorSVGImageGallery.Icons.bo_employee.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_lead", "MidetorSVGImageGallery.Icons.bo_lead.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_localization", "MidetorSVGImageGallery.Icons.bo_localization.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_mydetails", "MidetorSVGImageGallery.Icons.bo_mydetails.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_notifications", "MidetorSVGImageGallery.Icons.bo_notifications.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_order", "MidetorSVGImageGallery.Icons.bo_order.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_order_item", "MidetorSVGImageGallery.Icons.bo_order_item.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_person", "MidetorSVGImageGallery.Icons.bo_person.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_position", "MidetorSVGImageGallery.Icons.bo_position.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_price", "MidetorSVGImageGallery.Icons.bo_price.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_product_group", "MidetorSVGImageGallery.Icons.bo_product_group.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_security_permission", "MidetorSVGImageGallery.Icons.bo_security_permission.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_security_permission_member", "MidetorSVGImageGallery.Icons.bo_security_permission_member.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_statemachine", "MidetorSVGImageGallery.Icons.bo_statemachine.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_user", "MidetorSVGImageGallery.Icons.bo_user.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("bo_Vendor", "MidetorSVGImageGallery.Icons.bo_Vendor.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("business_businesswoman", "MidetorSVGImageGallery.Icons.business_businesswoman.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("business_cash", "MidetorSVGImageGallery.Icons.business_cash.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("business_euro", "MidetorSVGImageGallery.Icons.business_euro.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("business_eurocircled", "MidetorSVGImageGallery.Icons.business_eurocircled.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("business_money", "MidetorSVGImageGallery.Icons.business_money.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("business_world", "MidetorSVGImageGallery.Icons.business_world.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("calculatenow", "MidetorSVGImageGallery.Icons.calculatenow.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("cancel", "MidetorSVGImageGallery.Icons.cancel.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("cellsautoheight", "MidetorSVGImageGallery.Icons.cellsautoheight.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("chart", "MidetorSVGImageGallery.Icons.chart.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("chartdatalabels_linecenter", "MidetorSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("charttype_bar3d", "MidetorSVGImageGallery.Icons.charttype_bar3d.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("charttype_point", "MidetorSVGImageGallery.Icons.charttype_point.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("charttype_polararea", "MidetorSVGImageGallery.Icons.charttype_polararea.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("charttype_rangebar", "MidetorSVGImageGallery.Icons.charttype_rangebar.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("chartverticalaxis_logscale", "MidetorSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("checkbox", "MidetorSVGImageGallery.Icons.checkbox.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("choroplethmap", "MidetorSVGImageGallery.Icons.choroplethmap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("circularlayout", "MidetorSVGImageGallery.Icons.circularlayout.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("clearhyperlinks", "MidetorSVGImageGallery.Icons.clearhyperlinks.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("close", "MidetorSVGImageGallery.Icons.close.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("colors", "MidetorSVGImageGallery.Icons.colors.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("conditionalformatting", "MidetorSVGImageGallery.Icons.conditionalformatting.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("copy", "MidetorSVGImageGallery.Icons.copy.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("createconemanhattanbarchart", "MidetorSVGImageGallery.Icons.createconemanhattanbarchart.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("crossdatasourcefiltering", "MidetorSVGImageGallery.Icons.crossdatasourcefiltering.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("customercontactdirectory", "MidetorSVGImageGallery.Icons.customercontactdirectory.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("customerquicklocations", "MidetorSVGImageGallery.Icons.customerquicklocations.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("customerquicksales", "MidetorSVGImageGallery.Icons.customerquicksales.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("datapanel", "MidetorSVGImageGallery.Icons.datapanel.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("defaultmap", "MidetorSVGImageGallery.Icons.defaultmap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("defaultprinter", "MidetorSVGImageGallery.Icons.defaultprinter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("definednameuseinformula", "MidetorSVGImageGallery.Icons.definednameuseinformula.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("definename", "MidetorSVGImageGallery.Icons.definename.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("del", "MidetorSVGImageGallery.Icons.del.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("deletequery", "MidetorSVGImageGallery.Icons.deletequery.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("deletetable", "MidetorSVGImageGallery.Icons.deletetable.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("documentpdf", "MidetorSVGImageGallery.Icons.documentpdf.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("drilldown", "MidetorSVGImageGallery.Icons.drilldown.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("droplinesnone", "MidetorSVGImageGallery.Icons.droplinesnone.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("edit", "MidetorSVGImageGallery.Icons.edit.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("editdatetimeperiods", "MidetorSVGImageGallery.Icons.editdatetimeperiods.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("editfilter", "MidetorSVGImageGallery.Icons.editfilter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("editnames", "MidetorSVGImageGallery.Icons.editnames.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("editquery", "MidetorSVGImageGallery.Icons.editquery.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("editrangepermission", "MidetorSVGImageGallery.Icons.editrangepermission.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("employeeprofile", "MidetorSVGImageGallery.Icons.employeeprofile.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("employeequickexellece", "MidetorSVGImageGallery.Icons.employeequickexellece.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("employeequickwelcome", "MidetorSVGImageGallery.Icons.employeequickwelcome.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("expandbookmark", "MidetorSVGImageGallery.Icons.expandbookmark.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("expandcollapse", "MidetorSVGImageGallery.Icons.expandcollapse.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("expandfieldpivottable", "MidetorSVGImageGallery.Icons.expandfieldpivottable.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("Export", "MidetorSVGImageGallery.Icons.Export.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("exportas", "MidetorSVGImageGallery.Icons.exportas.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("exportdiagram_jpeg", "MidetorSVGImageGallery.Icons.exportdiagram_jpeg.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("exportfile", "MidetorSVGImageGallery.Icons.exportfile.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToCSV", "MidetorSVGImageGallery.Icons.ExportToCSV.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToDOC", "MidetorSVGImageGallery.Icons.ExportToDOC.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToDOCX", "MidetorSVGImageGallery.Icons.ExportToDOCX.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToEPUB", "MidetorSVGImageGallery.Icons.ExportToEPUB.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToHTML", "MidetorSVGImageGallery.Icons.ExportToHTML.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToIMG", "MidetorSVGImageGallery.Icons.ExportToIMG.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToMHT", "MidetorSVGImageGallery.Icons.ExportToMHT.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToODT", "MidetorSVGImageGallery.Icons.ExportToODT.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToPDF", "MidetorSVGImageGallery.Icons.ExportToPDF.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToRTF", "MidetorSVGImageGallery.Icons.ExportToRTF.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToTXT", "MidetorSVGImageGallery.Icons.ExportToTXT.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToXLS", "MidetorSVGImageGallery.Icons.ExportToXLS.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToXPS", "MidetorSVGImageGallery.Icons.ExportToXPS.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("filldown", "MidetorSVGImageGallery.Icons.filldown.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("find", "MidetorSVGImageGallery.Icons.find.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("floatingobjectsendbehindtext", "MidetorSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("folderpanel", "MidetorSVGImageGallery.Icons.folderpanel.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("footer", "MidetorSVGImageGallery.Icons.footer.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("functionscompatibility", "MidetorSVGImageGallery.Icons.functionscompatibility.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("functionsinformation", "MidetorSVGImageGallery.Icons.functionsinformation.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("functionsweb", "MidetorSVGImageGallery.Icons.functionsweb.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("geopointmaps", "MidetorSVGImageGallery.Icons.geopointmaps.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("glyph_mail", "MidetorSVGImageGallery.Icons.glyph_mail.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("glyph_phone", "MidetorSVGImageGallery.Icons.glyph_phone.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("gridcolumnfixedwidth", "MidetorSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("group", "MidetorSVGImageGallery.Icons.group.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("header", "MidetorSVGImageGallery.Icons.header.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("highlight", "MidetorSVGImageGallery.Icons.highlight.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("imageimport", "MidetorSVGImageGallery.Icons.imageimport.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("imageload", "MidetorSVGImageGallery.Icons.imageload.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("image_stretchmode", "MidetorSVGImageGallery.Icons.image_stretchmode.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("import", "MidetorSVGImageGallery.Icons.import.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("importmap", "MidetorSVGImageGallery.Icons.importmap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("initialstate", "MidetorSVGImageGallery.Icons.initialstate.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertbubblemap", "MidetorSVGImageGallery.Icons.insertbubblemap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertdatafield", "MidetorSVGImageGallery.Icons.insertdatafield.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertfield", "MidetorSVGImageGallery.Icons.insertfield.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertpiemap", "MidetorSVGImageGallery.Icons.insertpiemap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertsheet", "MidetorSVGImageGallery.Icons.insertsheet.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("inserttablecells", "MidetorSVGImageGallery.Icons.inserttablecells.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("inserttableofcontents", "MidetorSVGImageGallery.Icons.inserttableofcontents.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("inserttablerowsbelow", "MidetorSVGImageGallery.Icons.inserttablerowsbelow.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("itemtypechecked", "MidetorSVGImageGallery.Icons.itemtypechecked.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("loadimage", "MidetorSVGImageGallery.Icons.loadimage.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("mailmerge", "MidetorSVGImageGallery.Icons.mailmerge.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("mapit", "MidetorSVGImageGallery.Icons.mapit.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("markcomplete", "MidetorSVGImageGallery.Icons.markcomplete.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("movedown", "MidetorSVGImageGallery.Icons.movedown.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("movepivottable", "MidetorSVGImageGallery.Icons.movepivottable.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("moveup", "MidetorSVGImageGallery.Icons.moveup.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("multipledocuments", "MidetorSVGImageGallery.Icons.multipledocuments.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("namemanager", "MidetorSVGImageGallery.Icons.namemanager.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("navigation", "MidetorSVGImageGallery.Icons.navigation.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("new", "MidetorSVGImageGallery.Icons.new.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("neworder", "MidetorSVGImageGallery.Icons.neworder.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("newproduct", "MidetorSVGImageGallery.Icons.newproduct.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("newtask", "MidetorSVGImageGallery.Icons.newtask.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("next", "MidetorSVGImageGallery.Icons.next.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("nextview", "MidetorSVGImageGallery.Icons.nextview.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("none", "MidetorSVGImageGallery.Icons.none.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("open", "MidetorSVGImageGallery.Icons.open.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("open2", "MidetorSVGImageGallery.Icons.open2.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("outlookimport", "MidetorSVGImageGallery.Icons.outlookimport.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("panelbottom", "MidetorSVGImageGallery.Icons.panelbottom.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("payment", "MidetorSVGImageGallery.Icons.payment.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("paymentunpaid", "MidetorSVGImageGallery.Icons.paymentunpaid.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("pencolor", "MidetorSVGImageGallery.Icons.pencolor.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("pinbutton", "MidetorSVGImageGallery.Icons.pinbutton.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "MidetorSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("preview", "MidetorSVGImageGallery.Icons.preview.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("print", "MidetorSVGImageGallery.Icons.print.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("printarea", "MidetorSVGImageGallery.Icons.printarea.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("printlayoutview", "MidetorSVGImageGallery.Icons.printlayoutview.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("printquick", "MidetorSVGImageGallery.Icons.printquick.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("productorderdetail-21", "MidetorSVGImageGallery.Icons.productorderdetail-21.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("productquickshippments", "MidetorSVGImageGallery.Icons.productquickshippments.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("reddatabargradient", "MidetorSVGImageGallery.Icons.reddatabargradient.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("redtoblack", "MidetorSVGImageGallery.Icons.redtoblack.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("refund", "MidetorSVGImageGallery.Icons.refund.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("removecellscommandgroup", "MidetorSVGImageGallery.Icons.removecellscommandgroup.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("removegroupfooter", "MidetorSVGImageGallery.Icons.removegroupfooter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("repeatcolumnheadersoneverypage", "MidetorSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("replace", "MidetorSVGImageGallery.Icons.replace.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("resetrange", "MidetorSVGImageGallery.Icons.resetrange.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("salesanalysis", "MidetorSVGImageGallery.Icons.salesanalysis.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("save", "MidetorSVGImageGallery.Icons.save.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("saveall", "MidetorSVGImageGallery.Icons.saveall.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("saveandclose", "MidetorSVGImageGallery.Icons.saveandclose.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("saveas", "MidetorSVGImageGallery.Icons.saveas.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("security_key", "MidetorSVGImageGallery.Icons.security_key.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("security_unlock", "MidetorSVGImageGallery.Icons.security_unlock.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("sendpdf", "MidetorSVGImageGallery.Icons.sendpdf.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("shipment", "MidetorSVGImageGallery.Icons.shipment.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("shopping_delivery", "MidetorSVGImageGallery.Icons.shopping_delivery.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("shortdate", "MidetorSVGImageGallery.Icons.shortdate.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("showprintpreview", "MidetorSVGImageGallery.Icons.showprintpreview.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("showranges", "MidetorSVGImageGallery.Icons.showranges.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("singlemasterfilter", "MidetorSVGImageGallery.Icons.singlemasterfilter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("singlepageview", "MidetorSVGImageGallery.Icons.singlepageview.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("snapdeletelist", "MidetorSVGImageGallery.Icons.snapdeletelist.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("subtotal", "MidetorSVGImageGallery.Icons.subtotal.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("subtotalspivottable", "MidetorSVGImageGallery.Icons.subtotalspivottable.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("tableautofitcontents", "MidetorSVGImageGallery.Icons.tableautofitcontents.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("tableconverttorange", "MidetorSVGImageGallery.Icons.tableconverttorange.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("textannotation", "MidetorSVGImageGallery.Icons.textannotation.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("trackingchanges_allmarkup", "MidetorSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("trackingchanges_locktracking", "MidetorSVGImageGallery.Icons.trackingchanges_locktracking.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
    Me.svgImageLarge.Add("PercentStyle", "MidetorSVGImageGallery.Icons.PercentStyle.svg", "MidetorSVGImageGallery")
    '
    'rpMainMenu
    '
    Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgView, Me.rpgDokumenten, Me.rpgHABArten, Me.rpgSpecialAktionen, Me.rpgRechDefault, Me.rpgAuftrag, Me.rpgInfo, Me.rpgClose})
    Me.rpMainMenu.Name = "rpMainMenu"
    Me.rpMainMenu.Text = "Hauptmenu$"
    '
    'rpgAktionen
    '
    Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
    Me.rpgAktionen.ItemLinks.Add(Me.bbiAktualisieren)
    Me.rpgAktionen.Name = "rpgAktionen"
    Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
    Me.rpgAktionen.Text = "Aktionen$"
    '
    'rpgView
    '
    Me.rpgView.ItemLinks.Add(Me.bbiModelleLos, True)
    Me.rpgView.ItemLinks.Add(Me.bsiModel_SpaltenLos)
    Me.rpgView.Name = "rpgView"
    Me.rpgView.Text = "Verzeichnismodelle$"
    '
    'rpgDokumenten
    '
    Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
    Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
    Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
    Me.rpgDokumenten.Name = "rpgDokumenten"
    Me.rpgDokumenten.Text = "Anhänge$"
    '
    'rpgHABArten
    '
    Me.rpgHABArten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgHABArten.ItemLinks.Add(Me.bbiAusfuhren)
    Me.rpgHABArten.Name = "rpgHABArten"
    Me.rpgHABArten.Text = "HAB-Arten$"
    '
    'rpgSpecialAktionen
    '
    Me.rpgSpecialAktionen.AllowTextClipping = False
    Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciFreigaben)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciGesperrt)
    Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLosNeubildung)
    Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
    Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
    '
    'rpgRechDefault
    '
    Me.rpgRechDefault.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgRechDefault.ItemLinks.Add(Me.bbiRechDefault)
    Me.rpgRechDefault.ItemLinks.Add(Me.bbiPreiskalkulation)
    Me.rpgRechDefault.Name = "rpgRechDefault"
    Me.rpgRechDefault.Text = "Rechnungen$"
    '
    'rpgAuftrag
    '
    Me.rpgAuftrag.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgAuftrag.ItemLinks.Add(Me.bbiAuftrag)
    Me.rpgAuftrag.ItemLinks.Add(Me.bbiNatural)
    Me.rpgAuftrag.Name = "rpgAuftrag"
    Me.rpgAuftrag.Text = "Auftrag KLR$"
    '
    'rpgInfo
    '
    Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
    Me.rpgInfo.Name = "rpgInfo"
    Me.rpgInfo.Text = "Info$"
    Me.rpgInfo.Visible = False
    '
    'rpgClose
    '
    Me.rpgClose.AllowTextClipping = False
    Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgClose.ItemLinks.Add(Me.bbiClose)
    Me.rpgClose.Name = "rpgClose"
    Me.rpgClose.Text = "Beenden$"
    '
    'rpWeitereFunktionen
    '
    Me.rpWeitereFunktionen.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgZertifizierung})
    Me.rpWeitereFunktionen.Name = "rpWeitereFunktionen"
    Me.rpWeitereFunktionen.Text = "Weitere Funktionen$"
    '
    'rpgZertifizierung
    '
    Me.rpgZertifizierung.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgZertifizierung.ItemLinks.Add(Me.bbiHabZertFill)
    Me.rpgZertifizierung.Name = "rpgZertifizierung"
    Me.rpgZertifizierung.Text = "Zertifizierung$"
    '
    'rpExport
    '
    Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport, Me.rpgVersandmodul})
    Me.rpExport.Name = "rpExport"
    Me.rpExport.Text = "Druck und Export$"
    '
    'rpgExport
    '
    Me.rpgExport.AllowTextClipping = False
    Me.rpgExport.ItemLinks.Add(Me.bbiPrintPreview)
    Me.rpgExport.ItemLinks.Add(Me.bbiExport)
    Me.rpgExport.ItemLinks.Add(Me.bsiRepTemplate)
    Me.rpgExport.ItemLinks.Add(Me.bbiAusdruckEinfachHolz)
    Me.rpgExport.ItemLinks.Add(Me.bbiEmailHab, False, "", "", True)
    Me.rpgExport.Name = "rpgExport"
    Me.rpgExport.Text = "Druck und Export$"
    '
    'rpgVersandmodul
    '
    Me.rpgVersandmodul.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
    Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruck)
    Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruckBckg)
    Me.rpgVersandmodul.Name = "rpgVersandmodul"
    Me.rpgVersandmodul.Text = "Versandmodul$"
    '
    'gcForm
    '
    Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.gcForm.Controls.Add(Me.sccLos)
    Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcForm.Location = New System.Drawing.Point(0, 150)
    Me.gcForm.Name = "gcForm"
    Me.gcForm.ShowCaption = False
    Me.gcForm.Size = New System.Drawing.Size(800, 610)
    Me.gcForm.TabIndex = 4
    Me.gcForm.Text = "GroupControl1"
    '
    'sccLos
    '
    Me.sccLos.Dock = System.Windows.Forms.DockStyle.Fill
    Me.sccLos.Horizontal = False
    Me.sccLos.Location = New System.Drawing.Point(0, 0)
    Me.sccLos.Name = "sccLos"
    '
    'sccLos.Panel1
    '
    Me.sccLos.Panel1.Controls.Add(Me.gcLosdaten)
    Me.sccLos.Panel1.MinSize = 150
    Me.sccLos.Panel1.Padding = New System.Windows.Forms.Padding(5)
    Me.sccLos.Panel1.Text = "Panel1"
    '
    'sccLos.Panel2
    '
    Me.sccLos.Panel2.Controls.Add(Me.xtcLosdaten)
    Me.sccLos.Panel2.MinSize = 350
    Me.sccLos.Panel2.Padding = New System.Windows.Forms.Padding(5)
    Me.sccLos.Panel2.Text = "Panel2"
    Me.sccLos.Size = New System.Drawing.Size(800, 610)
    Me.sccLos.TabIndex = 4
    '
    'gcLosdaten
    '
    Me.gcLosdaten.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcLosdaten.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcLosdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcLosdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcLosdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcLosdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcLosdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcLosdaten.Location = New System.Drawing.Point(5, 5)
    Me.gcLosdaten.MainView = Me.gvLosdaten
    Me.gcLosdaten.Name = "gcLosdaten"
    Me.gcLosdaten.Size = New System.Drawing.Size(790, 140)
    Me.gcLosdaten.TabIndex = 2
    Me.gcLosdaten.UseEmbeddedNavigator = True
    Me.gcLosdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLosdaten})
    '
    'gvLosdaten
    '
    Me.gvLosdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
    Me.gvLosdaten.GridControl = Me.gcLosdaten
    Me.gvLosdaten.Name = "gvLosdaten"
    Me.gvLosdaten.OptionsBehavior.Editable = False
    Me.gvLosdaten.OptionsCustomization.CustomizationFormSearchBoxVisible = True
    Me.gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvLosdaten.OptionsView.ColumnAutoWidth = False
    Me.gvLosdaten.OptionsView.ShowGroupPanel = False
    '
    'xtcLosdaten
    '
    Me.xtcLosdaten.Dock = System.Windows.Forms.DockStyle.Fill
    Me.xtcLosdaten.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[False]
    Me.xtcLosdaten.Location = New System.Drawing.Point(5, 5)
    Me.xtcLosdaten.Name = "xtcLosdaten"
    Me.xtcLosdaten.SelectedTabPage = Me.xtpLos
    Me.xtcLosdaten.Size = New System.Drawing.Size(790, 440)
    Me.xtcLosdaten.TabIndex = 3
    Me.xtcLosdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpLos, Me.xtpLosDoc})
    '
    'xtpLos
    '
    Me.xtpLos.Controls.Add(Me.xscLos)
    Me.xtpLos.Name = "xtpLos"
    Me.xtpLos.Size = New System.Drawing.Size(788, 415)
    Me.xtpLos.Text = "Losdaten$"
    '
    'xscLos
    '
    Me.xscLos.AutoScrollMargin = New System.Drawing.Size(5, 5)
    Me.xscLos.Controls.Add(Me.ucLos)
    Me.xscLos.Dock = System.Windows.Forms.DockStyle.Fill
    Me.xscLos.Location = New System.Drawing.Point(0, 0)
    Me.xscLos.Name = "xscLos"
    Me.xscLos.Size = New System.Drawing.Size(788, 415)
    Me.xscLos.TabIndex = 0
    '
    'ucLos
    '
    Me.ucLos.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ucLos.HabTab = ""
    Me.ucLos.IdHabKopf = 0
    Me.ucLos.IsReadOnly = False
    Me.ucLos.Location = New System.Drawing.Point(0, 0)
    Me.ucLos.Name = "ucLos"
    Me.ucLos.Size = New System.Drawing.Size(788, 415)
    Me.ucLos.TabIndex = 0
    '
    'xtpLosDoc
    '
    Me.xtpLosDoc.Controls.Add(Me.ucDocLos)
    Me.xtpLosDoc.Name = "xtpLosDoc"
    Me.xtpLosDoc.Size = New System.Drawing.Size(788, 415)
    Me.xtpLosDoc.Text = "Los-Anhang$"
    '
    'ucDocLos
    '
    Me.ucDocLos.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ucDocLos.HabTab = ""
    Me.ucDocLos.IdHabKopf = 0
    Me.ucDocLos.IsReadOnly = False
    Me.ucDocLos.Location = New System.Drawing.Point(0, 0)
    Me.ucDocLos.Name = "ucDocLos"
    Me.ucDocLos.Size = New System.Drawing.Size(788, 415)
    Me.ucDocLos.TabIndex = 0
    '
    'ucHabTabLosdaten
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.gcForm)
    Me.Controls.Add(Me.rcHAB)
    Me.MinimumSize = New System.Drawing.Size(800, 560)
    Me.Name = "ucHabTabLosdaten"
    Me.Size = New System.Drawing.Size(800, 760)
    CType(Me.rcHAB, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ribeiFontZoom, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcForm.ResumeLayout(False)
    CType(Me.sccLos.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.sccLos.Panel1.ResumeLayout(False)
    CType(Me.sccLos.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.sccLos.Panel2.ResumeLayout(False)
    CType(Me.sccLos, System.ComponentModel.ISupportInitialize).EndInit()
    Me.sccLos.ResumeLayout(False)
    CType(Me.gcLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.xtcLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtcLosdaten.ResumeLayout(False)
    Me.xtpLos.ResumeLayout(False)
    Me.xscLos.ResumeLayout(False)
    Me.xtpLosDoc.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
