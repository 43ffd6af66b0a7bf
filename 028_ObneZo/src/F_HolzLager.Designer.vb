Partial Class F_HolzLager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        rc = New DevExpress.XtraBars.Ribbon.RibbonControl()
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        bbiDruck = New DevExpress.XtraBars.BarButtonItem()
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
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
        bbiVertrag = New DevExpress.XtraBars.BarButtonItem()
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgExportRep = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RepositoryItemToggleSwitch1 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        RepositoryItemToggleSwitch2 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        RepositoryItemDateTimeOffsetEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateTimeOffsetEdit()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        xtc = New DevExpress.XtraTab.XtraTabControl()
        xtpBuchung = New DevExpress.XtraTab.XtraTabPage()
        sccMap = New DevExpress.XtraEditors.SplitContainerControl()
        sccGrid = New DevExpress.XtraEditors.SplitContainerControl()
        gcZugang = New DevExpress.XtraGrid.GridControl()
        gvZugang = New DevExpress.XtraGrid.Views.Grid.GridView()
        rilue = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        gcAbgang = New DevExpress.XtraGrid.GridControl()
        gvAbgang = New DevExpress.XtraGrid.Views.Grid.GridView()
        RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        ucMap = New ZenroRa.ucGMap()
        gcKopf = New DevExpress.XtraEditors.GroupControl()
        uctGeoLat = New ObraBex.ucText()
        uchAdrLager = New ObraBex.ucHelp()
        uctGeoLong = New ObraBex.ucText()
        uchRelTable1 = New ObraBex.ucHelp()
        uctGeoPositionLat = New ObraBex.ucText()
        uctGeoPositionLong = New ObraBex.ucText()
        uchRelTable5 = New ObraBex.ucHelp()
        uchRelTable4 = New ObraBex.ucHelp()
        uchRelTable3 = New ObraBex.ucHelp()
        uchRelTable2 = New ObraBex.ucHelp()
        LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        ucnLaengeBis = New ObraBex.ucNumber()
        uchMe = New ObraBex.ucHelp()
        uchGemeinde = New ObraBex.ucHelp()
        ucnLaenge = New ObraBex.ucNumber()
        uchStkl = New ObraBex.ucHelp()
        uchGkl = New ObraBex.ucHelp()
        uchHolzsorte = New ObraBex.ucHelp()
        uchHolzart = New ObraBex.ucHelp()
        uctNummer = New ObraBex.ucText()
        LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        ucnLagerwert = New ObraBex.ucNumber()
        ucnMengeAbgang = New ObraBex.ucNumber()
        ucnInvMenge = New ObraBex.ucNumber()
        ucnDprEinh = New ObraBex.ucNumber()
        ucnMengeZugang = New ObraBex.ucNumber()
        ucdInvDatum = New ObraBex.ucDate()
        ucnMenge = New ObraBex.ucNumber()
        ucrBemerkung = New ObraBex.ucRTF()
        xtpInventur = New DevExpress.XtraTab.XtraTabPage()
        gcInventurKopf = New DevExpress.XtraGrid.GridControl()
        gvInventurKopf = New DevExpress.XtraGrid.Views.Grid.GridView()
        RepositoryItemLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        grInventur = New DevExpress.XtraEditors.GroupControl()
        teInventur = New DevExpress.XtraEditors.TimeEdit()
        sbAdd = New DevExpress.XtraEditors.SimpleButton()
        sbDel = New DevExpress.XtraEditors.SimpleButton()
        ucdInventur = New ObraBex.ucDate()
        gcInventur = New DevExpress.XtraGrid.GridControl()
        gvInventur = New DevExpress.XtraGrid.Views.Grid.GridView()
        RepositoryItemLookUpEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        ucrInventurBeschreibung = New ObraBex.ucRTF()
        xtpKalkulation = New DevExpress.XtraTab.XtraTabPage()
        ofdDatei = New OpenFileDialog()
        CType(rc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemToggleSwitch2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemDateTimeOffsetEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(xtc, System.ComponentModel.ISupportInitialize).BeginInit()
        xtc.SuspendLayout()
        xtpBuchung.SuspendLayout()
        CType(sccMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sccMap.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        sccMap.Panel1.SuspendLayout()
        CType(sccMap.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        sccMap.Panel2.SuspendLayout()
        sccMap.SuspendLayout()
        CType(sccGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sccGrid.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        sccGrid.Panel1.SuspendLayout()
        CType(sccGrid.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        sccGrid.Panel2.SuspendLayout()
        sccGrid.SuspendLayout()
        CType(gcZugang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvZugang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(rilue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gcAbgang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvAbgang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gcKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        gcKopf.SuspendLayout()
        xtpInventur.SuspendLayout()
        CType(gcInventurKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvInventurKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemLookUpEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grInventur, System.ComponentModel.ISupportInitialize).BeginInit()
        grInventur.SuspendLayout()
        CType(teInventur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gcInventur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvInventur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemLookUpEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' rc
        ' 
        rc.ApplicationButtonImageOptions.Image = My.Resources.Images.NG
        rc.ExpandCollapseItem.Id = 0
        rc.Images = svgImageSmall
        rc.Items.AddRange(New DevExpress.XtraBars.BarItem() {rc.ExpandCollapseItem, bbiDruck, bbiClose, bbiBearbeiten, bbiSpeichern, bbiAbbrechen, bbiNeu, bbiLoschen, bbiPrintPreview, bbiExport, bbiExportToPDF, bbiExportToXLSX, bbiExportToHTML, bbiExportToText, bbiExportToMHT, bbiExportToXLS, bbiExportToRTF, bbiVertrag})
        rc.LargeImages = svgImageLarge
        rc.Location = New Point(0, 0)
        rc.MaxItemId = 59
        rc.Name = "rc"
        rc.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu, rpExport})
        rc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemToggleSwitch1, RepositoryItemToggleSwitch2, RepositoryItemDateTimeOffsetEdit1})
        rc.Size = New Size(1038, 158)
        rc.StatusBar = RibbonStatusBar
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
        ' bbiDruck
        ' 
        bbiDruck.Caption = "Druck$"
        bbiDruck.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        bbiDruck.Enabled = False
        bbiDruck.Id = 5
        bbiDruck.ImageOptions.ImageKey = "print"
        bbiDruck.ImageOptions.LargeImageKey = "print"
        bbiDruck.Name = "bbiDruck"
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
        ' bbiPrintPreview
        ' 
        bbiPrintPreview.Caption = "Druck Preview$"
        bbiPrintPreview.Id = 53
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
        bbiExport.Id = 54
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
        pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        pmExport.Name = "pmExport"
        pmExport.Ribbon = rc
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
        ' bbiVertrag
        ' 
        bbiVertrag.Caption = "Vertrag$"
        bbiVertrag.Id = 58
        bbiVertrag.ImageOptions.ImageKey = "employeequickwelcome"
        bbiVertrag.ImageOptions.LargeImageKey = "employeequickwelcome"
        bbiVertrag.Name = "bbiVertrag"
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
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgSpecialAktionen, rpgExport, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgAktionen
        ' 
        rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        rpgAktionen.ItemLinks.Add(bbiNeu)
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.ItemLinks.Add(bbiLoschen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.Text = "Aktionen$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        rpgSpecialAktionen.ItemLinks.Add(bbiVertrag)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Spezial Aktionen$"
        ' 
        ' rpgExport
        ' 
        rpgExport.ItemLinks.Add(bbiDruck)
        rpgExport.Name = "rpgExport"
        rpgExport.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgExport.Text = "Druck und Export$"
        ' 
        ' rpgClose
        ' 
        rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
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
        rpgExportRep.ItemLinks.Add(bbiPrintPreview)
        rpgExportRep.ItemLinks.Add(bbiExport)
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
        ' RepositoryItemDateTimeOffsetEdit1
        ' 
        RepositoryItemDateTimeOffsetEdit1.AutoHeight = False
        RepositoryItemDateTimeOffsetEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemDateTimeOffsetEdit1.MaskSettings.Set("mask", "dd.MM.yyyy HH:mm:ss")
        RepositoryItemDateTimeOffsetEdit1.Name = "RepositoryItemDateTimeOffsetEdit1"
        ' 
        ' RibbonStatusBar
        ' 
        RibbonStatusBar.Location = New Point(0, 825)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = rc
        RibbonStatusBar.Size = New Size(1038, 24)
        ' 
        ' xtc
        ' 
        xtc.Dock = DockStyle.Fill
        xtc.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        xtc.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        xtc.Location = New Point(0, 158)
        xtc.Name = "xtc"
        xtc.SelectedTabPage = xtpBuchung
        xtc.Size = New Size(1038, 667)
        xtc.TabIndex = 3
        xtc.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpBuchung, xtpInventur, xtpKalkulation})
        ' 
        ' xtpBuchung
        ' 
        xtpBuchung.Controls.Add(sccMap)
        xtpBuchung.Controls.Add(gcKopf)
        xtpBuchung.Name = "xtpBuchung"
        xtpBuchung.Size = New Size(964, 665)
        xtpBuchung.Text = "Buchung$"
        ' 
        ' sccMap
        ' 
        sccMap.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        sccMap.Location = New Point(5, 325)
        sccMap.Name = "sccMap"
        ' 
        ' sccMap.Panel1
        ' 
        sccMap.Panel1.Controls.Add(sccGrid)
        sccMap.Panel1.MinSize = 250
        sccMap.Panel1.Padding = New Padding(5)
        sccMap.Panel1.Text = "Panel1"
        ' 
        ' sccMap.Panel2
        ' 
        sccMap.Panel2.Controls.Add(ucMap)
        sccMap.Panel2.MinSize = 250
        sccMap.Panel2.Padding = New Padding(5)
        sccMap.Panel2.Text = "Panel2"
        sccMap.Size = New Size(955, 340)
        sccMap.SplitterPosition = 478
        sccMap.TabIndex = 53
        ' 
        ' sccGrid
        ' 
        sccGrid.Dock = DockStyle.Fill
        sccGrid.Horizontal = False
        sccGrid.Location = New Point(5, 5)
        sccGrid.Name = "sccGrid"
        ' 
        ' sccGrid.Panel1
        ' 
        sccGrid.Panel1.Controls.Add(gcZugang)
        sccGrid.Panel1.MinSize = 40
        sccGrid.Panel1.Text = "Panel1"
        ' 
        ' sccGrid.Panel2
        ' 
        sccGrid.Panel2.Controls.Add(gcAbgang)
        sccGrid.Panel2.MinSize = 40
        sccGrid.Panel2.Text = "Panel2"
        sccGrid.Size = New Size(468, 330)
        sccGrid.SplitterPosition = 162
        sccGrid.TabIndex = 50
        ' 
        ' gcZugang
        ' 
        gcZugang.Dock = DockStyle.Fill
        gcZugang.EmbeddedNavigator.Buttons.Append.Visible = False
        gcZugang.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcZugang.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcZugang.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcZugang.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcZugang.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcZugang.Location = New Point(0, 0)
        gcZugang.MainView = gvZugang
        gcZugang.Name = "gcZugang"
        gcZugang.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {rilue})
        gcZugang.Size = New Size(468, 162)
        gcZugang.TabIndex = 47
        gcZugang.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvZugang})
        ' 
        ' gvZugang
        ' 
        gvZugang.GridControl = gcZugang
        gvZugang.Name = "gvZugang"
        gvZugang.OptionsCustomization.AllowGroup = False
        gvZugang.OptionsFind.AllowFindPanel = False
        gvZugang.OptionsMenu.EnableGroupPanelMenu = False
        gvZugang.OptionsNavigation.EnterMoveNextColumn = True
        gvZugang.OptionsSelection.EnableAppearanceFocusedRow = False
        gvZugang.OptionsView.ColumnAutoWidth = False
        gvZugang.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        gvZugang.OptionsView.ShowGroupPanel = False
        gvZugang.OptionsView.ShowViewCaption = True
        gvZugang.ViewCaption = "Lagerbewegung$"
        ' 
        ' rilue
        ' 
        rilue.AutoHeight = False
        rilue.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        rilue.Name = "rilue"
        ' 
        ' gcAbgang
        ' 
        gcAbgang.Dock = DockStyle.Fill
        gcAbgang.EmbeddedNavigator.Buttons.Append.Visible = False
        gcAbgang.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcAbgang.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcAbgang.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcAbgang.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcAbgang.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcAbgang.Location = New Point(0, 0)
        gcAbgang.MainView = gvAbgang
        gcAbgang.Name = "gcAbgang"
        gcAbgang.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemLookUpEdit1})
        gcAbgang.Size = New Size(468, 158)
        gcAbgang.TabIndex = 49
        gcAbgang.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvAbgang})
        ' 
        ' gvAbgang
        ' 
        gvAbgang.GridControl = gcAbgang
        gvAbgang.Name = "gvAbgang"
        gvAbgang.OptionsCustomization.AllowGroup = False
        gvAbgang.OptionsFind.AllowFindPanel = False
        gvAbgang.OptionsMenu.EnableGroupPanelMenu = False
        gvAbgang.OptionsNavigation.EnterMoveNextColumn = True
        gvAbgang.OptionsSelection.EnableAppearanceFocusedRow = False
        gvAbgang.OptionsView.ColumnAutoWidth = False
        gvAbgang.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        gvAbgang.OptionsView.ShowGroupPanel = False
        gvAbgang.OptionsView.ShowViewCaption = True
        gvAbgang.ViewCaption = "Gegenbuchung$"
        ' 
        ' RepositoryItemLookUpEdit1
        ' 
        RepositoryItemLookUpEdit1.AutoHeight = False
        RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        ' 
        ' ucMap
        ' 
        ucMap.Dock = DockStyle.Fill
        ucMap.Location = New Point(5, 5)
        ucMap.Name = "ucMap"
        ucMap.Size = New Size(457, 330)
        ucMap.TabIndex = 52
        ' 
        ' gcKopf
        ' 
        gcKopf.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcKopf.Controls.Add(uctGeoLat)
        gcKopf.Controls.Add(uchAdrLager)
        gcKopf.Controls.Add(uctGeoLong)
        gcKopf.Controls.Add(uchRelTable1)
        gcKopf.Controls.Add(uctGeoPositionLat)
        gcKopf.Controls.Add(uctGeoPositionLong)
        gcKopf.Controls.Add(uchRelTable5)
        gcKopf.Controls.Add(uchRelTable4)
        gcKopf.Controls.Add(uchRelTable3)
        gcKopf.Controls.Add(uchRelTable2)
        gcKopf.Controls.Add(LabelControl8)
        gcKopf.Controls.Add(LabelControl2)
        gcKopf.Controls.Add(ucnLaengeBis)
        gcKopf.Controls.Add(uchMe)
        gcKopf.Controls.Add(uchGemeinde)
        gcKopf.Controls.Add(ucnLaenge)
        gcKopf.Controls.Add(uchStkl)
        gcKopf.Controls.Add(uchGkl)
        gcKopf.Controls.Add(uchHolzsorte)
        gcKopf.Controls.Add(uchHolzart)
        gcKopf.Controls.Add(uctNummer)
        gcKopf.Controls.Add(LabelControl7)
        gcKopf.Controls.Add(LabelControl6)
        gcKopf.Controls.Add(LabelControl5)
        gcKopf.Controls.Add(LabelControl4)
        gcKopf.Controls.Add(LabelControl3)
        gcKopf.Controls.Add(LabelControl1)
        gcKopf.Controls.Add(ucnLagerwert)
        gcKopf.Controls.Add(ucnMengeAbgang)
        gcKopf.Controls.Add(ucnInvMenge)
        gcKopf.Controls.Add(ucnDprEinh)
        gcKopf.Controls.Add(ucnMengeZugang)
        gcKopf.Controls.Add(ucdInvDatum)
        gcKopf.Controls.Add(ucnMenge)
        gcKopf.Controls.Add(ucrBemerkung)
        gcKopf.Location = New Point(5, 5)
        gcKopf.Name = "gcKopf"
        gcKopf.ShowCaption = False
        gcKopf.Size = New Size(955, 315)
        gcKopf.TabIndex = 48
        ' 
        ' uctGeoLat
        ' 
        uctGeoLat.Location = New Point(675, 165)
        uctGeoLat.Margin = New Padding(0)
        uctGeoLat.Name = "uctGeoLat"
        uctGeoLat.Size = New Size(70, 20)
        uctGeoLat.TabIndex = 8
        uctGeoLat.TabStop = False
        uctGeoLat.ValueCaption = ""
        uctGeoLat.ValueCaptionVisible = False
        uctGeoLat.ValueLock = True
        uctGeoLat.ValueLongVisible = False
        uctGeoLat.ValueMaxLenght = 2147483647
        uctGeoLat.ValueWidth = 70
        ' 
        ' uchAdrLager
        ' 
        uchAdrLager.Location = New Point(500, 145)
        uchAdrLager.Margin = New Padding(0)
        uchAdrLager.Name = "uchAdrLager"
        uchAdrLager.Size = New Size(340, 20)
        uchAdrLager.TabIndex = 18
        uchAdrLager.ValueCaption = "Adr Lager$"
        uchAdrLager.valueDataTableSQL = Nothing
        uchAdrLager.ValueModel = Nothing
        ' 
        ' uctGeoLong
        ' 
        uctGeoLong.Location = New Point(675, 185)
        uctGeoLong.Margin = New Padding(0)
        uctGeoLong.Name = "uctGeoLong"
        uctGeoLong.Size = New Size(70, 20)
        uctGeoLong.TabIndex = 10
        uctGeoLong.TabStop = False
        uctGeoLong.ValueCaption = ""
        uctGeoLong.ValueCaptionVisible = False
        uctGeoLong.ValueLock = True
        uctGeoLong.ValueLongVisible = False
        uctGeoLong.ValueMaxLenght = 2147483647
        uctGeoLong.ValueWidth = 70
        ' 
        ' uchRelTable1
        ' 
        uchRelTable1.Location = New Point(10, 210)
        uchRelTable1.Margin = New Padding(0)
        uchRelTable1.Name = "uchRelTable1"
        uchRelTable1.Size = New Size(340, 20)
        uchRelTable1.TabIndex = 21
        uchRelTable1.ValueCaption = "RelTable1$"
        uchRelTable1.valueDataTableSQL = Nothing
        uchRelTable1.ValueModel = Nothing
        ' 
        ' uctGeoPositionLat
        ' 
        uctGeoPositionLat.Location = New Point(500, 165)
        uctGeoPositionLat.Margin = New Padding(0)
        uctGeoPositionLat.Name = "uctGeoPositionLat"
        uctGeoPositionLat.Size = New Size(170, 20)
        uctGeoPositionLat.TabIndex = 19
        uctGeoPositionLat.ValueCaption = "Geo-Latit(WGS-84)$"
        uctGeoPositionLat.ValueLongVisible = False
        uctGeoPositionLat.ValueMaxLenght = 2147483647
        ' 
        ' uctGeoPositionLong
        ' 
        uctGeoPositionLong.Location = New Point(500, 185)
        uctGeoPositionLong.Margin = New Padding(0)
        uctGeoPositionLong.Name = "uctGeoPositionLong"
        uctGeoPositionLong.Size = New Size(170, 20)
        uctGeoPositionLong.TabIndex = 20
        uctGeoPositionLong.ValueCaption = "Geo-Longit(WGS-84)$"
        uctGeoPositionLong.ValueLongVisible = False
        uctGeoPositionLong.ValueMaxLenght = 2147483647
        ' 
        ' uchRelTable5
        ' 
        uchRelTable5.Location = New Point(10, 290)
        uchRelTable5.Margin = New Padding(0)
        uchRelTable5.Name = "uchRelTable5"
        uchRelTable5.Size = New Size(340, 20)
        uchRelTable5.TabIndex = 25
        uchRelTable5.ValueCaption = "RelTable5$"
        uchRelTable5.valueDataTableSQL = Nothing
        uchRelTable5.ValueModel = Nothing
        ' 
        ' uchRelTable4
        ' 
        uchRelTable4.Location = New Point(10, 270)
        uchRelTable4.Margin = New Padding(0)
        uchRelTable4.Name = "uchRelTable4"
        uchRelTable4.Size = New Size(340, 20)
        uchRelTable4.TabIndex = 24
        uchRelTable4.ValueCaption = "RelTable4$"
        uchRelTable4.valueDataTableSQL = Nothing
        uchRelTable4.ValueModel = Nothing
        ' 
        ' uchRelTable3
        ' 
        uchRelTable3.Location = New Point(10, 250)
        uchRelTable3.Margin = New Padding(0)
        uchRelTable3.Name = "uchRelTable3"
        uchRelTable3.Size = New Size(340, 20)
        uchRelTable3.TabIndex = 23
        uchRelTable3.ValueCaption = "RelTable3$"
        uchRelTable3.valueDataTableSQL = Nothing
        uchRelTable3.ValueModel = Nothing
        ' 
        ' uchRelTable2
        ' 
        uchRelTable2.Location = New Point(10, 230)
        uchRelTable2.Margin = New Padding(0)
        uchRelTable2.Name = "uchRelTable2"
        uchRelTable2.Size = New Size(340, 20)
        uchRelTable2.TabIndex = 22
        uchRelTable2.ValueCaption = "RelTable2$"
        uchRelTable2.valueDataTableSQL = Nothing
        uchRelTable2.ValueModel = Nothing
        ' 
        ' LabelControl8
        ' 
        LabelControl8.Location = New Point(760, 60)
        LabelControl8.Name = "LabelControl8"
        LabelControl8.Size = New Size(18, 13)
        LabelControl8.TabIndex = 39
        LabelControl8.Text = "von"
        ' 
        ' LabelControl2
        ' 
        LabelControl2.Location = New Point(860, 60)
        LabelControl2.Name = "LabelControl2"
        LabelControl2.Size = New Size(13, 13)
        LabelControl2.TabIndex = 38
        LabelControl2.Text = "bis"
        ' 
        ' ucnLaengeBis
        ' 
        ucnLaengeBis.Location = New Point(875, 55)
        ucnLaengeBis.Margin = New Padding(0)
        ucnLaengeBis.Name = "ucnLaengeBis"
        ucnLaengeBis.Size = New Size(70, 20)
        ucnLaengeBis.TabIndex = 14
        ucnLaengeBis.ValueCaption = "Länge$"
        ucnLaengeBis.ValueCaptionVisible = False
        ucnLaengeBis.ValueDecimal = 1
        ucnLaengeBis.ValueLongVisible = False
        ucnLaengeBis.ValueSize = 6
        ucnLaengeBis.ValueWidth = 70
        ' 
        ' uchMe
        ' 
        uchMe.Location = New Point(500, 95)
        uchMe.Margin = New Padding(0)
        uchMe.Name = "uchMe"
        uchMe.Size = New Size(170, 20)
        uchMe.TabIndex = 15
        uchMe.ValueCaption = "Mengeneinheit$"
        uchMe.valueDataTableSQL = Nothing
        uchMe.ValueLongVisible = False
        uchMe.ValueModel = Nothing
        uchMe.ValueRequired = True
        ' 
        ' uchGemeinde
        ' 
        uchGemeinde.Location = New Point(500, 125)
        uchGemeinde.Margin = New Padding(0)
        uchGemeinde.Name = "uchGemeinde"
        uchGemeinde.Size = New Size(340, 20)
        uchGemeinde.TabIndex = 17
        uchGemeinde.TabStop = False
        uchGemeinde.ValueCaption = "Gemeinde$"
        uchGemeinde.valueDataTableSQL = Nothing
        uchGemeinde.ValueLock = True
        uchGemeinde.ValueModel = Nothing
        ' 
        ' ucnLaenge
        ' 
        ucnLaenge.Location = New Point(680, 55)
        ucnLaenge.Margin = New Padding(0)
        ucnLaenge.Name = "ucnLaenge"
        ucnLaenge.Size = New Size(170, 20)
        ucnLaenge.TabIndex = 13
        ucnLaenge.ValueCaption = "Länge$"
        ucnLaenge.ValueDecimal = 1
        ucnLaenge.ValueLongVisible = False
        ucnLaenge.ValueSize = 6
        ' 
        ' uchStkl
        ' 
        uchStkl.Location = New Point(680, 35)
        uchStkl.Margin = New Padding(0)
        uchStkl.Name = "uchStkl"
        uchStkl.Size = New Size(170, 20)
        uchStkl.TabIndex = 12
        uchStkl.ValueCaption = "Stärkeklasse$"
        uchStkl.valueDataTableSQL = Nothing
        uchStkl.ValueLongVisible = False
        uchStkl.ValueModel = Nothing
        ' 
        ' uchGkl
        ' 
        uchGkl.Location = New Point(500, 75)
        uchGkl.Margin = New Padding(0)
        uchGkl.Name = "uchGkl"
        uchGkl.Size = New Size(170, 20)
        uchGkl.TabIndex = 10
        uchGkl.ValueCaption = "Güte$"
        uchGkl.valueDataTableSQL = Nothing
        uchGkl.ValueLongVisible = False
        uchGkl.ValueModel = Nothing
        ' 
        ' uchHolzsorte
        ' 
        uchHolzsorte.Location = New Point(500, 35)
        uchHolzsorte.Margin = New Padding(0)
        uchHolzsorte.Name = "uchHolzsorte"
        uchHolzsorte.Size = New Size(170, 20)
        uchHolzsorte.TabIndex = 8
        uchHolzsorte.ValueCaption = "Sorte$"
        uchHolzsorte.valueDataTableSQL = Nothing
        uchHolzsorte.ValueLongVisible = False
        uchHolzsorte.ValueModel = Nothing
        uchHolzsorte.ValueRequired = True
        ' 
        ' uchHolzart
        ' 
        uchHolzart.Location = New Point(500, 55)
        uchHolzart.Margin = New Padding(0)
        uchHolzart.Name = "uchHolzart"
        uchHolzart.Size = New Size(170, 20)
        uchHolzart.TabIndex = 9
        uchHolzart.ValueCaption = "Holzart$"
        uchHolzart.valueDataTableSQL = Nothing
        uchHolzart.ValueLongVisible = False
        uchHolzart.ValueModel = Nothing
        uchHolzart.ValueRequired = True
        ' 
        ' uctNummer
        ' 
        uctNummer.Location = New Point(10, 15)
        uctNummer.Margin = New Padding(0)
        uctNummer.Name = "uctNummer"
        uctNummer.Size = New Size(340, 20)
        uctNummer.TabIndex = 0
        uctNummer.ValueCaption = "Nummer$"
        uctNummer.ValueMaxLenght = 50
        uctNummer.ValueRequired = True
        uctNummer.ValueSizeLong = True
        ' 
        ' LabelControl7
        ' 
        LabelControl7.Location = New Point(475, 80)
        LabelControl7.Name = "LabelControl7"
        LabelControl7.Padding = New Padding(3, 0, 0, 0)
        LabelControl7.Size = New Size(9, 13)
        LabelControl7.TabIndex = 24
        LabelControl7.Text = "€"
        ' 
        ' LabelControl6
        ' 
        LabelControl6.Location = New Point(475, 60)
        LabelControl6.Name = "LabelControl6"
        LabelControl6.Padding = New Padding(3, 0, 0, 0)
        LabelControl6.Size = New Size(13, 13)
        LabelControl6.TabIndex = 23
        LabelControl6.Text = "to"
        ' 
        ' LabelControl5
        ' 
        LabelControl5.Location = New Point(475, 40)
        LabelControl5.Name = "LabelControl5"
        LabelControl5.Padding = New Padding(3, 0, 0, 0)
        LabelControl5.Size = New Size(13, 13)
        LabelControl5.TabIndex = 22
        LabelControl5.Text = "to"
        ' 
        ' LabelControl4
        ' 
        LabelControl4.Location = New Point(180, 100)
        LabelControl4.Name = "LabelControl4"
        LabelControl4.Padding = New Padding(3, 0, 0, 0)
        LabelControl4.Size = New Size(9, 13)
        LabelControl4.TabIndex = 21
        LabelControl4.Text = "€"
        ' 
        ' LabelControl3
        ' 
        LabelControl3.Location = New Point(180, 80)
        LabelControl3.Name = "LabelControl3"
        LabelControl3.Padding = New Padding(3, 0, 0, 0)
        LabelControl3.Size = New Size(13, 13)
        LabelControl3.TabIndex = 20
        LabelControl3.Text = "to"
        ' 
        ' LabelControl1
        ' 
        LabelControl1.Location = New Point(180, 40)
        LabelControl1.Name = "LabelControl1"
        LabelControl1.Padding = New Padding(3, 0, 0, 0)
        LabelControl1.Size = New Size(13, 13)
        LabelControl1.TabIndex = 18
        LabelControl1.Text = "to"
        ' 
        ' ucnLagerwert
        ' 
        ucnLagerwert.Location = New Point(305, 75)
        ucnLagerwert.Margin = New Padding(0)
        ucnLagerwert.Name = "ucnLagerwert"
        ucnLagerwert.Size = New Size(170, 20)
        ucnLagerwert.TabIndex = 7
        ucnLagerwert.TabStop = False
        ucnLagerwert.ValueCaption = "Lagerwert$"
        ucnLagerwert.ValueDecimal = 2
        ucnLagerwert.ValueLock = True
        ucnLagerwert.ValueLongVisible = False
        ucnLagerwert.ValueSize = 12
        ucnLagerwert.ValueThousandSeparator = True
        ' 
        ' ucnMengeAbgang
        ' 
        ucnMengeAbgang.Location = New Point(305, 55)
        ucnMengeAbgang.Margin = New Padding(0)
        ucnMengeAbgang.Name = "ucnMengeAbgang"
        ucnMengeAbgang.Size = New Size(170, 20)
        ucnMengeAbgang.TabIndex = 6
        ucnMengeAbgang.TabStop = False
        ucnMengeAbgang.ValueCaption = "Lagerabgänge$"
        ucnMengeAbgang.ValueLock = True
        ucnMengeAbgang.ValueLongVisible = False
        ucnMengeAbgang.ValueThousandSeparator = True
        ' 
        ' ucnInvMenge
        ' 
        ucnInvMenge.Location = New Point(305, 35)
        ucnInvMenge.Margin = New Padding(0)
        ucnInvMenge.Name = "ucnInvMenge"
        ucnInvMenge.Size = New Size(170, 20)
        ucnInvMenge.TabIndex = 5
        ucnInvMenge.TabStop = False
        ucnInvMenge.ValueCaption = "Inventur Menge$"
        ucnInvMenge.ValueLock = True
        ucnInvMenge.ValueLongVisible = False
        ucnInvMenge.ValueThousandSeparator = True
        ' 
        ' ucnDprEinh
        ' 
        ucnDprEinh.Location = New Point(10, 95)
        ucnDprEinh.Margin = New Padding(0)
        ucnDprEinh.Name = "ucnDprEinh"
        ucnDprEinh.Size = New Size(170, 20)
        ucnDprEinh.TabIndex = 4
        ucnDprEinh.TabStop = False
        ucnDprEinh.ValueCaption = "Dpr/Einh$"
        ucnDprEinh.ValueDecimal = 6
        ucnDprEinh.ValueLock = True
        ucnDprEinh.ValueLongVisible = False
        ucnDprEinh.ValueSize = 14
        ucnDprEinh.ValueThousandSeparator = True
        ' 
        ' ucnMengeZugang
        ' 
        ucnMengeZugang.Location = New Point(10, 75)
        ucnMengeZugang.Margin = New Padding(0)
        ucnMengeZugang.Name = "ucnMengeZugang"
        ucnMengeZugang.Size = New Size(170, 20)
        ucnMengeZugang.TabIndex = 3
        ucnMengeZugang.TabStop = False
        ucnMengeZugang.ValueCaption = "Lagerzugänge"
        ucnMengeZugang.ValueLock = True
        ucnMengeZugang.ValueLongVisible = False
        ucnMengeZugang.ValueThousandSeparator = True
        ' 
        ' ucdInvDatum
        ' 
        ucdInvDatum.Location = New Point(10, 55)
        ucdInvDatum.Name = "ucdInvDatum"
        ucdInvDatum.Size = New Size(170, 20)
        ucdInvDatum.TabIndex = 2
        ucdInvDatum.TabStop = False
        ucdInvDatum.Value = ""
        ucdInvDatum.ValueCaption = "Letzte Inventur$"
        ucdInvDatum.ValueLock = True
        ucdInvDatum.ValueLongVisible = False
        ' 
        ' ucnMenge
        ' 
        ucnMenge.Location = New Point(10, 35)
        ucnMenge.Margin = New Padding(0)
        ucnMenge.Name = "ucnMenge"
        ucnMenge.Size = New Size(170, 20)
        ucnMenge.TabIndex = 1
        ucnMenge.TabStop = False
        ucnMenge.ValueCaption = "Akt. Lagermenge$"
        ucnMenge.ValueLock = True
        ucnMenge.ValueLongVisible = False
        ucnMenge.ValueThousandSeparator = True
        ' 
        ' ucrBemerkung
        ' 
        ucrBemerkung.Location = New Point(5, 120)
        ucrBemerkung.Margin = New Padding(0)
        ucrBemerkung.Name = "ucrBemerkung"
        ucrBemerkung.Size = New Size(470, 85)
        ucrBemerkung.TabIndex = 16
        ucrBemerkung.ValueCaption = "Bemerkung$"
        ucrBemerkung.ValueMaxLenght = 500
        ' 
        ' xtpInventur
        ' 
        xtpInventur.Controls.Add(gcInventurKopf)
        xtpInventur.Controls.Add(grInventur)
        xtpInventur.Name = "xtpInventur"
        xtpInventur.Size = New Size(964, 665)
        xtpInventur.Text = "Inventur$"
        ' 
        ' gcInventurKopf
        ' 
        gcInventurKopf.EmbeddedNavigator.Buttons.Append.Visible = False
        gcInventurKopf.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcInventurKopf.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcInventurKopf.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcInventurKopf.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcInventurKopf.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcInventurKopf.Location = New Point(5, 10)
        gcInventurKopf.MainView = gvInventurKopf
        gcInventurKopf.Name = "gcInventurKopf"
        gcInventurKopf.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemLookUpEdit2})
        gcInventurKopf.Size = New Size(950, 170)
        gcInventurKopf.TabIndex = 50
        gcInventurKopf.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvInventurKopf})
        ' 
        ' gvInventurKopf
        ' 
        gvInventurKopf.GridControl = gcInventurKopf
        gvInventurKopf.Name = "gvInventurKopf"
        gvInventurKopf.OptionsCustomization.AllowColumnMoving = False
        gvInventurKopf.OptionsCustomization.AllowGroup = False
        gvInventurKopf.OptionsCustomization.AllowQuickHideColumns = False
        gvInventurKopf.OptionsFind.AllowFindPanel = False
        gvInventurKopf.OptionsMenu.EnableGroupPanelMenu = False
        gvInventurKopf.OptionsNavigation.EnterMoveNextColumn = True
        gvInventurKopf.OptionsSelection.EnableAppearanceFocusedRow = False
        gvInventurKopf.OptionsView.ColumnAutoWidth = False
        gvInventurKopf.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        gvInventurKopf.OptionsView.ShowGroupPanel = False
        gvInventurKopf.OptionsView.ShowViewCaption = True
        gvInventurKopf.ViewCaption = "Inventur$"
        ' 
        ' RepositoryItemLookUpEdit2
        ' 
        RepositoryItemLookUpEdit2.AutoHeight = False
        RepositoryItemLookUpEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit2.Name = "RepositoryItemLookUpEdit2"
        ' 
        ' grInventur
        ' 
        grInventur.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        grInventur.Controls.Add(teInventur)
        grInventur.Controls.Add(sbAdd)
        grInventur.Controls.Add(sbDel)
        grInventur.Controls.Add(ucdInventur)
        grInventur.Controls.Add(gcInventur)
        grInventur.Controls.Add(ucrInventurBeschreibung)
        grInventur.Location = New Point(5, 187)
        grInventur.Name = "grInventur"
        grInventur.ShowCaption = False
        grInventur.Size = New Size(950, 393)
        grInventur.TabIndex = 49
        ' 
        ' teInventur
        ' 
        teInventur.EditValue = New Date(2023, 3, 28, 0, 0, 0, 0)
        teInventur.Location = New Point(185, 10)
        teInventur.MenuManager = rc
        teInventur.Name = "teInventur"
        teInventur.Properties.MaskSettings.Set("mask", "T")
        teInventur.Size = New Size(70, 20)
        teInventur.TabIndex = 1
        ' 
        ' sbAdd
        ' 
        sbAdd.Location = New Point(10, 130)
        sbAdd.Name = "sbAdd"
        sbAdd.Size = New Size(75, 25)
        sbAdd.TabIndex = 3
        sbAdd.Text = "Hinzufugen$"
        ' 
        ' sbDel
        ' 
        sbDel.Location = New Point(95, 130)
        sbDel.Name = "sbDel"
        sbDel.Size = New Size(75, 25)
        sbDel.TabIndex = 4
        sbDel.Text = "Loschen$"
        ' 
        ' ucdInventur
        ' 
        ucdInventur.Location = New Point(10, 10)
        ucdInventur.Name = "ucdInventur"
        ucdInventur.Size = New Size(170, 20)
        ucdInventur.TabIndex = 0
        ucdInventur.TabStop = False
        ucdInventur.Value = ""
        ucdInventur.ValueCaption = "Inventurdatum$"
        ucdInventur.ValueLock = True
        ucdInventur.ValueLongVisible = False
        ucdInventur.ValueRequired = True
        ' 
        ' gcInventur
        ' 
        gcInventur.EmbeddedNavigator.Buttons.Append.Visible = False
        gcInventur.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcInventur.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcInventur.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcInventur.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcInventur.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcInventur.Location = New Point(10, 160)
        gcInventur.MainView = gvInventur
        gcInventur.Name = "gcInventur"
        gcInventur.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemLookUpEdit3})
        gcInventur.Size = New Size(930, 220)
        gcInventur.TabIndex = 51
        gcInventur.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvInventur})
        ' 
        ' gvInventur
        ' 
        gvInventur.GridControl = gcInventur
        gvInventur.Name = "gvInventur"
        gvInventur.OptionsCustomization.AllowColumnMoving = False
        gvInventur.OptionsCustomization.AllowGroup = False
        gvInventur.OptionsCustomization.AllowQuickHideColumns = False
        gvInventur.OptionsCustomization.AllowSort = False
        gvInventur.OptionsFind.AllowFindPanel = False
        gvInventur.OptionsMenu.EnableGroupPanelMenu = False
        gvInventur.OptionsNavigation.EnterMoveNextColumn = True
        gvInventur.OptionsSelection.EnableAppearanceFocusedRow = False
        gvInventur.OptionsView.ColumnAutoWidth = False
        gvInventur.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        gvInventur.OptionsView.ShowGroupPanel = False
        gvInventur.ViewCaption = "Lagerbewegung$"
        ' 
        ' RepositoryItemLookUpEdit3
        ' 
        RepositoryItemLookUpEdit3.AutoHeight = False
        RepositoryItemLookUpEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit3.Name = "RepositoryItemLookUpEdit3"
        ' 
        ' ucrInventurBeschreibung
        ' 
        ucrInventurBeschreibung.Location = New Point(10, 35)
        ucrInventurBeschreibung.Margin = New Padding(0)
        ucrInventurBeschreibung.Name = "ucrInventurBeschreibung"
        ucrInventurBeschreibung.Size = New Size(930, 85)
        ucrInventurBeschreibung.TabIndex = 2
        ucrInventurBeschreibung.ValueCaption = "Bemerkung$"
        ucrInventurBeschreibung.ValueMaxLenght = 200
        ' 
        ' xtpKalkulation
        ' 
        xtpKalkulation.Name = "xtpKalkulation"
        xtpKalkulation.Size = New Size(964, 665)
        xtpKalkulation.Text = "Kalkulation$"
        ' 
        ' F_HolzLager
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1038, 849)
        Controls.Add(xtc)
        Controls.Add(RibbonStatusBar)
        Controls.Add(rc)
        IconOptions.Image = My.Resources.Images.NG
        MinimizeBox = False
        MinimumSize = New Size(1040, 850)
        Name = "F_HolzLager"
        Ribbon = rc
        StatusBar = RibbonStatusBar
        Text = "Lager$"
        CType(rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemToggleSwitch2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemDateTimeOffsetEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(xtc, System.ComponentModel.ISupportInitialize).EndInit()
        xtc.ResumeLayout(False)
        xtpBuchung.ResumeLayout(False)
        CType(sccMap.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        sccMap.Panel1.ResumeLayout(False)
        CType(sccMap.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        sccMap.Panel2.ResumeLayout(False)
        CType(sccMap, System.ComponentModel.ISupportInitialize).EndInit()
        sccMap.ResumeLayout(False)
        CType(sccGrid.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        sccGrid.Panel1.ResumeLayout(False)
        CType(sccGrid.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        sccGrid.Panel2.ResumeLayout(False)
        CType(sccGrid, System.ComponentModel.ISupportInitialize).EndInit()
        sccGrid.ResumeLayout(False)
        CType(gcZugang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvZugang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(rilue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcAbgang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvAbgang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcKopf, System.ComponentModel.ISupportInitialize).EndInit()
        gcKopf.ResumeLayout(False)
        gcKopf.PerformLayout()
        xtpInventur.ResumeLayout(False)
        CType(gcInventurKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvInventurKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemLookUpEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(grInventur, System.ComponentModel.ISupportInitialize).EndInit()
        grInventur.ResumeLayout(False)
        CType(teInventur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcInventur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvInventur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemLookUpEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
