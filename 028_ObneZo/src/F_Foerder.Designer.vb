Partial Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Foerder))
        rcVertrag = New DevExpress.XtraBars.Ribbon.RibbonControl()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        bbiDruck = New DevExpress.XtraBars.BarButtonItem()
        bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bciFreigaben = New DevExpress.XtraBars.BarCheckItem()
        bbiReportPreview = New DevExpress.XtraBars.BarButtonItem()
        pmReportPreview = New DevExpress.XtraBars.PopupMenu(components)
        bbiUnterschrift = New DevExpress.XtraBars.BarButtonItem()
        bciUnterschrift = New DevExpress.XtraBars.BarCheckItem()
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        bbiAddData = New DevExpress.XtraBars.BarButtonItem()
        bbiEditData = New DevExpress.XtraBars.BarButtonItem()
        bbiDelData = New DevExpress.XtraBars.BarButtonItem()
        bsiRepTemplate = New DevExpress.XtraBars.BarSubItem()
        bbiOpenPDF = New DevExpress.XtraBars.BarButtonItem()
        bbiVersandMailDruck = New DevExpress.XtraBars.BarButtonItem()
        bbiVersandMailDruckBckg = New DevExpress.XtraBars.BarButtonItem()
        bbiAlert = New DevExpress.XtraBars.BarButtonItem()
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgAktionenTables = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgUnterschrift = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgVersandmodul = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgExportRep = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RepositoryItemToggleSwitch1 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        RepositoryItemToggleSwitch2 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        pmReport = New DevExpress.XtraBars.PopupMenu(components)
        xtc = New DevExpress.XtraTab.XtraTabControl()
        xtpLeistungskalkulation = New DevExpress.XtraTab.XtraTabPage()
        SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        gcKopf = New DevExpress.XtraEditors.GroupControl()
        uchAdrDienstleister = New ObraBex.ucHelp()
        uctZugehorigeFBG = New ObraBex.ucText()
        uctFreigegeben_von = New ObraBex.ucText()
        ucdFreigegeben_am = New ObraBex.ucDate()
        ucrBemerkung = New ObraBex.ucRTF()
        uchACLOrg = New ObraBex.ucHelp()
        uchKategorie = New ObraBex.ucHelp()
        ucdLaufzeit_bis = New ObraBex.ucDate()
        ucdLaufzeit_von = New ObraBex.ucDate()
        uchZuwendungsbesch = New ObraBex.ucHelp()
        uchADR_WB = New ObraBex.ucHelp()
        uctNummer = New ObraBex.ucText()
        pvPdf = New DevExpress.XtraPdfViewer.PdfViewer()
        gcLeistKalkul = New DevExpress.XtraGrid.GridControl()
        gvLeistKalkul = New DevExpress.XtraGrid.Views.Grid.GridView()
        rilue = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        xtpTatigkeitsnachweis = New DevExpress.XtraTab.XtraTabPage()
        xtc2 = New DevExpress.XtraTab.XtraTabControl()
        xtpGemarkungen = New DevExpress.XtraTab.XtraTabPage()
        gcGemNachweis = New DevExpress.XtraGrid.GridControl()
        gvGemNachweis = New DevExpress.XtraGrid.Views.Grid.GridView()
        xtpQuasator = New DevExpress.XtraTab.XtraTabPage()
        gcWaldNachweis = New DevExpress.XtraGrid.GridControl()
        gvWaldNachweis = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcTatigLeistKalkul = New DevExpress.XtraGrid.GridControl()
        gvTatigLeistKalkul = New DevExpress.XtraGrid.Views.Grid.GridView()
        RepositoryItemLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        gcTatigkeit = New DevExpress.XtraGrid.GridControl()
        gvTatigkeit = New DevExpress.XtraGrid.Views.Grid.GridView()
        RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        xtpDokumente = New DevExpress.XtraTab.XtraTabPage()
        gcDokumente = New DevExpress.XtraGrid.GridControl()
        gvDokumente = New DevExpress.XtraGrid.Views.Grid.GridView()
        ofdDatei = New System.Windows.Forms.OpenFileDialog()
        CType(rcVertrag, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmReportPreview, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemToggleSwitch1, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemToggleSwitch2, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmReport, ComponentModel.ISupportInitialize).BeginInit()
        CType(xtc, ComponentModel.ISupportInitialize).BeginInit()
        xtc.SuspendLayout()
        xtpLeistungskalkulation.SuspendLayout()
        CType(SplitContainerControl2, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl2.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl2.Panel1.SuspendLayout()
        CType(SplitContainerControl2.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl2.Panel2.SuspendLayout()
        SplitContainerControl2.SuspendLayout()
        CType(SplitContainerControl1, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl1.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel1.SuspendLayout()
        CType(SplitContainerControl1.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel2.SuspendLayout()
        SplitContainerControl1.SuspendLayout()
        CType(gcKopf, ComponentModel.ISupportInitialize).BeginInit()
        gcKopf.SuspendLayout()
        CType(gcLeistKalkul, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvLeistKalkul, ComponentModel.ISupportInitialize).BeginInit()
        CType(rilue, ComponentModel.ISupportInitialize).BeginInit()
        xtpTatigkeitsnachweis.SuspendLayout()
        CType(xtc2, ComponentModel.ISupportInitialize).BeginInit()
        xtc2.SuspendLayout()
        xtpGemarkungen.SuspendLayout()
        CType(gcGemNachweis, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvGemNachweis, ComponentModel.ISupportInitialize).BeginInit()
        xtpQuasator.SuspendLayout()
        CType(gcWaldNachweis, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvWaldNachweis, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcTatigLeistKalkul, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvTatigLeistKalkul, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemLookUpEdit2, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemProgressBar1, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcTatigkeit, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvTatigkeit, ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemLookUpEdit1, ComponentModel.ISupportInitialize).BeginInit()
        xtpDokumente.SuspendLayout()
        CType(gcDokumente, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvDokumente, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' rcVertrag
        ' 
        rcVertrag.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcVertrag.ApplicationButtonImageOptions.Image"), Drawing.Image)
        rcVertrag.ExpandCollapseItem.Id = 0
        rcVertrag.Images = svgImageLarge
        rcVertrag.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcVertrag.ExpandCollapseItem, bbiDruck, bbiInfo, bbiClose, bciFreigaben, bbiReportPreview, bbiUnterschrift, bciUnterschrift, bbiBearbeiten, bbiSpeichern, bbiAbbrechen, bbiNeu, bbiLoschen, bbiAddData, bbiEditData, bbiDelData, bsiRepTemplate, bbiOpenPDF, bbiVersandMailDruck, bbiVersandMailDruckBckg, bbiAlert})
        rcVertrag.LargeImages = svgImageLarge
        rcVertrag.Location = New Drawing.Point(0, 0)
        rcVertrag.MaxItemId = 52
        rcVertrag.Name = "rcVertrag"
        rcVertrag.PageHeaderItemLinks.Add(bbiInfo)
        rcVertrag.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu, rpExport})
        rcVertrag.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemToggleSwitch1, RepositoryItemToggleSwitch2})
        rcVertrag.Size = New Drawing.Size(1033, 158)
        rcVertrag.StatusBar = RibbonStatusBar
        ' 
        ' svgImageLarge
        ' 
        svgImageLarge.ImageSize = New Drawing.Size(32, 32)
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
        ' bbiDruck
        ' 
        bbiDruck.Caption = "Druck$"
        bbiDruck.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiDruck.Id = 5
        bbiDruck.ImageOptions.ImageKey = "print"
        bbiDruck.ImageOptions.LargeImageKey = "print"
        bbiDruck.Name = "bbiDruck"
        ' 
        ' bbiInfo
        ' 
        bbiInfo.Caption = "Info$"
        bbiInfo.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiInfo.Id = 7
        bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        bbiInfo.Name = "bbiInfo"
        ' 
        ' bbiClose
        ' 
        bbiClose.Caption = "Schließen$"
        bbiClose.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiClose.Id = 8
        bbiClose.ImageOptions.ImageKey = "close"
        bbiClose.ImageOptions.LargeImageKey = "close"
        bbiClose.Name = "bbiClose"
        bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bciFreigaben
        ' 
        bciFreigaben.Caption = "Freigaben$"
        bciFreigaben.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        bciFreigaben.Id = 21
        bciFreigaben.ImageOptions.ImageKey = "security_key"
        bciFreigaben.ImageOptions.LargeImageKey = "security_key"
        bciFreigaben.Name = "bciFreigaben"
        ' 
        ' bbiReportPreview
        ' 
        bbiReportPreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        bbiReportPreview.Caption = "Report Preview$"
        bbiReportPreview.DropDownControl = pmReportPreview
        bbiReportPreview.Id = 26
        bbiReportPreview.ImageOptions.ImageKey = "printarea"
        bbiReportPreview.ImageOptions.LargeImageKey = "printarea"
        bbiReportPreview.Name = "bbiReportPreview"
        ' 
        ' pmReportPreview
        ' 
        pmReportPreview.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        pmReportPreview.Name = "pmReportPreview"
        ' 
        ' bbiUnterschrift
        ' 
        bbiUnterschrift.Caption = "Unterschrift$"
        bbiUnterschrift.Id = 32
        bbiUnterschrift.ImageOptions.ImageKey = "pencolor"
        bbiUnterschrift.ImageOptions.LargeImageKey = "pencolor"
        bbiUnterschrift.Name = "bbiUnterschrift"
        ' 
        ' bciUnterschrift
        ' 
        bciUnterschrift.Caption = "Unterschrift eingegeben$"
        bciUnterschrift.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        bciUnterschrift.Id = 35
        bciUnterschrift.Name = "bciUnterschrift"
        ' 
        ' bbiBearbeiten
        ' 
        bbiBearbeiten.Caption = "Bearbeiten$"
        bbiBearbeiten.Id = 37
        bbiBearbeiten.ImageOptions.ImageKey = "edit"
        bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        bbiBearbeiten.Name = "bbiBearbeiten"
        ' 
        ' bbiSpeichern
        ' 
        bbiSpeichern.Caption = "Speichern$"
        bbiSpeichern.CausesValidation = True
        bbiSpeichern.Id = 38
        bbiSpeichern.ImageOptions.ImageKey = "save"
        bbiSpeichern.ImageOptions.LargeImageKey = "save"
        bbiSpeichern.Name = "bbiSpeichern"
        ' 
        ' bbiAbbrechen
        ' 
        bbiAbbrechen.Caption = "Abbrechen$"
        bbiAbbrechen.Id = 39
        bbiAbbrechen.ImageOptions.ImageKey = "undo"
        bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        bbiAbbrechen.Name = "bbiAbbrechen"
        ' 
        ' bbiNeu
        ' 
        bbiNeu.Caption = "Neu$"
        bbiNeu.Id = 41
        bbiNeu.ImageOptions.ImageKey = "new"
        bbiNeu.ImageOptions.LargeImageKey = "new"
        bbiNeu.Name = "bbiNeu"
        ' 
        ' bbiLoschen
        ' 
        bbiLoschen.Caption = "Loschen$"
        bbiLoschen.Id = 43
        bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        bbiLoschen.Name = "bbiLoschen"
        ' 
        ' bbiAddData
        ' 
        bbiAddData.Caption = "Neu$"
        bbiAddData.Id = 44
        bbiAddData.ImageOptions.ImageKey = "actions_add"
        bbiAddData.ImageOptions.LargeImageKey = "actions_add"
        bbiAddData.Name = "bbiAddData"
        ' 
        ' bbiEditData
        ' 
        bbiEditData.Caption = "Offnen$"
        bbiEditData.Id = 45
        bbiEditData.ImageOptions.ImageKey = "actions_edit"
        bbiEditData.ImageOptions.LargeImageKey = "actions_edit"
        bbiEditData.Name = "bbiEditData"
        ' 
        ' bbiDelData
        ' 
        bbiDelData.Caption = "Loschen$"
        bbiDelData.Id = 46
        bbiDelData.ImageOptions.ImageKey = "actions_remove"
        bbiDelData.ImageOptions.LargeImageKey = "actions_remove"
        bbiDelData.Name = "bbiDelData"
        ' 
        ' bsiRepTemplate
        ' 
        bsiRepTemplate.Caption = "RepTemplate$"
        bsiRepTemplate.Id = 47
        bsiRepTemplate.ImageOptions.ImageKey = "definename"
        bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
        bsiRepTemplate.Name = "bsiRepTemplate"
        ' 
        ' bbiOpenPDF
        ' 
        bbiOpenPDF.Caption = "Dokument öffnen$"
        bbiOpenPDF.Id = 48
        bbiOpenPDF.ImageOptions.ImageKey = "documentpdf"
        bbiOpenPDF.ImageOptions.LargeImageKey = "documentpdf"
        bbiOpenPDF.Name = "bbiOpenPDF"
        ' 
        ' bbiVersandMailDruck
        ' 
        bbiVersandMailDruck.Caption = "Mail/Druck$"
        bbiVersandMailDruck.Id = 49
        bbiVersandMailDruck.ImageOptions.ImageKey = "actions_send"
        bbiVersandMailDruck.ImageOptions.LargeImageKey = "actions_send"
        bbiVersandMailDruck.Name = "bbiVersandMailDruck"
        ' 
        ' bbiVersandMailDruckBckg
        ' 
        bbiVersandMailDruckBckg.Caption = "Mail/Druck Background$"
        bbiVersandMailDruckBckg.Id = 51
        bbiVersandMailDruckBckg.ImageOptions.ImageKey = "actions_send"
        bbiVersandMailDruckBckg.ImageOptions.LargeImageKey = "actions_send"
        bbiVersandMailDruckBckg.Name = "bbiVersandMailDruckBckg"
        ' 
        ' bbiAlert
        ' 
        bbiAlert.Caption = "Alert$"
        bbiAlert.Id = 50
        bbiAlert.ImageOptions.ImageKey = "bo_notifications"
        bbiAlert.ImageOptions.LargeImageKey = "bo_notifications"
        bbiAlert.Name = "bbiAlert"
        ' 
        ' rpMainMenu
        ' 
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgAktionenTables, rpgSpecialAktionen, rpgUnterschrift, rpgExport, rpgVersandmodul, rpgInfo, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgAktionen
        ' 
        rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.True
        rpgAktionen.ItemLinks.Add(bbiNeu)
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.ItemLinks.Add(bbiLoschen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.Text = "Aktionen$"
        ' 
        ' rpgAktionenTables
        ' 
        rpgAktionenTables.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgAktionenTables.ItemLinks.Add(bbiAddData)
        rpgAktionenTables.ItemLinks.Add(bbiDelData)
        rpgAktionenTables.Name = "rpgAktionenTables"
        rpgAktionenTables.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgAktionenTables.Text = "Aktionen Tabele$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgSpecialAktionen.ItemLinks.Add(bciFreigaben)
        rpgSpecialAktionen.ItemLinks.Add(bbiAlert)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Spezial Aktionen$"
        ' 
        ' rpgUnterschrift
        ' 
        rpgUnterschrift.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgUnterschrift.ItemLinks.Add(bbiUnterschrift)
        rpgUnterschrift.ItemLinks.Add(bciUnterschrift)
        rpgUnterschrift.Name = "rpgUnterschrift"
        rpgUnterschrift.Text = "Unterschrift$"
        ' 
        ' rpgExport
        ' 
        rpgExport.ItemLinks.Add(bsiRepTemplate)
        rpgExport.ItemLinks.Add(bbiDruck)
        rpgExport.ItemLinks.Add(bbiOpenPDF)
        rpgExport.Name = "rpgExport"
        rpgExport.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgExport.Text = "Druck und Export$"
        ' 
        ' rpgVersandmodul
        ' 
        rpgVersandmodul.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgVersandmodul.ItemLinks.Add(bbiVersandMailDruck)
        rpgVersandmodul.ItemLinks.Add(bbiVersandMailDruckBckg)
        rpgVersandmodul.Name = "rpgVersandmodul"
        rpgVersandmodul.Text = "Versandmodul$"
        ' 
        ' rpgInfo
        ' 
        rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgInfo.ItemLinks.Add(bbiInfo)
        rpgInfo.Name = "rpgInfo"
        rpgInfo.Text = "Info$"
        rpgInfo.Visible = False
        ' 
        ' rpgClose
        ' 
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgClose.Text = "Beenden$"
        ' 
        ' rpExport
        ' 
        rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgExportRep})
        rpExport.Name = "rpExport"
        rpExport.Text = "Druck und Export$"
        ' 
        ' rpgExportRep
        ' 
        rpgExportRep.ItemLinks.Add(bbiReportPreview)
        rpgExportRep.Name = "rpgExportRep"
        rpgExportRep.Text = "Druck und Export$"
        ' 
        ' RepositoryItemToggleSwitch1
        ' 
        RepositoryItemToggleSwitch1.AutoHeight = False
        RepositoryItemToggleSwitch1.Name = "RepositoryItemToggleSwitch1"
        RepositoryItemToggleSwitch1.OffText = "Off"
        RepositoryItemToggleSwitch1.OnText = "On"
        ' 
        ' RepositoryItemToggleSwitch2
        ' 
        RepositoryItemToggleSwitch2.AutoHeight = False
        RepositoryItemToggleSwitch2.Name = "RepositoryItemToggleSwitch2"
        RepositoryItemToggleSwitch2.OffText = "Off"
        RepositoryItemToggleSwitch2.OnText = "On"
        ' 
        ' RibbonStatusBar
        ' 
        RibbonStatusBar.Location = New Drawing.Point(0, 746)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rcVertrag
        RibbonStatusBar.Size = New Drawing.Size(1033, 24)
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
        ' pmReport
        ' 
        pmReport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        pmReport.Name = "pmReport"
        ' 
        ' xtc
        ' 
        xtc.Dock = DockStyle.Fill
        xtc.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        xtc.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        xtc.Location = New Drawing.Point(0, 158)
        xtc.Name = "xtc"
        xtc.SelectedTabPage = xtpLeistungskalkulation
        xtc.Size = New Drawing.Size(1033, 588)
        xtc.TabIndex = 3
        xtc.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpLeistungskalkulation, xtpTatigkeitsnachweis, xtpDokumente})
        ' 
        ' xtpLeistungskalkulation
        ' 
        xtpLeistungskalkulation.Controls.Add(SplitContainerControl2)
        xtpLeistungskalkulation.Name = "xtpLeistungskalkulation"
        xtpLeistungskalkulation.Size = New Drawing.Size(915, 586)
        xtpLeistungskalkulation.Text = "Leistungskalkulation$"
        ' 
        ' SplitContainerControl2
        ' 
        SplitContainerControl2.Dock = DockStyle.Fill
        SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        SplitContainerControl2.Horizontal = False
        SplitContainerControl2.IsSplitterFixed = True
        SplitContainerControl2.Location = New Drawing.Point(0, 0)
        SplitContainerControl2.Name = "SplitContainerControl2"
        ' 
        ' SplitContainerControl2.Panel1
        ' 
        SplitContainerControl2.Panel1.Controls.Add(SplitContainerControl1)
        SplitContainerControl2.Panel1.Text = "Panel1"
        ' 
        ' SplitContainerControl2.Panel2
        ' 
        SplitContainerControl2.Panel2.Controls.Add(gcLeistKalkul)
        SplitContainerControl2.Panel2.Text = "Panel2"
        SplitContainerControl2.Size = New Drawing.Size(915, 586)
        SplitContainerControl2.SplitterPosition = 244
        SplitContainerControl2.TabIndex = 50
        ' 
        ' SplitContainerControl1
        ' 
        SplitContainerControl1.Dock = DockStyle.Fill
        SplitContainerControl1.Location = New Drawing.Point(0, 0)
        SplitContainerControl1.Name = "SplitContainerControl1"
        ' 
        ' SplitContainerControl1.Panel1
        ' 
        SplitContainerControl1.Panel1.Controls.Add(gcKopf)
        SplitContainerControl1.Panel1.MinSize = 361
        SplitContainerControl1.Panel1.Text = "Panel1"
        ' 
        ' SplitContainerControl1.Panel2
        ' 
        SplitContainerControl1.Panel2.Controls.Add(pvPdf)
        SplitContainerControl1.Panel2.MinSize = 250
        SplitContainerControl1.Panel2.Text = "Panel2"
        SplitContainerControl1.Size = New Drawing.Size(915, 332)
        SplitContainerControl1.SplitterPosition = 574
        SplitContainerControl1.TabIndex = 49
        ' 
        ' gcKopf
        ' 
        gcKopf.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcKopf.Controls.Add(uchAdrDienstleister)
        gcKopf.Controls.Add(uctZugehorigeFBG)
        gcKopf.Controls.Add(uctFreigegeben_von)
        gcKopf.Controls.Add(ucdFreigegeben_am)
        gcKopf.Controls.Add(ucrBemerkung)
        gcKopf.Controls.Add(uchACLOrg)
        gcKopf.Controls.Add(uchKategorie)
        gcKopf.Controls.Add(ucdLaufzeit_bis)
        gcKopf.Controls.Add(ucdLaufzeit_von)
        gcKopf.Controls.Add(uchZuwendungsbesch)
        gcKopf.Controls.Add(uchADR_WB)
        gcKopf.Controls.Add(uctNummer)
        gcKopf.Location = New Drawing.Point(2, 4)
        gcKopf.Name = "gcKopf"
        gcKopf.ShowCaption = False
        gcKopf.Size = New Drawing.Size(568, 325)
        gcKopf.TabIndex = 48
        ' 
        ' uchAdrDienstleister
        ' 
        uchAdrDienstleister.Location = New Drawing.Point(10, 90)
        uchAdrDienstleister.Margin = New Padding(0)
        uchAdrDienstleister.Name = "uchAdrDienstleister"
        uchAdrDienstleister.Size = New Drawing.Size(340, 20)
        uchAdrDienstleister.TabIndex = 4
        uchAdrDienstleister.TabStop = False
        uchAdrDienstleister.ValueCaption = "Dienstleister$"
        uchAdrDienstleister.ValueLock = True
        ' 
        ' uctZugehorigeFBG
        ' 
        uctZugehorigeFBG.Location = New Drawing.Point(10, 50)
        uctZugehorigeFBG.Margin = New Padding(0)
        uctZugehorigeFBG.Name = "uctZugehorigeFBG"
        uctZugehorigeFBG.Size = New Drawing.Size(335, 20)
        uctZugehorigeFBG.TabIndex = 2
        uctZugehorigeFBG.TabStop = False
        uctZugehorigeFBG.ValueCaption = "Zugehörige FBG$"
        uctZugehorigeFBG.ValueLock = True
        uctZugehorigeFBG.ValueLongVisible = False
        uctZugehorigeFBG.ValueMaxLenght = 0
        uctZugehorigeFBG.ValueSizeLong = True
        ' 
        ' uctFreigegeben_von
        ' 
        uctFreigegeben_von.Location = New Drawing.Point(10, 295)
        uctFreigegeben_von.Margin = New Padding(0)
        uctFreigegeben_von.Name = "uctFreigegeben_von"
        uctFreigegeben_von.Size = New Drawing.Size(340, 20)
        uctFreigegeben_von.TabIndex = 11
        uctFreigegeben_von.TabStop = False
        uctFreigegeben_von.ValueCaption = "Freigegeben von"
        uctFreigegeben_von.ValueLock = True
        uctFreigegeben_von.ValueMaxLenght = 0
        uctFreigegeben_von.ValueRequired = True
        uctFreigegeben_von.ValueSizeLong = True
        ' 
        ' ucdFreigegeben_am
        ' 
        ucdFreigegeben_am.Location = New Drawing.Point(10, 275)
        ucdFreigegeben_am.Name = "ucdFreigegeben_am"
        ucdFreigegeben_am.Size = New Drawing.Size(170, 20)
        ucdFreigegeben_am.TabIndex = 10
        ucdFreigegeben_am.TabStop = False
        ucdFreigegeben_am.Value = ""
        ucdFreigegeben_am.ValueCaption = "Freigegeben am"
        ucdFreigegeben_am.ValueLock = True
        ucdFreigegeben_am.ValueLongVisible = False
        ' 
        ' ucrBemerkung
        ' 
        ucrBemerkung.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrBemerkung.Location = New Drawing.Point(10, 195)
        ucrBemerkung.Margin = New Padding(0)
        ucrBemerkung.Name = "ucrBemerkung"
        ucrBemerkung.Size = New Drawing.Size(548, 77)
        ucrBemerkung.TabIndex = 9
        ucrBemerkung.ValueCaption = "Bemerkung$"
        ucrBemerkung.ValueMaxLenght = 2000
        ' 
        ' uchACLOrg
        ' 
        uchACLOrg.Location = New Drawing.Point(10, 170)
        uchACLOrg.Margin = New Padding(1)
        uchACLOrg.Name = "uchACLOrg"
        uchACLOrg.Size = New Drawing.Size(340, 20)
        uchACLOrg.TabIndex = 8
        uchACLOrg.ValueCaption = "Org. Einheit$"
        uchACLOrg.valueDataTableSQL = Nothing
        uchACLOrg.ValueModel = Nothing
        uchACLOrg.ValueRequired = True
        ' 
        ' uchKategorie
        ' 
        uchKategorie.Location = New Drawing.Point(10, 150)
        uchKategorie.Margin = New Padding(0)
        uchKategorie.Name = "uchKategorie"
        uchKategorie.Size = New Drawing.Size(340, 20)
        uchKategorie.TabIndex = 7
        uchKategorie.ValueCaption = "Kategorie$"
        uchKategorie.ValueRequired = True
        ' 
        ' ucdLaufzeit_bis
        ' 
        ucdLaufzeit_bis.Location = New Drawing.Point(10, 130)
        ucdLaufzeit_bis.Name = "ucdLaufzeit_bis"
        ucdLaufzeit_bis.Size = New Drawing.Size(170, 20)
        ucdLaufzeit_bis.TabIndex = 6
        ucdLaufzeit_bis.Value = ""
        ucdLaufzeit_bis.ValueCaption = "Laufzeit bis"
        ucdLaufzeit_bis.ValueLongVisible = False
        ucdLaufzeit_bis.ValueRequired = True
        ' 
        ' ucdLaufzeit_von
        ' 
        ucdLaufzeit_von.Location = New Drawing.Point(10, 110)
        ucdLaufzeit_von.Name = "ucdLaufzeit_von"
        ucdLaufzeit_von.Size = New Drawing.Size(170, 20)
        ucdLaufzeit_von.TabIndex = 5
        ucdLaufzeit_von.Value = ""
        ucdLaufzeit_von.ValueCaption = "Laufzeit von"
        ucdLaufzeit_von.ValueLongVisible = False
        ucdLaufzeit_von.ValueRequired = True
        ' 
        ' uchZuwendungsbesch
        ' 
        uchZuwendungsbesch.Location = New Drawing.Point(10, 70)
        uchZuwendungsbesch.Margin = New Padding(0)
        uchZuwendungsbesch.Name = "uchZuwendungsbesch"
        uchZuwendungsbesch.Size = New Drawing.Size(340, 20)
        uchZuwendungsbesch.TabIndex = 3
        uchZuwendungsbesch.ValueCaption = "Zuwendungsbesch.$"
        uchZuwendungsbesch.ValueRequired = True
        uchZuwendungsbesch.ValueSizeLong = True
        ' 
        ' uchADR_WB
        ' 
        uchADR_WB.Location = New Drawing.Point(10, 30)
        uchADR_WB.Margin = New Padding(0)
        uchADR_WB.Name = "uchADR_WB"
        uchADR_WB.Size = New Drawing.Size(340, 20)
        uchADR_WB.TabIndex = 1
        uchADR_WB.ValueCaption = "Waldbesitzer$"
        uchADR_WB.ValueRequired = True
        ' 
        ' uctNummer
        ' 
        uctNummer.Location = New Drawing.Point(10, 10)
        uctNummer.Margin = New Padding(0)
        uctNummer.Name = "uctNummer"
        uctNummer.Size = New Drawing.Size(340, 20)
        uctNummer.TabIndex = 0
        uctNummer.ValueCaption = "Nummer$"
        uctNummer.ValueMaxLenght = 15
        uctNummer.ValueRequired = True
        uctNummer.ValueSizeLong = True
        ' 
        ' pvPdf
        ' 
        pvPdf.Dock = DockStyle.Fill
        pvPdf.Location = New Drawing.Point(0, 0)
        pvPdf.MenuManager = rcVertrag
        pvPdf.Name = "pvPdf"
        pvPdf.Size = New Drawing.Size(331, 332)
        pvPdf.TabIndex = 0
        pvPdf.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.FitToWidth
        ' 
        ' gcLeistKalkul
        ' 
        gcLeistKalkul.Dock = DockStyle.Fill
        gcLeistKalkul.EmbeddedNavigator.Buttons.Append.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcLeistKalkul.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcLeistKalkul.Location = New Drawing.Point(0, 0)
        gcLeistKalkul.MainView = gvLeistKalkul
        gcLeistKalkul.Name = "gcLeistKalkul"
        gcLeistKalkul.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {rilue})
        gcLeistKalkul.Size = New Drawing.Size(915, 244)
        gcLeistKalkul.TabIndex = 47
        gcLeistKalkul.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvLeistKalkul})
        ' 
        ' gvLeistKalkul
        ' 
        gvLeistKalkul.GridControl = gcLeistKalkul
        gvLeistKalkul.Name = "gvLeistKalkul"
        gvLeistKalkul.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        gvLeistKalkul.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        gvLeistKalkul.OptionsBehavior.Editable = False
        gvLeistKalkul.OptionsCustomization.AllowColumnMoving = False
        gvLeistKalkul.OptionsCustomization.AllowGroup = False
        gvLeistKalkul.OptionsCustomization.AllowQuickHideColumns = False
        gvLeistKalkul.OptionsFind.AllowFindPanel = False
        gvLeistKalkul.OptionsMenu.EnableGroupPanelMenu = False
        gvLeistKalkul.OptionsNavigation.EnterMoveNextColumn = True
        gvLeistKalkul.OptionsSelection.EnableAppearanceFocusedRow = False
        gvLeistKalkul.OptionsView.ColumnAutoWidth = False
        gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        gvLeistKalkul.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        gvLeistKalkul.OptionsView.ShowGroupPanel = False
        gvLeistKalkul.OptionsView.ShowViewCaption = True
        gvLeistKalkul.ViewCaption = "Leistungskalkulation$"
        ' 
        ' rilue
        ' 
        rilue.AutoHeight = False
        rilue.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        rilue.Name = "rilue"
        ' 
        ' xtpTatigkeitsnachweis
        ' 
        xtpTatigkeitsnachweis.Controls.Add(xtc2)
        xtpTatigkeitsnachweis.Controls.Add(gcTatigLeistKalkul)
        xtpTatigkeitsnachweis.Controls.Add(gcTatigkeit)
        xtpTatigkeitsnachweis.Name = "xtpTatigkeitsnachweis"
        xtpTatigkeitsnachweis.Size = New Drawing.Size(915, 580)
        xtpTatigkeitsnachweis.Text = "Tätigkeitsnachweis$"
        ' 
        ' xtc2
        ' 
        xtc2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        xtc2.Location = New Drawing.Point(5, 405)
        xtc2.Name = "xtc2"
        xtc2.SelectedTabPage = xtpGemarkungen
        xtc2.Size = New Drawing.Size(905, 181)
        xtc2.TabIndex = 50
        xtc2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpGemarkungen, xtpQuasator})
        ' 
        ' xtpGemarkungen
        ' 
        xtpGemarkungen.Controls.Add(gcGemNachweis)
        xtpGemarkungen.Name = "xtpGemarkungen"
        xtpGemarkungen.Size = New Drawing.Size(903, 156)
        xtpGemarkungen.Text = "Gemarkungen$"
        ' 
        ' gcGemNachweis
        ' 
        gcGemNachweis.Dock = DockStyle.Fill
        gcGemNachweis.Location = New Drawing.Point(0, 0)
        gcGemNachweis.MainView = gvGemNachweis
        gcGemNachweis.Name = "gcGemNachweis"
        gcGemNachweis.Size = New Drawing.Size(903, 156)
        gcGemNachweis.TabIndex = 4
        gcGemNachweis.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvGemNachweis})
        ' 
        ' gvGemNachweis
        ' 
        gvGemNachweis.GridControl = gcGemNachweis
        gvGemNachweis.Name = "gvGemNachweis"
        gvGemNachweis.OptionsBehavior.Editable = False
        gvGemNachweis.OptionsCustomization.AllowColumnMoving = False
        gvGemNachweis.OptionsCustomization.AllowGroup = False
        gvGemNachweis.OptionsCustomization.AllowQuickHideColumns = False
        gvGemNachweis.OptionsSelection.EnableAppearanceFocusedCell = False
        gvGemNachweis.OptionsView.ColumnAutoWidth = False
        gvGemNachweis.OptionsView.ShowGroupPanel = False
        ' 
        ' xtpQuasator
        ' 
        xtpQuasator.Controls.Add(gcWaldNachweis)
        xtpQuasator.Name = "xtpQuasator"
        xtpQuasator.Size = New Drawing.Size(903, 156)
        xtpQuasator.Text = "Quasator$"
        ' 
        ' gcWaldNachweis
        ' 
        gcWaldNachweis.Dock = DockStyle.Fill
        gcWaldNachweis.Location = New Drawing.Point(0, 0)
        gcWaldNachweis.MainView = gvWaldNachweis
        gcWaldNachweis.Name = "gcWaldNachweis"
        gcWaldNachweis.Size = New Drawing.Size(903, 156)
        gcWaldNachweis.TabIndex = 5
        gcWaldNachweis.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvWaldNachweis})
        ' 
        ' gvWaldNachweis
        ' 
        gvWaldNachweis.GridControl = gcWaldNachweis
        gvWaldNachweis.Name = "gvWaldNachweis"
        gvWaldNachweis.OptionsBehavior.Editable = False
        gvWaldNachweis.OptionsCustomization.AllowColumnMoving = False
        gvWaldNachweis.OptionsCustomization.AllowGroup = False
        gvWaldNachweis.OptionsCustomization.AllowQuickHideColumns = False
        gvWaldNachweis.OptionsSelection.EnableAppearanceFocusedCell = False
        gvWaldNachweis.OptionsView.ColumnAutoWidth = False
        gvWaldNachweis.OptionsView.ShowGroupPanel = False
        ' 
        ' gcTatigLeistKalkul
        ' 
        gcTatigLeistKalkul.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcTatigLeistKalkul.EmbeddedNavigator.Buttons.Append.Visible = False
        gcTatigLeistKalkul.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcTatigLeistKalkul.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcTatigLeistKalkul.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcTatigLeistKalkul.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcTatigLeistKalkul.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcTatigLeistKalkul.Location = New Drawing.Point(5, 5)
        gcTatigLeistKalkul.MainView = gvTatigLeistKalkul
        gcTatigLeistKalkul.Name = "gcTatigLeistKalkul"
        gcTatigLeistKalkul.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemLookUpEdit2, RepositoryItemProgressBar1})
        gcTatigLeistKalkul.Size = New Drawing.Size(905, 195)
        gcTatigLeistKalkul.TabIndex = 49
        gcTatigLeistKalkul.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvTatigLeistKalkul})
        ' 
        ' gvTatigLeistKalkul
        ' 
        gvTatigLeistKalkul.GridControl = gcTatigLeistKalkul
        gvTatigLeistKalkul.Name = "gvTatigLeistKalkul"
        gvTatigLeistKalkul.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        gvTatigLeistKalkul.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        gvTatigLeistKalkul.OptionsBehavior.Editable = False
        gvTatigLeistKalkul.OptionsCustomization.AllowColumnMoving = False
        gvTatigLeistKalkul.OptionsCustomization.AllowGroup = False
        gvTatigLeistKalkul.OptionsCustomization.AllowQuickHideColumns = False
        gvTatigLeistKalkul.OptionsFind.AllowFindPanel = False
        gvTatigLeistKalkul.OptionsMenu.EnableGroupPanelMenu = False
        gvTatigLeistKalkul.OptionsNavigation.EnterMoveNextColumn = True
        gvTatigLeistKalkul.OptionsSelection.EnableAppearanceFocusedCell = False
        gvTatigLeistKalkul.OptionsView.ColumnAutoWidth = False
        gvTatigLeistKalkul.OptionsView.ShowFooter = True
        gvTatigLeistKalkul.OptionsView.ShowGroupPanel = False
        gvTatigLeistKalkul.OptionsView.ShowViewCaption = True
        gvTatigLeistKalkul.ViewCaption = "Übersicht Leistungskalkulation$"
        ' 
        ' RepositoryItemLookUpEdit2
        ' 
        RepositoryItemLookUpEdit2.AutoHeight = False
        RepositoryItemLookUpEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit2.Name = "RepositoryItemLookUpEdit2"
        ' 
        ' RepositoryItemProgressBar1
        ' 
        RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        ' 
        ' gcTatigkeit
        ' 
        gcTatigkeit.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcTatigkeit.EmbeddedNavigator.Buttons.Append.Visible = False
        gcTatigkeit.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcTatigkeit.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcTatigkeit.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcTatigkeit.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcTatigkeit.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcTatigkeit.Location = New Drawing.Point(5, 205)
        gcTatigkeit.MainView = gvTatigkeit
        gcTatigkeit.Name = "gcTatigkeit"
        gcTatigkeit.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemLookUpEdit1})
        gcTatigkeit.Size = New Drawing.Size(905, 195)
        gcTatigkeit.TabIndex = 48
        gcTatigkeit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvTatigkeit})
        ' 
        ' gvTatigkeit
        ' 
        gvTatigkeit.GridControl = gcTatigkeit
        gvTatigkeit.Name = "gvTatigkeit"
        gvTatigkeit.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        gvTatigkeit.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        gvTatigkeit.OptionsBehavior.Editable = False
        gvTatigkeit.OptionsCustomization.AllowColumnMoving = False
        gvTatigkeit.OptionsCustomization.AllowGroup = False
        gvTatigkeit.OptionsCustomization.AllowQuickHideColumns = False
        gvTatigkeit.OptionsFind.AllowFindPanel = False
        gvTatigkeit.OptionsMenu.EnableGroupPanelMenu = False
        gvTatigkeit.OptionsNavigation.EnterMoveNextColumn = True
        gvTatigkeit.OptionsSelection.EnableAppearanceFocusedRow = False
        gvTatigkeit.OptionsView.ColumnAutoWidth = False
        gvTatigkeit.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        gvTatigkeit.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways
        gvTatigkeit.OptionsView.ShowFooter = True
        gvTatigkeit.OptionsView.ShowGroupPanel = False
        gvTatigkeit.OptionsView.ShowViewCaption = True
        gvTatigkeit.ViewCaption = "Tätigkeitsnachweis$"
        ' 
        ' RepositoryItemLookUpEdit1
        ' 
        RepositoryItemLookUpEdit1.AutoHeight = False
        RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        ' 
        ' xtpDokumente
        ' 
        xtpDokumente.Controls.Add(gcDokumente)
        xtpDokumente.Name = "xtpDokumente"
        xtpDokumente.Size = New Drawing.Size(915, 580)
        xtpDokumente.Text = "Dokumente$"
        ' 
        ' gcDokumente
        ' 
        gcDokumente.Dock = DockStyle.Fill
        gcDokumente.EmbeddedNavigator.Buttons.Append.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcDokumente.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcDokumente.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcDokumente.Location = New Drawing.Point(0, 0)
        gcDokumente.MainView = gvDokumente
        gcDokumente.Name = "gcDokumente"
        gcDokumente.Size = New Drawing.Size(915, 580)
        gcDokumente.TabIndex = 2
        gcDokumente.UseEmbeddedNavigator = True
        gcDokumente.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvDokumente})
        ' 
        ' gvDokumente
        ' 
        gvDokumente.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvDokumente.GridControl = gcDokumente
        gvDokumente.Name = "gvDokumente"
        gvDokumente.OptionsBehavior.Editable = False
        gvDokumente.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        gvDokumente.OptionsSelection.EnableAppearanceFocusedCell = False
        gvDokumente.OptionsView.ShowGroupPanel = False
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Drawing.Size(1033, 770)
        Controls.Add(xtc)
        Controls.Add(RibbonStatusBar)
        Controls.Add(rcVertrag)
        IconOptions.Image = CType(resources.GetObject("F_Foerder.IconOptions.Image"), Drawing.Image)
        MinimizeBox = False
        MinimumSize = New Drawing.Size(1033, 770)
        Name = "F_Foerder"
        Ribbon = rcVertrag
        StatusBar = RibbonStatusBar
        Text = "Leistungskalkulation$"
        CType(rcVertrag, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        CType(pmReportPreview, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemToggleSwitch1, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemToggleSwitch2, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(pmReport, ComponentModel.ISupportInitialize).EndInit()
        CType(xtc, ComponentModel.ISupportInitialize).EndInit()
        xtc.ResumeLayout(False)
        xtpLeistungskalkulation.ResumeLayout(False)
        CType(SplitContainerControl2.Panel1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl2.Panel1.ResumeLayout(False)
        CType(SplitContainerControl2.Panel2, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl2.Panel2.ResumeLayout(False)
        CType(SplitContainerControl2, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl2.ResumeLayout(False)
        CType(SplitContainerControl1.Panel1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(SplitContainerControl1.Panel2, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(SplitContainerControl1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.ResumeLayout(False)
        CType(gcKopf, ComponentModel.ISupportInitialize).EndInit()
        gcKopf.ResumeLayout(False)
        CType(gcLeistKalkul, ComponentModel.ISupportInitialize).EndInit()
        CType(gvLeistKalkul, ComponentModel.ISupportInitialize).EndInit()
        CType(rilue, ComponentModel.ISupportInitialize).EndInit()
        xtpTatigkeitsnachweis.ResumeLayout(False)
        CType(xtc2, ComponentModel.ISupportInitialize).EndInit()
        xtc2.ResumeLayout(False)
        xtpGemarkungen.ResumeLayout(False)
        CType(gcGemNachweis, ComponentModel.ISupportInitialize).EndInit()
        CType(gvGemNachweis, ComponentModel.ISupportInitialize).EndInit()
        xtpQuasator.ResumeLayout(False)
        CType(gcWaldNachweis, ComponentModel.ISupportInitialize).EndInit()
        CType(gvWaldNachweis, ComponentModel.ISupportInitialize).EndInit()
        CType(gcTatigLeistKalkul, ComponentModel.ISupportInitialize).EndInit()
        CType(gvTatigLeistKalkul, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemLookUpEdit2, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemProgressBar1, ComponentModel.ISupportInitialize).EndInit()
        CType(gcTatigkeit, ComponentModel.ISupportInitialize).EndInit()
        CType(gvTatigkeit, ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemLookUpEdit1, ComponentModel.ISupportInitialize).EndInit()
        xtpDokumente.ResumeLayout(False)
        CType(gcDokumente, ComponentModel.ISupportInitialize).EndInit()
        CType(gvDokumente, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
