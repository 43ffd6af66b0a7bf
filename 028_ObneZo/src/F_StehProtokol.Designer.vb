Imports ObraBex
Imports ZenroRa

Partial Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_StehProtokol))
        Me.rcStehProtokol = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcStehProtokolDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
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
        Me.bbiAusdruck = New DevExpress.XtraBars.BarButtonItem()
        Me.pmReport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiAlert = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.xtpStehProtokollKopf = New DevExpress.XtraTab.XtraTabPage()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.xscKopf = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.gcProtokolKopf = New DevExpress.XtraEditors.GroupControl()
        Me.uchACLorg = New ObraBex.WfpHelpEdit()
        Me.uchFWJ = New ObraBex.WfpHelpEdit()
        Me.uchAuftragKopf = New ObraBex.WfpHelpEdit()
        Me.uchGemarkung = New ObraBex.WfpHelpEdit()
        Me.uchQuasator = New ObraBex.WfpHelpEdit()
        Me.ucrBemerkungExtern = New ObraBex.MidetorRtfEdit()
        Me.ucrBemerkungIntern = New ObraBex.MidetorRtfEdit()
        Me.uchWaldbesitzer = New ObraBex.WfpHelpEdit()
        Me.uctZusatzText = New ObraBex.MidetorTextEdit()
        Me.uchWuchsRegion = New ObraBex.WfpHelpEdit()
        Me.ucnKorr_Faktor = New ObraBex.MidetorNumberEdit()
        Me.ucdProtokoll = New ObraBex.MidetorDateEdit()
        Me.uctNummer = New ObraBex.MidetorTextEdit()
        Me.gcK_L_R = New DevExpress.XtraEditors.GroupControl()
        Me.uchObrinoMassnahme = New ObraBex.WfpHelpEdit()
        Me.uchProjekt = New ObraBex.WfpHelpEdit()
        Me.uchBetriebsNr = New ObraBex.WfpHelpEdit()
        Me.gcZusatzStatistik = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelTable14 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable13 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable16 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable15 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable10 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable9 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable12 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable11 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable6 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable5 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable8 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable7 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable2 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable1 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable4 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable3 = New ObraBex.WfpHelpEdit()
        Me.xtpStamm = New DevExpress.XtraTab.XtraTabPage()
        Me.sccSpliter = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcStamm = New DevExpress.XtraGrid.GridControl()
        Me.gvStamm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcProtokol = New DevExpress.XtraEditors.GroupControl()
        Me.uctGeoLat = New ObraBex.MidetorTextEdit()
        Me.uctGeoLong = New ObraBex.MidetorTextEdit()
        Me.uctGeoPositionLong = New ObraBex.MidetorTextEdit()
        Me.uctGeoPositionLat = New ObraBex.MidetorTextEdit()
        Me.ucnBHD = New ObraBex.MidetorNumberEdit()
        Me.uchHolzart = New ObraBex.WfpHelpEdit()
        Me.uchStufe = New ObraBex.WfpHelpEdit()
        Me.uctParzelle = New ObraBex.MidetorTextEdit()
        Me.uchKalamitat = New ObraBex.WfpHelpEdit()
        Me.uchNA = New ObraBex.WfpHelpEdit()
        Me.ucnKubatur = New ObraBex.MidetorNumberEdit()
        Me.ucnStk = New ObraBex.MidetorNumberEdit()
        Me.ucMap = New ZenroRa.ucGMap()
        Me.xtcStehProtokoll = New DevExpress.XtraTab.XtraTabControl()
        Me.ucnStammNr = New ObraBex.MidetorNumberEdit()
        CType(Me.rcStehProtokol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcStehProtokolDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpStehProtokollKopf.SuspendLayout()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        Me.xscKopf.SuspendLayout()
        CType(Me.gcProtokolKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcProtokolKopf.SuspendLayout()
        CType(Me.gcK_L_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcK_L_R.SuspendLayout()
        CType(Me.gcZusatzStatistik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcZusatzStatistik.SuspendLayout()
        Me.xtpStamm.SuspendLayout()
        CType(Me.sccSpliter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccSpliter.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccSpliter.Panel1.SuspendLayout()
        CType(Me.sccSpliter.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccSpliter.Panel2.SuspendLayout()
        Me.sccSpliter.SuspendLayout()
        CType(Me.gcStamm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStamm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcProtokol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcProtokol.SuspendLayout()
        CType(Me.xtcStehProtokoll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcStehProtokoll.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcStehProtokol
        '
        Me.rcStehProtokol.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcStehProtokol.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcStehProtokol.Controller = Me.badcStehProtokolDx
        Me.rcStehProtokol.ExpandCollapseItem.Id = 0
        Me.rcStehProtokol.Images = Me.svgImageSmall
        Me.rcStehProtokol.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcStehProtokol.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiPrintPreview, Me.bbiExport, Me.bbiClose, Me.bbiExportToPDF, Me.bbiExportToHTML, Me.bbiExportToXLSX, Me.bbiExportToMHT, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiInfo, Me.bbiSpeichernClose, Me.bbiAusdruck, Me.bbiAlert})
        Me.rcStehProtokol.LargeImages = Me.svgImageLarge
        Me.rcStehProtokol.Location = New System.Drawing.Point(0, 0)
        Me.rcStehProtokol.MaxItemId = 30
        Me.rcStehProtokol.Name = "rcStehProtokol"
        Me.rcStehProtokol.PageHeaderItemLinks.Add(Me.bbiInfo)
        Me.rcStehProtokol.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.rcStehProtokol.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcStehProtokol.Size = New System.Drawing.Size(1000, 158)
        Me.rcStehProtokol.StatusBar = Me.RibbonStatusBar
        '
        'badcStehProtokolDx
        '
        Me.badcStehProtokolDx.PaintStyleName = "Skin"
        Me.badcStehProtokolDx.PropertiesBar.AllowLinkLighting = False
        Me.badcStehProtokolDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        Me.pmExport.Ribbon = Me.rcStehProtokol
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
        'bbiAusdruck
        '
        Me.bbiAusdruck.ActAsDropDown = True
        Me.bbiAusdruck.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiAusdruck.Caption = "Druck$"
        Me.bbiAusdruck.DropDownControl = Me.pmReport
        Me.bbiAusdruck.Id = 28
        Me.bbiAusdruck.ImageOptions.ImageKey = "defaultprinter"
        Me.bbiAusdruck.ImageOptions.LargeImageKey = "defaultprinter"
        Me.bbiAusdruck.Name = "bbiAusdruck"
        '
        'pmReport
        '
        Me.pmReport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmReport.Name = "pmReport"
        '
        'bbiAlert
        '
        Me.bbiAlert.Caption = "Alert$"
        Me.bbiAlert.Id = 29
        Me.bbiAlert.ImageOptions.ImageKey = "bo_notifications"
        Me.bbiAlert.ImageOptions.LargeImageKey = "bo_notifications"
        Me.bbiAlert.Name = "bbiAlert"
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
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAlert)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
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
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruck)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 676)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcStehProtokol
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1000, 24)
        '
        'xtpStehProtokollKopf
        '
        Me.xtpStehProtokollKopf.Controls.Add(Me.gcMain)
        Me.xtpStehProtokollKopf.Name = "xtpStehProtokollKopf"
        Me.xtpStehProtokollKopf.Size = New System.Drawing.Size(943, 516)
        Me.xtpStehProtokollKopf.Text = "&Kopf$"
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.xscKopf)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 0)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(943, 516)
        Me.gcMain.TabIndex = 0
        Me.gcMain.Text = "GroupControl1"
        '
        'xscKopf
        '
        Me.xscKopf.Controls.Add(Me.gcProtokolKopf)
        Me.xscKopf.Controls.Add(Me.gcK_L_R)
        Me.xscKopf.Controls.Add(Me.gcZusatzStatistik)
        Me.xscKopf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xscKopf.Location = New System.Drawing.Point(2, 2)
        Me.xscKopf.Name = "xscKopf"
        Me.xscKopf.Size = New System.Drawing.Size(939, 512)
        Me.xscKopf.TabIndex = 3
        '
        'gcProtokolKopf
        '
        Me.gcProtokolKopf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcProtokolKopf.Controls.Add(Me.uchACLorg)
        Me.gcProtokolKopf.Controls.Add(Me.uchFWJ)
        Me.gcProtokolKopf.Controls.Add(Me.uchAuftragKopf)
        Me.gcProtokolKopf.Controls.Add(Me.uchGemarkung)
        Me.gcProtokolKopf.Controls.Add(Me.uchQuasator)
        Me.gcProtokolKopf.Controls.Add(Me.ucrBemerkungExtern)
        Me.gcProtokolKopf.Controls.Add(Me.ucrBemerkungIntern)
        Me.gcProtokolKopf.Controls.Add(Me.uchWaldbesitzer)
        Me.gcProtokolKopf.Controls.Add(Me.uctZusatzText)
        Me.gcProtokolKopf.Controls.Add(Me.uchWuchsRegion)
        Me.gcProtokolKopf.Controls.Add(Me.ucnKorr_Faktor)
        Me.gcProtokolKopf.Controls.Add(Me.ucdProtokoll)
        Me.gcProtokolKopf.Controls.Add(Me.uctNummer)
        Me.gcProtokolKopf.Location = New System.Drawing.Point(5, 5)
        Me.gcProtokolKopf.Name = "gcProtokolKopf"
        Me.gcProtokolKopf.Size = New System.Drawing.Size(932, 305)
        Me.gcProtokolKopf.TabIndex = 0
        Me.gcProtokolKopf.Text = "Protokoll$"
        '
        'uchACLorg
        '
        Me.uchACLorg.Location = New System.Drawing.Point(10, 120)
        Me.uchACLorg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLorg.Name = "uchACLorg"
        Me.uchACLorg.TabIndex = 3
        Me.uchACLorg.ValueCaption = "Org. Einheit$"
        Me.uchACLorg.ValueRequired = True
        '
        'uchFWJ
        '
        Me.uchFWJ.Location = New System.Drawing.Point(10, 180)
        Me.uchFWJ.Margin = New System.Windows.Forms.Padding(0)
        Me.uchFWJ.Name = "uchFWJ"
        Me.uchFWJ.TabIndex = 5
        Me.uchFWJ.ValueCaption = "FWJ$"
        '
        'uchAuftragKopf
        '
        Me.uchAuftragKopf.Location = New System.Drawing.Point(10, 240)
        Me.uchAuftragKopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftragKopf.Name = "uchAuftragKopf"
        Me.uchAuftragKopf.TabIndex = 7
        Me.uchAuftragKopf.ValueCaption = "Auftragkopf$"
        '
        'uchGemarkung
        '
        Me.uchGemarkung.Location = New System.Drawing.Point(375, 60)
        Me.uchGemarkung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemarkung.Name = "uchGemarkung"
        Me.uchGemarkung.TabIndex = 10
        Me.uchGemarkung.ValueCaption = "Gemarkung$"
        '
        'uchQuasator
        '
        Me.uchQuasator.Location = New System.Drawing.Point(375, 30)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.TabIndex = 9
        Me.uchQuasator.ValueCaption = "Quasator$"
        '
        'ucrBemerkungExtern
        '
        Me.ucrBemerkungExtern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkungExtern.Location = New System.Drawing.Point(375, 195)
        Me.ucrBemerkungExtern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungExtern.Name = "ucrBemerkungExtern"
        Me.ucrBemerkungExtern.Size = New System.Drawing.Size(552, 105)
        Me.ucrBemerkungExtern.TabIndex = 12
        Me.ucrBemerkungExtern.ValueCaption = "Bemerkung extern$"
        Me.ucrBemerkungExtern.ValueMaxLenght = 2000
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkungIntern.Location = New System.Drawing.Point(375, 95)
        Me.ucrBemerkungIntern.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Size = New System.Drawing.Size(552, 90)
        Me.ucrBemerkungIntern.TabIndex = 11
        Me.ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        Me.ucrBemerkungIntern.ValueMaxLenght = 2000
        '
        'uchWaldbesitzer
        '
        Me.uchWaldbesitzer.Location = New System.Drawing.Point(10, 270)
        Me.uchWaldbesitzer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWaldbesitzer.Name = "uchWaldbesitzer"
        Me.uchWaldbesitzer.TabIndex = 8
        Me.uchWaldbesitzer.ValueCaption = "Waldbesitzer$"
        '
        'uctZusatzText
        '
        Me.uctZusatzText.Location = New System.Drawing.Point(10, 210)
        Me.uctZusatzText.Margin = New System.Windows.Forms.Padding(0)
        Me.uctZusatzText.Name = "uctZusatzText"
        Me.uctZusatzText.TabIndex = 6
        Me.uctZusatzText.ValueCaption = "Zustext$"
        Me.uctZusatzText.ValueMaxLenght = 40
        '
        'uchWuchsRegion
        '
        Me.uchWuchsRegion.Location = New System.Drawing.Point(10, 150)
        Me.uchWuchsRegion.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWuchsRegion.Name = "uchWuchsRegion"
        Me.uchWuchsRegion.TabIndex = 4
        Me.uchWuchsRegion.ValueCaption = "Wuchsregion$"
        Me.uchWuchsRegion.ValueRequired = True
        '
        'ucnKorr_Faktor
        '
        Me.ucnKorr_Faktor.Location = New System.Drawing.Point(10, 90)
        Me.ucnKorr_Faktor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKorr_Faktor.Name = "ucnKorr_Faktor"
        Me.ucnKorr_Faktor.TabIndex = 2
        Me.ucnKorr_Faktor.ValueCaption = "Korr_Faktor$"
        Me.ucnKorr_Faktor.ValueDecimal = 2
        Me.ucnKorr_Faktor.ValueRequired = True
        Me.ucnKorr_Faktor.ValueSize = 3
        '
        'ucdProtokoll
        '
        Me.ucdProtokoll.Location = New System.Drawing.Point(10, 60)
        Me.ucdProtokoll.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdProtokoll.Name = "ucdProtokoll"
        Me.ucdProtokoll.TabIndex = 1
        Me.ucdProtokoll.Value = ""
        Me.ucdProtokoll.ValueCaption = "Datum$"
        Me.ucdProtokoll.ValueRequired = True
        '
        'uctNummer
        '
        Me.uctNummer.Location = New System.Drawing.Point(10, 30)
        Me.uctNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummer.Name = "uctNummer"
        Me.uctNummer.TabIndex = 0
        Me.uctNummer.ValueCaption = "Nummer$"
        Me.uctNummer.ValueMaxLenght = 20
        Me.uctNummer.ValueRequired = True
        '
        'gcK_L_R
        '
        Me.gcK_L_R.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcK_L_R.Controls.Add(Me.uchObrinoMassnahme)
        Me.gcK_L_R.Controls.Add(Me.uchProjekt)
        Me.gcK_L_R.Controls.Add(Me.uchBetriebsNr)
        Me.gcK_L_R.Location = New System.Drawing.Point(5, 595)
        Me.gcK_L_R.Name = "gcK_L_R"
        Me.gcK_L_R.Size = New System.Drawing.Size(932, 100)
        Me.gcK_L_R.TabIndex = 2
        Me.gcK_L_R.Text = "Kosten-Leistungs-Rechnung$"
        '
        'uchObrinoMassnahme
        '
        Me.uchObrinoMassnahme.Location = New System.Drawing.Point(370, 25)
        Me.uchObrinoMassnahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObrinoMassnahme.Name = "uchObrinoMassnahme"
        Me.uchObrinoMassnahme.TabIndex = 2
        Me.uchObrinoMassnahme.ValueCaption = "Massnahme$"
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(10, 30)
        Me.uchProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.TabIndex = 0
        Me.uchProjekt.ValueCaption = "Projekt$"
        '
        'uchBetriebsNr
        '
        Me.uchBetriebsNr.Location = New System.Drawing.Point(10, 60)
        Me.uchBetriebsNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBetriebsNr.Name = "uchBetriebsNr"
        Me.uchBetriebsNr.TabIndex = 1
        Me.uchBetriebsNr.ValueCaption = "Betriebsnummer$"
        '
        'gcZusatzStatistik
        '
        Me.gcZusatzStatistik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable14)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable13)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable16)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable15)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable10)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable9)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable12)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable11)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable6)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable5)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable8)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable7)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable2)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable1)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable4)
        Me.gcZusatzStatistik.Controls.Add(Me.uchRelTable3)
        Me.gcZusatzStatistik.Location = New System.Drawing.Point(5, 315)
        Me.gcZusatzStatistik.Name = "gcZusatzStatistik"
        Me.gcZusatzStatistik.Size = New System.Drawing.Size(932, 275)
        Me.gcZusatzStatistik.TabIndex = 1
        Me.gcZusatzStatistik.Text = "Zusatzdaten für die Statistik$"
        '
        'uchRelTable14
        '
        Me.uchRelTable14.Location = New System.Drawing.Point(370, 180)
        Me.uchRelTable14.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable14.Name = "uchRelTable14"
        Me.uchRelTable14.TabIndex = 13
        Me.uchRelTable14.ValueCaption = "Reltable14$"
        '
        'uchRelTable13
        '
        Me.uchRelTable13.Location = New System.Drawing.Point(370, 150)
        Me.uchRelTable13.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable13.Name = "uchRelTable13"
        Me.uchRelTable13.TabIndex = 12
        Me.uchRelTable13.ValueCaption = "Reltable13$"
        '
        'uchRelTable16
        '
        Me.uchRelTable16.Location = New System.Drawing.Point(370, 240)
        Me.uchRelTable16.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable16.Name = "uchRelTable16"
        Me.uchRelTable16.TabIndex = 15
        Me.uchRelTable16.ValueCaption = "Reltable16$"
        '
        'uchRelTable15
        '
        Me.uchRelTable15.Location = New System.Drawing.Point(370, 210)
        Me.uchRelTable15.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable15.Name = "uchRelTable15"
        Me.uchRelTable15.TabIndex = 14
        Me.uchRelTable15.ValueCaption = "Reltable15$"
        '
        'uchRelTable10
        '
        Me.uchRelTable10.Location = New System.Drawing.Point(370, 60)
        Me.uchRelTable10.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable10.Name = "uchRelTable10"
        Me.uchRelTable10.TabIndex = 9
        Me.uchRelTable10.ValueCaption = "Reltable10$"
        '
        'uchRelTable9
        '
        Me.uchRelTable9.Location = New System.Drawing.Point(370, 30)
        Me.uchRelTable9.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable9.Name = "uchRelTable9"
        Me.uchRelTable9.TabIndex = 8
        Me.uchRelTable9.ValueCaption = "Reltable9$"
        '
        'uchRelTable12
        '
        Me.uchRelTable12.Location = New System.Drawing.Point(370, 120)
        Me.uchRelTable12.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable12.Name = "uchRelTable12"
        Me.uchRelTable12.TabIndex = 11
        Me.uchRelTable12.ValueCaption = "Reltable12$"
        '
        'uchRelTable11
        '
        Me.uchRelTable11.Location = New System.Drawing.Point(370, 90)
        Me.uchRelTable11.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable11.Name = "uchRelTable11"
        Me.uchRelTable11.TabIndex = 10
        Me.uchRelTable11.ValueCaption = "Reltable11$"
        '
        'uchRelTable6
        '
        Me.uchRelTable6.Location = New System.Drawing.Point(10, 180)
        Me.uchRelTable6.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable6.Name = "uchRelTable6"
        Me.uchRelTable6.TabIndex = 5
        Me.uchRelTable6.ValueCaption = "Reltable6$"
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(10, 150)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.TabIndex = 4
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        '
        'uchRelTable8
        '
        Me.uchRelTable8.Location = New System.Drawing.Point(10, 240)
        Me.uchRelTable8.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable8.Name = "uchRelTable8"
        Me.uchRelTable8.TabIndex = 7
        Me.uchRelTable8.ValueCaption = "Reltable8$"
        '
        'uchRelTable7
        '
        Me.uchRelTable7.Location = New System.Drawing.Point(10, 210)
        Me.uchRelTable7.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable7.Name = "uchRelTable7"
        Me.uchRelTable7.TabIndex = 6
        Me.uchRelTable7.ValueCaption = "Reltable7$"
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(10, 60)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.TabIndex = 1
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(10, 30)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.TabIndex = 0
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(10, 120)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.TabIndex = 3
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(10, 90)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.TabIndex = 2
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        '
        'xtpStamm
        '
        Me.xtpStamm.Controls.Add(Me.sccSpliter)
        Me.xtpStamm.Name = "xtpStamm"
        Me.xtpStamm.Size = New System.Drawing.Size(943, 516)
        Me.xtpStamm.Text = "&Holzart$"
        '
        'sccSpliter
        '
        Me.sccSpliter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccSpliter.Location = New System.Drawing.Point(0, 0)
        Me.sccSpliter.Name = "sccSpliter"
        '
        'sccSpliter.Panel1
        '
        Me.sccSpliter.Panel1.Controls.Add(Me.gcStamm)
        Me.sccSpliter.Panel1.Controls.Add(Me.gcProtokol)
        Me.sccSpliter.Panel1.MinSize = 740
        Me.sccSpliter.Panel1.Text = "Panel1"
        '
        'sccSpliter.Panel2
        '
        Me.sccSpliter.Panel2.Controls.Add(Me.ucMap)
        Me.sccSpliter.Panel2.Text = "Panel2"
        Me.sccSpliter.Size = New System.Drawing.Size(943, 516)
        Me.sccSpliter.SplitterPosition = 740
        Me.sccSpliter.TabIndex = 4
        '
        'gcStamm
        '
        Me.gcStamm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcStamm.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcStamm.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcStamm.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcStamm.Location = New System.Drawing.Point(5, 5)
        Me.gcStamm.MainView = Me.gvStamm
        Me.gcStamm.Name = "gcStamm"
        Me.gcStamm.Size = New System.Drawing.Size(729, 300)
        Me.gcStamm.TabIndex = 2
        Me.gcStamm.UseEmbeddedNavigator = True
        Me.gcStamm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStamm})
        '
        'gvStamm
        '
        Me.gvStamm.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvStamm.FooterPanelHeight = 20
        Me.gvStamm.GridControl = Me.gcStamm
        Me.gvStamm.Name = "gvStamm"
        Me.gvStamm.OptionsBehavior.Editable = False
        Me.gvStamm.OptionsMenu.ShowFooterItem = True
        Me.gvStamm.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvStamm.OptionsView.ShowFooter = True
        Me.gvStamm.OptionsView.ShowGroupPanel = False
        '
        'gcProtokol
        '
        Me.gcProtokol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcProtokol.Controls.Add(Me.ucnStammNr)
        Me.gcProtokol.Controls.Add(Me.uctGeoLat)
        Me.gcProtokol.Controls.Add(Me.uctGeoLong)
        Me.gcProtokol.Controls.Add(Me.uctGeoPositionLong)
        Me.gcProtokol.Controls.Add(Me.uctGeoPositionLat)
        Me.gcProtokol.Controls.Add(Me.ucnBHD)
        Me.gcProtokol.Controls.Add(Me.uchHolzart)
        Me.gcProtokol.Controls.Add(Me.uchStufe)
        Me.gcProtokol.Controls.Add(Me.uctParzelle)
        Me.gcProtokol.Controls.Add(Me.uchKalamitat)
        Me.gcProtokol.Controls.Add(Me.uchNA)
        Me.gcProtokol.Controls.Add(Me.ucnKubatur)
        Me.gcProtokol.Controls.Add(Me.ucnStk)
        Me.gcProtokol.Location = New System.Drawing.Point(5, 312)
        Me.gcProtokol.Name = "gcProtokol"
        Me.gcProtokol.ShowCaption = False
        Me.gcProtokol.Size = New System.Drawing.Size(731, 198)
        Me.gcProtokol.TabIndex = 3
        Me.gcProtokol.Text = "GroupControl1"
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(565, 130)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.TabIndex = 10
        Me.uctGeoLat.TabStop = False
        Me.uctGeoLat.ValueCaption = ""
        Me.uctGeoLat.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.NoLabel
        Me.uctGeoLat.ValueCustomWidth = 160
        Me.uctGeoLat.ValueEditorSize = ObraBex.MidetorEditorSize.MiddleEdit
        Me.uctGeoLat.ValueLock = True
        Me.uctGeoLat.ValueMaxLenght = 2147483647
        '
        'uctGeoLong
        '
        Me.uctGeoLong.Location = New System.Drawing.Point(565, 160)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.TabIndex = 12
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionPosition = ObraBex.MidetorCaptionPosition.NoLabel
        Me.uctGeoLong.ValueCustomWidth = 160
        Me.uctGeoLong.ValueEditorSize = ObraBex.MidetorEditorSize.MiddleEdit
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(370, 160)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.TabIndex = 11
        Me.uctGeoPositionLong.ValueCaption = "Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueEditorSize = ObraBex.MidetorEditorSize.LargePill
        Me.uctGeoPositionLong.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(370, 130)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.TabIndex = 9
        Me.uctGeoPositionLat.ValueCaption = "Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueEditorSize = ObraBex.MidetorEditorSize.LargePill
        Me.uctGeoPositionLat.ValueMaxLenght = 2147483647
        '
        'ucnBHD
        '
        Me.ucnBHD.Location = New System.Drawing.Point(8, 70)
        Me.ucnBHD.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnBHD.Name = "ucnBHD"
        Me.ucnBHD.TabIndex = 2
        Me.ucnBHD.ValueCaption = "BHD$"
        Me.ucnBHD.ValueRequired = True
        Me.ucnBHD.ValueSize = 3
        '
        'uchHolzart
        '
        Me.uchHolzart.Location = New System.Drawing.Point(8, 40)
        Me.uchHolzart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHolzart.Name = "uchHolzart"
        Me.uchHolzart.TabIndex = 1
        Me.uchHolzart.ValueCaption = "Holzart$"
        Me.uchHolzart.ValueRequired = True
        '
        'uchStufe
        '
        Me.uchStufe.Location = New System.Drawing.Point(8, 100)
        Me.uchStufe.Margin = New System.Windows.Forms.Padding(0)
        Me.uchStufe.Name = "uchStufe"
        Me.uchStufe.TabIndex = 3
        Me.uchStufe.ValueCaption = "Stufe$"
        Me.uchStufe.ValueRequired = True
        '
        'uctParzelle
        '
        Me.uctParzelle.Location = New System.Drawing.Point(370, 100)
        Me.uctParzelle.Margin = New System.Windows.Forms.Padding(0)
        Me.uctParzelle.Name = "uctParzelle"
        Me.uctParzelle.TabIndex = 8
        Me.uctParzelle.ValueCaption = "Parzelle$"
        Me.uctParzelle.ValueMaxLenght = 10
        '
        'uchKalamitat
        '
        Me.uchKalamitat.Location = New System.Drawing.Point(370, 70)
        Me.uchKalamitat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKalamitat.Name = "uchKalamitat"
        Me.uchKalamitat.TabIndex = 7
        Me.uchKalamitat.ValueCaption = "Kalamität$"
        '
        'uchNA
        '
        Me.uchNA.Location = New System.Drawing.Point(370, 40)
        Me.uchNA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNA.Name = "uchNA"
        Me.uchNA.TabIndex = 6
        Me.uchNA.ValueCaption = "Nutzungsart$"
        '
        'ucnKubatur
        '
        Me.ucnKubatur.Location = New System.Drawing.Point(370, 10)
        Me.ucnKubatur.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKubatur.Name = "ucnKubatur"
        Me.ucnKubatur.TabIndex = 5
        Me.ucnKubatur.TabStop = False
        Me.ucnKubatur.ValueCaption = "Kubatur (FMoR)$"
        Me.ucnKubatur.ValueDecimal = 2
        Me.ucnKubatur.ValueLock = True
        Me.ucnKubatur.ValueSize = 8
        '
        'ucnStk
        '
        Me.ucnStk.Location = New System.Drawing.Point(8, 130)
        Me.ucnStk.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnStk.Name = "ucnStk"
        Me.ucnStk.TabIndex = 4
        Me.ucnStk.ValueCaption = "Stück$"
        Me.ucnStk.ValueRequired = True
        Me.ucnStk.ValueSize = 5
        '
        'ucMap
        '
        Me.ucMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucMap.Location = New System.Drawing.Point(0, 0)
        Me.ucMap.Name = "ucMap"
        Me.ucMap.Padding = New System.Windows.Forms.Padding(5)
        Me.ucMap.Size = New System.Drawing.Size(193, 516)
        Me.ucMap.TabIndex = 0
        '
        'xtcStehProtokoll
        '
        Me.xtcStehProtokoll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcStehProtokoll.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcStehProtokoll.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Me.xtcStehProtokoll.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcStehProtokoll.Location = New System.Drawing.Point(0, 158)
        Me.xtcStehProtokoll.Margin = New System.Windows.Forms.Padding(0)
        Me.xtcStehProtokoll.Name = "xtcStehProtokoll"
        Me.xtcStehProtokoll.SelectedTabPage = Me.xtpStamm
        Me.xtcStehProtokoll.Size = New System.Drawing.Size(1000, 518)
        Me.xtcStehProtokoll.TabIndex = 2
        Me.xtcStehProtokoll.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpStehProtokollKopf, Me.xtpStamm})
        '
        'ucnStammNr
        '
        Me.ucnStammNr.Location = New System.Drawing.Point(8, 10)
        Me.ucnStammNr.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnStammNr.Name = "ucnStammNr"
        Me.ucnStammNr.TabIndex = 0
        Me.ucnStammNr.ValueCaption = "StammNr$"
        Me.ucnStammNr.ValueSize = 12
        '
        'F_StehProtokol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.xtcStehProtokoll)
        Me.Controls.Add(Me.rcStehProtokol)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_StehProtokol.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1000, 700)
        Me.Name = "F_StehProtokol"
        Me.Ribbon = Me.rcStehProtokol
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Aufnahmeprotokol$"
        CType(Me.rcStehProtokol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcStehProtokolDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpStehProtokollKopf.ResumeLayout(False)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.xscKopf.ResumeLayout(False)
        CType(Me.gcProtokolKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcProtokolKopf.ResumeLayout(False)
        CType(Me.gcK_L_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcK_L_R.ResumeLayout(False)
        CType(Me.gcZusatzStatistik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcZusatzStatistik.ResumeLayout(False)
        Me.xtpStamm.ResumeLayout(False)
        CType(Me.sccSpliter.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccSpliter.Panel1.ResumeLayout(False)
        CType(Me.sccSpliter.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccSpliter.Panel2.ResumeLayout(False)
        CType(Me.sccSpliter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccSpliter.ResumeLayout(False)
        CType(Me.gcStamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcProtokol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcProtokol.ResumeLayout(False)
        CType(Me.xtcStehProtokoll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcStehProtokoll.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
