Partial Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Vertrag))
        Me.rcVertrag = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiKundeAdr = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEmail = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEmailVertrag = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAusdruckProbe = New DevExpress.XtraBars.BarButtonItem()
        Me.pmReport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiAusdruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKunde = New DevExpress.XtraBars.BarButtonItem()
        Me.bciGesperrt = New DevExpress.XtraBars.BarCheckItem()
        Me.bciFreigaben = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAbgeschlossen = New DevExpress.XtraBars.BarCheckItem()
        Me.bciAlleACL = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiSollmengeLiefer = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKundeOhne = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiReportPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.pmReportPreview = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiArtPos = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiArtSpalten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiModelle = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiModel_Spalten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiZugeord = New DevExpress.XtraBars.BarButtonItem()
        Me.bciUnterschrift = New DevExpress.XtraBars.BarCheckItem()
        Me.bsiRepTemplate = New DevExpress.XtraBars.BarSubItem()
        Me.bbiHRDPreisUpdate = New DevExpress.XtraBars.BarButtonItem()
        Me.bciUnterschrift2 = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiVersandMailDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiVersandMailDruckBckg = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiFensterEinstellen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAlert = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEUDR_Add = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEUDR_Del = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEUDR_New = New DevExpress.XtraBars.BarButtonItem()
        Me.bciRahmenVertrag = New DevExpress.XtraBars.BarCheckItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAuswahlen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInternet = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgVersandmodul = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgUnterschrift = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpArtikelFenster = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAuswahlen2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExportRep = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemToggleSwitch1 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.RepositoryItemToggleSwitch2 = New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.dmVertrag = New DevExpress.XtraBars.Docking2010.DocumentManager(Me.components)
        Me.wvVertrag = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView(Me.components)
        Me.ColumnDefinition1 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.ColumnDefinition2 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.ColumnDefinition3 = New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition()
        Me.docVertragKopf = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docKunde = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docAbschlag = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docMengen = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docPreis = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docPDF = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docZUSTEXT_RTF1 = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docZUSTEXT_RTF2 = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docLiefer = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docARTIKEL = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docZert = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docZugeord = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.docEUDR = New DevExpress.XtraBars.Docking2010.Views.Widget.Document(Me.components)
        Me.RowDefinition1 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition2 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition3 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition4 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition5 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RowDefinition6 = New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        CType(Me.rcVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmReportPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemToggleSwitch2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dmVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wvVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnDefinition1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnDefinition2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnDefinition3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docVertragKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docKunde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docAbschlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docMengen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docPreis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docPDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docZUSTEXT_RTF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docZUSTEXT_RTF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docLiefer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docARTIKEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docZert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docZugeord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.docEUDR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowDefinition6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcVertrag
        '
        Me.rcVertrag.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcVertrag.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcVertrag.ExpandCollapseItem.Id = 0
        Me.rcVertrag.Images = Me.svgImageSmall
        Me.rcVertrag.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcVertrag.ExpandCollapseItem, Me.bbiKundeAdr, Me.bbiEmail, Me.bbiEmailVertrag, Me.bbiAusdruckProbe, Me.bbiAusdruck, Me.bbiInfo, Me.bbiClose, Me.bbiKunde, Me.bciGesperrt, Me.bciFreigaben, Me.bciAbgeschlossen, Me.bciAlleACL, Me.bbiSollmengeLiefer, Me.bbiKundeOhne, Me.bbiReportPreview, Me.bbiArtPos, Me.bbiArtSpalten, Me.bbiModelle, Me.bbiModel_Spalten, Me.bbiZugeord, Me.bciUnterschrift, Me.bsiRepTemplate, Me.bbiHRDPreisUpdate, Me.bciUnterschrift2, Me.bbiVersandMailDruck, Me.bbiVersandMailDruckBckg, Me.bbiFensterEinstellen, Me.bbiAlert, Me.bbiEUDR_Add, Me.bbiEUDR_Del, Me.bbiEUDR_New, Me.bciRahmenVertrag})
        Me.rcVertrag.LargeImages = Me.svgImageLarge
        Me.rcVertrag.Location = New System.Drawing.Point(0, 0)
        Me.rcVertrag.MaxItemId = 48
        Me.rcVertrag.Name = "rcVertrag"
        Me.rcVertrag.PageHeaderItemLinks.Add(Me.bbiInfo)
        Me.rcVertrag.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpArtikelFenster, Me.rpExport})
        Me.rcVertrag.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemToggleSwitch1, Me.RepositoryItemToggleSwitch2})
        Me.rcVertrag.Size = New System.Drawing.Size(1354, 158)
        Me.rcVertrag.StatusBar = Me.RibbonStatusBar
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
        'bbiKundeAdr
        '
        Me.bbiKundeAdr.Caption = "Kunde anzeigen$"
        Me.bbiKundeAdr.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiKundeAdr.Id = 1
        Me.bbiKundeAdr.ImageOptions.ImageKey = "bo_mydetails"
        Me.bbiKundeAdr.ImageOptions.LargeImageKey = "bo_mydetails"
        Me.bbiKundeAdr.Name = "bbiKundeAdr"
        '
        'bbiEmail
        '
        Me.bbiEmail.Caption = "Email$"
        Me.bbiEmail.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiEmail.Id = 2
        Me.bbiEmail.ImageOptions.ImageKey = "glyph_mail"
        Me.bbiEmail.ImageOptions.LargeImageKey = "glyph_mail"
        Me.bbiEmail.Name = "bbiEmail"
        '
        'bbiEmailVertrag
        '
        Me.bbiEmailVertrag.Caption = "Vertrag per Mail an Kunden senden$"
        Me.bbiEmailVertrag.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiEmailVertrag.Id = 3
        Me.bbiEmailVertrag.ImageOptions.ImageKey = "sendpdf"
        Me.bbiEmailVertrag.ImageOptions.LargeImageKey = "sendpdf"
        Me.bbiEmailVertrag.Name = "bbiEmailVertrag"
        '
        'bbiAusdruckProbe
        '
        Me.bbiAusdruckProbe.ActAsDropDown = True
        Me.bbiAusdruckProbe.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiAusdruckProbe.Caption = "Probedruck$"
        Me.bbiAusdruckProbe.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAusdruckProbe.DropDownControl = Me.pmReport
        Me.bbiAusdruckProbe.Id = 4
        Me.bbiAusdruckProbe.ImageOptions.ImageKey = "print"
        Me.bbiAusdruckProbe.ImageOptions.LargeImageKey = "print"
        Me.bbiAusdruckProbe.Name = "bbiAusdruckProbe"
        Me.bbiAusdruckProbe.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'pmReport
        '
        Me.pmReport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.pmReport.Name = "pmReport"
        '
        'bbiAusdruck
        '
        Me.bbiAusdruck.Caption = "Ausdruck$"
        Me.bbiAusdruck.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAusdruck.Id = 5
        Me.bbiAusdruck.ImageOptions.ImageKey = "defaultprinter"
        Me.bbiAusdruck.ImageOptions.LargeImageKey = "defaultprinter"
        Me.bbiAusdruck.Name = "bbiAusdruck"
        '
        'bbiInfo
        '
        Me.bbiInfo.Caption = "Info$"
        Me.bbiInfo.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiInfo.Id = 7
        Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        Me.bbiInfo.Name = "bbiInfo"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiClose.Id = 8
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiKunde
        '
        Me.bbiKunde.Caption = "Kunde$"
        Me.bbiKunde.Id = 19
        Me.bbiKunde.ImageOptions.ImageKey = "bo_person"
        Me.bbiKunde.ImageOptions.LargeImageKey = "bo_person"
        Me.bbiKunde.Name = "bbiKunde"
        '
        'bciGesperrt
        '
        Me.bciGesperrt.Caption = "Gesperrt$"
        Me.bciGesperrt.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciGesperrt.Id = 20
        Me.bciGesperrt.ImageOptions.ImageKey = "trackingchanges_locktracking"
        Me.bciGesperrt.ImageOptions.LargeImageKey = "trackingchanges_locktracking"
        Me.bciGesperrt.Name = "bciGesperrt"
        '
        'bciFreigaben
        '
        Me.bciFreigaben.Caption = "Freigaben$"
        Me.bciFreigaben.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciFreigaben.Id = 21
        Me.bciFreigaben.ImageOptions.ImageKey = "security_key"
        Me.bciFreigaben.ImageOptions.LargeImageKey = "security_key"
        Me.bciFreigaben.Name = "bciFreigaben"
        '
        'bciAbgeschlossen
        '
        Me.bciAbgeschlossen.Caption = "Abgeschlossen$"
        Me.bciAbgeschlossen.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciAbgeschlossen.Id = 22
        Me.bciAbgeschlossen.ImageOptions.ImageKey = "bo_security_permission"
        Me.bciAbgeschlossen.ImageOptions.LargeImageKey = "bo_security_permission"
        Me.bciAbgeschlossen.Name = "bciAbgeschlossen"
        '
        'bciAlleACL
        '
        Me.bciAlleACL.BindableChecked = True
        Me.bciAlleACL.Caption = "Auf allen Ebenen sichtbar$"
        Me.bciAlleACL.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciAlleACL.Checked = True
        Me.bciAlleACL.Id = 23
        Me.bciAlleACL.ImageOptions.ImageKey = "bo_security_permission_member"
        Me.bciAlleACL.ImageOptions.LargeImageKey = "bo_security_permission_member"
        Me.bciAlleACL.Name = "bciAlleACL"
        '
        'bbiSollmengeLiefer
        '
        Me.bbiSollmengeLiefer.Caption = "Sollmengen/Lieferplan$"
        Me.bbiSollmengeLiefer.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiSollmengeLiefer.Id = 25
        Me.bbiSollmengeLiefer.ImageOptions.ImageKey = "subtotalspivottable"
        Me.bbiSollmengeLiefer.ImageOptions.LargeImageKey = "subtotalspivottable"
        Me.bbiSollmengeLiefer.Name = "bbiSollmengeLiefer"
        '
        'bbiKundeOhne
        '
        Me.bbiKundeOhne.Caption = "ohne Kunde$"
        Me.bbiKundeOhne.Id = 26
        Me.bbiKundeOhne.ImageOptions.ImageKey = "actions_remove"
        Me.bbiKundeOhne.ImageOptions.LargeImageKey = "actions_remove"
        Me.bbiKundeOhne.Name = "bbiKundeOhne"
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
        Me.pmReportPreview.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.pmReportPreview.Name = "pmReportPreview"
        '
        'bbiArtPos
        '
        Me.bbiArtPos.Caption = "Art.Pos."
        Me.bbiArtPos.Id = 27
        Me.bbiArtPos.ImageOptions.ImageKey = "bo_order_item"
        Me.bbiArtPos.ImageOptions.LargeImageKey = "bo_order_item"
        Me.bbiArtPos.Name = "bbiArtPos"
        '
        'bbiArtSpalten
        '
        Me.bbiArtSpalten.Caption = "Art.Spalten$"
        Me.bbiArtSpalten.Id = 28
        Me.bbiArtSpalten.ImageOptions.ImageKey = "tableautofitcontents"
        Me.bbiArtSpalten.ImageOptions.LargeImageKey = "tableautofitcontents"
        Me.bbiArtSpalten.Name = "bbiArtSpalten"
        '
        'bbiModelle
        '
        Me.bbiModelle.Caption = "Modelle einstellen$"
        Me.bbiModelle.Id = 29
        Me.bbiModelle.ImageOptions.ImageKey = "saveas"
        Me.bbiModelle.ImageOptions.LargeImageKey = "saveas"
        Me.bbiModelle.Name = "bbiModelle"
        '
        'bbiModel_Spalten
        '
        Me.bbiModel_Spalten.Caption = "Modelle$"
        Me.bbiModel_Spalten.Id = 30
        Me.bbiModel_Spalten.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bbiModel_Spalten.Name = "bbiModel_Spalten"
        '
        'bbiZugeord
        '
        Me.bbiZugeord.Caption = "Zugeordnete Verträge$"
        Me.bbiZugeord.Id = 31
        Me.bbiZugeord.ImageOptions.ImageKey = "employeequickwelcome"
        Me.bbiZugeord.ImageOptions.LargeImageKey = "employeequickwelcome"
        Me.bbiZugeord.Name = "bbiZugeord"
        '
        'bciUnterschrift
        '
        Me.bciUnterschrift.Caption = "Unterschrift eingegeben$"
        Me.bciUnterschrift.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciUnterschrift.Id = 35
        Me.bciUnterschrift.ImageOptions.ImageKey = "pencolor"
        Me.bciUnterschrift.ImageOptions.LargeImageKey = "pencolor"
        Me.bciUnterschrift.Name = "bciUnterschrift"
        '
        'bsiRepTemplate
        '
        Me.bsiRepTemplate.Caption = "ReportTemplate$"
        Me.bsiRepTemplate.Id = 36
        Me.bsiRepTemplate.ImageOptions.ImageKey = "definename"
        Me.bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
        Me.bsiRepTemplate.Name = "bsiRepTemplate"
        '
        'bbiHRDPreisUpdate
        '
        Me.bbiHRDPreisUpdate.Caption = "Preise neu zuordnen$"
        Me.bbiHRDPreisUpdate.Id = 37
        Me.bbiHRDPreisUpdate.ImageOptions.ImageKey = "business_money"
        Me.bbiHRDPreisUpdate.ImageOptions.LargeImageKey = "business_money"
        Me.bbiHRDPreisUpdate.Name = "bbiHRDPreisUpdate"
        '
        'bciUnterschrift2
        '
        Me.bciUnterschrift2.Caption = "Unterschrift eingegeben2$"
        Me.bciUnterschrift2.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciUnterschrift2.Id = 38
        Me.bciUnterschrift2.ImageOptions.ImageKey = "pencolor"
        Me.bciUnterschrift2.ImageOptions.LargeImageKey = "pencolor"
        Me.bciUnterschrift2.Name = "bciUnterschrift2"
        '
        'bbiVersandMailDruck
        '
        Me.bbiVersandMailDruck.Caption = "VersandMailDruck$"
        Me.bbiVersandMailDruck.Id = 39
        Me.bbiVersandMailDruck.ImageOptions.ImageKey = "actions_send"
        Me.bbiVersandMailDruck.ImageOptions.LargeImageKey = "actions_send"
        Me.bbiVersandMailDruck.Name = "bbiVersandMailDruck"
        '
        'bbiVersandMailDruckBckg
        '
        Me.bbiVersandMailDruckBckg.Caption = "VersandMailDruck Background$"
        Me.bbiVersandMailDruckBckg.Id = 47
        Me.bbiVersandMailDruckBckg.ImageOptions.ImageKey = "actions_send"
        Me.bbiVersandMailDruckBckg.ImageOptions.LargeImageKey = "actions_send"
        Me.bbiVersandMailDruckBckg.Name = "bbiVersandMailDruckBckg"
        '
        'bbiFensterEinstellen
        '
        Me.bbiFensterEinstellen.Caption = "Fenster einstellen$"
        Me.bbiFensterEinstellen.Id = 40
        Me.bbiFensterEinstellen.ImageOptions.ImageKey = "treemap"
        Me.bbiFensterEinstellen.ImageOptions.LargeImageKey = "treemap"
        Me.bbiFensterEinstellen.Name = "bbiFensterEinstellen"
        '
        'bbiAlert
        '
        Me.bbiAlert.Caption = "Alert$"
        Me.bbiAlert.Id = 41
        Me.bbiAlert.ImageOptions.ImageKey = "bo_notifications"
        Me.bbiAlert.ImageOptions.LargeImageKey = "bo_notifications"
        Me.bbiAlert.Name = "bbiAlert"
        '
        'bbiEUDR_Add
        '
        Me.bbiEUDR_Add.Caption = "EUDR_Add$"
        Me.bbiEUDR_Add.Id = 43
        Me.bbiEUDR_Add.ImageOptions.ImageKey = "actions_add"
        Me.bbiEUDR_Add.ImageOptions.LargeImageKey = "actions_add"
        Me.bbiEUDR_Add.Name = "bbiEUDR_Add"
        Me.bbiEUDR_Add.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiEUDR_Del
        '
        Me.bbiEUDR_Del.Caption = "EUDR_Del$"
        Me.bbiEUDR_Del.Id = 44
        Me.bbiEUDR_Del.ImageOptions.ImageKey = "actions_remove"
        Me.bbiEUDR_Del.ImageOptions.LargeImageKey = "actions_remove"
        Me.bbiEUDR_Del.Name = "bbiEUDR_Del"
        Me.bbiEUDR_Del.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiEUDR_New
        '
        Me.bbiEUDR_New.Caption = "New$"
        Me.bbiEUDR_New.Id = 45
        Me.bbiEUDR_New.ImageOptions.ImageKey = "new"
        Me.bbiEUDR_New.ImageOptions.LargeImageKey = "new"
        Me.bbiEUDR_New.Name = "bbiEUDR_New"
        Me.bbiEUDR_New.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bciRahmenVertrag
        '
        Me.bciRahmenVertrag.Caption = "Rahmenvertrag$"
        Me.bciRahmenVertrag.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciRahmenVertrag.Id = 46
        Me.bciRahmenVertrag.Name = "bciRahmenVertrag"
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAuswahlen, Me.rpgSpecialAktionen, Me.rpgInternet, Me.rpgVersandmodul, Me.rpgUnterschrift, Me.rpgExport, Me.rpgInfo, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAuswahlen
        '
        Me.rpgAuswahlen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiKunde)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiKundeOhne)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiKundeAdr)
        Me.rpgAuswahlen.Name = "rpgAuswahlen"
        Me.rpgAuswahlen.Text = "Auswahlen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciGesperrt)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciFreigaben)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciAbgeschlossen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciAlleACL, True)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciRahmenVertrag)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSollmengeLiefer)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiZugeord)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiHRDPreisUpdate)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEUDR_New)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEUDR_Add)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEUDR_Del)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgInternet
        '
        Me.rpgInternet.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgInternet.ItemLinks.Add(Me.bbiEmail)
        Me.rpgInternet.ItemLinks.Add(Me.bbiEmailVertrag)
        Me.rpgInternet.Name = "rpgInternet"
        Me.rpgInternet.Text = "Internet$"
        '
        'rpgVersandmodul
        '
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruck)
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruckBckg)
        Me.rpgVersandmodul.Name = "rpgVersandmodul"
        Me.rpgVersandmodul.Text = "Versandmodul$"
        '
        'rpgUnterschrift
        '
        Me.rpgUnterschrift.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgUnterschrift.ItemLinks.Add(Me.bciUnterschrift)
        Me.rpgUnterschrift.ItemLinks.Add(Me.bciUnterschrift2)
        Me.rpgUnterschrift.Name = "rpgUnterschrift"
        Me.rpgUnterschrift.Text = "Unterschrift$"
        '
        'rpgExport
        '
        Me.rpgExport.ItemLinks.Add(Me.bsiRepTemplate)
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruck)
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruckProbe)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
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
        'rpArtikelFenster
        '
        Me.rpArtikelFenster.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAuswahlen2, Me.rpgSpecialAktionen2})
        Me.rpArtikelFenster.Name = "rpArtikelFenster"
        Me.rpArtikelFenster.Text = "Artikel und Fenster$"
        '
        'rpgAuswahlen2
        '
        Me.rpgAuswahlen2.ItemLinks.Add(Me.bbiArtPos)
        Me.rpgAuswahlen2.ItemLinks.Add(Me.bbiArtSpalten)
        Me.rpgAuswahlen2.ItemLinks.Add(Me.bbiModelle)
        Me.rpgAuswahlen2.ItemLinks.Add(Me.bbiModel_Spalten)
        Me.rpgAuswahlen2.Name = "rpgAuswahlen2"
        Me.rpgAuswahlen2.Text = "Auswahlen$"
        '
        'rpgSpecialAktionen2
        '
        Me.rpgSpecialAktionen2.ItemLinks.Add(Me.bbiAlert)
        Me.rpgSpecialAktionen2.ItemLinks.Add(Me.bbiFensterEinstellen)
        Me.rpgSpecialAktionen2.Name = "rpgSpecialAktionen2"
        Me.rpgSpecialAktionen2.Text = "Spezial Aktionen$"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExportRep})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgExportRep
        '
        Me.rpgExportRep.ItemLinks.Add(Me.bbiReportPreview)
        Me.rpgExportRep.Name = "rpgExportRep"
        Me.rpgExportRep.Text = "Druck und Export$"
        '
        'RepositoryItemToggleSwitch1
        '
        Me.RepositoryItemToggleSwitch1.AutoHeight = False
        Me.RepositoryItemToggleSwitch1.Name = "RepositoryItemToggleSwitch1"
        Me.RepositoryItemToggleSwitch1.OffText = "Off"
        Me.RepositoryItemToggleSwitch1.OnText = "On"
        '
        'RepositoryItemToggleSwitch2
        '
        Me.RepositoryItemToggleSwitch2.AutoHeight = False
        Me.RepositoryItemToggleSwitch2.Name = "RepositoryItemToggleSwitch2"
        Me.RepositoryItemToggleSwitch2.OffText = "Off"
        Me.RepositoryItemToggleSwitch2.OnText = "On"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 977)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcVertrag
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1354, 24)
        '
        'dmVertrag
        '
        Me.dmVertrag.ContainerControl = Me
        Me.dmVertrag.Images = Me.svgImageSmall
        Me.dmVertrag.MenuManager = Me.rcVertrag
        Me.dmVertrag.ShowThumbnailsInTaskBar = DevExpress.Utils.DefaultBoolean.[False]
        Me.dmVertrag.View = Me.wvVertrag
        Me.dmVertrag.ViewCollection.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseView() {Me.wvVertrag})
        '
        'wvVertrag
        '
        Me.wvVertrag.AllowDocumentStateChangeAnimation = DevExpress.Utils.DefaultBoolean.[False]
        Me.wvVertrag.AllowDragDropWobbleAnimation = DevExpress.Utils.DefaultBoolean.[False]
        Me.wvVertrag.AllowStartupAnimation = DevExpress.Utils.DefaultBoolean.[False]
        Me.wvVertrag.Columns.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition() {Me.ColumnDefinition1, Me.ColumnDefinition2, Me.ColumnDefinition3})
        Me.wvVertrag.Documents.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseDocument() {Me.docVertragKopf, Me.docKunde, Me.docAbschlag, Me.docMengen, Me.docPreis, Me.docPDF, Me.docZUSTEXT_RTF1, Me.docZUSTEXT_RTF2, Me.docLiefer, Me.docARTIKEL, Me.docZert, Me.docZugeord, Me.docEUDR})
        Me.wvVertrag.LayoutMode = DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.TableLayout
        Me.wvVertrag.RootContainer.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.wvVertrag.Rows.AddRange(New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition() {Me.RowDefinition1, Me.RowDefinition2, Me.RowDefinition3, Me.RowDefinition4, Me.RowDefinition5, Me.RowDefinition6})
        '
        'docVertragKopf
        '
        Me.docVertragKopf.Caption = "Kopf$"
        Me.docVertragKopf.ColumnIndex = 1
        Me.docVertragKopf.ControlName = "docVertragKopf"
        Me.docVertragKopf.ControlTypeName = Nothing
        Me.docVertragKopf.ImageOptions.ImageKey = "header"
        Me.docVertragKopf.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docVertragKopf.Tag = "KOPF"
        '
        'docKunde
        '
        Me.docKunde.Caption = "Kunde$"
        Me.docKunde.ControlName = "docKunde"
        Me.docKunde.ControlTypeName = Nothing
        Me.docKunde.ImageOptions.ImageKey = "bo_mydetails"
        Me.docKunde.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docKunde.Tag = "KUNDE"
        '
        'docAbschlag
        '
        Me.docAbschlag.Caption = "Abschlag$"
        Me.docAbschlag.ColumnSpan = 2
        Me.docAbschlag.ControlName = "docAbschlag"
        Me.docAbschlag.ControlTypeName = Nothing
        Me.docAbschlag.Height = 128
        Me.docAbschlag.ImageOptions.ImageKey = "accounting"
        Me.docAbschlag.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docAbschlag.RowIndex = 4
        Me.docAbschlag.Tag = "ABSCHLAG"
        Me.docAbschlag.Width = 537
        '
        'docMengen
        '
        Me.docMengen.Caption = "Mengen$"
        Me.docMengen.ControlName = "docMengen"
        Me.docMengen.ControlTypeName = Nothing
        Me.docMengen.ImageOptions.ImageKey = "5quarters"
        Me.docMengen.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docMengen.RowIndex = 1
        Me.docMengen.RowSpan = 2
        Me.docMengen.Tag = "MENGEN"
        '
        'docPreis
        '
        Me.docPreis.Caption = "Preis$"
        Me.docPreis.ColumnIndex = 1
        Me.docPreis.ControlName = "docPreis"
        Me.docPreis.ControlTypeName = Nothing
        Me.docPreis.ImageOptions.ImageKey = "business_money"
        Me.docPreis.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docPreis.RowIndex = 1
        Me.docPreis.Tag = "PREIS"
        '
        'docPDF
        '
        Me.docPDF.Caption = "PDF$"
        Me.docPDF.ColumnIndex = 2
        Me.docPDF.ControlName = "docPDF"
        Me.docPDF.ControlTypeName = Nothing
        Me.docPDF.Height = 507
        Me.docPDF.ImageOptions.ImageKey = "documentpdf"
        Me.docPDF.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docPDF.RowIndex = 2
        Me.docPDF.RowSpan = 4
        Me.docPDF.Tag = "PDF"
        Me.docPDF.Width = 273
        '
        'docZUSTEXT_RTF1
        '
        Me.docZUSTEXT_RTF1.Caption = "Zus.Text RTF1$"
        Me.docZUSTEXT_RTF1.ControlName = "docZUSTEXT_RTF1"
        Me.docZUSTEXT_RTF1.ControlTypeName = Nothing
        Me.docZUSTEXT_RTF1.ImageOptions.ImageKey = "actions_comment"
        Me.docZUSTEXT_RTF1.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docZUSTEXT_RTF1.RowIndex = 5
        Me.docZUSTEXT_RTF1.Tag = "ZUSTEXT_RTF1"
        '
        'docZUSTEXT_RTF2
        '
        Me.docZUSTEXT_RTF2.Caption = "Zus.Text RTF2$"
        Me.docZUSTEXT_RTF2.ColumnIndex = 1
        Me.docZUSTEXT_RTF2.ControlName = "docZUSTEXT_RTF2"
        Me.docZUSTEXT_RTF2.ControlTypeName = Nothing
        Me.docZUSTEXT_RTF2.ImageOptions.ImageKey = "actions_comment"
        Me.docZUSTEXT_RTF2.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docZUSTEXT_RTF2.RowIndex = 5
        Me.docZUSTEXT_RTF2.Tag = "ZUSTEXT_RTF2"
        '
        'docLiefer
        '
        Me.docLiefer.Caption = "Solemengen/Lieferplan$"
        Me.docLiefer.ControlName = "docLiefer"
        Me.docLiefer.ControlTypeName = Nothing
        Me.docLiefer.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docLiefer.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.[False]
        Me.docLiefer.Properties.AllowFloat = DevExpress.Utils.DefaultBoolean.[False]
        Me.docLiefer.Tag = "LIEFER"
        '
        'docARTIKEL
        '
        Me.docARTIKEL.Caption = "Artikel$"
        Me.docARTIKEL.ColumnIndex = 1
        Me.docARTIKEL.ControlName = "docARTIKEL"
        Me.docARTIKEL.ControlTypeName = Nothing
        Me.docARTIKEL.ImageOptions.ImageKey = "bo_product_group"
        Me.docARTIKEL.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docARTIKEL.RowIndex = 2
        Me.docARTIKEL.Tag = "ARTIKEL"
        '
        'docZert
        '
        Me.docZert.Caption = "Zertifizierungen$"
        Me.docZert.ControlName = "docZert"
        Me.docZert.ControlTypeName = Nothing
        Me.docZert.ImageOptions.ImageKey = "employeequickexellece"
        Me.docZert.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docZert.RowIndex = 3
        Me.docZert.Tag = "ZERT"
        '
        'docZugeord
        '
        Me.docZugeord.Caption = "Zugeordnete Verträge$"
        Me.docZugeord.ColumnIndex = 2
        Me.docZugeord.ControlName = "docZugeord"
        Me.docZugeord.ControlTypeName = Nothing
        Me.docZugeord.ImageOptions.ImageKey = "employeequickwelcome"
        Me.docZugeord.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docZugeord.RowSpan = 2
        Me.docZugeord.Tag = "ZUGEORD"
        '
        'docEUDR
        '
        Me.docEUDR.Caption = "EUDR$"
        Me.docEUDR.ColumnIndex = 1
        Me.docEUDR.ControlName = "docEUDR"
        Me.docEUDR.ControlTypeName = Nothing
        Me.docEUDR.ImageOptions.ImageKey = "employeequickexellece"
        Me.docEUDR.Properties.AllowClose = DevExpress.Utils.DefaultBoolean.[False]
        Me.docEUDR.RowIndex = 3
        Me.docEUDR.Tag = "EUDR"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'F_Vertrag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1354, 1001)
        Me.Controls.Add(Me.rcVertrag)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Vertrag.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1346, 997)
        Me.Name = "F_Vertrag"
        Me.Ribbon = Me.rcVertrag
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Vertrag$"
        CType(Me.rcVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReportPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemToggleSwitch2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dmVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wvVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnDefinition1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnDefinition2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnDefinition3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docVertragKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docKunde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docAbschlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docMengen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docPreis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docPDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docZUSTEXT_RTF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docZUSTEXT_RTF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docLiefer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docARTIKEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docZert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docZugeord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.docEUDR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowDefinition6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
