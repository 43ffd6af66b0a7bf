Partial Class F_BRIRIVO_TA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BRIRIVO_TA))
		Me.rcTransAuft = New DevExpress.XtraBars.Ribbon.RibbonControl()
		Me.badcData = New DevExpress.XtraBars.BarAndDockingController(Me.components)
		Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
		Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiKoordinaten = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiBildAdd = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiBildDel = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiSenden = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiStorno = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiDruck = New DevExpress.XtraBars.BarButtonItem()
		Me.bciStorniert = New DevExpress.XtraBars.BarCheckItem()
		Me.bbiAbfrachtungsmeldung = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiReportPreview = New DevExpress.XtraBars.BarButtonItem()
		Me.pmReportPreview = New DevExpress.XtraBars.PopupMenu(Me.components)
		Me.bsiRepTemplate = New DevExpress.XtraBars.BarSubItem()
		Me.bbiNeuAbfOrt = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiRouteCalculate = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiBildExport = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiCreateVorlage = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiSubTransport = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiAnlieferbestetigung = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiCreateLieferschein = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiEUDR_Add = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiEUDR_Del = New DevExpress.XtraBars.BarButtonItem()
		Me.bciFreigaben = New DevExpress.XtraBars.BarCheckItem()
		Me.bciAbgeschlossen = New DevExpress.XtraBars.BarCheckItem()
		Me.bbiEUDR_New = New DevExpress.XtraBars.BarButtonItem()
		Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
		Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
		Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.rpgEUDR = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.rpgDruck = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.rpWeitereFunktionen = New DevExpress.XtraBars.Ribbon.RibbonPage()
		Me.rpgErweiterteSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
		Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
		Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
		Me.xtcTransAuft = New DevExpress.XtraTab.XtraTabControl()
		Me.xtpTransAuft = New DevExpress.XtraTab.XtraTabPage()
		Me.ucControlsTA = New ObneZo.ucBRIRIVO_ControlsTA()
		Me.xtpFreidaten = New DevExpress.XtraTab.XtraTabPage()
		Me.ucControlsFrei = New ObneZo.ucBRIRIVO_ControlsTAFrei()
		Me.xtpBilder = New DevExpress.XtraTab.XtraTabPage()
		Me.gcMainBilder = New DevExpress.XtraEditors.GroupControl()
		Me.uchStatus = New ObraBex.ucHelp()
		Me.ucdDatum = New ObraBex.ucDate()
		Me.gcBilder = New DevExpress.XtraGrid.GridControl()
		Me.gvBilder = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.peBilder = New DevExpress.XtraEditors.PictureEdit()
		Me.xtpStatus = New DevExpress.XtraTab.XtraTabPage()
		Me.ucLogistikStatus = New ObneZo.ucBRIRIVO_GridStatus()
		Me.xtpLieferschein = New DevExpress.XtraTab.XtraTabPage()
		Me.gcLieferschein = New DevExpress.XtraGrid.GridControl()
		Me.gvLieferschein = New DevExpress.XtraGrid.Views.Grid.GridView()
		Me.xtpZert = New DevExpress.XtraTab.XtraTabPage()
		Me.ucZert = New ObneZo.ucBRIRIVO_ControlsZert()
		Me.xtpEUDR = New DevExpress.XtraTab.XtraTabPage()
		Me.ucEudrData = New CalneRio.ucEUDRGrid()
		Me.xtpUnterschrift = New DevExpress.XtraTab.XtraTabPage()
		Me.ofdDatei = New System.Windows.Forms.OpenFileDialog()
		Me.ucUnterschrift = New ObneZo.ucBRIRIVO_Signature()
		Me.rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
		Me.bbiDocNeu = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiDocOpen = New DevExpress.XtraBars.BarButtonItem()
		Me.bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem()
		CType(Me.rcTransAuft, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.badcData, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pmReportPreview, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.xtcTransAuft, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.xtcTransAuft.SuspendLayout()
		Me.xtpTransAuft.SuspendLayout()
		Me.xtpFreidaten.SuspendLayout()
		Me.xtpBilder.SuspendLayout()
		CType(Me.gcMainBilder, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.gcMainBilder.SuspendLayout()
		CType(Me.gcBilder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gvBilder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.peBilder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.xtpStatus.SuspendLayout()
		Me.xtpLieferschein.SuspendLayout()
		CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gvLieferschein, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.xtpZert.SuspendLayout()
		Me.xtpEUDR.SuspendLayout()
		Me.SuspendLayout()
		'
		'rcTransAuft
		'
		Me.rcTransAuft.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcTransAuft.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
		Me.rcTransAuft.Controller = Me.badcData
		Me.rcTransAuft.ExpandCollapseItem.Id = 0
		Me.rcTransAuft.Images = Me.svgImageSmall
		Me.rcTransAuft.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcTransAuft.ExpandCollapseItem, Me.bbiAbbrechen, Me.bbiBearbeiten, Me.bbiInfo, Me.bbiLoschen, Me.bbiNeu, Me.bbiClose, Me.bbiSpeichern, Me.bbiSpeichernClose, Me.bbiExportToHTML, Me.bbiExportToMHT, Me.bbiExportToPDF, Me.bbiExportToRTF, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToXLSX, Me.bbiKoordinaten, Me.bbiBildAdd, Me.bbiBildDel, Me.bbiSenden, Me.bbiStorno, Me.bbiDruck, Me.bciStorniert, Me.bbiAbfrachtungsmeldung, Me.bbiReportPreview, Me.bsiRepTemplate, Me.bbiNeuAbfOrt, Me.bbiRouteCalculate, Me.bbiBildExport, Me.bbiCreateVorlage, Me.bbiSubTransport, Me.bbiAnlieferbestetigung, Me.bbiCreateLieferschein, Me.bbiEUDR_Add, Me.bbiEUDR_Del, Me.bciFreigaben, Me.bciAbgeschlossen, Me.bbiEUDR_New, Me.bbiDocNeu, Me.bbiDocOpen, Me.bbiDocLoschen})
		Me.rcTransAuft.LargeImages = Me.svgImageLarge
		Me.rcTransAuft.Location = New System.Drawing.Point(0, 0)
		Me.rcTransAuft.MaxItemId = 48
		Me.rcTransAuft.Name = "rcTransAuft"
		Me.rcTransAuft.PageHeaderItemLinks.Add(Me.bbiInfo)
		Me.rcTransAuft.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpWeitereFunktionen, Me.rpExport})
		Me.rcTransAuft.Size = New System.Drawing.Size(1088, 158)
		Me.rcTransAuft.StatusBar = Me.RibbonStatusBar
		'
		'badcData
		'
		Me.badcData.PaintStyleName = "Skin"
		Me.badcData.PropertiesBar.AllowLinkLighting = False
		Me.badcData.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
		'
		'bbiAbbrechen
		'
		Me.bbiAbbrechen.Caption = "Abbrechen$"
		Me.bbiAbbrechen.Id = 1
		Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
		Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
		Me.bbiAbbrechen.Name = "bbiAbbrechen"
		Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
		'bbiInfo
		'
		Me.bbiInfo.Caption = "Info$"
		Me.bbiInfo.Id = 5
		Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
		Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
		Me.bbiInfo.Name = "bbiInfo"
		'
		'bbiLoschen
		'
		Me.bbiLoschen.Caption = "Löschen$"
		Me.bbiLoschen.Id = 6
		Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
		Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
		Me.bbiLoschen.Name = "bbiLoschen"
		Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiNeu
		'
		Me.bbiNeu.Caption = "Neu$"
		Me.bbiNeu.Id = 7
		Me.bbiNeu.ImageOptions.ImageKey = "new"
		Me.bbiNeu.ImageOptions.LargeImageKey = "new"
		Me.bbiNeu.Name = "bbiNeu"
		Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiClose
		'
		Me.bbiClose.Caption = "Schließen$"
		Me.bbiClose.Id = 8
		Me.bbiClose.ImageOptions.ImageKey = "close"
		Me.bbiClose.ImageOptions.LargeImageKey = "close"
		Me.bbiClose.Name = "bbiClose"
		Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiSpeichern
		'
		Me.bbiSpeichern.Caption = "Speichern$"
		Me.bbiSpeichern.CausesValidation = True
		Me.bbiSpeichern.Id = 9
		Me.bbiSpeichern.ImageOptions.ImageKey = "save"
		Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
		Me.bbiSpeichern.Name = "bbiSpeichern"
		Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiSpeichernClose
		'
		Me.bbiSpeichernClose.Caption = "Speichern und schließen$"
		Me.bbiSpeichernClose.CausesValidation = True
		Me.bbiSpeichernClose.Id = 10
		Me.bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
		Me.bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
		Me.bbiSpeichernClose.Name = "bbiSpeichernClose"
		Me.bbiSpeichernClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
		'
		'bbiExportToHTML
		'
		Me.bbiExportToHTML.Caption = "Export to HTML"
		Me.bbiExportToHTML.Id = 13
		Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
		Me.bbiExportToHTML.Name = "bbiExportToHTML"
		'
		'bbiExportToMHT
		'
		Me.bbiExportToMHT.Caption = "Export to MHT"
		Me.bbiExportToMHT.Id = 14
		Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
		Me.bbiExportToMHT.Name = "bbiExportToMHT"
		'
		'bbiExportToPDF
		'
		Me.bbiExportToPDF.Caption = "Export to PDF"
		Me.bbiExportToPDF.Id = 15
		Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
		Me.bbiExportToPDF.Name = "bbiExportToPDF"
		'
		'bbiExportToRTF
		'
		Me.bbiExportToRTF.Caption = "Export to RTF"
		Me.bbiExportToRTF.Id = 16
		Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
		Me.bbiExportToRTF.Name = "bbiExportToRTF"
		'
		'bbiExportToText
		'
		Me.bbiExportToText.Caption = "Export to Text"
		Me.bbiExportToText.Id = 17
		Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
		Me.bbiExportToText.Name = "bbiExportToText"
		'
		'bbiExportToXLS
		'
		Me.bbiExportToXLS.Caption = "Export to XLS"
		Me.bbiExportToXLS.Id = 18
		Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
		Me.bbiExportToXLS.Name = "bbiExportToXLS"
		'
		'bbiExportToXLSX
		'
		Me.bbiExportToXLSX.Caption = "Export to XLSX"
		Me.bbiExportToXLSX.Id = 19
		Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
		Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
		'
		'bbiKoordinaten
		'
		Me.bbiKoordinaten.Caption = "Koordinaten$"
		Me.bbiKoordinaten.Id = 20
		Me.bbiKoordinaten.ImageOptions.ImageKey = "customerquicklocations"
		Me.bbiKoordinaten.ImageOptions.LargeImageKey = "customerquicklocations"
		Me.bbiKoordinaten.Name = "bbiKoordinaten"
		'
		'bbiBildAdd
		'
		Me.bbiBildAdd.Caption = "Bild upload$"
		Me.bbiBildAdd.Id = 22
		Me.bbiBildAdd.ImageOptions.ImageKey = "imageimport"
		Me.bbiBildAdd.ImageOptions.LargeImageKey = "imageimport"
		Me.bbiBildAdd.Name = "bbiBildAdd"
		'
		'bbiBildDel
		'
		Me.bbiBildDel.Caption = "Bild Löschen$"
		Me.bbiBildDel.Id = 23
		Me.bbiBildDel.ImageOptions.ImageKey = "snapdeletelist"
		Me.bbiBildDel.ImageOptions.LargeImageKey = "snapdeletelist"
		Me.bbiBildDel.Name = "bbiBildDel"
		Me.bbiBildDel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
		'
		'bbiSenden
		'
		Me.bbiSenden.Caption = "Senden$"
		Me.bbiSenden.Id = 25
		Me.bbiSenden.ImageOptions.ImageKey = "glyph_mail"
		Me.bbiSenden.ImageOptions.LargeImageKey = "glyph_mail"
		Me.bbiSenden.Name = "bbiSenden"
		'
		'bbiStorno
		'
		Me.bbiStorno.Caption = "Stornieren$"
		Me.bbiStorno.Id = 26
		Me.bbiStorno.ImageOptions.ImageKey = "actions_forbid"
		Me.bbiStorno.ImageOptions.LargeImageKey = "actions_forbid"
		Me.bbiStorno.Name = "bbiStorno"
		'
		'bbiDruck
		'
		Me.bbiDruck.Caption = "Druck$"
		Me.bbiDruck.Id = 27
		Me.bbiDruck.ImageOptions.ImageKey = "print"
		Me.bbiDruck.ImageOptions.LargeImageKey = "print"
		Me.bbiDruck.Name = "bbiDruck"
		'
		'bciStorniert
		'
		Me.bciStorniert.Caption = "Storniert"
		Me.bciStorniert.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
		Me.bciStorniert.Enabled = False
		Me.bciStorniert.Id = 28
		Me.bciStorniert.ImageOptions.ImageKey = "actions_forbid"
		Me.bciStorniert.ImageOptions.LargeImageKey = "actions_forbid"
		Me.bciStorniert.Name = "bciStorniert"
		'
		'bbiAbfrachtungsmeldung
		'
		Me.bbiAbfrachtungsmeldung.Caption = "Abfrachtungsmeldung$"
		Me.bbiAbfrachtungsmeldung.Id = 29
		Me.bbiAbfrachtungsmeldung.ImageOptions.ImageKey = "actions_list"
		Me.bbiAbfrachtungsmeldung.ImageOptions.LargeImageKey = "actions_list"
		Me.bbiAbfrachtungsmeldung.Name = "bbiAbfrachtungsmeldung"
		'
		'bbiReportPreview
		'
		Me.bbiReportPreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
		Me.bbiReportPreview.Caption = "Report Preview$"
		Me.bbiReportPreview.DropDownControl = Me.pmReportPreview
		Me.bbiReportPreview.Id = 26
		Me.bbiReportPreview.ImageOptions.ImageKey = "printarea"
		Me.bbiReportPreview.ImageOptions.LargeImageKey = "printarea"
		Me.bbiReportPreview.Name = "bbiReportPreview"
		'
		'pmReportPreview
		'
		Me.pmReportPreview.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
		Me.pmReportPreview.Name = "pmReportPreview"
		'
		'bsiRepTemplate
		'
		Me.bsiRepTemplate.Caption = "Rep Template$"
		Me.bsiRepTemplate.Id = 28
		Me.bsiRepTemplate.ImageOptions.ImageKey = "definename"
		Me.bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
		Me.bsiRepTemplate.Name = "bsiRepTemplate"
		'
		'bbiNeuAbfOrt
		'
		Me.bbiNeuAbfOrt.Caption = "Neu Abrachtungs Ort$"
		Me.bbiNeuAbfOrt.Id = 31
		Me.bbiNeuAbfOrt.ImageOptions.ImageKey = "mapit"
		Me.bbiNeuAbfOrt.ImageOptions.LargeImageKey = "mapit"
		Me.bbiNeuAbfOrt.Name = "bbiNeuAbfOrt"
		'
		'bbiRouteCalculate
		'
		Me.bbiRouteCalculate.Caption = "Route berechnen$"
		Me.bbiRouteCalculate.Id = 32
		Me.bbiRouteCalculate.ImageOptions.ImageKey = "3trafficlightsrimmed"
		Me.bbiRouteCalculate.ImageOptions.LargeImageKey = "3trafficlightsrimmed"
		Me.bbiRouteCalculate.Name = "bbiRouteCalculate"
		'
		'bbiBildExport
		'
		Me.bbiBildExport.Caption = "Bild exportieren$"
		Me.bbiBildExport.Id = 33
		Me.bbiBildExport.ImageOptions.ImageKey = "exportdiagram_jpeg"
		Me.bbiBildExport.ImageOptions.LargeImageKey = "exportdiagram_jpeg"
		Me.bbiBildExport.Name = "bbiBildExport"
		'
		'bbiCreateVorlage
		'
		Me.bbiCreateVorlage.Caption = "Vorlage erstellen$"
		Me.bbiCreateVorlage.Id = 34
		Me.bbiCreateVorlage.ImageOptions.ImageKey = "newproduct"
		Me.bbiCreateVorlage.ImageOptions.LargeImageKey = "newproduct"
		Me.bbiCreateVorlage.Name = "bbiCreateVorlage"
		'
		'bbiSubTransport
		'
		Me.bbiSubTransport.Caption = "Sub Transport$"
		Me.bbiSubTransport.Id = 35
		Me.bbiSubTransport.ImageOptions.ImageKey = "travel_doorhanger"
		Me.bbiSubTransport.ImageOptions.LargeImageKey = "travel_doorhanger"
		Me.bbiSubTransport.Name = "bbiSubTransport"
		'
		'bbiAnlieferbestetigung
		'
		Me.bbiAnlieferbestetigung.Caption = "Zufuhrschein$"
		Me.bbiAnlieferbestetigung.Id = 36
		Me.bbiAnlieferbestetigung.ImageOptions.ImageKey = "bo_contract"
		Me.bbiAnlieferbestetigung.ImageOptions.LargeImageKey = "bo_contract"
		Me.bbiAnlieferbestetigung.Name = "bbiAnlieferbestetigung"
		'
		'bbiCreateLieferschein
		'
		Me.bbiCreateLieferschein.Caption = "Lieferschein erstellen$"
		Me.bbiCreateLieferschein.Id = 37
		Me.bbiCreateLieferschein.ImageOptions.ImageKey = "shipment"
		Me.bbiCreateLieferschein.ImageOptions.LargeImageKey = "shipment"
		Me.bbiCreateLieferschein.Name = "bbiCreateLieferschein"
		'
		'bbiEUDR_Add
		'
		Me.bbiEUDR_Add.Caption = "EUDR Add$"
		Me.bbiEUDR_Add.Id = 38
		Me.bbiEUDR_Add.ImageOptions.ImageKey = "actions_add"
		Me.bbiEUDR_Add.ImageOptions.LargeImageKey = "actions_add"
		Me.bbiEUDR_Add.Name = "bbiEUDR_Add"
		'
		'bbiEUDR_Del
		'
		Me.bbiEUDR_Del.Caption = "EUDR Del$"
		Me.bbiEUDR_Del.Id = 39
		Me.bbiEUDR_Del.ImageOptions.ImageKey = "actions_remove"
		Me.bbiEUDR_Del.ImageOptions.LargeImageKey = "actions_remove"
		Me.bbiEUDR_Del.Name = "bbiEUDR_Del"
		'
		'bciFreigaben
		'
		Me.bciFreigaben.Caption = "Freigaben$"
		Me.bciFreigaben.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
		Me.bciFreigaben.Id = 40
		Me.bciFreigaben.ImageOptions.ImageKey = "security_key"
		Me.bciFreigaben.ImageOptions.LargeImageKey = "security_key"
		Me.bciFreigaben.Name = "bciFreigaben"
		'
		'bciAbgeschlossen
		'
		Me.bciAbgeschlossen.Caption = "Abgeschlossen$"
		Me.bciAbgeschlossen.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
		Me.bciAbgeschlossen.Id = 43
		Me.bciAbgeschlossen.ImageOptions.ImageKey = "bo_security_permission"
		Me.bciAbgeschlossen.ImageOptions.LargeImageKey = "bo_security_permission"
		Me.bciAbgeschlossen.Name = "bciAbgeschlossen"
		'
		'bbiEUDR_New
		'
		Me.bbiEUDR_New.Caption = "New$"
		Me.bbiEUDR_New.Id = 44
		Me.bbiEUDR_New.ImageOptions.ImageKey = "new"
		Me.bbiEUDR_New.ImageOptions.LargeImageKey = "new"
		Me.bbiEUDR_New.Name = "bbiEUDR_New"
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
		'
		'rpMainMenu
		'
		Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgDokumenten, Me.rpgEUDR, Me.rpgDruck, Me.rpgInfo, Me.rpgClose})
		Me.rpMainMenu.Name = "rpMainMenu"
		Me.rpMainMenu.Text = "Hauptmenu$"
		'
		'rpgAktionen
		'
		Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
		Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
		Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
		Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
		Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
		Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
		Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
		Me.rpgAktionen.Name = "rpgAktionen"
		Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
		Me.rpgAktionen.Text = "Aktionen$"
		'
		'rpgSpecialAktionen
		'
		Me.rpgSpecialAktionen.AllowTextClipping = False
		Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCreateVorlage)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCreateLieferschein)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiBildAdd)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiBildDel)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiBildExport)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStorno)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSenden)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciStorniert)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciFreigaben)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciAbgeschlossen)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbfrachtungsmeldung)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAnlieferbestetigung)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiNeuAbfOrt)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiRouteCalculate)
		Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSubTransport)
		Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
		Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
		'
		'rpgEUDR
		'
		Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_New)
		Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_Add)
		Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_Del)
		Me.rpgEUDR.Name = "rpgEUDR"
		Me.rpgEUDR.Text = "EUDR$"
		'
		'rpgDruck
		'
		Me.rpgDruck.ItemLinks.Add(Me.bbiDruck)
		Me.rpgDruck.ItemLinks.Add(Me.bsiRepTemplate)
		Me.rpgDruck.Name = "rpgDruck"
		Me.rpgDruck.Text = "Druck"
		'
		'rpgInfo
		'
		Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
		Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
		Me.rpgInfo.Name = "rpgInfo"
		Me.rpgInfo.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
		Me.rpgInfo.Text = "Info$"
		Me.rpgInfo.Visible = False
		'
		'rpgClose
		'
		Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
		Me.rpgClose.ItemLinks.Add(Me.bbiClose)
		Me.rpgClose.Name = "rpgClose"
		Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
		Me.rpgClose.Text = "Beenden$"
		'
		'rpWeitereFunktionen
		'
		Me.rpWeitereFunktionen.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgErweiterteSpecialAktionen})
		Me.rpWeitereFunktionen.Name = "rpWeitereFunktionen"
		Me.rpWeitereFunktionen.Text = "Weitere Funktionen$"
		'
		'rpgErweiterteSpecialAktionen
		'
		Me.rpgErweiterteSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
		Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiKoordinaten)
		Me.rpgErweiterteSpecialAktionen.Name = "rpgErweiterteSpecialAktionen"
		Me.rpgErweiterteSpecialAktionen.Text = "Erweiterte Spezial Aktionen$"
		'
		'rpExport
		'
		Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport})
		Me.rpExport.Name = "rpExport"
		Me.rpExport.Text = "Druck und Export$"
		'
		'rpgExport
		'
		Me.rpgExport.AllowTextClipping = False
		Me.rpgExport.ItemLinks.Add(Me.bbiReportPreview)
		Me.rpgExport.Name = "rpgExport"
		Me.rpgExport.Text = "Druck und Export$"
		'
		'RibbonStatusBar
		'
		Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 807)
		Me.RibbonStatusBar.Name = "RibbonStatusBar"
		Me.RibbonStatusBar.Ribbon = Me.rcTransAuft
		Me.RibbonStatusBar.Size = New System.Drawing.Size(1088, 24)
		'
		'pmExport
		'
		Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
		Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
		Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
		Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
		Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
		Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
		Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
		Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
		Me.pmExport.Name = "pmExport"
		Me.pmExport.Ribbon = Me.rcTransAuft
		'
		'xtcTransAuft
		'
		Me.xtcTransAuft.Dock = System.Windows.Forms.DockStyle.Fill
		Me.xtcTransAuft.HeaderButtons = DevExpress.XtraTab.TabButtons.None
		Me.xtcTransAuft.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
		Me.xtcTransAuft.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
		Me.xtcTransAuft.Location = New System.Drawing.Point(0, 158)
		Me.xtcTransAuft.Name = "xtcTransAuft"
		Me.xtcTransAuft.SelectedTabPage = Me.xtpTransAuft
		Me.xtcTransAuft.Size = New System.Drawing.Size(1088, 649)
		Me.xtcTransAuft.TabIndex = 6
		Me.xtcTransAuft.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpTransAuft, Me.xtpFreidaten, Me.xtpBilder, Me.xtpStatus, Me.xtpLieferschein, Me.xtpZert, Me.xtpEUDR, Me.xtpUnterschrift})
		'
		'xtpTransAuft
		'
		Me.xtpTransAuft.Controls.Add(Me.ucControlsTA)
		Me.xtpTransAuft.Name = "xtpTransAuft"
		Me.xtpTransAuft.Size = New System.Drawing.Size(982, 647)
		Me.xtpTransAuft.Text = "Transportauftrag$"
		'
		'ucControlsTA
		'
		Me.ucControlsTA.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ucControlsTA.Location = New System.Drawing.Point(0, 0)
		Me.ucControlsTA.Name = "ucControlsTA"
		Me.ucControlsTA.Size = New System.Drawing.Size(982, 647)
		Me.ucControlsTA.TabIndex = 0
		'
		'xtpFreidaten
		'
		Me.xtpFreidaten.Controls.Add(Me.ucControlsFrei)
		Me.xtpFreidaten.Name = "xtpFreidaten"
		Me.xtpFreidaten.Size = New System.Drawing.Size(982, 647)
		Me.xtpFreidaten.Text = "Freidaten$"
		'
		'ucControlsFrei
		'
		Me.ucControlsFrei.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ucControlsFrei.Id_Kopf = 0
		Me.ucControlsFrei.Location = New System.Drawing.Point(0, 0)
		Me.ucControlsFrei.Name = "ucControlsFrei"
		Me.ucControlsFrei.Size = New System.Drawing.Size(982, 647)
		Me.ucControlsFrei.TabIndex = 0
		'
		'xtpBilder
		'
		Me.xtpBilder.Controls.Add(Me.gcMainBilder)
		Me.xtpBilder.Controls.Add(Me.gcBilder)
		Me.xtpBilder.Controls.Add(Me.peBilder)
		Me.xtpBilder.Name = "xtpBilder"
		Me.xtpBilder.Size = New System.Drawing.Size(982, 647)
		Me.xtpBilder.Text = "Bilder$"
		'
		'gcMainBilder
		'
		Me.gcMainBilder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.gcMainBilder.Controls.Add(Me.uchStatus)
		Me.gcMainBilder.Controls.Add(Me.ucdDatum)
		Me.gcMainBilder.Location = New System.Drawing.Point(5, 580)
		Me.gcMainBilder.Name = "gcMainBilder"
		Me.gcMainBilder.ShowCaption = False
		Me.gcMainBilder.Size = New System.Drawing.Size(350, 51)
		Me.gcMainBilder.TabIndex = 7
		'
		'uchStatus
		'
		Me.uchStatus.Location = New System.Drawing.Point(5, 25)
		Me.uchStatus.Margin = New System.Windows.Forms.Padding(0)
		Me.uchStatus.Name = "uchStatus"
		Me.uchStatus.Size = New System.Drawing.Size(340, 20)
		Me.uchStatus.TabIndex = 3
		Me.uchStatus.ValueCaption = "Status$"
		Me.uchStatus.valueDataTableSQL = Nothing
		Me.uchStatus.ValueModel = Nothing
		Me.uchStatus.ValueRequired = True
		Me.uchStatus.ValueSizeLong = True
		'
		'ucdDatum
		'
		Me.ucdDatum.Location = New System.Drawing.Point(5, 5)
		Me.ucdDatum.Name = "ucdDatum"
		Me.ucdDatum.Size = New System.Drawing.Size(170, 20)
		Me.ucdDatum.TabIndex = 2
		Me.ucdDatum.Value = ""
		Me.ucdDatum.ValueCaption = "Datum$"
		Me.ucdDatum.ValueLongVisible = False
		Me.ucdDatum.ValueRequired = True
		'
		'gcBilder
		'
		Me.gcBilder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		'
		'
		'
		Me.gcBilder.EmbeddedNavigator.Buttons.Append.Visible = False
		Me.gcBilder.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
		Me.gcBilder.EmbeddedNavigator.Buttons.Edit.Visible = False
		Me.gcBilder.EmbeddedNavigator.Buttons.EndEdit.Visible = False
		Me.gcBilder.EmbeddedNavigator.Buttons.Remove.Visible = False
		Me.gcBilder.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
		Me.gcBilder.Location = New System.Drawing.Point(5, 5)
		Me.gcBilder.MainView = Me.gvBilder
		Me.gcBilder.Name = "gcBilder"
		Me.gcBilder.Size = New System.Drawing.Size(350, 570)
		Me.gcBilder.TabIndex = 5
		Me.gcBilder.UseEmbeddedNavigator = True
		Me.gcBilder.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvBilder})
		'
		'gvBilder
		'
		Me.gvBilder.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
		Me.gvBilder.GridControl = Me.gcBilder
		Me.gvBilder.Name = "gvBilder"
		Me.gvBilder.OptionsBehavior.Editable = False
		Me.gvBilder.OptionsSelection.EnableAppearanceFocusedCell = False
		Me.gvBilder.OptionsView.ShowGroupPanel = False
		'
		'peBilder
		'
		Me.peBilder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.peBilder.Location = New System.Drawing.Point(360, 5)
		Me.peBilder.Name = "peBilder"
		Me.peBilder.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
		Me.peBilder.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
		Me.peBilder.Size = New System.Drawing.Size(600, 630)
		Me.peBilder.TabIndex = 6
		'
		'xtpStatus
		'
		Me.xtpStatus.Controls.Add(Me.ucLogistikStatus)
		Me.xtpStatus.Name = "xtpStatus"
		Me.xtpStatus.Size = New System.Drawing.Size(982, 647)
		Me.xtpStatus.Text = "Status$"
		'
		'ucLogistikStatus
		'
		Me.ucLogistikStatus.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ucLogistikStatus.Id_Kopf = 0
		Me.ucLogistikStatus.Location = New System.Drawing.Point(0, 0)
		Me.ucLogistikStatus.Name = "ucLogistikStatus"
		Me.ucLogistikStatus.Padding = New System.Windows.Forms.Padding(5)
		Me.ucLogistikStatus.Size = New System.Drawing.Size(982, 647)
		Me.ucLogistikStatus.TabIndex = 0
		Me.ucLogistikStatus.TableName = ""
		'
		'xtpLieferschein
		'
		Me.xtpLieferschein.Controls.Add(Me.gcLieferschein)
		Me.xtpLieferschein.Name = "xtpLieferschein"
		Me.xtpLieferschein.Size = New System.Drawing.Size(982, 647)
		Me.xtpLieferschein.Text = "Lieferschein$"
		'
		'gcLieferschein
		'
		Me.gcLieferschein.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		'
		'
		'
		Me.gcLieferschein.EmbeddedNavigator.Buttons.Append.Visible = False
		Me.gcLieferschein.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
		Me.gcLieferschein.EmbeddedNavigator.Buttons.Edit.Visible = False
		Me.gcLieferschein.EmbeddedNavigator.Buttons.EndEdit.Visible = False
		Me.gcLieferschein.EmbeddedNavigator.Buttons.Remove.Visible = False
		Me.gcLieferschein.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
		Me.gcLieferschein.Location = New System.Drawing.Point(5, 5)
		Me.gcLieferschein.MainView = Me.gvLieferschein
		Me.gcLieferschein.Name = "gcLieferschein"
		Me.gcLieferschein.Size = New System.Drawing.Size(950, 630)
		Me.gcLieferschein.TabIndex = 7
		Me.gcLieferschein.UseEmbeddedNavigator = True
		Me.gcLieferschein.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLieferschein})
		'
		'gvLieferschein
		'
		Me.gvLieferschein.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
		Me.gvLieferschein.GridControl = Me.gcLieferschein
		Me.gvLieferschein.Name = "gvLieferschein"
		Me.gvLieferschein.OptionsBehavior.Editable = False
		Me.gvLieferschein.OptionsSelection.EnableAppearanceFocusedCell = False
		Me.gvLieferschein.OptionsView.ShowGroupPanel = False
		'
		'xtpZert
		'
		Me.xtpZert.Controls.Add(Me.ucZert)
		Me.xtpZert.Name = "xtpZert"
		Me.xtpZert.Size = New System.Drawing.Size(982, 647)
		Me.xtpZert.Text = "Zertifizierungen$"
		'
		'ucZert
		'
		Me.ucZert.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ucZert.Id_Kopf = 0
		Me.ucZert.Location = New System.Drawing.Point(0, 0)
		Me.ucZert.Name = "ucZert"
		Me.ucZert.Size = New System.Drawing.Size(982, 647)
		Me.ucZert.TabIndex = 7
		'
		'xtpEUDR
		'
		Me.xtpEUDR.Controls.Add(Me.ucEudrData)
		Me.xtpEUDR.Name = "xtpEUDR"
		Me.xtpEUDR.Size = New System.Drawing.Size(982, 647)
		Me.xtpEUDR.Text = "EUDR$"
		'
		'ucEudrData
		'
		Me.ucEudrData.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ucEudrData.Location = New System.Drawing.Point(0, 0)
		Me.ucEudrData.Name = "ucEudrData"
		Me.ucEudrData.Size = New System.Drawing.Size(982, 647)
		Me.ucEudrData.TabIndex = 6
		'
		'xtpUnterschrift
		'
		Me.xtpUnterschrift.Name = "xtpUnterschrift"
		Me.xtpUnterschrift.Controls.Add(Me.ucUnterschrift)
		Me.xtpUnterschrift.Size = New System.Drawing.Size(982, 647)
		Me.xtpUnterschrift.Text = "Unterschrift$"
		'
		'ofdDatei
		'
		Me.ofdDatei.FileName = "OpenFileDialog1"
		'
		'ucUnterschrift
		'
		Me.ucUnterschrift.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ucUnterschrift.Id_Kopf = 0
		Me.ucUnterschrift.Location = New System.Drawing.Point(1, 1)
		Me.ucUnterschrift.Name = "ucUnterschrift"
		Me.ucUnterschrift.Size = New System.Drawing.Size(971, 647)
		Me.ucUnterschrift.TabIndex = 8
		'
		'rpgDokumenten
		'
		Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
		Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
		Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
		Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
		Me.rpgDokumenten.Name = "rpgDokumenten"
		Me.rpgDokumenten.Text = "Dokumenten$"
		'
		'bbiDocNeu
		'
		Me.bbiDocNeu.Caption = "DocNeu$"
		Me.bbiDocNeu.Id = 45
		Me.bbiDocNeu.Name = "bbiDocNeu"
		Me.bbiDocNeu.ImageOptions.ImageKey = "addfile"
		Me.bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
		'
		'bbiDocOpen
		'
		Me.bbiDocOpen.Caption = "DocOpen$"
		Me.bbiDocOpen.Id = 46
		Me.bbiDocOpen.Name = "bbiDocOpen"
		Me.bbiDocOpen.ImageOptions.ImageKey = "open2"
		Me.bbiDocOpen.ImageOptions.LargeImageKey = "open2"
		'
		'bbiDocLoschen
		'
		Me.bbiDocLoschen.Caption = "DocLoschen$"
		Me.bbiDocLoschen.Id = 47
		Me.bbiDocLoschen.Name = "bbiDocLoschen"
		Me.bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
		Me.bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
		'
		'F_BRIRIVO_TA
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1088, 831)
		Me.Controls.Add(Me.xtcTransAuft)
		Me.Controls.Add(Me.rcTransAuft)
		Me.Controls.Add(Me.RibbonStatusBar)
		Me.IconOptions.Icon = CType(resources.GetObject("F_BRIRIVO_TA.IconOptions.Icon"), System.Drawing.Icon)
		Me.MinimumSize = New System.Drawing.Size(1090, 829)
		Me.Name = "F_BRIRIVO_TA"
		Me.Ribbon = Me.rcTransAuft
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.StatusBar = Me.RibbonStatusBar
		Me.Text = "Transportauftrag"
		CType(Me.rcTransAuft, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.badcData, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pmReportPreview, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.xtcTransAuft, System.ComponentModel.ISupportInitialize).EndInit()
		Me.xtcTransAuft.ResumeLayout(False)
		Me.xtpTransAuft.ResumeLayout(False)
		Me.xtpFreidaten.ResumeLayout(False)
		Me.xtpBilder.ResumeLayout(False)
		CType(Me.gcMainBilder, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gcMainBilder.ResumeLayout(False)
		CType(Me.gcBilder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gvBilder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.peBilder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.xtpStatus.ResumeLayout(False)
		Me.xtpLieferschein.ResumeLayout(False)
		CType(Me.gcLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gvLieferschein, System.ComponentModel.ISupportInitialize).EndInit()
		Me.xtpZert.ResumeLayout(False)
		Me.xtpEUDR.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
