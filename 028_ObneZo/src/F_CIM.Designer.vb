Partial Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_CIM))
        Me.rcTA = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcData = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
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
        Me.bbiBahnAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBahnDel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPDFfrachtbrief = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBahnMove = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbgliechZuruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbgleich = New DevExpress.XtraBars.BarButtonItem()
        Me.bciFreigaben = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiHabOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiVersandMailDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiVersandMailDruckBckg = New DevExpress.XtraBars.BarButtonItem()
        Me.bcifreigabeFurAbgleich = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiAbgleichLfs = New DevExpress.XtraBars.BarButtonItem()
        Me.bciAbgeschlossen = New DevExpress.XtraBars.BarCheckItem()
        Me.bciStorniert = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiStorno = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiXMLfrachtbrief = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEUDR_New = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEUDR_Add = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEUDR_Del = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgBahn = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgEUDR = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgVersandmodul = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.pmReport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.gcKopf = New DevExpress.XtraEditors.GroupControl()
        Me.uchStatus = New ObraBex.ucHelp()
        Me.uchAclOrg = New ObraBex.ucHelp()
        Me.uchVertragKV = New ObraBex.ucHelp()
        Me.uctVersandNr = New ObraBex.ucText()
        Me.uctNHM = New ObraBex.ucText()
        Me.uctGVID = New ObraBex.ucText()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.ucdAusstellungsdatum = New ObraBex.ucDate()
        Me.uchTransportmittel = New ObraBex.ucHelp()
        Me.uctTransportmittelNr = New ObraBex.ucText()
        Me.uchAnnahmescheinNr = New ObraBex.ucHelp()
        Me.uchBereitsmeldungNr = New ObraBex.ucHelp()
        Me.uctCIMNummer = New ObraBex.ucText()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.xtcCIM = New JalviVia.MyTabControl()
        Me.xtpKopf = New DevExpress.XtraTab.XtraTabPage()
        Me.xtcEVU = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpBahnEmpty = New DevExpress.XtraTab.XtraTabPage()
        Me.ucCIM_Empty = New ObneZo.ucCIM_EVU()
        Me.xtpBahnInland = New DevExpress.XtraTab.XtraTabPage()
        Me.ucCIM_Inland = New ObneZo.ucCIM_EVU()
        Me.xtpBahnAusland = New DevExpress.XtraTab.XtraTabPage()
        Me.ucCIM_Ausland = New ObneZo.ucCIM_EVU()
        Me.xtpBahnBinnen = New DevExpress.XtraTab.XtraTabPage()
        Me.ucCIM_Binnen = New ObneZo.ucCIM_EVU()
        Me.gcKopfFrei = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelTable4 = New ObraBex.ucHelp()
        Me.uchRelTable5 = New ObraBex.ucHelp()
        Me.ucnFreiNum5 = New ObraBex.ucNumber()
        Me.ucnFreiNum4 = New ObraBex.ucNumber()
        Me.uctFreiText5 = New ObraBex.ucText()
        Me.uctFreiText4 = New ObraBex.ucText()
        Me.ucdFreiDatum5 = New ObraBex.ucDate()
        Me.ucdFreiDatum4 = New ObraBex.ucDate()
        Me.uchRelTable3 = New ObraBex.ucHelp()
        Me.uctFreiText3 = New ObraBex.ucText()
        Me.uchRelTable2 = New ObraBex.ucHelp()
        Me.uctFreiText2 = New ObraBex.ucText()
        Me.uchRelTable1 = New ObraBex.ucHelp()
        Me.ucnFreiNum3 = New ObraBex.ucNumber()
        Me.ucnFreiNum2 = New ObraBex.ucNumber()
        Me.ucnFreiNum1 = New ObraBex.ucNumber()
        Me.uctFreiText1 = New ObraBex.ucText()
        Me.ucdFreiDatum3 = New ObraBex.ucDate()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.xtpVermarktung = New DevExpress.XtraTab.XtraTabPage()
        Me.gcVermData = New DevExpress.XtraGrid.GridControl()
        Me.gvVermData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.riceKunde = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.riceVertrag = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.xtpHAB = New DevExpress.XtraTab.XtraTabPage()
        Me.gcHAB = New DevExpress.XtraGrid.GridControl()
        Me.gvHAB = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpLFS = New DevExpress.XtraTab.XtraTabPage()
        Me.gcLFS = New DevExpress.XtraGrid.GridControl()
        Me.gvLFS = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpEUDR = New DevExpress.XtraTab.XtraTabPage()
        Me.ucEudrData = New CalneRio.ucEUDRGrid()
        Me.xtpStatus = New DevExpress.XtraTab.XtraTabPage()
        Me.gcStatus = New DevExpress.XtraGrid.GridControl()
        Me.gvStatus = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.rcTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKopf.SuspendLayout()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.xtcCIM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcCIM.SuspendLayout()
        Me.xtpKopf.SuspendLayout()
        CType(Me.xtcEVU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcEVU.SuspendLayout()
        Me.xtpBahnEmpty.SuspendLayout()
        Me.xtpBahnInland.SuspendLayout()
        Me.xtpBahnAusland.SuspendLayout()
        Me.xtpBahnBinnen.SuspendLayout()
        CType(Me.gcKopfFrei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKopfFrei.SuspendLayout()
        Me.xtpVermarktung.SuspendLayout()
        CType(Me.gcVermData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVermData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riceKunde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riceVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpHAB.SuspendLayout()
        CType(Me.gcHAB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHAB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpLFS.SuspendLayout()
        CType(Me.gcLFS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLFS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpEUDR.SuspendLayout()
        Me.xtpStatus.SuspendLayout()
        CType(Me.gcStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcTA
        '
        Me.rcTA.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcTA.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcTA.Controller = Me.badcData
        Me.rcTA.ExpandCollapseItem.Id = 0
        Me.rcTA.Images = Me.svgImageSmall
        Me.rcTA.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcTA.ExpandCollapseItem, Me.bbiAbbrechen, Me.bbiBearbeiten, Me.bbiInfo, Me.bbiClose, Me.bbiSpeichern, Me.bbiSpeichernClose, Me.bbiExportToHTML, Me.bbiExportToMHT, Me.bbiExportToPDF, Me.bbiExportToRTF, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToXLSX, Me.bbiBahnAdd, Me.bbiBahnDel, Me.bbiPDFfrachtbrief, Me.bbiBahnMove, Me.bbiAbgliechZuruck, Me.bbiAbgleich, Me.bciFreigaben, Me.bbiHabOpen, Me.bbiVersandMailDruck, Me.bbiVersandMailDruckBckg, Me.bcifreigabeFurAbgleich, Me.bbiAbgleichLfs, Me.bciAbgeschlossen, Me.bciStorniert, Me.bbiStorno, Me.bbiXMLfrachtbrief, Me.bbiEUDR_New, Me.bbiEUDR_Add, Me.bbiEUDR_Del})
        Me.rcTA.LargeImages = Me.svgImageLarge
        Me.rcTA.Location = New System.Drawing.Point(0, 0)
        Me.rcTA.MaxItemId = 56
        Me.rcTA.Name = "rcTA"
        Me.rcTA.PageHeaderItemLinks.Add(Me.bbiInfo)
        Me.rcTA.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.rcTA.Size = New System.Drawing.Size(1140, 158)
        Me.rcTA.StatusBar = Me.RibbonStatusBar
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
        Me.svgImageSmall.Add("ExportToXML", "MidetorSVGImageGallery.Icons.ExportToXML.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("travel_forest", "MidetorSVGImageGallery.Icons.travel_forest.svg", "MidetorSVGImageGallery")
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
        Me.bbiExportToText.ImageOptions.ImageKey = "cellsautoheight"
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
        'bbiBahnAdd
        '
        Me.bbiBahnAdd.Caption = "Hinzufügen$"
        Me.bbiBahnAdd.Id = 37
        Me.bbiBahnAdd.ImageOptions.ImageKey = "actions_add"
        Me.bbiBahnAdd.ImageOptions.LargeImageKey = "actions_add"
        Me.bbiBahnAdd.Name = "bbiBahnAdd"
        '
        'bbiBahnDel
        '
        Me.bbiBahnDel.Caption = "Löschen$"
        Me.bbiBahnDel.Id = 38
        Me.bbiBahnDel.ImageOptions.ImageKey = "actions_remove"
        Me.bbiBahnDel.ImageOptions.LargeImageKey = "actions_remove"
        Me.bbiBahnDel.Name = "bbiBahnDel"
        '
        'bbiPDFfrachtbrief
        '
        Me.bbiPDFfrachtbrief.Caption = "eFrachtbrief$"
        Me.bbiPDFfrachtbrief.Id = 39
        Me.bbiPDFfrachtbrief.ImageOptions.ImageKey = "documentpdf"
        Me.bbiPDFfrachtbrief.ImageOptions.LargeImageKey = "documentpdf"
        Me.bbiPDFfrachtbrief.Name = "bbiPDFfrachtbrief"
        '
        'bbiBahnMove
        '
        Me.bbiBahnMove.Caption = "Bahn verschieben$ "
        Me.bbiBahnMove.Id = 40
        Me.bbiBahnMove.ImageOptions.ImageKey = "travel_train"
        Me.bbiBahnMove.ImageOptions.LargeImageKey = "travel_train"
        Me.bbiBahnMove.Name = "bbiBahnMove"
        '
        'bbiAbgliechZuruck
        '
        Me.bbiAbgliechZuruck.Caption = "Abgleich zurücksetzen$"
        Me.bbiAbgliechZuruck.Id = 41
        Me.bbiAbgliechZuruck.ImageOptions.ImageKey = "undo"
        Me.bbiAbgliechZuruck.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbgliechZuruck.Name = "bbiAbgliechZuruck"
        '
        'bbiAbgleich
        '
        Me.bbiAbgleich.Caption = "CIM/HAB Abgleichen$"
        Me.bbiAbgleich.Id = 42
        Me.bbiAbgleich.ImageOptions.ImageKey = "functionscompatibility"
        Me.bbiAbgleich.ImageOptions.LargeImageKey = "functionscompatibility"
        Me.bbiAbgleich.Name = "bbiAbgleich"
        '
        'bciFreigaben
        '
        Me.bciFreigaben.Caption = "Freigabe$"
        Me.bciFreigaben.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciFreigaben.Id = 43
        Me.bciFreigaben.ImageOptions.ImageKey = "security_key"
        Me.bciFreigaben.ImageOptions.LargeImageKey = "security_key"
        Me.bciFreigaben.Name = "bciFreigaben"
        '
        'bbiHabOpen
        '
        Me.bbiHabOpen.Caption = "Hab$"
        Me.bbiHabOpen.Id = 44
        Me.bbiHabOpen.ImageOptions.ImageKey = "actions_edit"
        Me.bbiHabOpen.ImageOptions.LargeImageKey = "actions_edit"
        Me.bbiHabOpen.Name = "bbiHabOpen"
        '
        'bbiVersandMailDruck
        '
        Me.bbiVersandMailDruck.Caption = "VersandMailDruck$"
        Me.bbiVersandMailDruck.Id = 45
        Me.bbiVersandMailDruck.ImageOptions.ImageKey = "actions_send"
        Me.bbiVersandMailDruck.ImageOptions.LargeImageKey = "actions_send"
        Me.bbiVersandMailDruck.Name = "bbiVersandMailDruck"
        '
        'bbiVersandMailDruckBckg
        '
        Me.bbiVersandMailDruckBckg.Caption = "VersandMailDruck Background$"
        Me.bbiVersandMailDruckBckg.Id = 46
        Me.bbiVersandMailDruckBckg.ImageOptions.ImageKey = "actions_send"
        Me.bbiVersandMailDruckBckg.ImageOptions.LargeImageKey = "actions_send"
        Me.bbiVersandMailDruckBckg.Name = "bbiVersandMailDruckBckg"
        '
        'bcifreigabeFurAbgleich
        '
        Me.bcifreigabeFurAbgleich.Caption = "Freigabe fur Abgleich$"
        Me.bcifreigabeFurAbgleich.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bcifreigabeFurAbgleich.Id = 47
        Me.bcifreigabeFurAbgleich.ImageOptions.ImageKey = "security_key"
        Me.bcifreigabeFurAbgleich.ImageOptions.LargeImageKey = "security_key"
        Me.bcifreigabeFurAbgleich.Name = "bcifreigabeFurAbgleich"
        '
        'bbiAbgleichLfs
        '
        Me.bbiAbgleichLfs.Caption = "CIM/TDN Abgleichen$"
        Me.bbiAbgleichLfs.Id = 48
        Me.bbiAbgleichLfs.ImageOptions.ImageKey = "functionscompatibility"
        Me.bbiAbgleichLfs.ImageOptions.LargeImageKey = "functionscompatibility"
        Me.bbiAbgleichLfs.Name = "bbiAbgleichLfs"
        '
        'bciAbgeschlossen
        '
        Me.bciAbgeschlossen.Caption = "Abgeschlossen$"
        Me.bciAbgeschlossen.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciAbgeschlossen.Id = 49
        Me.bciAbgeschlossen.ImageOptions.ImageKey = "bo_security_permission"
        Me.bciAbgeschlossen.ImageOptions.LargeImageKey = "bo_security_permission"
        Me.bciAbgeschlossen.Name = "bciAbgeschlossen"
        '
        'bciStorniert
        '
        Me.bciStorniert.Caption = "Storniert$"
        Me.bciStorniert.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciStorniert.Id = 50
        Me.bciStorniert.ImageOptions.ImageKey = "actions_forbid"
        Me.bciStorniert.ImageOptions.LargeImageKey = "actions_forbid"
        Me.bciStorniert.Name = "bciStorniert"
        '
        'bbiStorno
        '
        Me.bbiStorno.Caption = "Storno$"
        Me.bbiStorno.Id = 51
        Me.bbiStorno.ImageOptions.ImageKey = "actions_forbid"
        Me.bbiStorno.ImageOptions.LargeImageKey = "actions_forbid"
        Me.bbiStorno.Name = "bbiStorno"
        '
        'bbiXMLfrachtbrief
        '
        Me.bbiXMLfrachtbrief.Caption = "Frachtbrief$"
        Me.bbiXMLfrachtbrief.Id = 52
        Me.bbiXMLfrachtbrief.ImageOptions.ImageKey = "ExportToXML"
        Me.bbiXMLfrachtbrief.ImageOptions.LargeImageKey = "ExportToXML"
        Me.bbiXMLfrachtbrief.Name = "bbiXMLfrachtbrief"
        '
        'bbiEUDR_New
        '
        Me.bbiEUDR_New.Caption = "EUDR_New$"
        Me.bbiEUDR_New.Id = 53
        Me.bbiEUDR_New.ImageOptions.ImageKey = "new"
        Me.bbiEUDR_New.ImageOptions.LargeImageKey = "new"
        Me.bbiEUDR_New.Name = "bbiEUDR_New"
        '
        'bbiEUDR_Add
        '
        Me.bbiEUDR_Add.Caption = "EUDR_Add$"
        Me.bbiEUDR_Add.Id = 54
        Me.bbiEUDR_Add.ImageOptions.ImageKey = "actions_add"
        Me.bbiEUDR_Add.ImageOptions.LargeImageKey = "actions_add"
        Me.bbiEUDR_Add.Name = "bbiEUDR_Add"
        '
        'bbiEUDR_Del
        '
        Me.bbiEUDR_Del.Caption = "EUDR_Del$"
        Me.bbiEUDR_Del.Id = 55
        Me.bbiEUDR_Del.ImageOptions.ImageKey = "actions_remove"
        Me.bbiEUDR_Del.ImageOptions.LargeImageKey = "actions_remove"
        Me.bbiEUDR_Del.Name = "bbiEUDR_Del"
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
        Me.svgImageLarge.Add("ExportToXML", "MidetorSVGImageGallery.Icons.ExportToXML.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_forest", "MidetorSVGImageGallery.Icons.travel_forest.svg", "MidetorSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgBahn, Me.rpgEUDR, Me.rpgInfo, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiPDFfrachtbrief)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiXMLfrachtbrief)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStorno)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbgleichLfs)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbgleich)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbgliechZuruck)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiHabOpen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciStorniert)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciFreigaben)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciAbgeschlossen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bcifreigabeFurAbgleich)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
        '
        'rpgBahn
        '
        Me.rpgBahn.ItemLinks.Add(Me.bbiBahnAdd)
        Me.rpgBahn.ItemLinks.Add(Me.bbiBahnDel)
        Me.rpgBahn.ItemLinks.Add(Me.bbiBahnMove)
        Me.rpgBahn.Name = "rpgBahn"
        Me.rpgBahn.Text = "EVU$"
        '
        'rpgEUDR
        '
        Me.rpgEUDR.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_New)
        Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_Add)
        Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_Del)
        Me.rpgEUDR.Name = "rpgEUDR"
        Me.rpgEUDR.Text = "EUDR$"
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
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgVersandmodul})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgVersandmodul
        '
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruck)
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruckBckg)
        Me.rpgVersandmodul.Name = "rpgVersandmodul"
        Me.rpgVersandmodul.Text = "Versandmodul$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 726)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcTA
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1140, 24)
        '
        'pmReport
        '
        Me.pmReport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmReport.Name = "pmReport"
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
        Me.pmExport.Ribbon = Me.rcTA
        '
        'gcKopf
        '
        Me.gcKopf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcKopf.Controls.Add(Me.uchStatus)
        Me.gcKopf.Controls.Add(Me.uchAclOrg)
        Me.gcKopf.Controls.Add(Me.uchVertragKV)
        Me.gcKopf.Controls.Add(Me.uctVersandNr)
        Me.gcKopf.Controls.Add(Me.uctNHM)
        Me.gcKopf.Controls.Add(Me.uctGVID)
        Me.gcKopf.Controls.Add(Me.ucrBemerkung)
        Me.gcKopf.Controls.Add(Me.ucdAusstellungsdatum)
        Me.gcKopf.Controls.Add(Me.uchTransportmittel)
        Me.gcKopf.Controls.Add(Me.uctTransportmittelNr)
        Me.gcKopf.Controls.Add(Me.uchAnnahmescheinNr)
        Me.gcKopf.Controls.Add(Me.uchBereitsmeldungNr)
        Me.gcKopf.Controls.Add(Me.uctCIMNummer)
        Me.gcKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcKopf.Name = "gcKopf"
        Me.gcKopf.ShowCaption = False
        Me.gcKopf.Size = New System.Drawing.Size(1039, 170)
        Me.gcKopf.TabIndex = 0
        Me.gcKopf.Text = "GroupControl1"
        '
        'uchStatus
        '
        Me.uchStatus.Location = New System.Drawing.Point(690, 5)
        Me.uchStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.uchStatus.Name = "uchStatus"
        Me.uchStatus.Size = New System.Drawing.Size(340, 20)
        Me.uchStatus.TabIndex = 16
        Me.uchStatus.TabStop = False
        Me.uchStatus.ValueCaption = "Status$"
        Me.uchStatus.valueDataTableSQL = Nothing
        Me.uchStatus.ValueLock = True
        Me.uchStatus.ValueModel = Nothing
        '
        'uchAclOrg
        '
        Me.uchAclOrg.Location = New System.Drawing.Point(5, 145)
        Me.uchAclOrg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAclOrg.Name = "uchAclOrg"
        Me.uchAclOrg.Size = New System.Drawing.Size(335, 20)
        Me.uchAclOrg.TabIndex = 7
        Me.uchAclOrg.ValueCaption = "Acl.Org$"
        Me.uchAclOrg.valueDataTableSQL = Nothing
        Me.uchAclOrg.ValueLongVisible = False
        Me.uchAclOrg.ValueModel = Nothing
        Me.uchAclOrg.ValueRequired = True
        Me.uchAclOrg.ValueSizeLong = True
        '
        'uchVertragKV
        '
        Me.uchVertragKV.Location = New System.Drawing.Point(5, 65)
        Me.uchVertragKV.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertragKV.Name = "uchVertragKV"
        Me.uchVertragKV.Size = New System.Drawing.Size(335, 20)
        Me.uchVertragKV.TabIndex = 3
        Me.uchVertragKV.ValueCaption = "VertragKV$"
        Me.uchVertragKV.valueDataTableSQL = Nothing
        Me.uchVertragKV.ValueLongVisible = False
        Me.uchVertragKV.ValueModel = Nothing
        Me.uchVertragKV.ValueSizeLong = True
        '
        'uctVersandNr
        '
        Me.uctVersandNr.Location = New System.Drawing.Point(345, 45)
        Me.uctVersandNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVersandNr.Name = "uctVersandNr"
        Me.uctVersandNr.Size = New System.Drawing.Size(340, 20)
        Me.uctVersandNr.TabIndex = 10
        Me.uctVersandNr.ValueCaption = "Versand Nr$"
        Me.uctVersandNr.ValueMaxLenght = 6
        Me.uctVersandNr.ValueSizeLong = True
        '
        'uctNHM
        '
        Me.uctNHM.Location = New System.Drawing.Point(345, 25)
        Me.uctNHM.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNHM.Name = "uctNHM"
        Me.uctNHM.Size = New System.Drawing.Size(340, 20)
        Me.uctNHM.TabIndex = 9
        Me.uctNHM.ValueCaption = "NHM-Nr$"
        Me.uctNHM.ValueMaxLenght = 10
        Me.uctNHM.ValueSizeLong = True
        '
        'uctGVID
        '
        Me.uctGVID.Location = New System.Drawing.Point(345, 5)
        Me.uctGVID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGVID.Name = "uctGVID"
        Me.uctGVID.Size = New System.Drawing.Size(340, 20)
        Me.uctGVID.TabIndex = 8
        Me.uctGVID.ValueCaption = "GV-ID$"
        Me.uctGVID.ValueMaxLenght = 10
        Me.uctGVID.ValueSizeLong = True
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkung.Location = New System.Drawing.Point(350, 70)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(679, 95)
        Me.ucrBemerkung.TabIndex = 11
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 200
        '
        'ucdAusstellungsdatum
        '
        Me.ucdAusstellungsdatum.Location = New System.Drawing.Point(5, 125)
        Me.ucdAusstellungsdatum.Name = "ucdAusstellungsdatum"
        Me.ucdAusstellungsdatum.Size = New System.Drawing.Size(340, 20)
        Me.ucdAusstellungsdatum.TabIndex = 6
        Me.ucdAusstellungsdatum.ValueCaption = "Ausstellungsdatum$"
        Me.ucdAusstellungsdatum.ValueRequired = True
        '
        'uchTransportmittel
        '
        Me.uchTransportmittel.Location = New System.Drawing.Point(5, 105)
        Me.uchTransportmittel.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTransportmittel.Name = "uchTransportmittel"
        Me.uchTransportmittel.Size = New System.Drawing.Size(340, 20)
        Me.uchTransportmittel.TabIndex = 5
        Me.uchTransportmittel.ValueCaption = "Waggongattung$"
        Me.uchTransportmittel.valueDataTableSQL = Nothing
        Me.uchTransportmittel.ValueModel = Nothing
        Me.uchTransportmittel.ValueRequired = True
        '
        'uctTransportmittelNr
        '
        Me.uctTransportmittelNr.Location = New System.Drawing.Point(5, 85)
        Me.uctTransportmittelNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTransportmittelNr.Name = "uctTransportmittelNr"
        Me.uctTransportmittelNr.Size = New System.Drawing.Size(335, 20)
        Me.uctTransportmittelNr.TabIndex = 4
        Me.uctTransportmittelNr.ValueCaption = "Waggon-Nr.$"
        Me.uctTransportmittelNr.ValueLongVisible = False
        Me.uctTransportmittelNr.ValueMaxLenght = 50
        Me.uctTransportmittelNr.ValueRequired = True
        Me.uctTransportmittelNr.ValueSizeLong = True
        '
        'uchAnnahmescheinNr
        '
        Me.uchAnnahmescheinNr.Location = New System.Drawing.Point(5, 45)
        Me.uchAnnahmescheinNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAnnahmescheinNr.Name = "uchAnnahmescheinNr"
        Me.uchAnnahmescheinNr.Size = New System.Drawing.Size(335, 20)
        Me.uchAnnahmescheinNr.TabIndex = 2
        Me.uchAnnahmescheinNr.ValueCaption = "Annahmeschein$"
        Me.uchAnnahmescheinNr.valueDataTableSQL = Nothing
        Me.uchAnnahmescheinNr.ValueLongVisible = False
        Me.uchAnnahmescheinNr.ValueModel = Nothing
        Me.uchAnnahmescheinNr.ValueSizeLong = True
        '
        'uchBereitsmeldungNr
        '
        Me.uchBereitsmeldungNr.Location = New System.Drawing.Point(5, 25)
        Me.uchBereitsmeldungNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBereitsmeldungNr.Name = "uchBereitsmeldungNr"
        Me.uchBereitsmeldungNr.Size = New System.Drawing.Size(335, 20)
        Me.uchBereitsmeldungNr.TabIndex = 1
        Me.uchBereitsmeldungNr.ValueCaption = "Bereitstellung-Nr.$"
        Me.uchBereitsmeldungNr.valueDataTableSQL = Nothing
        Me.uchBereitsmeldungNr.ValueLongVisible = False
        Me.uchBereitsmeldungNr.ValueModel = Nothing
        Me.uchBereitsmeldungNr.ValueSizeLong = True
        '
        'uctCIMNummer
        '
        Me.uctCIMNummer.Location = New System.Drawing.Point(5, 5)
        Me.uctCIMNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctCIMNummer.Name = "uctCIMNummer"
        Me.uctCIMNummer.Size = New System.Drawing.Size(335, 20)
        Me.uctCIMNummer.TabIndex = 0
        Me.uctCIMNummer.ValueCaption = "CIM-Nr$"
        Me.uctCIMNummer.ValueLongVisible = False
        Me.uctCIMNummer.ValueMaxLenght = 10
        Me.uctCIMNummer.ValueRequired = True
        Me.uctCIMNummer.ValueSizeLong = True
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.xtcCIM)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(1140, 568)
        Me.gcForm.TabIndex = 3
        Me.gcForm.Text = "GroupControl1"
        '
        'xtcCIM
        '
        Me.xtcCIM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcCIM.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcCIM.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcCIM.Location = New System.Drawing.Point(2, 2)
        Me.xtcCIM.Name = "xtcCIM"
        Me.xtcCIM.SelectedTabPage = Me.xtpKopf
        Me.xtcCIM.Size = New System.Drawing.Size(1136, 564)
        Me.xtcCIM.TabIndex = 5
        Me.xtcCIM.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopf, Me.xtpVermarktung, Me.xtpHAB, Me.xtpLFS, Me.xtpEUDR, Me.xtpStatus})
        '
        'xtpKopf
        '
        Me.xtpKopf.Controls.Add(Me.gcKopf)
        Me.xtpKopf.Controls.Add(Me.xtcEVU)
        Me.xtpKopf.Controls.Add(Me.gcKopfFrei)
        Me.xtpKopf.Name = "xtpKopf"
        Me.xtpKopf.Size = New System.Drawing.Size(1052, 562)
        Me.xtpKopf.Text = "Kopfdaten$"
        '
        'xtcEVU
        '
        Me.xtcEVU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcEVU.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcEVU.Location = New System.Drawing.Point(5, 360)
        Me.xtcEVU.Name = "xtcEVU"
        Me.xtcEVU.SelectedTabPage = Me.xtpBahnEmpty
        Me.xtcEVU.Size = New System.Drawing.Size(1039, 198)
        Me.xtcEVU.TabIndex = 4
        Me.xtcEVU.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpBahnEmpty, Me.xtpBahnInland, Me.xtpBahnAusland, Me.xtpBahnBinnen})
        '
        'xtpBahnEmpty
        '
        Me.xtpBahnEmpty.Controls.Add(Me.ucCIM_Empty)
        Me.xtpBahnEmpty.Name = "xtpBahnEmpty"
        Me.xtpBahnEmpty.Size = New System.Drawing.Size(1037, 173)
        Me.xtpBahnEmpty.Text = "Allgemain$"
        '
        'ucCIM_Empty
        '
        Me.ucCIM_Empty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucCIM_Empty.Location = New System.Drawing.Point(5, 5)
        Me.ucCIM_Empty.Name = "ucCIM_Empty"
        Me.ucCIM_Empty.Size = New System.Drawing.Size(1029, 165)
        Me.ucCIM_Empty.TabIndex = 1
        '
        'xtpBahnInland
        '
        Me.xtpBahnInland.Controls.Add(Me.ucCIM_Inland)
        Me.xtpBahnInland.Name = "xtpBahnInland"
        Me.xtpBahnInland.Size = New System.Drawing.Size(1037, 173)
        Me.xtpBahnInland.Text = "Inland$"
        '
        'ucCIM_Inland
        '
        Me.ucCIM_Inland.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucCIM_Inland.Location = New System.Drawing.Point(5, 5)
        Me.ucCIM_Inland.Name = "ucCIM_Inland"
        Me.ucCIM_Inland.Size = New System.Drawing.Size(1040, 165)
        Me.ucCIM_Inland.TabIndex = 0
        '
        'xtpBahnAusland
        '
        Me.xtpBahnAusland.Controls.Add(Me.ucCIM_Ausland)
        Me.xtpBahnAusland.Name = "xtpBahnAusland"
        Me.xtpBahnAusland.Size = New System.Drawing.Size(1037, 173)
        Me.xtpBahnAusland.Text = "Ausland$"
        '
        'ucCIM_Ausland
        '
        Me.ucCIM_Ausland.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucCIM_Ausland.Location = New System.Drawing.Point(5, 5)
        Me.ucCIM_Ausland.Name = "ucCIM_Ausland"
        Me.ucCIM_Ausland.Size = New System.Drawing.Size(1035, 165)
        Me.ucCIM_Ausland.TabIndex = 1
        '
        'xtpBahnBinnen
        '
        Me.xtpBahnBinnen.Controls.Add(Me.ucCIM_Binnen)
        Me.xtpBahnBinnen.Name = "xtpBahnBinnen"
        Me.xtpBahnBinnen.Size = New System.Drawing.Size(1037, 173)
        Me.xtpBahnBinnen.Text = "Binnen$"
        '
        'ucCIM_Binnen
        '
        Me.ucCIM_Binnen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucCIM_Binnen.Location = New System.Drawing.Point(5, 5)
        Me.ucCIM_Binnen.Name = "ucCIM_Binnen"
        Me.ucCIM_Binnen.Size = New System.Drawing.Size(1035, 165)
        Me.ucCIM_Binnen.TabIndex = 2
        '
        'gcKopfFrei
        '
        Me.gcKopfFrei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcKopfFrei.Controls.Add(Me.uchRelTable4)
        Me.gcKopfFrei.Controls.Add(Me.uchRelTable5)
        Me.gcKopfFrei.Controls.Add(Me.ucnFreiNum5)
        Me.gcKopfFrei.Controls.Add(Me.ucnFreiNum4)
        Me.gcKopfFrei.Controls.Add(Me.uctFreiText5)
        Me.gcKopfFrei.Controls.Add(Me.uctFreiText4)
        Me.gcKopfFrei.Controls.Add(Me.ucdFreiDatum5)
        Me.gcKopfFrei.Controls.Add(Me.ucdFreiDatum4)
        Me.gcKopfFrei.Controls.Add(Me.uchRelTable3)
        Me.gcKopfFrei.Controls.Add(Me.uctFreiText3)
        Me.gcKopfFrei.Controls.Add(Me.uchRelTable2)
        Me.gcKopfFrei.Controls.Add(Me.uctFreiText2)
        Me.gcKopfFrei.Controls.Add(Me.uchRelTable1)
        Me.gcKopfFrei.Controls.Add(Me.ucnFreiNum3)
        Me.gcKopfFrei.Controls.Add(Me.ucnFreiNum2)
        Me.gcKopfFrei.Controls.Add(Me.ucnFreiNum1)
        Me.gcKopfFrei.Controls.Add(Me.uctFreiText1)
        Me.gcKopfFrei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcKopfFrei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcKopfFrei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcKopfFrei.Location = New System.Drawing.Point(5, 180)
        Me.gcKopfFrei.Name = "gcKopfFrei"
        Me.gcKopfFrei.ShowCaption = False
        Me.gcKopfFrei.Size = New System.Drawing.Size(1039, 176)
        Me.gcKopfFrei.TabIndex = 3
        Me.gcKopfFrei.Text = "GroupControl1"
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(350, 110)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 18
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(350, 130)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 19
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(695, 85)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum5.TabIndex = 14
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(695, 65)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum4.TabIndex = 13
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueMinus = True
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(350, 85)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 9
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(350, 65)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 8
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(5, 85)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum5.TabIndex = 4
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(5, 65)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum4.TabIndex = 3
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(5, 150)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 17
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(350, 45)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 7
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(5, 130)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 16
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(350, 25)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 6
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(5, 110)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 15
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(695, 45)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum3.TabIndex = 12
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(695, 25)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum2.TabIndex = 11
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(695, 5)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum1.TabIndex = 10
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(350, 5)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 5
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(5, 45)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum3.TabIndex = 2
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(5, 25)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum2.TabIndex = 1
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(5, 5)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum1.TabIndex = 0
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        '
        'xtpVermarktung
        '
        Me.xtpVermarktung.Controls.Add(Me.gcVermData)
        Me.xtpVermarktung.Name = "xtpVermarktung"
        Me.xtpVermarktung.Size = New System.Drawing.Size(1052, 562)
        Me.xtpVermarktung.Text = "Vermarktung$"
        '
        'gcVermData
        '
        Me.gcVermData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcVermData.Location = New System.Drawing.Point(0, 0)
        Me.gcVermData.MainView = Me.gvVermData
        Me.gcVermData.Name = "gcVermData"
        Me.gcVermData.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riceKunde, Me.riceVertrag})
        Me.gcVermData.Size = New System.Drawing.Size(1052, 562)
        Me.gcVermData.TabIndex = 1405
        Me.gcVermData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVermData})
        '
        'gvVermData
        '
        Me.gvVermData.GridControl = Me.gcVermData
        Me.gvVermData.Name = "gvVermData"
        Me.gvVermData.OptionsCustomization.AllowColumnMoving = False
        Me.gvVermData.OptionsCustomization.AllowFilter = False
        Me.gvVermData.OptionsCustomization.AllowGroup = False
        Me.gvVermData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvVermData.OptionsCustomization.AllowSort = False
        Me.gvVermData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvVermData.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvVermData.OptionsView.ColumnAutoWidth = False
        Me.gvVermData.OptionsView.ShowGroupPanel = False
        '
        'riceKunde
        '
        Me.riceKunde.AutoHeight = False
        Me.riceKunde.DisplayFormat.FormatString = "#####0"
        Me.riceKunde.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.riceKunde.Mask.EditMask = "#####0;"
        Me.riceKunde.Name = "riceKunde"
        '
        'riceVertrag
        '
        Me.riceVertrag.AutoHeight = False
        Me.riceVertrag.MaxLength = 20
        Me.riceVertrag.Name = "riceVertrag"
        '
        'xtpHAB
        '
        Me.xtpHAB.Controls.Add(Me.gcHAB)
        Me.xtpHAB.Name = "xtpHAB"
        Me.xtpHAB.Size = New System.Drawing.Size(1052, 562)
        Me.xtpHAB.Text = "Habdaten$"
        '
        'gcHAB
        '
        Me.gcHAB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHAB.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHAB.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHAB.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHAB.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHAB.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHAB.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcHAB.Location = New System.Drawing.Point(5, 5)
        Me.gcHAB.MainView = Me.gvHAB
        Me.gcHAB.Name = "gcHAB"
        Me.gcHAB.Size = New System.Drawing.Size(1039, 533)
        Me.gcHAB.TabIndex = 8
        Me.gcHAB.UseEmbeddedNavigator = True
        Me.gcHAB.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHAB})
        '
        'gvHAB
        '
        Me.gvHAB.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHAB.GridControl = Me.gcHAB
        Me.gvHAB.Name = "gvHAB"
        Me.gvHAB.OptionsBehavior.Editable = False
        Me.gvHAB.OptionsCustomization.AllowGroup = False
        Me.gvHAB.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHAB.OptionsView.ColumnAutoWidth = False
        Me.gvHAB.OptionsView.ShowFooter = True
        Me.gvHAB.OptionsView.ShowGroupPanel = False
        '
        'xtpLFS
        '
        Me.xtpLFS.Controls.Add(Me.gcLFS)
        Me.xtpLFS.Name = "xtpLFS"
        Me.xtpLFS.Size = New System.Drawing.Size(1052, 562)
        Me.xtpLFS.Text = "LFS$"
        '
        'gcLFS
        '
        Me.gcLFS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLFS.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcLFS.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLFS.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLFS.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLFS.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcLFS.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcLFS.Location = New System.Drawing.Point(5, 5)
        Me.gcLFS.MainView = Me.gvLFS
        Me.gcLFS.Name = "gcLFS"
        Me.gcLFS.Size = New System.Drawing.Size(1039, 550)
        Me.gcLFS.TabIndex = 9
        Me.gcLFS.UseEmbeddedNavigator = True
        Me.gcLFS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLFS})
        '
        'gvLFS
        '
        Me.gvLFS.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLFS.GridControl = Me.gcLFS
        Me.gvLFS.Name = "gvLFS"
        Me.gvLFS.OptionsBehavior.Editable = False
        Me.gvLFS.OptionsCustomization.AllowGroup = False
        Me.gvLFS.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLFS.OptionsView.ColumnAutoWidth = False
        Me.gvLFS.OptionsView.ShowFooter = True
        Me.gvLFS.OptionsView.ShowGroupPanel = False
        '
        'xtpEUDR
        '
        Me.xtpEUDR.Controls.Add(Me.ucEudrData)
        Me.xtpEUDR.Name = "xtpEUDR"
        Me.xtpEUDR.Size = New System.Drawing.Size(1052, 562)
        Me.xtpEUDR.Text = "EUDR$"
        '
        'ucEudrData
        '
        Me.ucEudrData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucEudrData.Location = New System.Drawing.Point(0, 0)
        Me.ucEudrData.Name = "ucEudrData"
        Me.ucEudrData.Size = New System.Drawing.Size(1052, 562)
        Me.ucEudrData.TabIndex = 1
        '
        'xtpStatus
        '
        Me.xtpStatus.Controls.Add(Me.gcStatus)
        Me.xtpStatus.Name = "xtpStatus"
        Me.xtpStatus.Size = New System.Drawing.Size(1052, 562)
        Me.xtpStatus.Text = "Status$"
        '
        'gcStatus
        '
        Me.gcStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcStatus.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcStatus.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcStatus.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcStatus.Location = New System.Drawing.Point(5, 5)
        Me.gcStatus.MainView = Me.gvStatus
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Size = New System.Drawing.Size(1040, 550)
        Me.gcStatus.TabIndex = 8
        Me.gcStatus.UseEmbeddedNavigator = True
        Me.gcStatus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStatus})
        '
        'gvStatus
        '
        Me.gvStatus.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvStatus.GridControl = Me.gcStatus
        Me.gvStatus.Name = "gvStatus"
        Me.gvStatus.OptionsBehavior.Editable = False
        Me.gvStatus.OptionsDetail.ShowDetailTabs = False
        Me.gvStatus.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvStatus.OptionsView.ShowGroupPanel = False
        '
        'F_CIM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 750)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rcTA)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_CIM.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1140, 750)
        Me.Name = "F_CIM"
        Me.Ribbon = Me.rcTA
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "CIM$"
        CType(Me.rcTA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKopf.ResumeLayout(False)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.xtcCIM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcCIM.ResumeLayout(False)
        Me.xtpKopf.ResumeLayout(False)
        CType(Me.xtcEVU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcEVU.ResumeLayout(False)
        Me.xtpBahnEmpty.ResumeLayout(False)
        Me.xtpBahnInland.ResumeLayout(False)
        Me.xtpBahnAusland.ResumeLayout(False)
        Me.xtpBahnBinnen.ResumeLayout(False)
        CType(Me.gcKopfFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKopfFrei.ResumeLayout(False)
        Me.xtpVermarktung.ResumeLayout(False)
        CType(Me.gcVermData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVermData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceKunde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpHAB.ResumeLayout(False)
        CType(Me.gcHAB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpLFS.ResumeLayout(False)
        CType(Me.gcLFS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLFS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpEUDR.ResumeLayout(False)
        Me.xtpStatus.ResumeLayout(False)
        CType(Me.gcStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
