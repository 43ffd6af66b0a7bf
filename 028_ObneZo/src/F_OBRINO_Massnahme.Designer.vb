Partial Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_OBRINO_Massnahme))
        rcOBRINO = New DevExpress.XtraBars.Ribbon.RibbonControl
        badcDx = New DevExpress.XtraBars.BarAndDockingController(components)
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem
        bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem
        bbiExport = New DevExpress.XtraBars.BarButtonItem
        pmExport = New DevExpress.XtraBars.PopupMenu(components)
        bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem
        bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem
        bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem
        bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem
        bbiExportToText = New DevExpress.XtraBars.BarButtonItem
        bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem
        bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem
        bbiClose = New DevExpress.XtraBars.BarButtonItem
        bbiInfo = New DevExpress.XtraBars.BarButtonItem
        bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem
        tgsFreigabe = New DevExpress.XtraBars.BarToggleSwitchItem
        tgsGesppert = New DevExpress.XtraBars.BarToggleSwitchItem
        tgsShowMap = New DevExpress.XtraBars.BarToggleSwitchItem
        bbiImportGeo = New DevExpress.XtraBars.BarButtonItem
        bbiAddAuftrag = New DevExpress.XtraBars.BarButtonItem
        bbiSucheWOGemarkung = New DevExpress.XtraBars.BarButtonItem
        bbiAddWOGem = New DevExpress.XtraBars.BarButtonItem
        bbiDelWOGem = New DevExpress.XtraBars.BarButtonItem
        tgsShowWO = New DevExpress.XtraBars.BarToggleSwitchItem
        tgsShowGem = New DevExpress.XtraBars.BarToggleSwitchItem
        bbiAddPOI = New DevExpress.XtraBars.BarButtonItem
        bbiAddLine = New DevExpress.XtraBars.BarButtonItem
        bbiAddPolygon = New DevExpress.XtraBars.BarButtonItem
        bliFlacheSoll = New DevExpress.XtraBars.BarLinkContainerItem
        bbiSumEinsatzflache = New DevExpress.XtraBars.BarButtonItem
        bbiSchnittsumWO = New DevExpress.XtraBars.BarButtonItem
        bbiSchnittsumGem = New DevExpress.XtraBars.BarButtonItem
        bbiSumWO = New DevExpress.XtraBars.BarButtonItem
        bbiSumGem = New DevExpress.XtraBars.BarButtonItem
        bbiMapImageSave = New DevExpress.XtraBars.BarButtonItem
        bbiMapImage = New DevExpress.XtraBars.BarButtonItem
        bbiReportPreview = New DevExpress.XtraBars.BarButtonItem
        pmReportPreview = New DevExpress.XtraBars.PopupMenu(components)
        bbiFreiText = New DevExpress.XtraBars.BarButtonItem
        bbiDocNeu = New DevExpress.XtraBars.BarButtonItem
        bbiDocOpen = New DevExpress.XtraBars.BarButtonItem
        bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem
        bbiNeu = New DevExpress.XtraBars.BarButtonItem
        bbiLoschen = New DevExpress.XtraBars.BarButtonItem
        bbiNeuVollzug = New DevExpress.XtraBars.BarButtonItem
        bbiAddSymbol = New DevExpress.XtraBars.BarButtonItem
        bbiAddPicture = New DevExpress.XtraBars.BarButtonItem
        bbiAddText = New DevExpress.XtraBars.BarButtonItem
        bbiDruckQuasator = New DevExpress.XtraBars.BarButtonItem
        bbiGeoBeschreibung = New DevExpress.XtraBars.BarButtonItem
        bbiGeoFromQuasator = New DevExpress.XtraBars.BarButtonItem
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        rpgWoGem = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        rpgKartenfunktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage
        rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        xtpKopf = New DevExpress.XtraTab.XtraTabPage
        xsc = New DevExpress.XtraEditors.XtraScrollableControl
        gcMainKopf = New DevExpress.XtraEditors.GroupControl
        gcControlsKopf = New DevExpress.XtraEditors.GroupControl
        uccBeteiligung = New ObraBex.ucCheckbox
        uchAdrWB = New ObraBex.ucHelp
        ucdDatumGesperrt = New ObraBex.ucDate
        uctGesperrtName = New ObraBex.ucText
        uctFreigabeName = New ObraBex.ucText
        ucdDatumFreigabe = New ObraBex.ucDate
        ucrBemerkung = New ObraBex.ucRTF
        ucrGefahrenlage = New ObraBex.ucRTF
        uchSchaedling = New ObraBex.ucHelp
        uccZE = New ObraBex.ucCheckbox
        uccAusfallgefaehr = New ObraBex.ucCheckbox
        uccVerkehrssicher = New ObraBex.ucCheckbox
        uctForderungNr = New ObraBex.ucText
        uccForderung = New ObraBex.ucCheckbox
        uchFWJ = New ObraBex.ucHelp
        ucdDatumTurnus = New ObraBex.ucDate
        ucdDatumEnd = New ObraBex.ucDate
        ucdDatumBegin = New ObraBex.ucDate
        uchMerkmal = New ObraBex.ucHelp
        uchAdrEinsatzleiter = New ObraBex.ucHelp
        uchAdrAnspp = New ObraBex.ucHelp
        uchDringlichkeit = New ObraBex.ucHelp
        uchAclOrg = New ObraBex.ucHelp
        uchMassnahme = New ObraBex.ucHelp
        ucdDatum = New ObraBex.ucDate
        uctName = New ObraBex.ucText
        gcSpitter = New DevExpress.XtraEditors.GroupControl
        SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl
        ucGridGefahrdung = New ucOBRINO_GridGefahrdung
        SplitContainerControl5 = New DevExpress.XtraEditors.SplitContainerControl
        ucGridSchutzobjekt = New ucOBRINO_GridSchutzobjekt
        ucGridZugeordVertrag = New ucOBRINO_GridZugeordVertrag
        SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl
        gcAufuhrende = New DevExpress.XtraEditors.GroupControl
        gcAusfuhrendeData = New DevExpress.XtraGrid.GridControl
        gvAusfuhrendeData = New DevExpress.XtraGrid.Views.Grid.GridView
        SplitContainerControl4 = New DevExpress.XtraEditors.SplitContainerControl
        ucGridVerfahren = New ucOBRINO_GridVerfahren
        ucGridWerkzeug = New ucOBRINO_GridWerkzeug
        gcControlsKopfFrei = New DevExpress.XtraEditors.GroupControl
        uccFreiBit3 = New ObraBex.ucCheckbox
        uccFreiBit2 = New ObraBex.ucCheckbox
        uccFreiBit1 = New ObraBex.ucCheckbox
        ucnFreiNum3 = New ObraBex.ucNumber
        ucnFreiNum2 = New ObraBex.ucNumber
        ucnFreiNum1 = New ObraBex.ucNumber
        uctFreiText3 = New ObraBex.ucText
        uctFreiText2 = New ObraBex.ucText
        uctFreiText1 = New ObraBex.ucText
        ucdFreiDatum3 = New ObraBex.ucDate
        ucdFreiDatum2 = New ObraBex.ucDate
        ucdFreiDatum1 = New ObraBex.ucDate
        xtpFlache = New DevExpress.XtraTab.XtraTabPage
        ucFlache = New ucOBRINO_Flache
        xtcOBRINO = New DevExpress.XtraTab.XtraTabControl
        xtpPlan = New DevExpress.XtraTab.XtraTabPage
        xtpDokumente = New DevExpress.XtraTab.XtraTabPage
        ucDokumente = New ucOBRINO_Dokumente
        xtcMain = New DevExpress.XtraTab.XtraTabControl
        xtpMainMassnahme = New DevExpress.XtraTab.XtraTabPage
        xtpMainAusschreibung = New DevExpress.XtraTab.XtraTabPage
        xtpMainArbeitsauftrag = New DevExpress.XtraTab.XtraTabPage
        xtpMainAuftrag = New DevExpress.XtraTab.XtraTabPage
        xtpMainVollzug = New DevExpress.XtraTab.XtraTabPage
        CType(rcOBRINO, ComponentModel.ISupportInitialize).BeginInit()
        CType(badcDx, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmExport, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmReportPreview, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        xtpKopf.SuspendLayout()
        xsc.SuspendLayout()
        CType(gcMainKopf, ComponentModel.ISupportInitialize).BeginInit()
        gcMainKopf.SuspendLayout()
        CType(gcControlsKopf, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsKopf.SuspendLayout()
        CType(gcSpitter, ComponentModel.ISupportInitialize).BeginInit()
        gcSpitter.SuspendLayout()
        CType(SplitContainerControl1, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl1.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel1.SuspendLayout()
        CType(SplitContainerControl1.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel2.SuspendLayout()
        SplitContainerControl1.SuspendLayout()
        CType(SplitContainerControl2, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl2.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl2.Panel1.SuspendLayout()
        CType(SplitContainerControl2.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl2.Panel2.SuspendLayout()
        SplitContainerControl2.SuspendLayout()
        CType(SplitContainerControl5, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl5.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl5.Panel1.SuspendLayout()
        CType(SplitContainerControl5.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl5.Panel2.SuspendLayout()
        SplitContainerControl5.SuspendLayout()
        CType(SplitContainerControl3, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl3.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl3.Panel1.SuspendLayout()
        CType(SplitContainerControl3.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl3.Panel2.SuspendLayout()
        SplitContainerControl3.SuspendLayout()
        CType(gcAufuhrende, ComponentModel.ISupportInitialize).BeginInit()
        gcAufuhrende.SuspendLayout()
        CType(gcAusfuhrendeData, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvAusfuhrendeData, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl4, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl4.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl4.Panel1.SuspendLayout()
        CType(SplitContainerControl4.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl4.Panel2.SuspendLayout()
        SplitContainerControl4.SuspendLayout()
        CType(gcControlsKopfFrei, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsKopfFrei.SuspendLayout()
        xtpFlache.SuspendLayout()
        CType(xtcOBRINO, ComponentModel.ISupportInitialize).BeginInit()
        xtcOBRINO.SuspendLayout()
        xtpDokumente.SuspendLayout()
        CType(xtcMain, ComponentModel.ISupportInitialize).BeginInit()
        xtcMain.SuspendLayout()
        xtpMainMassnahme.SuspendLayout()
        SuspendLayout()
        '
        'rcOBRINO
        '
        rcOBRINO.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcOBRINO.ApplicationButtonImageOptions.Image"), Image)
        rcOBRINO.Controller = badcDx
        rcOBRINO.ExpandCollapseItem.Id = 0
        rcOBRINO.Images = svgImageSmall
        rcOBRINO.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcOBRINO.ExpandCollapseItem, bbiBearbeiten, bbiSpeichern, bbiAbbrechen, bbiPrintPreview, bbiExport, bbiClose, bbiExportToPDF, bbiExportToHTML, bbiExportToXLSX, bbiExportToMHT, bbiExportToText, bbiExportToXLS, bbiExportToRTF, bbiInfo, bbiSpeichernClose, tgsFreigabe, tgsGesppert, tgsShowMap, bbiImportGeo, bbiAddAuftrag, bbiSucheWOGemarkung, bbiAddWOGem, bbiDelWOGem, tgsShowWO, tgsShowGem, bbiAddPOI, bbiAddLine, bbiAddPolygon, bliFlacheSoll, bbiSumEinsatzflache, bbiSchnittsumWO, bbiSchnittsumGem, bbiSumWO, bbiSumGem, bbiMapImageSave, bbiMapImage, bbiReportPreview, bbiFreiText, bbiDocNeu, bbiDocOpen, bbiDocLoschen, bbiNeu, bbiLoschen, bbiNeuVollzug, bbiAddSymbol, bbiAddPicture, bbiAddText, bbiDruckQuasator, bbiGeoBeschreibung, bbiGeoFromQuasator})
        rcOBRINO.LargeImages = svgImageLarge
        rcOBRINO.Location = New Point(0, 0)
        rcOBRINO.MaxItemId = 72
        rcOBRINO.Name = "rcOBRINO"
        rcOBRINO.PageHeaderItemLinks.Add(bbiInfo)
        rcOBRINO.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu, rpExport})
        rcOBRINO.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.True
        rcOBRINO.Size = New Size(1442, 158)
        rcOBRINO.StatusBar = RibbonStatusBar
        '
        'badcDx
        '
        badcDx.PaintStyleName = "Skin"
        badcDx.PropertiesBar.AllowLinkLighting = False
        badcDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
        '
        'svgImageSmall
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
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
