Partial Class F_Warenkatalog
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Warenkatalog))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.rcWarenkatalog = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcWarenkat = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNeuUndKopie = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocUp = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocDown = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.gcSecondary = New DevExpress.XtraEditors.GroupControl()
        Me.xtcVertragData = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpBemerkung = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ucrBeschreibung = New ObraBex.ucRTF()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.xtpKopfDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.sccKopfDoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcKopfDoc = New DevExpress.XtraGrid.GridControl()
        Me.gvKopfDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.peKopfDoc = New DevExpress.XtraEditors.PictureEdit()
        Me.uchAdrKat = New ObraBex.ucHelp()
        Me.uchKommastellen = New ObraBex.ucHelp()
        Me.uchTaetigKeit = New ObraBex.ucHelp()
        Me.uchKunde = New ObraBex.ucHelp()
        Me.uchQuasator = New ObraBex.ucHelp()
        Me.uchKostenTraeger = New ObraBex.ucHelp()
        Me.uccAbschlagszahlung = New ObraBex.ucCheckbox()
        Me.uchErlosArt = New ObraBex.ucHelp()
        Me.uchKostenArt = New ObraBex.ucHelp()
        Me.ucGewicht_Netto = New ObraBex.ucNumber()
        Me.ucGewicht_Tara = New ObraBex.ucNumber()
        Me.ucGewicht_Brutto = New ObraBex.ucNumber()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.uchACLorg = New ObraBex.ucHelp()
        Me.uchKontoErlos = New ObraBex.ucHelp()
        Me.uchKontoAufwand = New ObraBex.ucHelp()
        Me.uccFreiBit4 = New ObraBex.ucCheckbox()
        Me.uccFreiBit3 = New ObraBex.ucCheckbox()
        Me.uccFreiBit2 = New ObraBex.ucCheckbox()
        Me.uccFreiBit1 = New ObraBex.ucCheckbox()
        Me.uchLieferant = New ObraBex.ucHelp()
        Me.rgNettoBrutto = New DevExpress.XtraEditors.RadioGroup()
        Me.gcEinhPreise = New DevExpress.XtraGrid.GridControl()
        Me.abgvEinhPreise = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.gridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.uchMwst = New ObraBex.ucHelp()
        Me.uctKurz = New ObraBex.ucText()
        Me.ucnFreinummer2 = New ObraBex.ucNumber()
        Me.ucnFreinummer1 = New ObraBex.ucNumber()
        Me.uccUnzulassig = New ObraBex.ucCheckbox()
        Me.uccFaktura = New ObraBex.ucCheckbox()
        Me.uctFreitext5 = New ObraBex.ucText()
        Me.uctFreitext4 = New ObraBex.ucText()
        Me.uctFreitext3 = New ObraBex.ucText()
        Me.uctFreitext2 = New ObraBex.ucText()
        Me.uctFreitext1 = New ObraBex.ucText()
        Me.uchEinheit = New ObraBex.ucHelp()
        Me.uctBezeichnung = New ObraBex.ucText()
        Me.uctLang = New ObraBex.ucText()
        Me.uchWarenGr = New ObraBex.ucHelp()
        Me.ucnNummer = New ObraBex.ucNumber()
        Me.uccMWST_Satz_Erzwingen = New ObraBex.ucCheckbox()
        CType(Me.rcWarenkatalog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcWarenkat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.gcSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSecondary.SuspendLayout()
        CType(Me.xtcVertragData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcVertragData.SuspendLayout()
        Me.xtpBemerkung.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.xtpKopfDoc.SuspendLayout()
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel1.SuspendLayout()
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel2.SuspendLayout()
        Me.sccKopfDoc.SuspendLayout()
        CType(Me.gcKopfDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvKopfDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peKopfDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgNettoBrutto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcEinhPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.abgvEinhPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcWarenkatalog
        '
        Me.rcWarenkatalog.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcWarenkatalog.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcWarenkatalog.Controller = Me.badcWarenkat
        Me.rcWarenkatalog.ExpandCollapseItem.Id = 0
        Me.rcWarenkatalog.Images = Me.svgImageSmall
        Me.rcWarenkatalog.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcWarenkatalog.ExpandCollapseItem, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiClose, Me.bbiNeuUndKopie, Me.bbiInfo, Me.bbiDocNeu, Me.bbiDocOpen, Me.bbiDocLoschen, Me.bbiDocUp, Me.bbiDocDown})
        Me.rcWarenkatalog.LargeImages = Me.svgImageLarge
        Me.rcWarenkatalog.Location = New System.Drawing.Point(0, 0)
        Me.rcWarenkatalog.MaxItemId = 21
        Me.rcWarenkatalog.Name = "rcWarenkatalog"
        Me.rcWarenkatalog.PageHeaderItemLinks.Add(Me.bbiInfo)
        Me.rcWarenkatalog.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcWarenkatalog.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcWarenkatalog.Size = New System.Drawing.Size(1065, 158)
        Me.rcWarenkatalog.StatusBar = Me.RibbonStatusBar
        '
        'badcWarenkat
        '
        Me.badcWarenkat.PaintStyleName = "Skin"
        Me.badcWarenkat.PropertiesBar.AllowLinkLighting = False
        Me.badcWarenkat.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 7
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 8
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 9
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 12
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiNeuUndKopie
        '
        Me.bbiNeuUndKopie.Caption = "Neu und Kopie$"
        Me.bbiNeuUndKopie.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiNeuUndKopie.Id = 14
        Me.bbiNeuUndKopie.ImageOptions.ImageKey = "copy"
        Me.bbiNeuUndKopie.ImageOptions.LargeImageKey = "copy"
        Me.bbiNeuUndKopie.Name = "bbiNeuUndKopie"
        '
        'bbiInfo
        '
        Me.bbiInfo.Caption = "Info$"
        Me.bbiInfo.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiInfo.Id = 15
        Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        Me.bbiInfo.Name = "bbiInfo"
        '
        'bbiDocNeu
        '
        Me.bbiDocNeu.Caption = "Neu$"
        Me.bbiDocNeu.Id = 16
        Me.bbiDocNeu.ImageOptions.ImageKey = "addfile"
        Me.bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
        Me.bbiDocNeu.Name = "bbiDocNeu"
        '
        'bbiDocOpen
        '
        Me.bbiDocOpen.Caption = "Öffnen$"
        Me.bbiDocOpen.Id = 17
        Me.bbiDocOpen.ImageOptions.ImageKey = "open2"
        Me.bbiDocOpen.ImageOptions.LargeImageKey = "open2"
        Me.bbiDocOpen.Name = "bbiDocOpen"
        '
        'bbiDocLoschen
        '
        Me.bbiDocLoschen.Caption = "Löschen$"
        Me.bbiDocLoschen.Id = 18
        Me.bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
        Me.bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
        Me.bbiDocLoschen.Name = "bbiDocLoschen"
        '
        'bbiDocUp
        '
        Me.bbiDocUp.Caption = "Nach oben$"
        Me.bbiDocUp.Id = 19
        Me.bbiDocUp.ImageOptions.ImageKey = "moveup"
        Me.bbiDocUp.Name = "bbiDocUp"
        '
        'bbiDocDown
        '
        Me.bbiDocDown.Caption = "Nach unten$"
        Me.bbiDocDown.Id = 20
        Me.bbiDocDown.ImageOptions.ImageKey = "movedown"
        Me.bbiDocDown.Name = "bbiDocDown"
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgInfo, Me.rpgDokumenten, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiNeuUndKopie)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "SpecialAktionen$"
        '
        'rpgInfo
        '
        Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
        Me.rpgInfo.Name = "rpgInfo"
        Me.rpgInfo.Text = "Info$"
        Me.rpgInfo.Visible = False
        '
        'rpgDokumenten
        '
        Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocUp)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocDown)
        Me.rpgDokumenten.Name = "rpgDokumenten"
        Me.rpgDokumenten.Text = "Dokumenten$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 875)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcWarenkatalog
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1065, 24)
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.uccMWST_Satz_Erzwingen)
        Me.gcMain.Controls.Add(Me.gcSecondary)
        Me.gcMain.Controls.Add(Me.uchAdrKat)
        Me.gcMain.Controls.Add(Me.uchKommastellen)
        Me.gcMain.Controls.Add(Me.uchTaetigKeit)
        Me.gcMain.Controls.Add(Me.uchKunde)
        Me.gcMain.Controls.Add(Me.uchQuasator)
        Me.gcMain.Controls.Add(Me.uchKostenTraeger)
        Me.gcMain.Controls.Add(Me.uccAbschlagszahlung)
        Me.gcMain.Controls.Add(Me.uchErlosArt)
        Me.gcMain.Controls.Add(Me.uchKostenArt)
        Me.gcMain.Controls.Add(Me.ucGewicht_Netto)
        Me.gcMain.Controls.Add(Me.ucGewicht_Tara)
        Me.gcMain.Controls.Add(Me.ucGewicht_Brutto)
        Me.gcMain.Controls.Add(Me.ucdFreiDatum2)
        Me.gcMain.Controls.Add(Me.ucdFreiDatum1)
        Me.gcMain.Controls.Add(Me.uchACLorg)
        Me.gcMain.Controls.Add(Me.uchKontoErlos)
        Me.gcMain.Controls.Add(Me.uchKontoAufwand)
        Me.gcMain.Controls.Add(Me.uccFreiBit4)
        Me.gcMain.Controls.Add(Me.uccFreiBit3)
        Me.gcMain.Controls.Add(Me.uccFreiBit2)
        Me.gcMain.Controls.Add(Me.uccFreiBit1)
        Me.gcMain.Controls.Add(Me.uchLieferant)
        Me.gcMain.Controls.Add(Me.rgNettoBrutto)
        Me.gcMain.Controls.Add(Me.gcEinhPreise)
        Me.gcMain.Controls.Add(Me.uchMwst)
        Me.gcMain.Controls.Add(Me.uctKurz)
        Me.gcMain.Controls.Add(Me.ucnFreinummer2)
        Me.gcMain.Controls.Add(Me.ucnFreinummer1)
        Me.gcMain.Controls.Add(Me.uccUnzulassig)
        Me.gcMain.Controls.Add(Me.uccFaktura)
        Me.gcMain.Controls.Add(Me.uctFreitext5)
        Me.gcMain.Controls.Add(Me.uctFreitext4)
        Me.gcMain.Controls.Add(Me.uctFreitext3)
        Me.gcMain.Controls.Add(Me.uctFreitext2)
        Me.gcMain.Controls.Add(Me.uctFreitext1)
        Me.gcMain.Controls.Add(Me.uchEinheit)
        Me.gcMain.Controls.Add(Me.uctBezeichnung)
        Me.gcMain.Controls.Add(Me.uctLang)
        Me.gcMain.Controls.Add(Me.uchWarenGr)
        Me.gcMain.Controls.Add(Me.ucnNummer)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 158)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(1065, 717)
        Me.gcMain.TabIndex = 0
        Me.gcMain.Text = "Main"
        '
        'gcSecondary
        '
        Me.gcSecondary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.gcSecondary.Controls.Add(Me.xtcVertragData)
        Me.gcSecondary.Location = New System.Drawing.Point(5, 555)
        Me.gcSecondary.Name = "gcSecondary"
        Me.gcSecondary.ShowCaption = False
        Me.gcSecondary.Size = New System.Drawing.Size(1055, 156)
        Me.gcSecondary.TabIndex = 301
        Me.gcSecondary.Text = "GroupControl1"
        '
        'xtcVertragData
        '
        Me.xtcVertragData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcVertragData.Location = New System.Drawing.Point(2, 2)
        Me.xtcVertragData.Name = "xtcVertragData"
        Me.xtcVertragData.SelectedTabPage = Me.xtpBemerkung
        Me.xtcVertragData.Size = New System.Drawing.Size(1051, 152)
        Me.xtcVertragData.TabIndex = 22
        Me.xtcVertragData.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpBemerkung, Me.xtpKopfDoc})
        '
        'xtpBemerkung
        '
        Me.xtpBemerkung.Controls.Add(Me.GroupControl1)
        Me.xtpBemerkung.Name = "xtpBemerkung"
        Me.xtpBemerkung.Size = New System.Drawing.Size(1049, 127)
        Me.xtpBemerkung.Text = "Bemerkung$"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.ucrBeschreibung)
        Me.GroupControl1.Controls.Add(Me.ucrBemerkung)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(1049, 127)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "GroupControl1"
        '
        'ucrBeschreibung
        '
        Me.ucrBeschreibung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucrBeschreibung.Location = New System.Drawing.Point(0, 0)
        Me.ucrBeschreibung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBeschreibung.Name = "ucrBeschreibung"
        Me.ucrBeschreibung.Size = New System.Drawing.Size(450, 130)
        Me.ucrBeschreibung.TabIndex = 40
        Me.ucrBeschreibung.ValueCaption = "Beschreibung$"
        Me.ucrBeschreibung.ValueMaxLenght = 4000
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkung.Location = New System.Drawing.Point(450, 0)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(600, 130)
        Me.ucrBemerkung.TabIndex = 41
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 200
        '
        'xtpKopfDoc
        '
        Me.xtpKopfDoc.Controls.Add(Me.sccKopfDoc)
        Me.xtpKopfDoc.Name = "xtpKopfDoc"
        Me.xtpKopfDoc.Size = New System.Drawing.Size(1049, 127)
        Me.xtpKopfDoc.Text = "Dokumente$"
        '
        'sccKopfDoc
        '
        Me.sccKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.sccKopfDoc.Name = "sccKopfDoc"
        '
        'sccKopfDoc.Panel1
        '
        Me.sccKopfDoc.Panel1.Controls.Add(Me.gcKopfDoc)
        Me.sccKopfDoc.Panel1.Text = "Panel1"
        '
        'sccKopfDoc.Panel2
        '
        Me.sccKopfDoc.Panel2.Controls.Add(Me.peKopfDoc)
        Me.sccKopfDoc.Panel2.Text = "Panel2"
        Me.sccKopfDoc.Size = New System.Drawing.Size(1049, 127)
        Me.sccKopfDoc.SplitterPosition = 362
        Me.sccKopfDoc.TabIndex = 4
        Me.sccKopfDoc.Text = "SplitContainerControl1"
        '
        'gcKopfDoc
        '
        Me.gcKopfDoc.AllowDrop = True
        Me.gcKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.gcKopfDoc.MainView = Me.gvKopfDoc
        Me.gcKopfDoc.Name = "gcKopfDoc"
        Me.gcKopfDoc.Size = New System.Drawing.Size(362, 127)
        Me.gcKopfDoc.TabIndex = 2
        Me.gcKopfDoc.UseEmbeddedNavigator = True
        Me.gcKopfDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvKopfDoc, Me.GridView5})
        '
        'gvKopfDoc
        '
        Me.gvKopfDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvKopfDoc.GridControl = Me.gcKopfDoc
        Me.gvKopfDoc.Name = "gvKopfDoc"
        Me.gvKopfDoc.OptionsBehavior.Editable = False
        Me.gvKopfDoc.OptionsCustomization.AllowGroup = False
        Me.gvKopfDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvKopfDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvKopfDoc.OptionsView.ShowGroupPanel = False
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.gcKopfDoc
        Me.GridView5.Name = "GridView5"
        '
        'peKopfDoc
        '
        Me.peKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.peKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.peKopfDoc.Name = "peKopfDoc"
        Me.peKopfDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peKopfDoc.Properties.ReadOnly = True
        Me.peKopfDoc.Properties.ShowScrollBars = True
        Me.peKopfDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peKopfDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peKopfDoc.Size = New System.Drawing.Size(677, 127)
        Me.peKopfDoc.TabIndex = 31
        '
        'uchAdrKat
        '
        Me.uchAdrKat.Location = New System.Drawing.Point(10, 330)
        Me.uchAdrKat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrKat.Name = "uchAdrKat"
        Me.uchAdrKat.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrKat.TabIndex = 17
        Me.uchAdrKat.ValueCaption = "Adresskategorie$"
        Me.uchAdrKat.valueDataTableSQL = Nothing
        Me.uchAdrKat.ValueModel = Nothing
        '
        'uchKommastellen
        '
        Me.uchKommastellen.Location = New System.Drawing.Point(365, 50)
        Me.uchKommastellen.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKommastellen.Name = "uchKommastellen"
        Me.uchKommastellen.Size = New System.Drawing.Size(340, 20)
        Me.uchKommastellen.TabIndex = 23
        Me.uchKommastellen.ValueCaption = "Kommastellen$"
        Me.uchKommastellen.valueDataTableSQL = Nothing
        Me.uchKommastellen.ValueModel = Nothing
        '
        'uchTaetigKeit
        '
        Me.uchTaetigKeit.Location = New System.Drawing.Point(10, 170)
        Me.uchTaetigKeit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTaetigKeit.Name = "uchTaetigKeit"
        Me.uchTaetigKeit.Size = New System.Drawing.Size(340, 20)
        Me.uchTaetigKeit.TabIndex = 8
        Me.uchTaetigKeit.ValueCaption = "Tätigkeit$"
        Me.uchTaetigKeit.valueDataTableSQL = Nothing
        Me.uchTaetigKeit.ValueModel = Nothing
        '
        'uchKunde
        '
        Me.uchKunde.Location = New System.Drawing.Point(10, 130)
        Me.uchKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKunde.Name = "uchKunde"
        Me.uchKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchKunde.TabIndex = 6
        Me.uchKunde.ValueCaption = "Kunde$"
        Me.uchKunde.valueDataTableSQL = Nothing
        Me.uchKunde.ValueModel = Nothing
        '
        'uchQuasator
        '
        Me.uchQuasator.Location = New System.Drawing.Point(10, 310)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.Size = New System.Drawing.Size(340, 20)
        Me.uchQuasator.TabIndex = 16
        Me.uchQuasator.ValueCaption = "Quasator$"
        Me.uchQuasator.valueDataTableSQL = Nothing
        Me.uchQuasator.ValueModel = Nothing
        '
        'uchKostenTraeger
        '
        Me.uchKostenTraeger.Location = New System.Drawing.Point(10, 150)
        Me.uchKostenTraeger.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenTraeger.Name = "uchKostenTraeger"
        Me.uchKostenTraeger.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenTraeger.TabIndex = 7
        Me.uchKostenTraeger.ValueCaption = "Kostentraeger$"
        Me.uchKostenTraeger.valueDataTableSQL = Nothing
        Me.uchKostenTraeger.ValueModel = Nothing
        '
        'uccAbschlagszahlung
        '
        Me.uccAbschlagszahlung.Location = New System.Drawing.Point(365, 30)
        Me.uccAbschlagszahlung.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbschlagszahlung.Name = "uccAbschlagszahlung"
        Me.uccAbschlagszahlung.Size = New System.Drawing.Size(340, 20)
        Me.uccAbschlagszahlung.TabIndex = 20
        Me.uccAbschlagszahlung.ValueCaption = "Abschlagszahlung$"
        '
        'uchErlosArt
        '
        Me.uchErlosArt.Location = New System.Drawing.Point(10, 210)
        Me.uchErlosArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErlosArt.Name = "uchErlosArt"
        Me.uchErlosArt.Size = New System.Drawing.Size(340, 20)
        Me.uchErlosArt.TabIndex = 10
        Me.uchErlosArt.ValueCaption = "Erlösart$"
        Me.uchErlosArt.valueDataTableSQL = Nothing
        Me.uchErlosArt.ValueModel = Nothing
        '
        'uchKostenArt
        '
        Me.uchKostenArt.Location = New System.Drawing.Point(10, 190)
        Me.uchKostenArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenArt.Name = "uchKostenArt"
        Me.uchKostenArt.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenArt.TabIndex = 9
        Me.uchKostenArt.ValueCaption = "Kostenart$"
        Me.uchKostenArt.valueDataTableSQL = Nothing
        Me.uchKostenArt.ValueModel = Nothing
        '
        'ucGewicht_Netto
        '
        Me.ucGewicht_Netto.Location = New System.Drawing.Point(355, 482)
        Me.ucGewicht_Netto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Netto.Name = "ucGewicht_Netto"
        Me.ucGewicht_Netto.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Netto.TabIndex = 39
        Me.ucGewicht_Netto.ValueCaption = "Netto To$"
        Me.ucGewicht_Netto.ValueDecimal = 4
        Me.ucGewicht_Netto.ValueLongVisible = False
        Me.ucGewicht_Netto.ValueSize = 7
        '
        'ucGewicht_Tara
        '
        Me.ucGewicht_Tara.Location = New System.Drawing.Point(355, 462)
        Me.ucGewicht_Tara.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Tara.Name = "ucGewicht_Tara"
        Me.ucGewicht_Tara.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Tara.TabIndex = 38
        Me.ucGewicht_Tara.ValueCaption = "Tara To$"
        Me.ucGewicht_Tara.ValueDecimal = 4
        Me.ucGewicht_Tara.ValueLongVisible = False
        Me.ucGewicht_Tara.ValueSize = 7
        '
        'ucGewicht_Brutto
        '
        Me.ucGewicht_Brutto.Location = New System.Drawing.Point(355, 442)
        Me.ucGewicht_Brutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Brutto.Name = "ucGewicht_Brutto"
        Me.ucGewicht_Brutto.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Brutto.TabIndex = 37
        Me.ucGewicht_Brutto.ValueCaption = "Brutto To$"
        Me.ucGewicht_Brutto.ValueDecimal = 4
        Me.ucGewicht_Brutto.ValueLongVisible = False
        Me.ucGewicht_Brutto.ValueSize = 7
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(10, 520)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 32
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(10, 500)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 31
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'uchACLorg
        '
        Me.uchACLorg.Location = New System.Drawing.Point(10, 290)
        Me.uchACLorg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLorg.Name = "uchACLorg"
        Me.uchACLorg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLorg.TabIndex = 15
        Me.uchACLorg.ValueCaption = "Org. Einheit$"
        Me.uchACLorg.valueDataTableSQL = Nothing
        Me.uchACLorg.ValueModel = Nothing
        '
        'uchKontoErlos
        '
        Me.uchKontoErlos.Location = New System.Drawing.Point(10, 230)
        Me.uchKontoErlos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoErlos.Name = "uchKontoErlos"
        Me.uchKontoErlos.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoErlos.TabIndex = 11
        Me.uchKontoErlos.ValueCaption = "Erlöskonto$"
        Me.uchKontoErlos.valueDataTableSQL = Nothing
        Me.uchKontoErlos.ValueModel = Nothing
        '
        'uchKontoAufwand
        '
        Me.uchKontoAufwand.Location = New System.Drawing.Point(10, 250)
        Me.uchKontoAufwand.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoAufwand.Name = "uchKontoAufwand"
        Me.uchKontoAufwand.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoAufwand.TabIndex = 12
        Me.uchKontoAufwand.ValueCaption = "Aufwandskonto$"
        Me.uchKontoAufwand.valueDataTableSQL = Nothing
        Me.uchKontoAufwand.ValueModel = Nothing
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(185, 520)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4.TabIndex = 36
        Me.uccFreiBit4.ValueCaption = "Freibit4$"
        Me.uccFreiBit4.ValueLongVisible = False
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(185, 500)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 35
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(185, 480)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 34
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(185, 460)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 33
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'uchLieferant
        '
        Me.uchLieferant.Location = New System.Drawing.Point(10, 110)
        Me.uchLieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferant.Name = "uchLieferant"
        Me.uchLieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferant.TabIndex = 5
        Me.uchLieferant.ValueCaption = "Lieferant$"
        Me.uchLieferant.valueDataTableSQL = Nothing
        Me.uchLieferant.ValueModel = Nothing
        '
        'rgNettoBrutto
        '
        Me.rgNettoBrutto.EditValue = CType(1, Short)
        Me.rgNettoBrutto.Location = New System.Drawing.Point(805, 50)
        Me.rgNettoBrutto.Name = "rgNettoBrutto"
        Me.rgNettoBrutto.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgNettoBrutto.Properties.Appearance.Options.UseBackColor = True
        Me.rgNettoBrutto.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgNettoBrutto.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Netto$"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "Brutto$")})
        Me.rgNettoBrutto.Size = New System.Drawing.Size(240, 25)
        Me.rgNettoBrutto.TabIndex = 22
        '
        'gcEinhPreise
        '
        Me.gcEinhPreise.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcEinhPreise.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        GridLevelNode1.RelationName = "Level1"
        Me.gcEinhPreise.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcEinhPreise.Location = New System.Drawing.Point(360, 75)
        Me.gcEinhPreise.MainView = Me.abgvEinhPreise
        Me.gcEinhPreise.Name = "gcEinhPreise"
        Me.gcEinhPreise.Size = New System.Drawing.Size(700, 362)
        Me.gcEinhPreise.TabIndex = 300
        Me.gcEinhPreise.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.abgvEinhPreise, Me.GridView2})
        '
        'abgvEinhPreise
        '
        Me.abgvEinhPreise.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.abgvEinhPreise.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.abgvEinhPreise.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand1})
        Me.abgvEinhPreise.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.abgvEinhPreise.GridControl = Me.gcEinhPreise
        Me.abgvEinhPreise.Name = "abgvEinhPreise"
        Me.abgvEinhPreise.OptionsBehavior.Editable = False
        Me.abgvEinhPreise.OptionsBehavior.FocusLeaveOnTab = True
        Me.abgvEinhPreise.OptionsCustomization.AllowBandMoving = False
        Me.abgvEinhPreise.OptionsCustomization.AllowColumnMoving = False
        Me.abgvEinhPreise.OptionsCustomization.AllowFilter = False
        Me.abgvEinhPreise.OptionsCustomization.AllowGroup = False
        Me.abgvEinhPreise.OptionsCustomization.AllowQuickHideColumns = False
        Me.abgvEinhPreise.OptionsCustomization.AllowSort = False
        Me.abgvEinhPreise.OptionsCustomization.ShowBandsInCustomizationForm = False
        Me.abgvEinhPreise.OptionsFind.AllowFindPanel = False
        Me.abgvEinhPreise.OptionsMenu.EnableGroupPanelMenu = False
        Me.abgvEinhPreise.OptionsMenu.ShowAutoFilterRowItem = False
        Me.abgvEinhPreise.OptionsMenu.ShowSplitItem = False
        Me.abgvEinhPreise.OptionsNavigation.EnterMoveNextColumn = True
        Me.abgvEinhPreise.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.abgvEinhPreise.OptionsView.ShowFooter = True
        Me.abgvEinhPreise.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.abgvEinhPreise.OptionsView.ShowGroupPanel = False
        Me.abgvEinhPreise.OptionsView.ShowViewCaption = True
        Me.abgvEinhPreise.ViewCaption = "Einheit Preise$"
        '
        'gridBand1
        '
        Me.gridBand1.Caption = "gridBand1"
        Me.gridBand1.Name = "gridBand1"
        Me.gridBand1.VisibleIndex = 0
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.gcEinhPreise
        Me.GridView2.Name = "GridView2"
        '
        'uchMwst
        '
        Me.uchMwst.Location = New System.Drawing.Point(705, 10)
        Me.uchMwst.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMwst.Name = "uchMwst"
        Me.uchMwst.Size = New System.Drawing.Size(340, 20)
        Me.uchMwst.TabIndex = 19
        Me.uchMwst.ValueCaption = "Mwst$"
        Me.uchMwst.valueDataTableSQL = Nothing
        Me.uchMwst.ValueModel = Nothing
        '
        'uctKurz
        '
        Me.uctKurz.Location = New System.Drawing.Point(10, 30)
        Me.uctKurz.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKurz.Name = "uctKurz"
        Me.uctKurz.Size = New System.Drawing.Size(170, 20)
        Me.uctKurz.TabIndex = 1
        Me.uctKurz.ValueCaption = "Kurz$"
        Me.uctKurz.ValueLongVisible = False
        Me.uctKurz.ValueMaxLenght = 6
        '
        'ucnFreinummer2
        '
        Me.ucnFreinummer2.Location = New System.Drawing.Point(10, 480)
        Me.ucnFreinummer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreinummer2.Name = "ucnFreinummer2"
        Me.ucnFreinummer2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreinummer2.TabIndex = 30
        Me.ucnFreinummer2.ValueCaption = "Freinummer 2$"
        Me.ucnFreinummer2.ValueDecimal = 2
        Me.ucnFreinummer2.ValueLongVisible = False
        Me.ucnFreinummer2.ValueSize = 8
        '
        'ucnFreinummer1
        '
        Me.ucnFreinummer1.Location = New System.Drawing.Point(10, 460)
        Me.ucnFreinummer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreinummer1.Name = "ucnFreinummer1"
        Me.ucnFreinummer1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreinummer1.TabIndex = 29
        Me.ucnFreinummer1.ValueCaption = "Freinummer 1$"
        Me.ucnFreinummer1.ValueDecimal = 2
        Me.ucnFreinummer1.ValueLongVisible = False
        Me.ucnFreinummer1.ValueSize = 8
        '
        'uccUnzulassig
        '
        Me.uccUnzulassig.Location = New System.Drawing.Point(185, 270)
        Me.uccUnzulassig.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnzulassig.Name = "uccUnzulassig"
        Me.uccUnzulassig.Size = New System.Drawing.Size(170, 20)
        Me.uccUnzulassig.TabIndex = 14
        Me.uccUnzulassig.ValueCaption = "Unzulassig$"
        Me.uccUnzulassig.ValueLongVisible = False
        '
        'uccFaktura
        '
        Me.uccFaktura.Location = New System.Drawing.Point(10, 270)
        Me.uccFaktura.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFaktura.Name = "uccFaktura"
        Me.uccFaktura.Size = New System.Drawing.Size(170, 20)
        Me.uccFaktura.TabIndex = 13
        Me.uccFaktura.ValueCaption = "Faktura$"
        Me.uccFaktura.ValueLongVisible = False
        '
        'uctFreitext5
        '
        Me.uctFreitext5.Location = New System.Drawing.Point(10, 435)
        Me.uctFreitext5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext5.Name = "uctFreitext5"
        Me.uctFreitext5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext5.TabIndex = 28
        Me.uctFreitext5.ValueCaption = "Freitext5$"
        Me.uctFreitext5.ValueMaxLenght = 50
        Me.uctFreitext5.ValueSizeLong = True
        '
        'uctFreitext4
        '
        Me.uctFreitext4.Location = New System.Drawing.Point(10, 415)
        Me.uctFreitext4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext4.Name = "uctFreitext4"
        Me.uctFreitext4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext4.TabIndex = 27
        Me.uctFreitext4.ValueCaption = "Freitext4$"
        Me.uctFreitext4.ValueMaxLenght = 50
        Me.uctFreitext4.ValueSizeLong = True
        '
        'uctFreitext3
        '
        Me.uctFreitext3.Location = New System.Drawing.Point(10, 395)
        Me.uctFreitext3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext3.Name = "uctFreitext3"
        Me.uctFreitext3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext3.TabIndex = 26
        Me.uctFreitext3.ValueCaption = "Freitext3$"
        Me.uctFreitext3.ValueMaxLenght = 50
        Me.uctFreitext3.ValueSizeLong = True
        '
        'uctFreitext2
        '
        Me.uctFreitext2.Location = New System.Drawing.Point(10, 375)
        Me.uctFreitext2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext2.Name = "uctFreitext2"
        Me.uctFreitext2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext2.TabIndex = 25
        Me.uctFreitext2.ValueCaption = "Freitext2$"
        Me.uctFreitext2.ValueMaxLenght = 50
        Me.uctFreitext2.ValueSizeLong = True
        '
        'uctFreitext1
        '
        Me.uctFreitext1.Location = New System.Drawing.Point(10, 355)
        Me.uctFreitext1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext1.Name = "uctFreitext1"
        Me.uctFreitext1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext1.TabIndex = 24
        Me.uctFreitext1.ValueCaption = "Freitext1$"
        Me.uctFreitext1.ValueMaxLenght = 50
        Me.uctFreitext1.ValueSizeLong = True
        '
        'uchEinheit
        '
        Me.uchEinheit.Location = New System.Drawing.Point(365, 10)
        Me.uchEinheit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinheit.Name = "uchEinheit"
        Me.uchEinheit.Size = New System.Drawing.Size(340, 20)
        Me.uchEinheit.TabIndex = 18
        Me.uchEinheit.ValueCaption = "Einheit$"
        Me.uchEinheit.valueDataTableSQL = Nothing
        Me.uchEinheit.ValueModel = Nothing
        '
        'uctBezeichnung
        '
        Me.uctBezeichnung.Location = New System.Drawing.Point(10, 90)
        Me.uctBezeichnung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBezeichnung.Name = "uctBezeichnung"
        Me.uctBezeichnung.Size = New System.Drawing.Size(340, 20)
        Me.uctBezeichnung.TabIndex = 4
        Me.uctBezeichnung.ValueCaption = "Bezeichnung$"
        Me.uctBezeichnung.ValueMaxLenght = 60
        Me.uctBezeichnung.ValueSizeLong = True
        '
        'uctLang
        '
        Me.uctLang.Location = New System.Drawing.Point(10, 50)
        Me.uctLang.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLang.Name = "uctLang"
        Me.uctLang.Size = New System.Drawing.Size(340, 20)
        Me.uctLang.TabIndex = 2
        Me.uctLang.ValueCaption = "Artikel$"
        Me.uctLang.ValueMaxLenght = 60
        Me.uctLang.ValueSizeLong = True
        '
        'uchWarenGr
        '
        Me.uchWarenGr.Location = New System.Drawing.Point(10, 70)
        Me.uchWarenGr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWarenGr.Name = "uchWarenGr"
        Me.uchWarenGr.Size = New System.Drawing.Size(340, 20)
        Me.uchWarenGr.TabIndex = 3
        Me.uchWarenGr.ValueCaption = "Gruppe$"
        Me.uchWarenGr.valueDataTableSQL = Nothing
        Me.uchWarenGr.ValueModel = Nothing
        '
        'ucnNummer
        '
        Me.ucnNummer.Location = New System.Drawing.Point(10, 10)
        Me.ucnNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNummer.Name = "ucnNummer"
        Me.ucnNummer.Size = New System.Drawing.Size(170, 20)
        Me.ucnNummer.TabIndex = 0
        Me.ucnNummer.ValueCaption = "Nummer$"
        Me.ucnNummer.ValueLongVisible = False
        Me.ucnNummer.ValueRequired = True
        '
        'uccMWST_Satz_Erzwingen
        '
        Me.uccMWST_Satz_Erzwingen.Location = New System.Drawing.Point(805, 30)
        Me.uccMWST_Satz_Erzwingen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMWST_Satz_Erzwingen.Name = "uccMWST_Satz_Erzwingen"
        Me.uccMWST_Satz_Erzwingen.Size = New System.Drawing.Size(170, 20)
        Me.uccMWST_Satz_Erzwingen.TabIndex = 302
        Me.uccMWST_Satz_Erzwingen.ValueAlignRight = True
        Me.uccMWST_Satz_Erzwingen.ValueCaption = "MWST-Satz erzwingen$"
        Me.uccMWST_Satz_Erzwingen.ValueLongVisible = False
        '
        'F_Warenkatalog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1065, 899)
        Me.Controls.Add(Me.gcMain)
        Me.Controls.Add(Me.rcWarenkatalog)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("F_Warenkatalog.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1050, 700)
        Me.Name = "F_Warenkatalog"
        Me.Ribbon = Me.rcWarenkatalog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Warenkatalog$"
        CType(Me.rcWarenkatalog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcWarenkat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        CType(Me.gcSecondary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSecondary.ResumeLayout(False)
        CType(Me.xtcVertragData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcVertragData.ResumeLayout(False)
        Me.xtpBemerkung.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.xtpKopfDoc.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel1.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel2.ResumeLayout(False)
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.ResumeLayout(False)
        CType(Me.gcKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peKopfDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgNettoBrutto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEinhPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.abgvEinhPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
