Partial Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Zeiterfassung))
        Me.rcData = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcData = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKommGehen = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcArbeitsZeit = New DevExpress.XtraGrid.GridControl()
        Me.gvArbeitsZeit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcKosten = New DevExpress.XtraEditors.GroupControl()
        Me.lcEUR1 = New DevExpress.XtraEditors.LabelControl()
        Me.lcEur = New DevExpress.XtraEditors.LabelControl()
        Me.ucnKosten = New ObraBex.ucNumber()
        Me.ucnKostenSatz = New ObraBex.ucNumber()
        Me.uchKostenFaktor = New ObraBex.ucHelp()
        Me.gcAllgemein = New DevExpress.XtraEditors.GroupControl()
        Me.uccNichtVerrechnen = New ObraBex.ucCheckbox()
        Me.sbSetTimeStop = New DevExpress.XtraEditors.SimpleButton()
        Me.sbSetTimeStart = New DevExpress.XtraEditors.SimpleButton()
        Me.teTimeStop = New DevExpress.XtraEditors.TimeEdit()
        Me.lcStop = New DevExpress.XtraEditors.LabelControl()
        Me.teTimeStart = New DevExpress.XtraEditors.TimeEdit()
        Me.lcStart = New DevExpress.XtraEditors.LabelControl()
        Me.uchWarenkatalog = New ObraBex.ucHelp()
        Me.lcME2 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnErfassteMenge = New ObraBex.ucNumber()
        Me.uccGESPERRT = New ObraBex.ucCheckbox()
        Me.ucTagessumme = New ObraBex.ucNumber()
        Me.lcME = New DevExpress.XtraEditors.LabelControl()
        Me.ucdBuchungsDatum = New ObraBex.ucDate()
        Me.uchStundenFaktor = New ObraBex.ucHelp()
        Me.uchAuftrag_Kopf = New ObraBex.ucHelp()
        Me.uchArbeiter = New ObraBex.ucHelp()
        Me.uchMaschinenbuch = New ObraBex.ucHelp()
        Me.uchLohnarten = New ObraBex.ucHelp()
        Me.ucnMenge = New ObraBex.ucNumber()
        Me.gcBetriebswirtschaft = New DevExpress.XtraEditors.GroupControl()
        Me.uchQuasator = New ObraBex.ucHelp()
        Me.uchObrinoMassnahme = New ObraBex.ucHelp()
        Me.uchKostenTraeger = New ObraBex.ucHelp()
        Me.uchTaetigKeit = New ObraBex.ucHelp()
        Me.uchKostenArt = New ObraBex.ucHelp()
        Me.uchBetriebsNr = New ObraBex.ucHelp()
        Me.uchProjekt = New ObraBex.ucHelp()
        Me.uchErloesGruppe = New ObraBex.ucHelp()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.ccArbeitsZeit = New DevExpress.XtraEditors.Controls.CalendarControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpArbeitsZeit = New DevExpress.XtraTab.XtraTabPage()
        Me.gcWGS = New DevExpress.XtraEditors.GroupControl()
        Me.uctGeoLat = New ObraBex.ucText()
        Me.uctGeoLong = New ObraBex.ucText()
        Me.uctGeoPositionLat = New ObraBex.ucText()
        Me.uctGeoPositionLong = New ObraBex.ucText()
        Me.gcWebZeiterfassung = New DevExpress.XtraEditors.GroupControl()
        Me.ucdFreigabeDatum = New ObraBex.ucDate()
        Me.uctFreigabeWeb = New ObraBex.ucText()
        Me.uctErfasserWeb = New ObraBex.ucText()
        Me.xtpSummenKontrolle = New DevExpress.XtraTab.XtraTabPage()
        Me.gcSummenKontrolle = New DevExpress.XtraGrid.GridControl()
        Me.gvSummenKontrolle = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.rcData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArbeitsZeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvArbeitsZeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcKosten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKosten.SuspendLayout()
        CType(Me.gcAllgemein, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAllgemein.SuspendLayout()
        CType(Me.teTimeStop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teTimeStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcBetriebswirtschaft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBetriebswirtschaft.SuspendLayout()
        CType(Me.ccArbeitsZeit.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpArbeitsZeit.SuspendLayout()
        CType(Me.gcWGS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcWGS.SuspendLayout()
        CType(Me.gcWebZeiterfassung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcWebZeiterfassung.SuspendLayout()
        Me.xtpSummenKontrolle.SuspendLayout()
        CType(Me.gcSummenKontrolle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSummenKontrolle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcData
        '
        Me.rcData.ApplicationButtonImageOptions.Image = My.Resources.Images.NG
        Me.rcData.Controller = Me.badcData
        Me.rcData.ExpandCollapseItem.Id = 0
        Me.rcData.Images = Me.svgImageSmall
        Me.rcData.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcData.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiPrintPreview, Me.bbiExport, Me.bbiClose, Me.bbiExportToPDF, Me.bbiExportToHTML, Me.bbiExportToXLSX, Me.bbiExportToMHT, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiInfo, Me.bbiSpeichernClose, Me.bbiKommGehen})
        Me.rcData.LargeImages = Me.svgImageLarge
        Me.rcData.Location = New System.Drawing.Point(0, 0)
        Me.rcData.MaxItemId = 29
        Me.rcData.Name = "rcData"
        Me.rcData.PageHeaderItemLinks.Add(Me.bbiInfo)
        Me.rcData.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.rcData.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcData.Size = New System.Drawing.Size(1143, 158)
        Me.rcData.StatusBar = Me.RibbonStatusBar
        '
        'badcData
        '
        Me.badcData.PaintStyleName = "Skin"
        Me.badcData.PropertiesBar.AllowLinkLighting = False
        Me.badcData.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druck Preview$"
        Me.bbiPrintPreview.Id = 6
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
        Me.bbiExport.Id = 7
        Me.bbiExport.ImageOptions.ImageKey = "exportas"
        Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
        Me.bbiExport.Name = "bbiExport"
        '
        'pmExport
        '
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcData
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.Id = 10
        Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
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
        Me.bbiExportToXLSX.Id = 11
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.Id = 15
        Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text"
        Me.bbiExportToText.Id = 13
        Me.bbiExportToText.ImageOptions.ImageKey = "cellsautoheight"
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export to XLS"
        Me.bbiExportToXLS.Id = 14
        Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.Id = 12
        Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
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
        'bbiInfo
        '
        Me.bbiInfo.Caption = "Info$"
        Me.bbiInfo.Id = 19
        Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        Me.bbiInfo.Name = "bbiInfo"
        '
        'bbiSpeichernClose
        '
        Me.bbiSpeichernClose.Caption = "Speichern und schließen$"
        Me.bbiSpeichernClose.CausesValidation = True
        Me.bbiSpeichernClose.Id = 23
        Me.bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        Me.bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        Me.bbiSpeichernClose.Name = "bbiSpeichernClose"
        Me.bbiSpeichernClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiKommGehen
        '
        Me.bbiKommGehen.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.bbiKommGehen.Caption = "Kommen/Gehen$"
        Me.bbiKommGehen.Id = 28
        Me.bbiKommGehen.ImageOptions.ImageKey = "workinghours"
        Me.bbiKommGehen.ImageOptions.LargeImageKey = "workinghours"
        Me.bbiKommGehen.Name = "bbiKommGehen"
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgInfo, Me.rpgClose})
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
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiKommGehen)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgInfo
        '
        Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
        Me.rpgInfo.Name = "rpgInfo"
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
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgExport
        '
        Me.rpgExport.AllowTextClipping = False
        Me.rpgExport.ItemLinks.Add(Me.bbiPrintPreview)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 800)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcData
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1143, 24)
        '
        'gcArbeitsZeit
        '
        Me.gcArbeitsZeit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcArbeitsZeit.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcArbeitsZeit.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcArbeitsZeit.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcArbeitsZeit.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcArbeitsZeit.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcArbeitsZeit.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcArbeitsZeit.Location = New System.Drawing.Point(5, 5)
        Me.gcArbeitsZeit.MainView = Me.gvArbeitsZeit
        Me.gcArbeitsZeit.Name = "gcArbeitsZeit"
        Me.gcArbeitsZeit.Size = New System.Drawing.Size(1129, 180)
        Me.gcArbeitsZeit.TabIndex = 0
        Me.gcArbeitsZeit.UseEmbeddedNavigator = True
        Me.gcArbeitsZeit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvArbeitsZeit, Me.GridView1})
        '
        'gvArbeitsZeit
        '
        Me.gvArbeitsZeit.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvArbeitsZeit.GridControl = Me.gcArbeitsZeit
        Me.gvArbeitsZeit.Name = "gvArbeitsZeit"
        Me.gvArbeitsZeit.OptionsBehavior.Editable = False
        Me.gvArbeitsZeit.OptionsFind.AlwaysVisible = True
        Me.gvArbeitsZeit.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvArbeitsZeit.OptionsView.ShowAutoFilterRow = True
        Me.gvArbeitsZeit.OptionsView.ShowFooter = True
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.gcArbeitsZeit
        Me.GridView1.Name = "GridView1"
        '
        'gcKosten
        '
        Me.gcKosten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcKosten.Controls.Add(Me.lcEUR1)
        Me.gcKosten.Controls.Add(Me.lcEur)
        Me.gcKosten.Controls.Add(Me.ucnKosten)
        Me.gcKosten.Controls.Add(Me.ucnKostenSatz)
        Me.gcKosten.Controls.Add(Me.uchKostenFaktor)
        Me.gcKosten.Location = New System.Drawing.Point(710, 350)
        Me.gcKosten.Name = "gcKosten"
        Me.gcKosten.Size = New System.Drawing.Size(424, 95)
        Me.gcKosten.TabIndex = 3
        Me.gcKosten.Text = "Kostensatz/Kosten$"
        '
        'lcEUR1
        '
        Me.lcEUR1.Location = New System.Drawing.Point(180, 75)
        Me.lcEUR1.Name = "lcEUR1"
        Me.lcEUR1.Size = New System.Drawing.Size(26, 13)
        Me.lcEUR1.TabIndex = 9
        Me.lcEUR1.Text = "EUR$"
        '
        'lcEur
        '
        Me.lcEur.Location = New System.Drawing.Point(180, 35)
        Me.lcEur.Name = "lcEur"
        Me.lcEur.Size = New System.Drawing.Size(26, 13)
        Me.lcEur.TabIndex = 8
        Me.lcEur.Text = "EUR$"
        '
        'ucnKosten
        '
        Me.ucnKosten.Location = New System.Drawing.Point(5, 70)
        Me.ucnKosten.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKosten.Name = "ucnKosten"
        Me.ucnKosten.Size = New System.Drawing.Size(170, 20)
        Me.ucnKosten.TabIndex = 2
        Me.ucnKosten.TabStop = False
        Me.ucnKosten.ValueCaption = "Kosten$"
        Me.ucnKosten.ValueDecimal = 2
        Me.ucnKosten.ValueLock = True
        Me.ucnKosten.ValueLongVisible = False
        Me.ucnKosten.ValueSize = 9
        '
        'ucnKostenSatz
        '
        Me.ucnKostenSatz.Location = New System.Drawing.Point(5, 30)
        Me.ucnKostenSatz.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKostenSatz.Name = "ucnKostenSatz"
        Me.ucnKostenSatz.Size = New System.Drawing.Size(170, 20)
        Me.ucnKostenSatz.TabIndex = 0
        Me.ucnKostenSatz.ValueCaption = "Kosten je ME$"
        Me.ucnKostenSatz.ValueDecimal = 2
        Me.ucnKostenSatz.ValueLongVisible = False
        Me.ucnKostenSatz.ValueRequired = True
        Me.ucnKostenSatz.ValueSize = 7
        '
        'uchKostenFaktor
        '
        Me.uchKostenFaktor.Location = New System.Drawing.Point(5, 50)
        Me.uchKostenFaktor.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenFaktor.Name = "uchKostenFaktor"
        Me.uchKostenFaktor.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenFaktor.TabIndex = 1
        Me.uchKostenFaktor.ValueCaption = "Kostenfaktor$"
        Me.uchKostenFaktor.valueDataTableSQL = Nothing
        Me.uchKostenFaktor.ValueModel = Nothing
        '
        'gcAllgemein
        '
        Me.gcAllgemein.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAllgemein.Controls.Add(Me.uccNichtVerrechnen)
        Me.gcAllgemein.Controls.Add(Me.sbSetTimeStop)
        Me.gcAllgemein.Controls.Add(Me.sbSetTimeStart)
        Me.gcAllgemein.Controls.Add(Me.teTimeStop)
        Me.gcAllgemein.Controls.Add(Me.lcStop)
        Me.gcAllgemein.Controls.Add(Me.teTimeStart)
        Me.gcAllgemein.Controls.Add(Me.lcStart)
        Me.gcAllgemein.Controls.Add(Me.uchWarenkatalog)
        Me.gcAllgemein.Controls.Add(Me.lcME2)
        Me.gcAllgemein.Controls.Add(Me.ucnErfassteMenge)
        Me.gcAllgemein.Controls.Add(Me.uccGESPERRT)
        Me.gcAllgemein.Controls.Add(Me.ucTagessumme)
        Me.gcAllgemein.Controls.Add(Me.lcME)
        Me.gcAllgemein.Controls.Add(Me.ucdBuchungsDatum)
        Me.gcAllgemein.Controls.Add(Me.uchStundenFaktor)
        Me.gcAllgemein.Controls.Add(Me.uchAuftrag_Kopf)
        Me.gcAllgemein.Controls.Add(Me.uchArbeiter)
        Me.gcAllgemein.Controls.Add(Me.uchMaschinenbuch)
        Me.gcAllgemein.Controls.Add(Me.uchLohnarten)
        Me.gcAllgemein.Controls.Add(Me.ucnMenge)
        Me.gcAllgemein.Location = New System.Drawing.Point(355, 190)
        Me.gcAllgemein.Name = "gcAllgemein"
        Me.gcAllgemein.Size = New System.Drawing.Size(780, 155)
        Me.gcAllgemein.TabIndex = 1
        Me.gcAllgemein.Text = "Allgemein$"
        '
        'uccNichtVerrechnen
        '
        Me.uccNichtVerrechnen.Location = New System.Drawing.Point(5, 130)
        Me.uccNichtVerrechnen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccNichtVerrechnen.Name = "uccNichtVerrechnen"
        Me.uccNichtVerrechnen.Size = New System.Drawing.Size(340, 20)
        Me.uccNichtVerrechnen.TabIndex = 5
        Me.uccNichtVerrechnen.ValueCaption = "Nicht verrechnen$"
        '
        'sbSetTimeStop
        '
        Me.sbSetTimeStop.Enabled = False
        Me.sbSetTimeStop.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.sbSetTimeStop.ImageOptions.SvgImage = CType(resources.GetObject("sbSetTimeStop.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.sbSetTimeStop.Location = New System.Drawing.Point(715, 70)
        Me.sbSetTimeStop.Name = "sbSetTimeStop"
        Me.sbSetTimeStop.Size = New System.Drawing.Size(20, 20)
        Me.sbSetTimeStop.TabIndex = 64
        '
        'sbSetTimeStart
        '
        Me.sbSetTimeStart.Enabled = False
        Me.sbSetTimeStart.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.sbSetTimeStart.ImageOptions.SvgImage = CType(resources.GetObject("sbSetTimeStart.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.sbSetTimeStart.Location = New System.Drawing.Point(510, 70)
        Me.sbSetTimeStart.Name = "sbSetTimeStart"
        Me.sbSetTimeStart.Size = New System.Drawing.Size(20, 20)
        Me.sbSetTimeStart.TabIndex = 63
        '
        'teTimeStop
        '
        Me.teTimeStop.EditValue = New Date(CType(0, Long))
        Me.teTimeStop.Location = New System.Drawing.Point(665, 70)
        Me.teTimeStop.Name = "teTimeStop"
        Me.teTimeStop.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teTimeStop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeStop.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeStop.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeStop.Properties.EditFormat.FormatString = "HH:mm"
        Me.teTimeStop.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeStop.Properties.MaskSettings.Set("mask", "HH:mm")
        Me.teTimeStop.Size = New System.Drawing.Size(51, 20)
        Me.teTimeStop.TabIndex = 9
        '
        'lcStop
        '
        Me.lcStop.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcStop.Location = New System.Drawing.Point(565, 75)
        Me.lcStop.Name = "lcStop"
        Me.lcStop.Size = New System.Drawing.Size(100, 15)
        Me.lcStop.TabIndex = 15
        Me.lcStop.Text = "Stop$"
        '
        'teTimeStart
        '
        Me.teTimeStart.EditValue = New Date(CType(0, Long))
        Me.teTimeStart.Location = New System.Drawing.Point(460, 70)
        Me.teTimeStart.Name = "teTimeStart"
        Me.teTimeStart.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teTimeStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeStart.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeStart.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeStart.Properties.EditFormat.FormatString = "HH:mm"
        Me.teTimeStart.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeStart.Properties.MaskSettings.Set("mask", "HH:mm")
        Me.teTimeStart.Size = New System.Drawing.Size(51, 20)
        Me.teTimeStart.TabIndex = 8
        '
        'lcStart
        '
        Me.lcStart.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcStart.Location = New System.Drawing.Point(360, 75)
        Me.lcStart.Name = "lcStart"
        Me.lcStart.Size = New System.Drawing.Size(100, 15)
        Me.lcStart.TabIndex = 13
        Me.lcStart.Text = "Start$"
        '
        'uchWarenkatalog
        '
        Me.uchWarenkatalog.Location = New System.Drawing.Point(5, 110)
        Me.uchWarenkatalog.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWarenkatalog.Name = "uchWarenkatalog"
        Me.uchWarenkatalog.Size = New System.Drawing.Size(340, 20)
        Me.uchWarenkatalog.TabIndex = 4
        Me.uchWarenkatalog.TabStop = False
        Me.uchWarenkatalog.ValueCaption = "Warenkatalog$"
        Me.uchWarenkatalog.valueDataTableSQL = Nothing
        Me.uchWarenkatalog.ValueLock = True
        Me.uchWarenkatalog.ValueModel = Nothing
        Me.uchWarenkatalog.ValueRequired = True
        '
        'lcME2
        '
        Me.lcME2.Location = New System.Drawing.Point(535, 95)
        Me.lcME2.Name = "lcME2"
        Me.lcME2.Size = New System.Drawing.Size(20, 13)
        Me.lcME2.TabIndex = 12
        Me.lcME2.Text = "ME$"
        '
        'ucnErfassteMenge
        '
        Me.ucnErfassteMenge.Location = New System.Drawing.Point(360, 90)
        Me.ucnErfassteMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnErfassteMenge.Name = "ucnErfassteMenge"
        Me.ucnErfassteMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnErfassteMenge.TabIndex = 10
        Me.ucnErfassteMenge.ValueCaption = "Erfasste Menge$"
        Me.ucnErfassteMenge.ValueDecimal = 2
        Me.ucnErfassteMenge.ValueLongVisible = False
        Me.ucnErfassteMenge.ValueRequired = True
        Me.ucnErfassteMenge.ValueSize = 7
        '
        'uccGESPERRT
        '
        Me.uccGESPERRT.Location = New System.Drawing.Point(360, 130)
        Me.uccGESPERRT.Margin = New System.Windows.Forms.Padding(0)
        Me.uccGESPERRT.Name = "uccGESPERRT"
        Me.uccGESPERRT.Size = New System.Drawing.Size(340, 20)
        Me.uccGESPERRT.TabIndex = 13
        Me.uccGESPERRT.TabStop = False
        Me.uccGESPERRT.ValueCaption = "Gespert$"
        Me.uccGESPERRT.ValueLock = True
        '
        'ucTagessumme
        '
        Me.ucTagessumme.Location = New System.Drawing.Point(360, 30)
        Me.ucTagessumme.Margin = New System.Windows.Forms.Padding(0)
        Me.ucTagessumme.Name = "ucTagessumme"
        Me.ucTagessumme.Size = New System.Drawing.Size(170, 20)
        Me.ucTagessumme.TabIndex = 6
        Me.ucTagessumme.TabStop = False
        Me.ucTagessumme.ValueCaption = "Tagessumme$"
        Me.ucTagessumme.ValueDecimal = 2
        Me.ucTagessumme.ValueLock = True
        Me.ucTagessumme.ValueLongVisible = False
        Me.ucTagessumme.ValueRequired = True
        Me.ucTagessumme.ValueSize = 5
        '
        'lcME
        '
        Me.lcME.Location = New System.Drawing.Point(740, 95)
        Me.lcME.Name = "lcME"
        Me.lcME.Size = New System.Drawing.Size(20, 13)
        Me.lcME.TabIndex = 8
        Me.lcME.Text = "ME$"
        '
        'ucdBuchungsDatum
        '
        Me.ucdBuchungsDatum.Location = New System.Drawing.Point(5, 30)
        Me.ucdBuchungsDatum.Name = "ucdBuchungsDatum"
        Me.ucdBuchungsDatum.Size = New System.Drawing.Size(340, 20)
        Me.ucdBuchungsDatum.TabIndex = 0
        Me.ucdBuchungsDatum.Value = ""
        Me.ucdBuchungsDatum.ValueCaption = "Buchungsdatum$"
        Me.ucdBuchungsDatum.ValueRequired = True
        '
        'uchStundenFaktor
        '
        Me.uchStundenFaktor.Location = New System.Drawing.Point(360, 110)
        Me.uchStundenFaktor.Margin = New System.Windows.Forms.Padding(0)
        Me.uchStundenFaktor.Name = "uchStundenFaktor"
        Me.uchStundenFaktor.Size = New System.Drawing.Size(340, 20)
        Me.uchStundenFaktor.TabIndex = 12
        Me.uchStundenFaktor.ValueCaption = "StundenFaktor$"
        Me.uchStundenFaktor.valueDataTableSQL = Nothing
        Me.uchStundenFaktor.ValueModel = Nothing
        '
        'uchAuftrag_Kopf
        '
        Me.uchAuftrag_Kopf.Location = New System.Drawing.Point(5, 50)
        Me.uchAuftrag_Kopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        Me.uchAuftrag_Kopf.Size = New System.Drawing.Size(340, 20)
        Me.uchAuftrag_Kopf.TabIndex = 1
        Me.uchAuftrag_Kopf.ValueCaption = "Auftragkopf$"
        Me.uchAuftrag_Kopf.valueDataTableSQL = Nothing
        Me.uchAuftrag_Kopf.ValueModel = Nothing
        Me.uchAuftrag_Kopf.ValueRequired = True
        '
        'uchArbeiter
        '
        Me.uchArbeiter.Location = New System.Drawing.Point(5, 70)
        Me.uchArbeiter.Margin = New System.Windows.Forms.Padding(0)
        Me.uchArbeiter.Name = "uchArbeiter"
        Me.uchArbeiter.Size = New System.Drawing.Size(340, 20)
        Me.uchArbeiter.TabIndex = 2
        Me.uchArbeiter.TabStop = False
        Me.uchArbeiter.ValueCaption = "Arbeiter$"
        Me.uchArbeiter.valueDataTableSQL = Nothing
        Me.uchArbeiter.ValueLock = True
        Me.uchArbeiter.ValueModel = Nothing
        Me.uchArbeiter.ValueRequired = True
        '
        'uchMaschinenbuch
        '
        Me.uchMaschinenbuch.Location = New System.Drawing.Point(5, 90)
        Me.uchMaschinenbuch.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMaschinenbuch.Name = "uchMaschinenbuch"
        Me.uchMaschinenbuch.Size = New System.Drawing.Size(340, 20)
        Me.uchMaschinenbuch.TabIndex = 3
        Me.uchMaschinenbuch.TabStop = False
        Me.uchMaschinenbuch.ValueCaption = "Maschinenbuch$"
        Me.uchMaschinenbuch.valueDataTableSQL = Nothing
        Me.uchMaschinenbuch.ValueLock = True
        Me.uchMaschinenbuch.ValueModel = Nothing
        Me.uchMaschinenbuch.ValueRequired = True
        '
        'uchLohnarten
        '
        Me.uchLohnarten.Location = New System.Drawing.Point(360, 50)
        Me.uchLohnarten.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLohnarten.Name = "uchLohnarten"
        Me.uchLohnarten.Size = New System.Drawing.Size(340, 20)
        Me.uchLohnarten.TabIndex = 7
        Me.uchLohnarten.ValueCaption = "Lohnarten$"
        Me.uchLohnarten.valueDataTableSQL = Nothing
        Me.uchLohnarten.ValueModel = Nothing
        '
        'ucnMenge
        '
        Me.ucnMenge.Location = New System.Drawing.Point(565, 90)
        Me.ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMenge.Name = "ucnMenge"
        Me.ucnMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnMenge.TabIndex = 11
        Me.ucnMenge.TabStop = False
        Me.ucnMenge.ValueCaption = "Stunden/Menge$"
        Me.ucnMenge.ValueDecimal = 2
        Me.ucnMenge.ValueLock = True
        Me.ucnMenge.ValueLongVisible = False
        Me.ucnMenge.ValueRequired = True
        Me.ucnMenge.ValueSize = 5
        '
        'gcBetriebswirtschaft
        '
        Me.gcBetriebswirtschaft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchQuasator)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchObrinoMassnahme)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchKostenTraeger)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchTaetigKeit)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchKostenArt)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchBetriebsNr)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchProjekt)
        Me.gcBetriebswirtschaft.Controls.Add(Me.uchErloesGruppe)
        Me.gcBetriebswirtschaft.Location = New System.Drawing.Point(355, 350)
        Me.gcBetriebswirtschaft.Name = "gcBetriebswirtschaft"
        Me.gcBetriebswirtschaft.Size = New System.Drawing.Size(350, 195)
        Me.gcBetriebswirtschaft.TabIndex = 2
        Me.gcBetriebswirtschaft.Text = "Betriebswirtschaft$"
        '
        'uchQuasator
        '
        Me.uchQuasator.Location = New System.Drawing.Point(5, 170)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.Size = New System.Drawing.Size(340, 20)
        Me.uchQuasator.TabIndex = 7
        Me.uchQuasator.ValueCaption = "Quasator$"
        Me.uchQuasator.valueDataTableSQL = Nothing
        Me.uchQuasator.ValueModel = Nothing
        '
        'uchObrinoMassnahme
        '
        Me.uchObrinoMassnahme.Location = New System.Drawing.Point(5, 150)
        Me.uchObrinoMassnahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObrinoMassnahme.Name = "uchObrinoMassnahme"
        Me.uchObrinoMassnahme.Size = New System.Drawing.Size(340, 20)
        Me.uchObrinoMassnahme.TabIndex = 6
        Me.uchObrinoMassnahme.ValueCaption = "Massnahme$"
        Me.uchObrinoMassnahme.valueDataTableSQL = Nothing
        Me.uchObrinoMassnahme.ValueModel = Nothing
        '
        'uchKostenTraeger
        '
        Me.uchKostenTraeger.Location = New System.Drawing.Point(5, 30)
        Me.uchKostenTraeger.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenTraeger.Name = "uchKostenTraeger"
        Me.uchKostenTraeger.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenTraeger.TabIndex = 0
        Me.uchKostenTraeger.ValueCaption = "Kostentraeger$"
        Me.uchKostenTraeger.valueDataTableSQL = Nothing
        Me.uchKostenTraeger.ValueModel = Nothing
        '
        'uchTaetigKeit
        '
        Me.uchTaetigKeit.Location = New System.Drawing.Point(5, 50)
        Me.uchTaetigKeit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTaetigKeit.Name = "uchTaetigKeit"
        Me.uchTaetigKeit.Size = New System.Drawing.Size(340, 20)
        Me.uchTaetigKeit.TabIndex = 1
        Me.uchTaetigKeit.ValueCaption = "Tätigkeit$"
        Me.uchTaetigKeit.valueDataTableSQL = Nothing
        Me.uchTaetigKeit.ValueModel = Nothing
        '
        'uchKostenArt
        '
        Me.uchKostenArt.Location = New System.Drawing.Point(5, 70)
        Me.uchKostenArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenArt.Name = "uchKostenArt"
        Me.uchKostenArt.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenArt.TabIndex = 2
        Me.uchKostenArt.ValueCaption = "Kostenart$"
        Me.uchKostenArt.valueDataTableSQL = Nothing
        Me.uchKostenArt.ValueModel = Nothing
        '
        'uchBetriebsNr
        '
        Me.uchBetriebsNr.Location = New System.Drawing.Point(5, 130)
        Me.uchBetriebsNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBetriebsNr.Name = "uchBetriebsNr"
        Me.uchBetriebsNr.Size = New System.Drawing.Size(340, 20)
        Me.uchBetriebsNr.TabIndex = 5
        Me.uchBetriebsNr.ValueCaption = "Betriebsnummer$"
        Me.uchBetriebsNr.valueDataTableSQL = Nothing
        Me.uchBetriebsNr.ValueModel = Nothing
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(5, 90)
        Me.uchProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.Size = New System.Drawing.Size(340, 20)
        Me.uchProjekt.TabIndex = 3
        Me.uchProjekt.ValueCaption = "Projekt$"
        Me.uchProjekt.valueDataTableSQL = Nothing
        Me.uchProjekt.ValueModel = Nothing
        '
        'uchErloesGruppe
        '
        Me.uchErloesGruppe.Location = New System.Drawing.Point(5, 110)
        Me.uchErloesGruppe.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErloesGruppe.Name = "uchErloesGruppe"
        Me.uchErloesGruppe.Size = New System.Drawing.Size(340, 20)
        Me.uchErloesGruppe.TabIndex = 4
        Me.uchErloesGruppe.ValueCaption = "Erlösgruppe$"
        Me.uchErloesGruppe.valueDataTableSQL = Nothing
        Me.uchErloesGruppe.ValueModel = Nothing
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 550)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(1129, 63)
        Me.ucrBemerkung.TabIndex = 5
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 250
        '
        'ccArbeitsZeit
        '
        Me.ccArbeitsZeit.AllowClickInactiveDays = False
        Me.ccArbeitsZeit.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccArbeitsZeit.DateTime = New Date(CType(0, Long))
        Me.ccArbeitsZeit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ccArbeitsZeit.DrawCellLines = True
        Me.ccArbeitsZeit.EditValue = New Date(CType(0, Long))
        Me.ccArbeitsZeit.HighlightTodayCell = DevExpress.Utils.DefaultBoolean.[False]
        Me.ccArbeitsZeit.HighlightTodayCellWhenSelected = False
        Me.ccArbeitsZeit.InactiveDaysVisibility = DevExpress.XtraEditors.Controls.CalendarInactiveDaysVisibility.Hidden
        Me.ccArbeitsZeit.Location = New System.Drawing.Point(2, 2)
        Me.ccArbeitsZeit.Name = "ccArbeitsZeit"
        Me.ccArbeitsZeit.SelectionMode = DevExpress.XtraEditors.Repository.CalendarSelectionMode.Multiple
        Me.ccArbeitsZeit.ShowClearButton = True
        Me.ccArbeitsZeit.ShowMonthHeaders = False
        Me.ccArbeitsZeit.ShowMonthNavigationButtons = DevExpress.Utils.DefaultBoolean.[True]
        Me.ccArbeitsZeit.ShowTodayButton = False
        Me.ccArbeitsZeit.ShowToolTips = False
        Me.ccArbeitsZeit.ShowWeekNumbers = True
        Me.ccArbeitsZeit.Size = New System.Drawing.Size(246, 191)
        Me.ccArbeitsZeit.TabIndex = 6
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.ccArbeitsZeit)
        Me.GroupControl1.Location = New System.Drawing.Point(5, 190)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(250, 195)
        Me.GroupControl1.TabIndex = 20
        Me.GroupControl1.Text = "GroupControl1"
        '
        'xtcMain
        '
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.Location = New System.Drawing.Point(0, 158)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpArbeitsZeit
        Me.xtcMain.Size = New System.Drawing.Size(1143, 642)
        Me.xtcMain.TabIndex = 23
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpArbeitsZeit, Me.xtpSummenKontrolle})
        '
        'xtpArbeitsZeit
        '
        Me.xtpArbeitsZeit.Controls.Add(Me.gcWGS)
        Me.xtpArbeitsZeit.Controls.Add(Me.gcWebZeiterfassung)
        Me.xtpArbeitsZeit.Controls.Add(Me.gcBetriebswirtschaft)
        Me.xtpArbeitsZeit.Controls.Add(Me.ucrBemerkung)
        Me.xtpArbeitsZeit.Controls.Add(Me.gcKosten)
        Me.xtpArbeitsZeit.Controls.Add(Me.gcAllgemein)
        Me.xtpArbeitsZeit.Controls.Add(Me.gcArbeitsZeit)
        Me.xtpArbeitsZeit.Controls.Add(Me.GroupControl1)
        Me.xtpArbeitsZeit.Name = "xtpArbeitsZeit"
        Me.xtpArbeitsZeit.Size = New System.Drawing.Size(1141, 617)
        Me.xtpArbeitsZeit.Text = "Arbeitszeiterfassung$"
        '
        'gcWGS
        '
        Me.gcWGS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcWGS.Controls.Add(Me.uctGeoLat)
        Me.gcWGS.Controls.Add(Me.uctGeoLong)
        Me.gcWGS.Controls.Add(Me.uctGeoPositionLat)
        Me.gcWGS.Controls.Add(Me.uctGeoPositionLong)
        Me.gcWGS.Location = New System.Drawing.Point(710, 470)
        Me.gcWGS.Name = "gcWGS"
        Me.gcWGS.Size = New System.Drawing.Size(424, 75)
        Me.gcWGS.TabIndex = 4
        Me.gcWGS.Text = "Coordinaten$"
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(175, 30)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.Size = New System.Drawing.Size(70, 20)
        Me.uctGeoLat.TabIndex = 8
        Me.uctGeoLat.TabStop = False
        Me.uctGeoLat.ValueCaption = ""
        Me.uctGeoLat.ValueCaptionVisible = False
        Me.uctGeoLat.ValueLock = True
        Me.uctGeoLat.ValueLongVisible = False
        Me.uctGeoLat.ValueMaxLenght = 2147483647
        Me.uctGeoLat.ValueWidth = 70
        '
        'uctGeoLong
        '
        Me.uctGeoLong.Location = New System.Drawing.Point(175, 50)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.Size = New System.Drawing.Size(70, 20)
        Me.uctGeoLong.TabIndex = 10
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionVisible = False
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueLongVisible = False
        Me.uctGeoLong.ValueMaxLenght = 2147483647
        Me.uctGeoLong.ValueWidth = 70
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(5, 30)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLat.TabIndex = 0
        Me.uctGeoPositionLat.ValueCaption = "Geo-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueLongVisible = False
        Me.uctGeoPositionLat.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(5, 50)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLong.TabIndex = 1
        Me.uctGeoPositionLong.ValueCaption = "Geo-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueLongVisible = False
        Me.uctGeoPositionLong.ValueMaxLenght = 2147483647
        '
        'gcWebZeiterfassung
        '
        Me.gcWebZeiterfassung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcWebZeiterfassung.Controls.Add(Me.ucdFreigabeDatum)
        Me.gcWebZeiterfassung.Controls.Add(Me.uctFreigabeWeb)
        Me.gcWebZeiterfassung.Controls.Add(Me.uctErfasserWeb)
        Me.gcWebZeiterfassung.Location = New System.Drawing.Point(5, 390)
        Me.gcWebZeiterfassung.Name = "gcWebZeiterfassung"
        Me.gcWebZeiterfassung.Size = New System.Drawing.Size(345, 155)
        Me.gcWebZeiterfassung.TabIndex = 21
        Me.gcWebZeiterfassung.Text = "WEB Zeiterfassung$"
        '
        'ucdFreigabeDatum
        '
        Me.ucdFreigabeDatum.Location = New System.Drawing.Point(5, 70)
        Me.ucdFreigabeDatum.Name = "ucdFreigabeDatum"
        Me.ucdFreigabeDatum.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreigabeDatum.TabIndex = 16
        Me.ucdFreigabeDatum.TabStop = False
        Me.ucdFreigabeDatum.Value = ""
        Me.ucdFreigabeDatum.ValueCaption = "Freigabe Datum$"
        Me.ucdFreigabeDatum.ValueLock = True
        Me.ucdFreigabeDatum.ValueLongVisible = False
        '
        'uctFreigabeWeb
        '
        Me.uctFreigabeWeb.Location = New System.Drawing.Point(5, 50)
        Me.uctFreigabeWeb.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeWeb.Name = "uctFreigabeWeb"
        Me.uctFreigabeWeb.Size = New System.Drawing.Size(335, 20)
        Me.uctFreigabeWeb.TabIndex = 4
        Me.uctFreigabeWeb.TabStop = False
        Me.uctFreigabeWeb.ValueCaption = "Freigabe WEB$"
        Me.uctFreigabeWeb.ValueLock = True
        Me.uctFreigabeWeb.ValueLongVisible = False
        Me.uctFreigabeWeb.ValueMaxLenght = 50
        Me.uctFreigabeWeb.ValueSizeLong = True
        '
        'uctErfasserWeb
        '
        Me.uctErfasserWeb.Location = New System.Drawing.Point(5, 30)
        Me.uctErfasserWeb.Margin = New System.Windows.Forms.Padding(0)
        Me.uctErfasserWeb.Name = "uctErfasserWeb"
        Me.uctErfasserWeb.Size = New System.Drawing.Size(335, 20)
        Me.uctErfasserWeb.TabIndex = 3
        Me.uctErfasserWeb.TabStop = False
        Me.uctErfasserWeb.ValueCaption = "Erfasser WEB$"
        Me.uctErfasserWeb.ValueLock = True
        Me.uctErfasserWeb.ValueLongVisible = False
        Me.uctErfasserWeb.ValueMaxLenght = 50
        Me.uctErfasserWeb.ValueSizeLong = True
        '
        'xtpSummenKontrolle
        '
        Me.xtpSummenKontrolle.Controls.Add(Me.gcSummenKontrolle)
        Me.xtpSummenKontrolle.Name = "xtpSummenKontrolle"
        Me.xtpSummenKontrolle.Size = New System.Drawing.Size(1141, 617)
        Me.xtpSummenKontrolle.Text = "Summenkontrolle Kommen/Gehen$"
        '
        'gcSummenKontrolle
        '
        Me.gcSummenKontrolle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSummenKontrolle.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcSummenKontrolle.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcSummenKontrolle.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcSummenKontrolle.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcSummenKontrolle.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcSummenKontrolle.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcSummenKontrolle.Location = New System.Drawing.Point(0, 0)
        Me.gcSummenKontrolle.MainView = Me.gvSummenKontrolle
        Me.gcSummenKontrolle.Name = "gcSummenKontrolle"
        Me.gcSummenKontrolle.Size = New System.Drawing.Size(1141, 617)
        Me.gcSummenKontrolle.TabIndex = 3
        Me.gcSummenKontrolle.UseEmbeddedNavigator = True
        Me.gcSummenKontrolle.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSummenKontrolle, Me.GridView3})
        '
        'gvSummenKontrolle
        '
        Me.gvSummenKontrolle.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvSummenKontrolle.GridControl = Me.gcSummenKontrolle
        Me.gvSummenKontrolle.Name = "gvSummenKontrolle"
        Me.gvSummenKontrolle.OptionsBehavior.Editable = False
        Me.gvSummenKontrolle.OptionsFind.AlwaysVisible = True
        Me.gvSummenKontrolle.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvSummenKontrolle.OptionsView.ColumnAutoWidth = False
        Me.gvSummenKontrolle.OptionsView.ShowAutoFilterRow = True
        Me.gvSummenKontrolle.OptionsView.ShowFooter = True
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.gcSummenKontrolle
        Me.GridView3.Name = "GridView3"
        '
        'F_Zeiterfassung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1143, 824)
        Me.Controls.Add(Me.xtcMain)
        Me.Controls.Add(Me.rcData)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Zeiterfassung.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1145, 750)
        Me.Name = "F_Zeiterfassung"
        Me.Ribbon = Me.rcData
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Zeiterfassung$"
        CType(Me.rcData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArbeitsZeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvArbeitsZeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcKosten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKosten.ResumeLayout(False)
        Me.gcKosten.PerformLayout()
        CType(Me.gcAllgemein, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAllgemein.ResumeLayout(False)
        Me.gcAllgemein.PerformLayout()
        CType(Me.teTimeStop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTimeStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcBetriebswirtschaft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBetriebswirtschaft.ResumeLayout(False)
        CType(Me.ccArbeitsZeit.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpArbeitsZeit.ResumeLayout(False)
        CType(Me.gcWGS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWGS.ResumeLayout(False)
        CType(Me.gcWebZeiterfassung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWebZeiterfassung.ResumeLayout(False)
        Me.xtpSummenKontrolle.ResumeLayout(False)
        CType(Me.gcSummenKontrolle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSummenKontrolle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
