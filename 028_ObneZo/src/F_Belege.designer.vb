Partial Class F_Belege
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer modifiziert werden.
    'Die Verwendung des Code-Editors ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Belege))
        rcBelege = New DevExpress.XtraBars.Ribbon.RibbonControl()
        badcData = New DevExpress.XtraBars.BarAndDockingController(components)
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        bbiExport = New DevExpress.XtraBars.BarButtonItem()
        pmExport = New DevExpress.XtraBars.PopupMenu(components)
        bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
        bbiAlert = New DevExpress.XtraBars.BarButtonItem()
        bbiNeuUndKopie = New DevExpress.XtraBars.BarButtonItem()
        bbiDocNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiDocOpen = New DevExpress.XtraBars.BarButtonItem()
        bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        xtcMain = New JalviVia.MyTabControl()
        xtpBeleg = New DevExpress.XtraTab.XtraTabPage()
        gcMain = New DevExpress.XtraEditors.GroupControl()
        xtcKopf = New DevExpress.XtraTab.XtraTabControl()
        xtpBemerkung = New DevExpress.XtraTab.XtraTabPage()
        GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        ucrBemerkung = New ObraBex.MidetorRtfEdit()
        xtpKopfDoc = New DevExpress.XtraTab.XtraTabPage()
        sccKopfDoc = New DevExpress.XtraEditors.SplitContainerControl()
        gcKopfDoc = New DevExpress.XtraGrid.GridControl()
        gvKopfDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        peKopfDoc = New DevExpress.XtraEditors.PictureEdit()
        xscKopf = New DevExpress.XtraEditors.XtraScrollableControl()
        gcBeleg = New DevExpress.XtraEditors.GroupControl()
        ucdBuchungsDatum = New ObraBex.MidetorDateEdit()
        uctNummer = New ObraBex.MidetorTextEdit()
        gcZahlung = New DevExpress.XtraEditors.GroupControl()
        uctZahlungsGrund = New ObraBex.MidetorTextEdit()
        uchAdrZahlungsPartner = New ObraBex.WfpHelpEdit()
        uchZahlart = New ObraBex.WfpHelpEdit()
        gcAnfrage = New DevExpress.XtraEditors.GroupControl()
        lcEurRechBetrag = New DevExpress.XtraEditors.LabelControl()
        ucnRechnungsBetrag = New ObraBex.MidetorNumberEdit()
        ucdRechnungsDatum = New ObraBex.MidetorDateEdit()
        uctRechnungNr = New ObraBex.MidetorTextEdit()
        gcBelegArt = New DevExpress.XtraEditors.GroupControl()
        lcBelegArt = New DevExpress.XtraEditors.LabelControl()
        tsBelegArt = New DevExpress.XtraEditors.ToggleSwitch()
        gcAuftragFrei = New DevExpress.XtraEditors.GroupControl()
        ucnFreiNum3 = New ObraBex.MidetorNumberEdit()
        ucnFreiNum2 = New ObraBex.MidetorNumberEdit()
        ucnFreiNum1 = New ObraBex.MidetorNumberEdit()
        uccFreiBit3 = New ObraBex.WfpCheckEdit()
        ucdFreiDatum1 = New ObraBex.MidetorDateEdit()
        ucdFreiDatum2 = New ObraBex.MidetorDateEdit()
        uccFreiBit2 = New ObraBex.WfpCheckEdit()
        ucdFreiDatum3 = New ObraBex.MidetorDateEdit()
        uccFreiBit1 = New ObraBex.WfpCheckEdit()
        uctFreiText3 = New ObraBex.MidetorTextEdit()
        uctFreiText2 = New ObraBex.MidetorTextEdit()
        uctFreiText1 = New ObraBex.MidetorTextEdit()
        uchRelTable3 = New ObraBex.WfpHelpEdit()
        uchRelTable2 = New ObraBex.WfpHelpEdit()
        uchRelTable1 = New ObraBex.WfpHelpEdit()
        xtpKLR = New DevExpress.XtraTab.XtraTabPage()
        gcMainBeleg = New DevExpress.XtraEditors.GroupControl()
        ucrBemerkungKLR = New ObraBex.MidetorRtfEdit()
        gcAllgemein = New DevExpress.XtraEditors.GroupControl()
        uchEinheit = New ObraBex.WfpHelpEdit()
        uchWarenkatalog = New ObraBex.WfpHelpEdit()
        uchAuftrag_Kopf = New ObraBex.WfpHelpEdit()
        uchMaschinenbuch = New ObraBex.WfpHelpEdit()
        ucnMenge = New ObraBex.MidetorNumberEdit()
        gcBetriebswirtschaft = New DevExpress.XtraEditors.GroupControl()
        uchObrinoMassnahme = New ObraBex.WfpHelpEdit()
        uchErlosArt = New ObraBex.WfpHelpEdit()
        uchKostenTraeger = New ObraBex.WfpHelpEdit()
        uchTaetigKeit = New ObraBex.WfpHelpEdit()
        uchKostenArt = New ObraBex.WfpHelpEdit()
        uchBetriebsNr = New ObraBex.WfpHelpEdit()
        uchProjekt = New ObraBex.WfpHelpEdit()
        uchErloesGruppe = New ObraBex.WfpHelpEdit()
        gcKosten_Erlos = New DevExpress.XtraEditors.GroupControl()
        uchMWST = New ObraBex.WfpHelpEdit()
        tsPreisEinh = New DevExpress.XtraEditors.ToggleSwitch()
        lcMengeErlos = New DevExpress.XtraEditors.LabelControl()
        lcMengeKosten = New DevExpress.XtraEditors.LabelControl()
        ucnMengeErlos = New ObraBex.MidetorNumberEdit()
        ucnMengeKosten = New ObraBex.MidetorNumberEdit()
        lcEurKosten = New DevExpress.XtraEditors.LabelControl()
        lcEurKostenAbrechnung = New DevExpress.XtraEditors.LabelControl()
        ucnErlos = New ObraBex.MidetorNumberEdit()
        ucnKostenArt = New ObraBex.MidetorNumberEdit()
        gcBelegKLR = New DevExpress.XtraGrid.GridControl()
        gvBelegKLR = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(rcBelege, ComponentModel.ISupportInitialize).BeginInit()
        CType(badcData, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmExport, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        CType(xtcMain, ComponentModel.ISupportInitialize).BeginInit()
        xtcMain.SuspendLayout()
        xtpBeleg.SuspendLayout()
        CType(gcMain, ComponentModel.ISupportInitialize).BeginInit()
        gcMain.SuspendLayout()
        CType(xtcKopf, ComponentModel.ISupportInitialize).BeginInit()
        xtcKopf.SuspendLayout()
        xtpBemerkung.SuspendLayout()
        CType(GroupControl1, ComponentModel.ISupportInitialize).BeginInit()
        GroupControl1.SuspendLayout()
        xtpKopfDoc.SuspendLayout()
        CType(sccKopfDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccKopfDoc.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccKopfDoc.Panel1.SuspendLayout()
        CType(sccKopfDoc.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccKopfDoc.Panel2.SuspendLayout()
        sccKopfDoc.SuspendLayout()
        CType(gcKopfDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvKopfDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridView5, ComponentModel.ISupportInitialize).BeginInit()
        CType(peKopfDoc.Properties, ComponentModel.ISupportInitialize).BeginInit()
        xscKopf.SuspendLayout()
        CType(gcBeleg, ComponentModel.ISupportInitialize).BeginInit()
        gcBeleg.SuspendLayout()
        CType(gcZahlung, ComponentModel.ISupportInitialize).BeginInit()
        gcZahlung.SuspendLayout()
        CType(gcAnfrage, ComponentModel.ISupportInitialize).BeginInit()
        gcAnfrage.SuspendLayout()
        CType(gcBelegArt, ComponentModel.ISupportInitialize).BeginInit()
        gcBelegArt.SuspendLayout()
        CType(tsBelegArt.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcAuftragFrei, ComponentModel.ISupportInitialize).BeginInit()
        gcAuftragFrei.SuspendLayout()
        xtpKLR.SuspendLayout()
        CType(gcMainBeleg, ComponentModel.ISupportInitialize).BeginInit()
        gcMainBeleg.SuspendLayout()
        CType(gcAllgemein, ComponentModel.ISupportInitialize).BeginInit()
        gcAllgemein.SuspendLayout()
        CType(gcBetriebswirtschaft, ComponentModel.ISupportInitialize).BeginInit()
        gcBetriebswirtschaft.SuspendLayout()
        CType(gcKosten_Erlos, ComponentModel.ISupportInitialize).BeginInit()
        gcKosten_Erlos.SuspendLayout()
        CType(tsPreisEinh.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcBelegKLR, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvBelegKLR, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' rcBelege
        ' 
        rcBelege.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcBelege.ApplicationButtonImageOptions.Image"), Image)
        rcBelege.Controller = badcData
        rcBelege.ExpandCollapseItem.Id = 0
        rcBelege.Images = svgImageSmall
        rcBelege.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcBelege.ExpandCollapseItem, bbiAbbrechen, bbiBearbeiten, bbiPrintPreview, bbiExport, bbiInfo, bbiLoschen, bbiNeu, bbiClose, bbiSpeichern, bbiSpeichernClose, bbiExportToHTML, bbiExportToMHT, bbiExportToPDF, bbiExportToRTF, bbiExportToText, bbiExportToXLS, bbiExportToXLSX, bbiAlert, bbiNeuUndKopie, bbiDocNeu, bbiDocOpen, bbiDocLoschen})
        rcBelege.LargeImages = svgImageLarge
        rcBelege.Location = New Point(0, 0)
        rcBelege.MaxItemId = 25
        rcBelege.Name = "rcBelege"
        rcBelege.PageHeaderItemLinks.Add(bbiInfo)
        rcBelege.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu, rpExport})
        rcBelege.Size = New Size(838, 158)
        rcBelege.StatusBar = RibbonStatusBar
        ' 
        ' badcData
        ' 
        badcData.PaintStyleName = "Skin"
        badcData.PropertiesBar.AllowLinkLighting = False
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
        ' 
        ' bbiAbbrechen
        ' 
        bbiAbbrechen.Caption = "Abbrechen$"
        bbiAbbrechen.Id = 1
        bbiAbbrechen.ImageOptions.ImageKey = "undo"
        bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        bbiAbbrechen.Name = "bbiAbbrechen"
        bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
        ' bbiPrintPreview
        ' 
        bbiPrintPreview.Caption = "Druck Preview$"
        bbiPrintPreview.Id = 3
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
        bbiExport.Id = 4
        bbiExport.ImageOptions.ImageKey = "exportas"
        bbiExport.ImageOptions.LargeImageKey = "exportas"
        bbiExport.Name = "bbiExport"
        ' 
        ' pmExport
        ' 
        pmExport.ItemLinks.Add(bbiExportToHTML)
        pmExport.ItemLinks.Add(bbiExportToPDF)
        pmExport.ItemLinks.Add(bbiExportToXLSX)
        pmExport.ItemLinks.Add(bbiExportToXLS)
        pmExport.ItemLinks.Add(bbiExportToRTF)
        pmExport.ItemLinks.Add(bbiExportToMHT)
        pmExport.ItemLinks.Add(bbiExportToText)
        pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        pmExport.Name = "pmExport"
        pmExport.Ribbon = rcBelege
        ' 
        ' bbiExportToHTML
        ' 
        bbiExportToHTML.Caption = "Export to HTML"
        bbiExportToHTML.Id = 13
        bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        bbiExportToHTML.Name = "bbiExportToHTML"
        ' 
        ' bbiExportToPDF
        ' 
        bbiExportToPDF.Caption = "Export to PDF"
        bbiExportToPDF.Id = 15
        bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
        bbiExportToPDF.Name = "bbiExportToPDF"
        ' 
        ' bbiExportToXLSX
        ' 
        bbiExportToXLSX.Caption = "Export to XLSX"
        bbiExportToXLSX.Id = 19
        bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        bbiExportToXLSX.Name = "bbiExportToXLSX"
        ' 
        ' bbiExportToXLS
        ' 
        bbiExportToXLS.Caption = "Export to XLS"
        bbiExportToXLS.Id = 18
        bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
        bbiExportToXLS.Name = "bbiExportToXLS"
        ' 
        ' bbiExportToRTF
        ' 
        bbiExportToRTF.Caption = "Export to RTF"
        bbiExportToRTF.Id = 16
        bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        bbiExportToRTF.Name = "bbiExportToRTF"
        ' 
        ' bbiExportToMHT
        ' 
        bbiExportToMHT.Caption = "Export to MHT"
        bbiExportToMHT.Id = 14
        bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        bbiExportToMHT.Name = "bbiExportToMHT"
        ' 
        ' bbiExportToText
        ' 
        bbiExportToText.Caption = "Export to Text"
        bbiExportToText.Id = 17
        bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
        bbiExportToText.Name = "bbiExportToText"
        ' 
        ' bbiInfo
        ' 
        bbiInfo.Caption = "Info$"
        bbiInfo.Id = 5
        bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        bbiInfo.Name = "bbiInfo"
        ' 
        ' bbiLoschen
        ' 
        bbiLoschen.Caption = "Löschen$"
        bbiLoschen.Id = 6
        bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        bbiLoschen.Name = "bbiLoschen"
        bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiNeu
        ' 
        bbiNeu.Caption = "Neu$"
        bbiNeu.Id = 7
        bbiNeu.ImageOptions.ImageKey = "new"
        bbiNeu.ImageOptions.LargeImageKey = "new"
        bbiNeu.Name = "bbiNeu"
        bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiClose
        ' 
        bbiClose.Caption = "Schließen$"
        bbiClose.Id = 8
        bbiClose.ImageOptions.ImageKey = "close"
        bbiClose.ImageOptions.LargeImageKey = "close"
        bbiClose.Name = "bbiClose"
        bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiSpeichern
        ' 
        bbiSpeichern.Caption = "Speichern$"
        bbiSpeichern.CausesValidation = True
        bbiSpeichern.Id = 9
        bbiSpeichern.ImageOptions.ImageKey = "save"
        bbiSpeichern.ImageOptions.LargeImageKey = "save"
        bbiSpeichern.Name = "bbiSpeichern"
        bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiSpeichernClose
        ' 
        bbiSpeichernClose.Caption = "Speichern und schließen$"
        bbiSpeichernClose.CausesValidation = True
        bbiSpeichernClose.Id = 10
        bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        bbiSpeichernClose.Name = "bbiSpeichernClose"
        bbiSpeichernClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiAlert
        ' 
        bbiAlert.Caption = "Alert$"
        bbiAlert.Id = 20
        bbiAlert.ImageOptions.ImageKey = "bo_notifications"
        bbiAlert.ImageOptions.LargeImageKey = "bo_notifications"
        bbiAlert.Name = "bbiAlert"
        ' 
        ' bbiNeuUndKopie
        ' 
        bbiNeuUndKopie.Caption = "Neu und Kopie$"
        bbiNeuUndKopie.Id = 21
        bbiNeuUndKopie.ImageOptions.ImageKey = "copy"
        bbiNeuUndKopie.ImageOptions.LargeImageKey = "copy"
        bbiNeuUndKopie.Name = "bbiNeuUndKopie"
        ' 
        ' bbiDocNeu
        ' 
        bbiDocNeu.Caption = "Neu$"
        bbiDocNeu.Id = 22
        bbiDocNeu.ImageOptions.SvgImage = CType(resources.GetObject("bbiDocNeu.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiDocNeu.Name = "bbiDocNeu"
        ' 
        ' bbiDocOpen
        ' 
        bbiDocOpen.Caption = "Öffnen$"
        bbiDocOpen.Id = 23
        bbiDocOpen.ImageOptions.SvgImage = CType(resources.GetObject("bbiDocOpen.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiDocOpen.Name = "bbiDocOpen"
        ' 
        ' bbiDocLoschen
        ' 
        bbiDocLoschen.Caption = "Löschen$"
        bbiDocLoschen.Id = 24
        bbiDocLoschen.ImageOptions.SvgImage = CType(resources.GetObject("bbiDocLoschen.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiDocLoschen.Name = "bbiDocLoschen"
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
        ' 
        ' rpMainMenu
        ' 
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgSpecialAktionen, rpgInfo, rpgClose, rpgDokumenten})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgAktionen
        ' 
        rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgAktionen.ItemLinks.Add(bbiNeu)
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiSpeichernClose)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.ItemLinks.Add(bbiLoschen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgAktionen.Text = "Aktionen$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgSpecialAktionen.ItemLinks.Add(bbiAlert)
        rpgSpecialAktionen.ItemLinks.Add(bbiNeuUndKopie)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Special Aktionen$"
        ' 
        ' rpgInfo
        ' 
        rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgInfo.ItemLinks.Add(bbiInfo)
        rpgInfo.Name = "rpgInfo"
        rpgInfo.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgInfo.Text = "Info$"
        ' 
        ' rpgClose
        ' 
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgClose.Text = "Beenden$"
        ' 
        ' rpgDokumenten
        ' 
        rpgDokumenten.ItemLinks.Add(bbiDocNeu)
        rpgDokumenten.ItemLinks.Add(bbiDocOpen)
        rpgDokumenten.ItemLinks.Add(bbiDocLoschen)
        rpgDokumenten.Name = "rpgDokumenten"
        rpgDokumenten.Text = "Dokumenten$"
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
        RibbonStatusBar.Location = New Point(0, 775)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rcBelege
        RibbonStatusBar.Size = New Size(838, 24)
        ' 
        ' xtcMain
        ' 
        xtcMain.Dock = DockStyle.Fill
        xtcMain.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.True
        xtcMain.Location = New Point(0, 158)
        xtcMain.Name = "xtcMain"
        xtcMain.SelectedTabPage = xtpBeleg
        xtcMain.Size = New Size(838, 617)
        xtcMain.TabIndex = 0
        xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpBeleg, xtpKLR})
        ' 
        ' xtpBeleg
        ' 
        xtpBeleg.Controls.Add(gcMain)
        xtpBeleg.Name = "xtpBeleg"
        xtpBeleg.Size = New Size(836, 592)
        xtpBeleg.Text = "Beleg$"
        ' 
        ' gcMain
        ' 
        gcMain.Controls.Add(xtcKopf)
        gcMain.Controls.Add(xscKopf)
        gcMain.Dock = DockStyle.Fill
        gcMain.Location = New Point(0, 0)
        gcMain.Name = "gcMain"
        gcMain.ShowCaption = False
        gcMain.Size = New Size(836, 592)
        gcMain.TabIndex = 10
        gcMain.Text = "GroupControl1"
        ' 
        ' xtcKopf
        ' 
        xtcKopf.Dock = DockStyle.Fill
        xtcKopf.Location = New Point(2, 400)
        xtcKopf.Name = "xtcKopf"
        xtcKopf.SelectedTabPage = xtpBemerkung
        xtcKopf.Size = New Size(832, 190)
        xtcKopf.TabIndex = 22
        xtcKopf.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpBemerkung, xtpKopfDoc})
        ' 
        ' xtpBemerkung
        ' 
        xtpBemerkung.Controls.Add(GroupControl1)
        xtpBemerkung.Name = "xtpBemerkung"
        xtpBemerkung.Size = New Size(830, 165)
        xtpBemerkung.Text = "Bemerkung$"
        ' 
        ' GroupControl1
        ' 
        GroupControl1.Controls.Add(ucrBemerkung)
        GroupControl1.Dock = DockStyle.Fill
        GroupControl1.Location = New Point(0, 0)
        GroupControl1.Name = "GroupControl1"
        GroupControl1.ShowCaption = False
        GroupControl1.Size = New Size(830, 165)
        GroupControl1.TabIndex = 4
        GroupControl1.Text = "GroupControl1"
        ' 
        ' ucrBemerkung
        ' 
        ucrBemerkung.Dock = DockStyle.Fill
        ucrBemerkung.Location = New Point(2, 2)
        ucrBemerkung.Margin = New Padding(0)
        ucrBemerkung.Name = "ucrBemerkung"
        ucrBemerkung.Size = New Size(826, 161)
        ucrBemerkung.TabIndex = 21
        ucrBemerkung.ValueCaption = "Bemerkung$"
        ucrBemerkung.ValueMaxLenght = 2000
        ' 
        ' xtpKopfDoc
        ' 
        xtpKopfDoc.Controls.Add(sccKopfDoc)
        xtpKopfDoc.Name = "xtpKopfDoc"
        xtpKopfDoc.Size = New Size(830, 165)
        xtpKopfDoc.Text = "Dokumente$"
        ' 
        ' sccKopfDoc
        ' 
        sccKopfDoc.Dock = DockStyle.Fill
        sccKopfDoc.Location = New Point(0, 0)
        sccKopfDoc.Name = "sccKopfDoc"
        ' 
        ' sccKopfDoc.Panel1
        ' 
        sccKopfDoc.Panel1.Controls.Add(gcKopfDoc)
        sccKopfDoc.Panel1.Text = "Panel1"
        ' 
        ' sccKopfDoc.Panel2
        ' 
        sccKopfDoc.Panel2.Controls.Add(peKopfDoc)
        sccKopfDoc.Panel2.Text = "Panel2"
        sccKopfDoc.Size = New Size(830, 165)
        sccKopfDoc.SplitterPosition = 362
        sccKopfDoc.TabIndex = 4
        sccKopfDoc.Text = "SplitContainerControl1"
        ' 
        ' gcKopfDoc
        ' 
        gcKopfDoc.Dock = DockStyle.Fill
        gcKopfDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        gcKopfDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcKopfDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcKopfDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcKopfDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcKopfDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcKopfDoc.Location = New Point(0, 0)
        gcKopfDoc.MainView = gvKopfDoc
        gcKopfDoc.Name = "gcKopfDoc"
        gcKopfDoc.Size = New Size(362, 165)
        gcKopfDoc.TabIndex = 2
        gcKopfDoc.UseEmbeddedNavigator = True
        gcKopfDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvKopfDoc, GridView5})
        ' 
        ' gvKopfDoc
        ' 
        gvKopfDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvKopfDoc.GridControl = gcKopfDoc
        gvKopfDoc.Name = "gvKopfDoc"
        gvKopfDoc.OptionsCustomization.AllowGroup = False
        gvKopfDoc.OptionsCustomization.AllowQuickHideColumns = False
        gvKopfDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        gvKopfDoc.OptionsView.ColumnAutoWidth = False
        gvKopfDoc.OptionsView.ShowGroupPanel = False
        ' 
        ' GridView5
        ' 
        GridView5.GridControl = gcKopfDoc
        GridView5.Name = "GridView5"
        ' 
        ' peKopfDoc
        ' 
        peKopfDoc.Dock = DockStyle.Fill
        peKopfDoc.Location = New Point(0, 0)
        peKopfDoc.Name = "peKopfDoc"
        peKopfDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.Image
        peKopfDoc.Properties.ReadOnly = True
        peKopfDoc.Properties.ShowScrollBars = True
        peKopfDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.True
        peKopfDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        peKopfDoc.Size = New Size(458, 165)
        peKopfDoc.TabIndex = 31
        ' 
        ' xscKopf
        ' 
        xscKopf.AutoScrollMargin = New Size(5, 5)
        xscKopf.Controls.Add(gcBeleg)
        xscKopf.Controls.Add(gcZahlung)
        xscKopf.Controls.Add(gcAnfrage)
        xscKopf.Controls.Add(gcBelegArt)
        xscKopf.Controls.Add(gcAuftragFrei)
        xscKopf.Dock = DockStyle.Top
        xscKopf.Location = New Point(2, 2)
        xscKopf.Name = "xscKopf"
        xscKopf.Size = New Size(832, 398)
        xscKopf.TabIndex = 23
        ' 
        ' gcBeleg
        ' 
        gcBeleg.Controls.Add(ucdBuchungsDatum)
        gcBeleg.Controls.Add(uctNummer)
        gcBeleg.Location = New Point(5, 5)
        gcBeleg.Name = "gcBeleg"
        gcBeleg.ShowCaption = False
        gcBeleg.Size = New Size(375, 75)
        gcBeleg.TabIndex = 0
        ' 
        ' ucdBuchungsDatum
        ' 
        ucdBuchungsDatum.Location = New Point(10, 40)
        ucdBuchungsDatum.Margin = New Padding(4)
        ucdBuchungsDatum.Name = "ucdBuchungsDatum"
        ucdBuchungsDatum.TabIndex = 1
        ucdBuchungsDatum.Value = ""
        ucdBuchungsDatum.ValueCaption = "Buchungsdatum$"
        ucdBuchungsDatum.ValueRequired = True
        ' 
        ' uctNummer
        ' 
        uctNummer.Location = New Point(10, 10)
        uctNummer.Margin = New Padding(0)
        uctNummer.Name = "uctNummer"
        uctNummer.TabIndex = 0
        uctNummer.ValueCaption = "Nummer$"
        uctNummer.ValueMaxLenght = 20
        uctNummer.ValueRequired = True
        ' 
        ' gcZahlung
        ' 
        gcZahlung.Controls.Add(uctZahlungsGrund)
        gcZahlung.Controls.Add(uchAdrZahlungsPartner)
        gcZahlung.Controls.Add(uchZahlart)
        gcZahlung.Location = New Point(5, 85)
        gcZahlung.Name = "gcZahlung"
        gcZahlung.ShowCaption = False
        gcZahlung.Size = New Size(375, 105)
        gcZahlung.TabIndex = 1
        ' 
        ' uctZahlungsGrund
        ' 
        uctZahlungsGrund.Location = New Point(10, 70)
        uctZahlungsGrund.Margin = New Padding(0)
        uctZahlungsGrund.Name = "uctZahlungsGrund"
        uctZahlungsGrund.TabIndex = 2
        uctZahlungsGrund.ValueCaption = "Zahlungsgrund$"
        uctZahlungsGrund.ValueMaxLenght = 40
        ' 
        ' uchAdrZahlungsPartner
        ' 
        uchAdrZahlungsPartner.Location = New Point(10, 40)
        uchAdrZahlungsPartner.Margin = New Padding(0)
        uchAdrZahlungsPartner.Name = "uchAdrZahlungsPartner"
        uchAdrZahlungsPartner.TabIndex = 1
        uchAdrZahlungsPartner.ValueCaption = "Zahlungspartner$"
        ' 
        ' uchZahlart
        ' 
        uchZahlart.Location = New Point(10, 10)
        uchZahlart.Margin = New Padding(0)
        uchZahlart.Name = "uchZahlart"
        uchZahlart.TabIndex = 0
        uchZahlart.ValueCaption = "Zahlart$"
        ' 
        ' gcAnfrage
        ' 
        gcAnfrage.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcAnfrage.Controls.Add(lcEurRechBetrag)
        gcAnfrage.Controls.Add(ucnRechnungsBetrag)
        gcAnfrage.Controls.Add(ucdRechnungsDatum)
        gcAnfrage.Controls.Add(uctRechnungNr)
        gcAnfrage.Location = New Point(385, 85)
        gcAnfrage.Name = "gcAnfrage"
        gcAnfrage.ShowCaption = False
        gcAnfrage.Size = New Size(445, 105)
        gcAnfrage.TabIndex = 3
        ' 
        ' lcEurRechBetrag
        ' 
        lcEurRechBetrag.Location = New Point(195, 80)
        lcEurRechBetrag.Name = "lcEurRechBetrag"
        lcEurRechBetrag.Size = New Size(26, 13)
        lcEurRechBetrag.TabIndex = 10
        lcEurRechBetrag.Text = "EUR$"
        ' 
        ' ucnRechnungsBetrag
        ' 
        ucnRechnungsBetrag.Location = New Point(10, 70)
        ucnRechnungsBetrag.Margin = New Padding(0)
        ucnRechnungsBetrag.Name = "ucnRechnungsBetrag"
        ucnRechnungsBetrag.TabIndex = 2
        ucnRechnungsBetrag.ValueCaption = "Rechnungsbetrag$"
        ucnRechnungsBetrag.ValueDecimal = 2
        ucnRechnungsBetrag.ValueRequired = True
        ucnRechnungsBetrag.ValueSize = 12
        ' 
        ' ucdRechnungsDatum
        ' 
        ucdRechnungsDatum.Location = New Point(10, 40)
        ucdRechnungsDatum.Margin = New Padding(4)
        ucdRechnungsDatum.Name = "ucdRechnungsDatum"
        ucdRechnungsDatum.TabIndex = 1
        ucdRechnungsDatum.Value = ""
        ucdRechnungsDatum.ValueCaption = "Rechnungsdatum$"
        ucdRechnungsDatum.ValueRequired = True
        ' 
        ' uctRechnungNr
        ' 
        uctRechnungNr.Location = New Point(10, 10)
        uctRechnungNr.Margin = New Padding(0)
        uctRechnungNr.Name = "uctRechnungNr"
        uctRechnungNr.TabIndex = 0
        uctRechnungNr.ValueCaption = "Rechnungsnummer$"
        uctRechnungNr.ValueMaxLenght = 50
        ' 
        ' gcBelegArt
        ' 
        gcBelegArt.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcBelegArt.Controls.Add(lcBelegArt)
        gcBelegArt.Controls.Add(tsBelegArt)
        gcBelegArt.Location = New Point(385, 5)
        gcBelegArt.Name = "gcBelegArt"
        gcBelegArt.ShowCaption = False
        gcBelegArt.Size = New Size(445, 75)
        gcBelegArt.TabIndex = 2
        ' 
        ' lcBelegArt
        ' 
        lcBelegArt.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        lcBelegArt.Location = New Point(10, 20)
        lcBelegArt.Name = "lcBelegArt"
        lcBelegArt.Size = New Size(90, 15)
        lcBelegArt.TabIndex = 2
        lcBelegArt.Text = "Belegart$"
        ' 
        ' tsBelegArt
        ' 
        tsBelegArt.Location = New Point(110, 15)
        tsBelegArt.MenuManager = rcBelege
        tsBelegArt.Name = "tsBelegArt"
        tsBelegArt.Properties.OffText = "Kosten$"
        tsBelegArt.Properties.OnText = "Erlöse$"
        tsBelegArt.Size = New Size(125, 18)
        tsBelegArt.TabIndex = 0
        ' 
        ' gcAuftragFrei
        ' 
        gcAuftragFrei.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcAuftragFrei.Controls.Add(ucnFreiNum3)
        gcAuftragFrei.Controls.Add(ucnFreiNum2)
        gcAuftragFrei.Controls.Add(ucnFreiNum1)
        gcAuftragFrei.Controls.Add(uccFreiBit3)
        gcAuftragFrei.Controls.Add(ucdFreiDatum1)
        gcAuftragFrei.Controls.Add(ucdFreiDatum2)
        gcAuftragFrei.Controls.Add(uccFreiBit2)
        gcAuftragFrei.Controls.Add(ucdFreiDatum3)
        gcAuftragFrei.Controls.Add(uccFreiBit1)
        gcAuftragFrei.Controls.Add(uctFreiText3)
        gcAuftragFrei.Controls.Add(uctFreiText2)
        gcAuftragFrei.Controls.Add(uctFreiText1)
        gcAuftragFrei.Controls.Add(uchRelTable3)
        gcAuftragFrei.Controls.Add(uchRelTable2)
        gcAuftragFrei.Controls.Add(uchRelTable1)
        gcAuftragFrei.Location = New Point(5, 195)
        gcAuftragFrei.Name = "gcAuftragFrei"
        gcAuftragFrei.ShowCaption = False
        gcAuftragFrei.Size = New Size(825, 195)
        gcAuftragFrei.TabIndex = 5
        gcAuftragFrei.Text = "GroupControl1"
        ' 
        ' ucnFreiNum3
        ' 
        ucnFreiNum3.Location = New Point(190, 160)
        ucnFreiNum3.Margin = New Padding(0)
        ucnFreiNum3.Name = "ucnFreiNum3"
        ucnFreiNum3.TabIndex = 14
        ucnFreiNum3.ValueCaption = "Freinum3$"
        ucnFreiNum3.ValueDecimal = 2
        ucnFreiNum3.ValueMinus = True
        ' 
        ' ucnFreiNum2
        ' 
        ucnFreiNum2.Location = New Point(190, 130)
        ucnFreiNum2.Margin = New Padding(0)
        ucnFreiNum2.Name = "ucnFreiNum2"
        ucnFreiNum2.TabIndex = 13
        ucnFreiNum2.ValueCaption = "Freinum2$"
        ucnFreiNum2.ValueDecimal = 2
        ucnFreiNum2.ValueMinus = True
        ' 
        ' ucnFreiNum1
        ' 
        ucnFreiNum1.Location = New Point(190, 100)
        ucnFreiNum1.Margin = New Padding(0)
        ucnFreiNum1.Name = "ucnFreiNum1"
        ucnFreiNum1.TabIndex = 12
        ucnFreiNum1.ValueCaption = "Freinum1$"
        ucnFreiNum1.ValueDecimal = 2
        ucnFreiNum1.ValueMinus = True
        ' 
        ' uccFreiBit3
        ' 
        uccFreiBit3.Location = New Point(10, 160)
        uccFreiBit3.Margin = New Padding(0)
        uccFreiBit3.Name = "uccFreiBit3"
        uccFreiBit3.TabIndex = 11
        uccFreiBit3.ValueCaption = "Freibit3$"
        ' 
        ' ucdFreiDatum1
        ' 
        ucdFreiDatum1.Location = New Point(390, 100)
        ucdFreiDatum1.Margin = New Padding(0)
        ucdFreiDatum1.Name = "ucdFreiDatum1"
        ucdFreiDatum1.TabIndex = 18
        ucdFreiDatum1.Value = ""
        ucdFreiDatum1.ValueCaption = "Freidatum1$"
        ' 
        ' ucdFreiDatum2
        ' 
        ucdFreiDatum2.Location = New Point(390, 130)
        ucdFreiDatum2.Margin = New Padding(0)
        ucdFreiDatum2.Name = "ucdFreiDatum2"
        ucdFreiDatum2.TabIndex = 19
        ucdFreiDatum2.Value = ""
        ucdFreiDatum2.ValueCaption = "Freidatum2$"
        ' 
        ' uccFreiBit2
        ' 
        uccFreiBit2.Location = New Point(10, 130)
        uccFreiBit2.Margin = New Padding(0)
        uccFreiBit2.Name = "uccFreiBit2"
        uccFreiBit2.TabIndex = 10
        uccFreiBit2.ValueCaption = "Freibit2$"
        ' 
        ' ucdFreiDatum3
        ' 
        ucdFreiDatum3.Location = New Point(390, 160)
        ucdFreiDatum3.Margin = New Padding(0)
        ucdFreiDatum3.Name = "ucdFreiDatum3"
        ucdFreiDatum3.TabIndex = 20
        ucdFreiDatum3.Value = ""
        ucdFreiDatum3.ValueCaption = "Freidatum3$"
        ' 
        ' uccFreiBit1
        ' 
        uccFreiBit1.Location = New Point(10, 100)
        uccFreiBit1.Margin = New Padding(0)
        uccFreiBit1.Name = "uccFreiBit1"
        uccFreiBit1.TabIndex = 9
        uccFreiBit1.ValueCaption = "Freibit1$"
        ' 
        ' uctFreiText3
        ' 
        uctFreiText3.Location = New Point(390, 70)
        uctFreiText3.Margin = New Padding(0)
        uctFreiText3.Name = "uctFreiText3"
        uctFreiText3.TabIndex = 17
        uctFreiText3.ValueCaption = "Freitext3$"
        uctFreiText3.ValueMaxLenght = 50
        ' 
        ' uctFreiText2
        ' 
        uctFreiText2.Location = New Point(390, 40)
        uctFreiText2.Margin = New Padding(0)
        uctFreiText2.Name = "uctFreiText2"
        uctFreiText2.TabIndex = 16
        uctFreiText2.ValueCaption = "Freitext2$"
        uctFreiText2.ValueMaxLenght = 50
        ' 
        ' uctFreiText1
        ' 
        uctFreiText1.Location = New Point(390, 10)
        uctFreiText1.Margin = New Padding(0)
        uctFreiText1.Name = "uctFreiText1"
        uctFreiText1.TabIndex = 15
        uctFreiText1.ValueCaption = "Freitext1$"
        uctFreiText1.ValueMaxLenght = 50
        ' 
        ' uchRelTable3
        ' 
        uchRelTable3.Location = New Point(10, 70)
        uchRelTable3.Margin = New Padding(0)
        uchRelTable3.Name = "uchRelTable3"
        uchRelTable3.TabIndex = 8
        uchRelTable3.ValueCaption = "Reltable3$"
        ' 
        ' uchRelTable2
        ' 
        uchRelTable2.Location = New Point(10, 40)
        uchRelTable2.Margin = New Padding(0)
        uchRelTable2.Name = "uchRelTable2"
        uchRelTable2.TabIndex = 7
        uchRelTable2.ValueCaption = "Reltable2$"
        ' 
        ' uchRelTable1
        ' 
        uchRelTable1.Location = New Point(10, 10)
        uchRelTable1.Margin = New Padding(0)
        uchRelTable1.Name = "uchRelTable1"
        uchRelTable1.TabIndex = 6
        uchRelTable1.ValueCaption = "Reltable1$"
        ' 
        ' xtpKLR
        ' 
        xtpKLR.Controls.Add(gcMainBeleg)
        xtpKLR.Controls.Add(gcBelegKLR)
        xtpKLR.Name = "xtpKLR"
        xtpKLR.Size = New Size(836, 592)
        xtpKLR.Text = "Kosten-Leistungs-Rechnung$"
        ' 
        ' gcMainBeleg
        ' 
        gcMainBeleg.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcMainBeleg.Controls.Add(ucrBemerkungKLR)
        gcMainBeleg.Controls.Add(gcAllgemein)
        gcMainBeleg.Controls.Add(gcBetriebswirtschaft)
        gcMainBeleg.Controls.Add(gcKosten_Erlos)
        gcMainBeleg.Location = New Point(5, 165)
        gcMainBeleg.Name = "gcMainBeleg"
        gcMainBeleg.ShowCaption = False
        gcMainBeleg.Size = New Size(825, 418)
        gcMainBeleg.TabIndex = 5
        gcMainBeleg.Text = "GroupControl1"
        ' 
        ' ucrBemerkungKLR
        ' 
        ucrBemerkungKLR.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrBemerkungKLR.Location = New Point(5, 325)
        ucrBemerkungKLR.Margin = New Padding(0)
        ucrBemerkungKLR.Name = "ucrBemerkungKLR"
        ucrBemerkungKLR.Size = New Size(810, 80)
        ucrBemerkungKLR.TabIndex = 8
        ucrBemerkungKLR.ValueCaption = "Bemerkung$"
        ucrBemerkungKLR.ValueMaxLenght = 2000
        ' 
        ' gcAllgemein
        ' 
        gcAllgemein.Controls.Add(uchEinheit)
        gcAllgemein.Controls.Add(uchWarenkatalog)
        gcAllgemein.Controls.Add(uchAuftrag_Kopf)
        gcAllgemein.Controls.Add(uchMaschinenbuch)
        gcAllgemein.Controls.Add(ucnMenge)
        gcAllgemein.Location = New Point(5, 5)
        gcAllgemein.Name = "gcAllgemein"
        gcAllgemein.Size = New Size(425, 155)
        gcAllgemein.TabIndex = 0
        gcAllgemein.Text = "Allgemein$"
        ' 
        ' uchEinheit
        ' 
        uchEinheit.Location = New Point(190, 120)
        uchEinheit.Margin = New Padding(0)
        uchEinheit.Name = "uchEinheit"
        uchEinheit.TabIndex = 16
        uchEinheit.ValueCaption = "Einheit$"
        uchEinheit.ValueEditorSize = ObraBex.MidetorEditorSize.Small
        ' 
        ' uchWarenkatalog
        ' 
        uchWarenkatalog.Location = New Point(10, 90)
        uchWarenkatalog.Margin = New Padding(0)
        uchWarenkatalog.Name = "uchWarenkatalog"
        uchWarenkatalog.TabIndex = 3
        uchWarenkatalog.ValueCaption = "Warenkatalog$"
        ' 
        ' uchAuftrag_Kopf
        ' 
        uchAuftrag_Kopf.Location = New Point(10, 30)
        uchAuftrag_Kopf.Margin = New Padding(0)
        uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        uchAuftrag_Kopf.TabIndex = 0
        uchAuftrag_Kopf.ValueCaption = "Auftragkopf$"
        uchAuftrag_Kopf.ValueRequired = True
        ' 
        ' uchMaschinenbuch
        ' 
        uchMaschinenbuch.Location = New Point(10, 60)
        uchMaschinenbuch.Margin = New Padding(0)
        uchMaschinenbuch.Name = "uchMaschinenbuch"
        uchMaschinenbuch.TabIndex = 1
        uchMaschinenbuch.ValueCaption = "Maschinenbuch$"
        ' 
        ' ucnMenge
        ' 
        ucnMenge.Location = New Point(10, 120)
        ucnMenge.Margin = New Padding(0)
        ucnMenge.Name = "ucnMenge"
        ucnMenge.TabIndex = 4
        ucnMenge.ValueCaption = "Menge$"
        ucnMenge.ValueDecimal = 2
        ucnMenge.ValueRequired = True
        ucnMenge.ValueSize = 8
        ' 
        ' gcBetriebswirtschaft
        ' 
        gcBetriebswirtschaft.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcBetriebswirtschaft.Controls.Add(uchObrinoMassnahme)
        gcBetriebswirtschaft.Controls.Add(uchErlosArt)
        gcBetriebswirtschaft.Controls.Add(uchKostenTraeger)
        gcBetriebswirtschaft.Controls.Add(uchTaetigKeit)
        gcBetriebswirtschaft.Controls.Add(uchKostenArt)
        gcBetriebswirtschaft.Controls.Add(uchBetriebsNr)
        gcBetriebswirtschaft.Controls.Add(uchProjekt)
        gcBetriebswirtschaft.Controls.Add(uchErloesGruppe)
        gcBetriebswirtschaft.Location = New Point(435, 5)
        gcBetriebswirtschaft.Name = "gcBetriebswirtschaft"
        gcBetriebswirtschaft.Size = New Size(380, 310)
        gcBetriebswirtschaft.TabIndex = 2
        gcBetriebswirtschaft.Text = "Betriebswirtschaft$"
        ' 
        ' uchObrinoMassnahme
        ' 
        uchObrinoMassnahme.Location = New Point(10, 240)
        uchObrinoMassnahme.Margin = New Padding(0)
        uchObrinoMassnahme.Name = "uchObrinoMassnahme"
        uchObrinoMassnahme.TabIndex = 127
        uchObrinoMassnahme.ValueCaption = "Massnahme$"
        ' 
        ' uchErlosArt
        ' 
        uchErlosArt.Location = New Point(10, 120)
        uchErlosArt.Margin = New Padding(0)
        uchErlosArt.Name = "uchErlosArt"
        uchErlosArt.TabIndex = 3
        uchErlosArt.ValueCaption = "Erlösart$"
        ' 
        ' uchKostenTraeger
        ' 
        uchKostenTraeger.Location = New Point(10, 30)
        uchKostenTraeger.Margin = New Padding(0)
        uchKostenTraeger.Name = "uchKostenTraeger"
        uchKostenTraeger.TabIndex = 0
        uchKostenTraeger.ValueCaption = "Kostentraeger$"
        ' 
        ' uchTaetigKeit
        ' 
        uchTaetigKeit.Location = New Point(10, 60)
        uchTaetigKeit.Margin = New Padding(0)
        uchTaetigKeit.Name = "uchTaetigKeit"
        uchTaetigKeit.TabIndex = 1
        uchTaetigKeit.ValueCaption = "Tätigkeit$"
        ' 
        ' uchKostenArt
        ' 
        uchKostenArt.Location = New Point(10, 90)
        uchKostenArt.Margin = New Padding(0)
        uchKostenArt.Name = "uchKostenArt"
        uchKostenArt.TabIndex = 2
        uchKostenArt.ValueCaption = "Kostenart$"
        ' 
        ' uchBetriebsNr
        ' 
        uchBetriebsNr.Location = New Point(10, 210)
        uchBetriebsNr.Margin = New Padding(0)
        uchBetriebsNr.Name = "uchBetriebsNr"
        uchBetriebsNr.TabIndex = 6
        uchBetriebsNr.ValueCaption = "Betriebsnummer$"
        ' 
        ' uchProjekt
        ' 
        uchProjekt.Location = New Point(10, 150)
        uchProjekt.Margin = New Padding(0)
        uchProjekt.Name = "uchProjekt"
        uchProjekt.TabIndex = 4
        uchProjekt.ValueCaption = "Projekt$"
        ' 
        ' uchErloesGruppe
        ' 
        uchErloesGruppe.Location = New Point(10, 180)
        uchErloesGruppe.Margin = New Padding(0)
        uchErloesGruppe.Name = "uchErloesGruppe"
        uchErloesGruppe.TabIndex = 5
        uchErloesGruppe.ValueCaption = "Erlösgruppe$"
        ' 
        ' gcKosten_Erlos
        ' 
        gcKosten_Erlos.Controls.Add(uchMWST)
        gcKosten_Erlos.Controls.Add(tsPreisEinh)
        gcKosten_Erlos.Controls.Add(lcMengeErlos)
        gcKosten_Erlos.Controls.Add(lcMengeKosten)
        gcKosten_Erlos.Controls.Add(ucnMengeErlos)
        gcKosten_Erlos.Controls.Add(ucnMengeKosten)
        gcKosten_Erlos.Controls.Add(lcEurKosten)
        gcKosten_Erlos.Controls.Add(lcEurKostenAbrechnung)
        gcKosten_Erlos.Controls.Add(ucnErlos)
        gcKosten_Erlos.Controls.Add(ucnKostenArt)
        gcKosten_Erlos.Location = New Point(5, 165)
        gcKosten_Erlos.Name = "gcKosten_Erlos"
        gcKosten_Erlos.Size = New Size(425, 150)
        gcKosten_Erlos.TabIndex = 1
        gcKosten_Erlos.Text = "Kosten/Erlös$"
        ' 
        ' uchMWST
        ' 
        uchMWST.Location = New Point(10, 115)
        uchMWST.Margin = New Padding(0)
        uchMWST.Name = "uchMWST"
        uchMWST.TabIndex = 15
        uchMWST.ValueCaption = "MWST$"
        ' 
        ' tsPreisEinh
        ' 
        tsPreisEinh.Location = New Point(110, 35)
        tsPreisEinh.MenuManager = rcBelege
        tsPreisEinh.Name = "tsPreisEinh"
        tsPreisEinh.Properties.OffText = "Gesamtpreis$"
        tsPreisEinh.Properties.OnText = "Preis/Einh$"
        tsPreisEinh.Size = New Size(185, 18)
        tsPreisEinh.TabIndex = 14
        ' 
        ' lcMengeErlos
        ' 
        lcMengeErlos.Location = New Point(345, 95)
        lcMengeErlos.Name = "lcMengeErlos"
        lcMengeErlos.Size = New Size(26, 13)
        lcMengeErlos.TabIndex = 13
        lcMengeErlos.Text = "EUR$"
        ' 
        ' lcMengeKosten
        ' 
        lcMengeKosten.Location = New Point(345, 65)
        lcMengeKosten.Name = "lcMengeKosten"
        lcMengeKosten.Size = New Size(26, 13)
        lcMengeKosten.TabIndex = 12
        lcMengeKosten.Text = "EUR$"
        ' 
        ' ucnMengeErlos
        ' 
        ucnMengeErlos.Location = New Point(235, 85)
        ucnMengeErlos.Margin = New Padding(0)
        ucnMengeErlos.Name = "ucnMengeErlos"
        ucnMengeErlos.TabIndex = 11
        ucnMengeErlos.ValueCaption = "Menge$"
        ucnMengeErlos.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.Left
        ucnMengeErlos.ValueDecimal = 2
        ucnMengeErlos.ValueEditorSize = ObraBex.MidetorEditorSize.Large
        ucnMengeErlos.ValueSize = 8
        ' 
        ' ucnMengeKosten
        ' 
        ucnMengeKosten.Location = New Point(235, 55)
        ucnMengeKosten.Margin = New Padding(0)
        ucnMengeKosten.Name = "ucnMengeKosten"
        ucnMengeKosten.TabIndex = 10
        ucnMengeKosten.ValueCaption = "Menge$"
        ucnMengeKosten.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.Left
        ucnMengeKosten.ValueDecimal = 2
        ucnMengeKosten.ValueEditorSize = ObraBex.MidetorEditorSize.Large
        ucnMengeKosten.ValueSize = 8
        ' 
        ' lcEurKosten
        ' 
        lcEurKosten.Location = New Point(195, 95)
        lcEurKosten.Name = "lcEurKosten"
        lcEurKosten.Size = New Size(26, 13)
        lcEurKosten.TabIndex = 9
        lcEurKosten.Text = "EUR$"
        ' 
        ' lcEurKostenAbrechnung
        ' 
        lcEurKostenAbrechnung.Location = New Point(195, 65)
        lcEurKostenAbrechnung.Name = "lcEurKostenAbrechnung"
        lcEurKostenAbrechnung.Size = New Size(26, 13)
        lcEurKostenAbrechnung.TabIndex = 8
        lcEurKostenAbrechnung.Text = "EUR$"
        ' 
        ' ucnErlos
        ' 
        ucnErlos.Location = New Point(10, 85)
        ucnErlos.Margin = New Padding(0)
        ucnErlos.Name = "ucnErlos"
        ucnErlos.TabIndex = 1
        ucnErlos.ValueCaption = "Erlös$"
        ucnErlos.ValueDecimal = 2
        ucnErlos.ValueSize = 12
        ' 
        ' ucnKostenArt
        ' 
        ucnKostenArt.Location = New Point(10, 55)
        ucnKostenArt.Margin = New Padding(0)
        ucnKostenArt.Name = "ucnKostenArt"
        ucnKostenArt.TabIndex = 0
        ucnKostenArt.ValueCaption = "Kostenabrechnung$"
        ucnKostenArt.ValueDecimal = 2
        ucnKostenArt.ValueSize = 12
        ' 
        ' gcBelegKLR
        ' 
        gcBelegKLR.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcBelegKLR.EmbeddedNavigator.Buttons.Append.Visible = False
        gcBelegKLR.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcBelegKLR.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcBelegKLR.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcBelegKLR.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcBelegKLR.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcBelegKLR.Location = New Point(5, 5)
        gcBelegKLR.MainView = gvBelegKLR
        gcBelegKLR.Name = "gcBelegKLR"
        gcBelegKLR.Size = New Size(825, 155)
        gcBelegKLR.TabIndex = 4
        gcBelegKLR.UseEmbeddedNavigator = True
        gcBelegKLR.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvBelegKLR})
        ' 
        ' gvBelegKLR
        ' 
        gvBelegKLR.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvBelegKLR.GridControl = gcBelegKLR
        gvBelegKLR.Name = "gvBelegKLR"
        gvBelegKLR.OptionsBehavior.Editable = False
        gvBelegKLR.OptionsCustomization.AllowFilter = False
        gvBelegKLR.OptionsCustomization.AllowGroup = False
        gvBelegKLR.OptionsCustomization.AllowSort = False
        gvBelegKLR.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvBelegKLR.OptionsSelection.EnableAppearanceFocusedCell = False
        gvBelegKLR.OptionsView.ShowGroupPanel = False
        ' 
        ' F_Belege
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(838, 799)
        Controls.Add(xtcMain)
        Controls.Add(rcBelege)
        Controls.Add(RibbonStatusBar)
        IconOptions.Icon = CType(resources.GetObject("F_Belege.IconOptions.Icon"), Icon)
        MinimumSize = New Size(840, 750)
        Name = "F_Belege"
        Ribbon = rcBelege
        StartPosition = FormStartPosition.Manual
        StatusBar = RibbonStatusBar
        Text = "Belege$"
        CType(rcBelege, ComponentModel.ISupportInitialize).EndInit()
        CType(badcData, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(pmExport, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        CType(xtcMain, ComponentModel.ISupportInitialize).EndInit()
        xtcMain.ResumeLayout(False)
        xtpBeleg.ResumeLayout(False)
        CType(gcMain, ComponentModel.ISupportInitialize).EndInit()
        gcMain.ResumeLayout(False)
        CType(xtcKopf, ComponentModel.ISupportInitialize).EndInit()
        xtcKopf.ResumeLayout(False)
        xtpBemerkung.ResumeLayout(False)
        CType(GroupControl1, ComponentModel.ISupportInitialize).EndInit()
        GroupControl1.ResumeLayout(False)
        xtpKopfDoc.ResumeLayout(False)
        CType(sccKopfDoc.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccKopfDoc.Panel1.ResumeLayout(False)
        CType(sccKopfDoc.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccKopfDoc.Panel2.ResumeLayout(False)
        CType(sccKopfDoc, ComponentModel.ISupportInitialize).EndInit()
        sccKopfDoc.ResumeLayout(False)
        CType(gcKopfDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(gvKopfDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(GridView5, ComponentModel.ISupportInitialize).EndInit()
        CType(peKopfDoc.Properties, ComponentModel.ISupportInitialize).EndInit()
        xscKopf.ResumeLayout(False)
        CType(gcBeleg, ComponentModel.ISupportInitialize).EndInit()
        gcBeleg.ResumeLayout(False)
        CType(gcZahlung, ComponentModel.ISupportInitialize).EndInit()
        gcZahlung.ResumeLayout(False)
        CType(gcAnfrage, ComponentModel.ISupportInitialize).EndInit()
        gcAnfrage.ResumeLayout(False)
        gcAnfrage.PerformLayout()
        CType(gcBelegArt, ComponentModel.ISupportInitialize).EndInit()
        gcBelegArt.ResumeLayout(False)
        CType(tsBelegArt.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(gcAuftragFrei, ComponentModel.ISupportInitialize).EndInit()
        gcAuftragFrei.ResumeLayout(False)
        xtpKLR.ResumeLayout(False)
        CType(gcMainBeleg, ComponentModel.ISupportInitialize).EndInit()
        gcMainBeleg.ResumeLayout(False)
        CType(gcAllgemein, ComponentModel.ISupportInitialize).EndInit()
        gcAllgemein.ResumeLayout(False)
        CType(gcBetriebswirtschaft, ComponentModel.ISupportInitialize).EndInit()
        gcBetriebswirtschaft.ResumeLayout(False)
        CType(gcKosten_Erlos, ComponentModel.ISupportInitialize).EndInit()
        gcKosten_Erlos.ResumeLayout(False)
        gcKosten_Erlos.PerformLayout()
        CType(tsPreisEinh.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(gcBelegKLR, ComponentModel.ISupportInitialize).EndInit()
        CType(gvBelegKLR, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
