Partial Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BRIRIVO_TA_Assistant))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.rcMain = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcIZ = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiAbout = New DevExpress.XtraBars.BarButtonItem()
        Me.bciFullView = New DevExpress.XtraBars.BarCheckItem()
        Me.bciFindenView = New DevExpress.XtraBars.BarCheckItem()
        Me.bsiModel_Spalten = New DevExpress.XtraBars.BarSubItem()
        Me.bsiModel_Selektion = New DevExpress.XtraBars.BarSubItem()
        Me.bbiResetDXconfig = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToImage = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSelektion = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiModelle = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiAnzahl = New DevExpress.XtraBars.BarStaticItem()
        Me.beiProgressBarMarq = New DevExpress.XtraBars.BarEditItem()
        Me.rimpbMain = New DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar()
        Me.beiProgressBar = New DevExpress.XtraBars.BarEditItem()
        Me.ripbMain = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.bbiTreeViewSpalten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiListViewSpalten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDelAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDel = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiTransportmittel = New DevExpress.XtraBars.BarSubItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichernSenden = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCopyRow = New DevExpress.XtraBars.BarButtonItem()
        Me.bciCopyOnlyNullValue = New DevExpress.XtraBars.BarCheckItem()
        Me.bsiDatumInterval = New DevExpress.XtraBars.BarSubItem()
        Me.beiDatumVon = New DevExpress.XtraBars.BarEditItem()
        Me.repDatumVon = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.beiDatumBis = New DevExpress.XtraBars.BarEditItem()
        Me.repDatumBis = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.bbiAbfuhrDatumSetzen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGruppieren = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGroupDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiMap = New DevExpress.XtraBars.BarCheckItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgVerfugbaresData = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgView = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSelektion = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpWeitereFunktionen = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgErweiterteVerzFunktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.rsbMain = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonGalleryBarItem1 = New DevExpress.XtraBars.RibbonGalleryBarItem()
        Me.sccIZ = New DevExpress.XtraEditors.SplitContainerControl()
        Me.tlIZ = New DevExpress.XtraTreeList.TreeList()
        Me.colKey = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.gcData = New DevExpress.XtraGrid.GridControl()
        Me.gvData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.pbBackgPicture = New System.Windows.Forms.PictureBox()
        Me.pmModelle = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.sccMain = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucTa = New ObneZo.ucGridTaAssitent()
        Me.sccMap = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ucMap = New ZenroRa.ucGMap()
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rimpbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDatumVon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDatumVon.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDatumBis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDatumBis.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccIZ.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccIZ.Panel1.SuspendLayout()
        CType(Me.sccIZ.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccIZ.Panel2.SuspendLayout()
        Me.sccIZ.SuspendLayout()
        CType(Me.tlIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBackgPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmModelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMain.Panel1.SuspendLayout()
        CType(Me.sccMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMain.Panel2.SuspendLayout()
        Me.sccMain.SuspendLayout()
        CType(Me.sccMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccMap.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMap.Panel1.SuspendLayout()
        CType(Me.sccMap.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMap.Panel2.SuspendLayout()
        Me.sccMap.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcMain
        '
        Me.rcMain.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcMain.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcMain.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Status", New System.Guid("eba3318e-4e8c-4d49-9f41-c5595caf8e37")), New DevExpress.XtraBars.BarManagerCategory("Tools und Infos", New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")), New DevExpress.XtraBars.BarManagerCategory("Aktionen", New System.Guid("8a36f528-0c62-456a-bce2-5b70a5a7250f")), New DevExpress.XtraBars.BarManagerCategory("Verwaltung", New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")), New DevExpress.XtraBars.BarManagerCategory("Export", New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")), New DevExpress.XtraBars.BarManagerCategory("Selektion", New System.Guid("fd32f6f1-654c-40d7-bc4d-b0440ec23e92"))})
        Me.rcMain.Controller = Me.badcIZ
        Me.rcMain.ExpandCollapseItem.Id = 0
        Me.rcMain.Images = Me.svgImageSmall
        Me.rcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcMain.ExpandCollapseItem, Me.bbiAbout, Me.bciFullView, Me.bciFindenView, Me.bsiModel_Spalten, Me.bsiModel_Selektion, Me.bbiResetDXconfig, Me.bbiPrintPreview, Me.bbiExport, Me.bbiExportToPDF, Me.bbiExportToXML, Me.bbiExportToHTML, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToXLSX, Me.bbiExportToRTF, Me.bbiExportToImage, Me.bbiExportToText, Me.bbiSelektion, Me.bbiModelle, Me.bsiAnzahl, Me.beiProgressBarMarq, Me.beiProgressBar, Me.bbiTreeViewSpalten, Me.bbiListViewSpalten, Me.bbiAbbrechen, Me.bbiDelAll, Me.bbiAdd, Me.bbiAddAll, Me.bbiDel, Me.bsiTransportmittel, Me.bbiSpeichern, Me.bbiSpeichernSenden, Me.bbiCopyRow, Me.bciCopyOnlyNullValue, Me.bsiDatumInterval, Me.beiDatumVon, Me.beiDatumBis, Me.bbiAbfuhrDatumSetzen, Me.bbiGruppieren, Me.bbiGroupDelete, Me.bbiMap})
        Me.rcMain.LargeImages = Me.svgImageLarge
        Me.rcMain.Location = New System.Drawing.Point(0, 0)
        Me.rcMain.MaxItemId = 21
        Me.rcMain.Name = "rcMain"
        Me.rcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpWeitereFunktionen, Me.rpExport})
        Me.rcMain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.rimpbMain, Me.ripbMain, Me.RepositoryItemDateEdit1, Me.RepositoryItemDateEdit2, Me.repDatumVon, Me.repDatumBis})
        Me.rcMain.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcMain.Size = New System.Drawing.Size(1014, 158)
        Me.rcMain.StatusBar = Me.rsbMain
        '
        'badcIZ
        '
        Me.badcIZ.PaintStyleName = "Skin"
        Me.badcIZ.PropertiesBar.AllowLinkLighting = False
        Me.badcIZ.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        'bbiAbout
        '
        Me.bbiAbout.Caption = "About"
        Me.bbiAbout.CategoryGuid = New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")
        Me.bbiAbout.Description = "About this application..."
        Me.bbiAbout.Id = 13
        Me.bbiAbout.Name = "bbiAbout"
        '
        'bciFullView
        '
        Me.bciFullView.Caption = "Full-Window Mode$"
        Me.bciFullView.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bciFullView.Id = 19
        Me.bciFullView.ImageOptions.ImageKey = "actions_fullscreen"
        Me.bciFullView.ImageOptions.LargeImageKey = "actions_fullscreen"
        Me.bciFullView.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F11)
        Me.bciFullView.Name = "bciFullView"
        '
        'bciFindenView
        '
        Me.bciFindenView.AccessibleDescription = "Filter Box"
        Me.bciFindenView.BindableChecked = True
        Me.bciFindenView.Caption = "Finden Box$"
        Me.bciFindenView.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bciFindenView.Checked = True
        Me.bciFindenView.Id = 20
        Me.bciFindenView.ImageOptions.ImageKey = "actions_zoom"
        Me.bciFindenView.ImageOptions.LargeImageKey = "actions_zoom"
        Me.bciFindenView.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F3)
        Me.bciFindenView.Name = "bciFindenView"
        '
        'bsiModel_Spalten
        '
        Me.bsiModel_Spalten.Caption = "Modelle$"
        Me.bsiModel_Spalten.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bsiModel_Spalten.Id = 22
        Me.bsiModel_Spalten.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bsiModel_Spalten.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bsiModel_Spalten.Name = "bsiModel_Spalten"
        '
        'bsiModel_Selektion
        '
        Me.bsiModel_Selektion.Caption = "Modelle$"
        Me.bsiModel_Selektion.CategoryGuid = New System.Guid("fd32f6f1-654c-40d7-bc4d-b0440ec23e92")
        Me.bsiModel_Selektion.Id = 23
        Me.bsiModel_Selektion.ImageOptions.ImageKey = "crossdatasourcefiltering"
        Me.bsiModel_Selektion.ImageOptions.LargeImageKey = "crossdatasourcefiltering"
        Me.bsiModel_Selektion.Name = "bsiModel_Selektion"
        '
        'bbiResetDXconfig
        '
        Me.bbiResetDXconfig.Caption = "Reset$"
        Me.bbiResetDXconfig.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bbiResetDXconfig.Id = 24
        Me.bbiResetDXconfig.ImageOptions.ImageKey = "resetrange"
        Me.bbiResetDXconfig.ImageOptions.LargeImageKey = "resetrange"
        Me.bbiResetDXconfig.Name = "bbiResetDXconfig"
        '
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druck Preview$"
        Me.bbiPrintPreview.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiPrintPreview.Id = 25
        Me.bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
        Me.bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
        Me.bbiPrintPreview.Name = "bbiPrintPreview"
        '
        'bbiExport
        '
        Me.bbiExport.ActAsDropDown = True
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExport.Caption = "Export$"
        Me.bbiExport.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExport.DropDownControl = Me.pmExport
        Me.bbiExport.Id = 27
        Me.bbiExport.ImageOptions.ImageKey = "exportas"
        Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
        Me.bbiExport.Name = "bbiExport"
        '
        'pmExport
        '
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToImage)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcMain
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToHTML.Id = 39
        Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        Me.bbiExportToHTML.Tag = "AllowQuickAccess"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export to XLS"
        Me.bbiExportToXLS.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToXLS.Description = "Microsoft Excel Document"
        Me.bbiExportToXLS.Id = 41
        Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        Me.bbiExportToXLS.Tag = "AllowQuickAccess"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export to XLSX"
        Me.bbiExportToXLSX.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToXLSX.Description = "Microsoft Excel Document (Office 2007,2010)"
        Me.bbiExportToXLSX.Id = 42
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        Me.bbiExportToXLSX.Tag = "AllowQuickAccess"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToRTF.Id = 43
        Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        Me.bbiExportToRTF.Tag = "AllowQuickAccess"
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export to PDF"
        Me.bbiExportToPDF.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToPDF.Id = 37
        Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        Me.bbiExportToPDF.Tag = "AllowQuickAccess"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToMHT.Id = 40
        Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        Me.bbiExportToMHT.Tag = "AllowQuickAccess"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text"
        Me.bbiExportToText.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToText.Id = 45
        Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
        Me.bbiExportToText.Name = "bbiExportToText"
        Me.bbiExportToText.Tag = "AllowQuickAccess"
        '
        'bbiExportToXML
        '
        Me.bbiExportToXML.Caption = "Export to XML"
        Me.bbiExportToXML.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToXML.Enabled = False
        Me.bbiExportToXML.Id = 38
        Me.bbiExportToXML.Name = "bbiExportToXML"
        Me.bbiExportToXML.Tag = "AllowQuickAccess"
        '
        'bbiExportToImage
        '
        Me.bbiExportToImage.Caption = "Export to Image"
        Me.bbiExportToImage.CategoryGuid = New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")
        Me.bbiExportToImage.Enabled = False
        Me.bbiExportToImage.Id = 44
        Me.bbiExportToImage.Name = "bbiExportToImage"
        Me.bbiExportToImage.Tag = "AllowQuickAccess"
        '
        'bbiSelektion
        '
        Me.bbiSelektion.Caption = "Selektion  einstellen$"
        Me.bbiSelektion.CategoryGuid = New System.Guid("fd32f6f1-654c-40d7-bc4d-b0440ec23e92")
        Me.bbiSelektion.Id = 52
        Me.bbiSelektion.ImageOptions.ImageKey = "editfilter"
        Me.bbiSelektion.ImageOptions.LargeImageKey = "editfilter"
        Me.bbiSelektion.Name = "bbiSelektion"
        '
        'bbiModelle
        '
        Me.bbiModelle.Caption = "Modelle einstellen$"
        Me.bbiModelle.CategoryGuid = New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")
        Me.bbiModelle.Id = 58
        Me.bbiModelle.ImageOptions.ImageKey = "saveas"
        Me.bbiModelle.ImageOptions.LargeImageKey = "saveas"
        Me.bbiModelle.Name = "bbiModelle"
        '
        'bsiAnzahl
        '
        Me.bsiAnzahl.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        Me.bsiAnzahl.Caption = "<B>Anzahl:</B> 0"
        Me.bsiAnzahl.CategoryGuid = New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")
        Me.bsiAnzahl.Id = 64
        Me.bsiAnzahl.Name = "bsiAnzahl"
        ToolTipTitleItem1.Text = "Kubatur Info"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Calculated total Kubatur of selected TV node"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Calculated in Fm"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.bsiAnzahl.SuperTip = SuperToolTip1
        '
        'beiProgressBarMarq
        '
        Me.beiProgressBarMarq.CategoryGuid = New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")
        Me.beiProgressBarMarq.Edit = Me.rimpbMain
        Me.beiProgressBarMarq.EditValue = CType(100, Short)
        Me.beiProgressBarMarq.EditWidth = 100
        Me.beiProgressBarMarq.Id = 66
        Me.beiProgressBarMarq.Name = "beiProgressBarMarq"
        Me.beiProgressBarMarq.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'rimpbMain
        '
        Me.rimpbMain.Name = "rimpbMain"
        Me.rimpbMain.Stopped = True
        '
        'beiProgressBar
        '
        Me.beiProgressBar.CategoryGuid = New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")
        Me.beiProgressBar.Edit = Me.ripbMain
        Me.beiProgressBar.EditWidth = 100
        Me.beiProgressBar.Id = 67
        Me.beiProgressBar.Name = "beiProgressBar"
        Me.beiProgressBar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ripbMain
        '
        Me.ripbMain.Name = "ripbMain"
        '
        'bbiTreeViewSpalten
        '
        Me.bbiTreeViewSpalten.Caption = "tv Spalten$"
        Me.bbiTreeViewSpalten.Id = 71
        Me.bbiTreeViewSpalten.ImageOptions.ImageKey = "folderpanel"
        Me.bbiTreeViewSpalten.ImageOptions.LargeImageKey = "folderpanel"
        Me.bbiTreeViewSpalten.Name = "bbiTreeViewSpalten"
        '
        'bbiListViewSpalten
        '
        Me.bbiListViewSpalten.Caption = "lv Spalten$"
        Me.bbiListViewSpalten.Id = 72
        Me.bbiListViewSpalten.ImageOptions.ImageKey = "datapanel"
        Me.bbiListViewSpalten.ImageOptions.LargeImageKey = "datapanel"
        Me.bbiListViewSpalten.Name = "bbiListViewSpalten"
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 74
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiDelAll
        '
        Me.bbiDelAll.Caption = "Alles löschen$"
        Me.bbiDelAll.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiDelAll.Id = 101
        Me.bbiDelAll.ImageOptions.ImageKey = "deletetable"
        Me.bbiDelAll.ImageOptions.LargeImageKey = "deletetable"
        Me.bbiDelAll.Name = "bbiDelAll"
        '
        'bbiAdd
        '
        Me.bbiAdd.Caption = "Einfügen$"
        Me.bbiAdd.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAdd.Id = 102
        Me.bbiAdd.ImageOptions.ImageKey = "inserttablecells"
        Me.bbiAdd.ImageOptions.LargeImageKey = "inserttablecells"
        Me.bbiAdd.Name = "bbiAdd"
        '
        'bbiAddAll
        '
        Me.bbiAddAll.Caption = "Einfügen alles$"
        Me.bbiAddAll.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAddAll.Id = 103
        Me.bbiAddAll.ImageOptions.ImageKey = "drilldown"
        Me.bbiAddAll.ImageOptions.LargeImageKey = "drilldown"
        Me.bbiAddAll.Name = "bbiAddAll"
        '
        'bbiDel
        '
        Me.bbiDel.Caption = "Löschen$"
        Me.bbiDel.Id = 3
        Me.bbiDel.ImageOptions.ImageKey = "actions_trash"
        Me.bbiDel.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiDel.Name = "bbiDel"
        '
        'bsiTransportmittel
        '
        Me.bsiTransportmittel.Caption = "Transportmittel$"
        Me.bsiTransportmittel.Id = 4
        Me.bsiTransportmittel.Name = "bsiTransportmittel"
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 5
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        '
        'bbiSpeichernSenden
        '
        Me.bbiSpeichernSenden.Caption = "Speichern && Senden$"
        Me.bbiSpeichernSenden.CausesValidation = True
        Me.bbiSpeichernSenden.Id = 6
        Me.bbiSpeichernSenden.ImageOptions.ImageKey = "saveas"
        Me.bbiSpeichernSenden.ImageOptions.LargeImageKey = "saveas"
        Me.bbiSpeichernSenden.Name = "bbiSpeichernSenden"
        '
        'bbiCopyRow
        '
        Me.bbiCopyRow.Caption = "Wert kopieren$"
        Me.bbiCopyRow.Id = 7
        Me.bbiCopyRow.ImageOptions.ImageKey = "copy"
        Me.bbiCopyRow.ImageOptions.LargeImageKey = "copy"
        Me.bbiCopyRow.Name = "bbiCopyRow"
        '
        'bciCopyOnlyNullValue
        '
        Me.bciCopyOnlyNullValue.BindableChecked = True
        Me.bciCopyOnlyNullValue.Caption = "nur leere Felder ausfüllen$"
        Me.bciCopyOnlyNullValue.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciCopyOnlyNullValue.Checked = True
        Me.bciCopyOnlyNullValue.Id = 8
        Me.bciCopyOnlyNullValue.Name = "bciCopyOnlyNullValue"
        '
        'bsiDatumInterval
        '
        Me.bsiDatumInterval.Caption = "Interval$"
        Me.bsiDatumInterval.Id = 12
        Me.bsiDatumInterval.Name = "bsiDatumInterval"
        '
        'beiDatumVon
        '
        Me.beiDatumVon.Caption = "DatumVon$"
        Me.beiDatumVon.CaptionAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.beiDatumVon.Edit = Me.repDatumVon
        Me.beiDatumVon.EditWidth = 200
        Me.beiDatumVon.Id = 13
        Me.beiDatumVon.Name = "beiDatumVon"
        '
        'repDatumVon
        '
        Me.repDatumVon.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.repDatumVon.AutoHeight = False
        Me.repDatumVon.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repDatumVon.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repDatumVon.Name = "repDatumVon"
        Me.repDatumVon.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'beiDatumBis
        '
        Me.beiDatumBis.Caption = "DatumBis$"
        Me.beiDatumBis.CaptionAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.beiDatumBis.Edit = Me.repDatumBis
        Me.beiDatumBis.EditWidth = 200
        Me.beiDatumBis.Id = 14
        Me.beiDatumBis.Name = "beiDatumBis"
        '
        'repDatumBis
        '
        Me.repDatumBis.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.repDatumBis.AutoHeight = False
        Me.repDatumBis.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repDatumBis.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repDatumBis.Name = "repDatumBis"
        Me.repDatumBis.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'bbiAbfuhrDatumSetzen
        '
        Me.bbiAbfuhrDatumSetzen.Caption = "Abfuhrdatum setzen$ "
        Me.bbiAbfuhrDatumSetzen.Id = 15
        Me.bbiAbfuhrDatumSetzen.ImageOptions.ImageKey = "shortdate"
        Me.bbiAbfuhrDatumSetzen.ImageOptions.LargeImageKey = "shortdate"
        Me.bbiAbfuhrDatumSetzen.Name = "bbiAbfuhrDatumSetzen"
        '
        'bbiGruppieren
        '
        Me.bbiGruppieren.Caption = "Gruppieren$"
        Me.bbiGruppieren.Id = 16
        Me.bbiGruppieren.ImageOptions.ImageKey = "group"
        Me.bbiGruppieren.ImageOptions.LargeImageKey = "group"
        Me.bbiGruppieren.Name = "bbiGruppieren"
        '
        'bbiGroupDelete
        '
        Me.bbiGroupDelete.Caption = "Grupierung loschen$"
        Me.bbiGroupDelete.Id = 17
        Me.bbiGroupDelete.ImageOptions.ImageKey = "ungroup"
        Me.bbiGroupDelete.ImageOptions.LargeImageKey = "ungroup"
        Me.bbiGroupDelete.Name = "bbiGroupDelete"
        '
        'bbiMap
        '
        Me.bbiMap.Caption = "Karte$"
        Me.bbiMap.Id = 18
        Me.bbiMap.ImageOptions.ImageKey = "business_world"
        Me.bbiMap.ImageOptions.LargeImageKey = "business_world"
        Me.bbiMap.Name = "bbiMap"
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgVerfugbaresData, Me.rpgView, Me.rpgSelektion, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.AllowTextClipping = False
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernSenden)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bsiTransportmittel)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bsiDatumInterval, True)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.beiDatumVon)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.beiDatumBis)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbfuhrDatumSetzen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAdd, True)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAddAll)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiDel)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiDelAll)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCopyRow, True)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciCopyOnlyNullValue)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiGruppieren)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiGroupDelete)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiMap, True)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgVerfugbaresData
        '
        Me.rpgVerfugbaresData.AllowTextClipping = False
        Me.rpgVerfugbaresData.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgVerfugbaresData.ItemLinks.Add(Me.bbiTreeViewSpalten)
        Me.rpgVerfugbaresData.ItemLinks.Add(Me.bbiListViewSpalten)
        Me.rpgVerfugbaresData.Name = "rpgVerfugbaresData"
        Me.rpgVerfugbaresData.Text = "Verfügbares Data$"
        '
        'rpgView
        '
        Me.rpgView.ItemLinks.Add(Me.bbiModelle, True)
        Me.rpgView.ItemLinks.Add(Me.bsiModel_Spalten)
        Me.rpgView.Name = "rpgView"
        Me.rpgView.Text = "Konfiguration des Verzeichnisses$"
        '
        'rpgSelektion
        '
        Me.rpgSelektion.ItemLinks.Add(Me.bbiSelektion)
        Me.rpgSelektion.ItemLinks.Add(Me.bsiModel_Selektion)
        Me.rpgSelektion.Name = "rpgSelektion"
        Me.rpgSelektion.Text = "Selektion und Modelle$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        '
        'rpWeitereFunktionen
        '
        Me.rpWeitereFunktionen.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgErweiterteVerzFunktionen})
        Me.rpWeitereFunktionen.Name = "rpWeitereFunktionen"
        Me.rpWeitereFunktionen.Text = "Weitere Funktionen$"
        '
        'rpgErweiterteVerzFunktionen
        '
        Me.rpgErweiterteVerzFunktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgErweiterteVerzFunktionen.ItemLinks.Add(Me.bciFullView)
        Me.rpgErweiterteVerzFunktionen.ItemLinks.Add(Me.bciFindenView)
        Me.rpgErweiterteVerzFunktionen.ItemLinks.Add(Me.bbiResetDXconfig)
        Me.rpgErweiterteVerzFunktionen.Name = "rpgErweiterteVerzFunktionen"
        Me.rpgErweiterteVerzFunktionen.Text = "Erweiterte Verzeichnisfunktionen$"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgExport
        '
        Me.rpgExport.ItemLinks.Add(Me.bbiPrintPreview)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarDateEditing = False
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        '
        'rsbMain
        '
        Me.rsbMain.ItemLinks.Add(Me.bsiAnzahl)
        Me.rsbMain.ItemLinks.Add(Me.beiProgressBarMarq, True)
        Me.rsbMain.ItemLinks.Add(Me.beiProgressBar)
        Me.rsbMain.Location = New System.Drawing.Point(0, 620)
        Me.rsbMain.Name = "rsbMain"
        Me.rsbMain.Ribbon = Me.rcMain
        Me.rsbMain.Size = New System.Drawing.Size(1014, 24)
        '
        'RibbonGalleryBarItem1
        '
        Me.RibbonGalleryBarItem1.Caption = "InplaceGallery1"
        Me.RibbonGalleryBarItem1.CategoryGuid = New System.Guid("eba3318e-4e8c-4d49-9f41-c5595caf8e37")
        Me.RibbonGalleryBarItem1.Id = 7
        Me.RibbonGalleryBarItem1.Name = "RibbonGalleryBarItem1"
        '
        'sccIZ
        '
        Me.sccIZ.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.sccIZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccIZ.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.sccIZ.Location = New System.Drawing.Point(0, 0)
        Me.sccIZ.Name = "sccIZ"
        '
        'sccIZ.Panel1
        '
        Me.sccIZ.Panel1.Controls.Add(Me.tlIZ)
        Me.sccIZ.Panel1.Text = "sgpTV"
        '
        'sccIZ.Panel2
        '
        Me.sccIZ.Panel2.Controls.Add(Me.gcData)
        Me.sccIZ.Panel2.Controls.Add(Me.pbBackgPicture)
        Me.sccIZ.Panel2.Text = "sgpLV"
        Me.sccIZ.Size = New System.Drawing.Size(573, 306)
        Me.sccIZ.SplitterPosition = 117
        Me.sccIZ.TabIndex = 5
        Me.sccIZ.Text = "sccIZ"
        '
        'tlIZ
        '
        Me.tlIZ.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colKey})
        Me.tlIZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlIZ.Location = New System.Drawing.Point(0, 0)
        Me.tlIZ.Name = "tlIZ"
        Me.tlIZ.OptionsBehavior.AutoChangeParent = False
        Me.tlIZ.OptionsBehavior.AutoNodeHeight = False
        Me.tlIZ.OptionsBehavior.AutoSelectAllInEditor = False
        Me.tlIZ.OptionsBehavior.CloseEditorOnLostFocus = False
        Me.tlIZ.OptionsBehavior.Editable = False
        Me.tlIZ.OptionsBehavior.ResizeNodes = False
        Me.tlIZ.OptionsBehavior.SmartMouseHover = False
        Me.tlIZ.OptionsMenu.EnableFooterMenu = False
        Me.tlIZ.OptionsPrint.PrintHorzLines = False
        Me.tlIZ.OptionsPrint.PrintVertLines = False
        Me.tlIZ.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tlIZ.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.tlIZ.OptionsView.ShowHorzLines = False
        Me.tlIZ.OptionsView.ShowIndicator = False
        Me.tlIZ.OptionsView.ShowSummaryFooter = True
        Me.tlIZ.OptionsView.ShowVertLines = False
        Me.tlIZ.Size = New System.Drawing.Size(117, 306)
        Me.tlIZ.TabIndex = 15
        Me.tlIZ.Visible = False
        '
        'colKey
        '
        Me.colKey.MinWidth = 33
        Me.colKey.Name = "colKey"
        Me.colKey.OptionsColumn.AllowEdit = False
        Me.colKey.OptionsColumn.AllowMove = False
        Me.colKey.OptionsColumn.AllowSort = False
        Me.colKey.OptionsColumn.ReadOnly = True
        Me.colKey.SummaryFooterStrFormat = "Count keys = {0}"
        Me.colKey.Visible = True
        Me.colKey.VisibleIndex = 0
        Me.colKey.Width = 120
        '
        'gcData
        '
        Me.gcData.AccessibleDescription = ""
        Me.gcData.AllowDrop = True
        Me.gcData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcData.Location = New System.Drawing.Point(0, 0)
        Me.gcData.MainView = Me.gvData
        Me.gcData.Name = "gcData"
        Me.gcData.Size = New System.Drawing.Size(446, 306)
        Me.gcData.TabIndex = 19
        Me.gcData.UseEmbeddedNavigator = True
        Me.gcData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvData})
        '
        'gvData
        '
        Me.gvData.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.gvData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvData.FooterPanelHeight = 20
        Me.gvData.GridControl = Me.gcData
        Me.gvData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvData.Name = "gvData"
        Me.gvData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvData.OptionsBehavior.Editable = False
        Me.gvData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvData.OptionsFind.AlwaysVisible = True
        Me.gvData.OptionsFind.ShowCloseButton = False
        Me.gvData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvData.OptionsLayout.StoreAllOptions = True
        Me.gvData.OptionsLayout.StoreAppearance = True
        Me.gvData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvData.OptionsPrint.AutoWidth = False
        Me.gvData.OptionsPrint.PrintDetails = True
        Me.gvData.OptionsPrint.PrintFilterInfo = True
        Me.gvData.OptionsPrint.PrintPreview = True
        Me.gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvData.OptionsSelection.MultiSelect = True
        Me.gvData.OptionsView.ColumnAutoWidth = False
        Me.gvData.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.gvData.OptionsView.ShowAutoFilterRow = True
        Me.gvData.OptionsView.ShowFooter = True
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "GridColumn2"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "GridColumn3"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'pbBackgPicture
        '
        Me.pbBackgPicture.Image = CType(resources.GetObject("pbBackgPicture.Image"), System.Drawing.Image)
        Me.pbBackgPicture.InitialImage = CType(resources.GetObject("pbBackgPicture.InitialImage"), System.Drawing.Image)
        Me.pbBackgPicture.Location = New System.Drawing.Point(375, 216)
        Me.pbBackgPicture.Name = "pbBackgPicture"
        Me.pbBackgPicture.Size = New System.Drawing.Size(96, 60)
        Me.pbBackgPicture.TabIndex = 20
        Me.pbBackgPicture.TabStop = False
        Me.pbBackgPicture.Visible = False
        '
        'pmModelle
        '
        Me.pmModelle.Name = "pmModelle"
        Me.pmModelle.Ribbon = Me.rcMain
        '
        'sccMain
        '
        Me.sccMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccMain.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.sccMain.Horizontal = False
        Me.sccMain.Location = New System.Drawing.Point(5, 5)
        Me.sccMain.Name = "sccMain"
        '
        'sccMain.Panel1
        '
        Me.sccMain.Panel1.Controls.Add(Me.sccIZ)
        Me.sccMain.Panel1.Text = "Panel1"
        '
        'sccMain.Panel2
        '
        Me.sccMain.Panel2.Controls.Add(Me.ucTa)
        Me.sccMain.Panel2.MinSize = 100
        Me.sccMain.Panel2.Text = "Panel2"
        Me.sccMain.Size = New System.Drawing.Size(573, 452)
        Me.sccMain.SplitterPosition = 306
        Me.sccMain.TabIndex = 8
        Me.sccMain.Text = "SplitContainerControl1"
        '
        'ucTa
        '
        Me.ucTa.datatableTA = Nothing
        Me.ucTa.DatumLieferBis = New Date?()
        Me.ucTa.DatumLieferVon = New Date?()
        Me.ucTa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucTa.Location = New System.Drawing.Point(0, 0)
        Me.ucTa.Name = "ucTa"
        Me.ucTa.ReplaceOnlyNullValues = True
        Me.ucTa.Size = New System.Drawing.Size(573, 136)
        Me.ucTa.TabIndex = 22
        '
        'sccMap
        '
        Me.sccMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccMap.Location = New System.Drawing.Point(0, 158)
        Me.sccMap.Name = "sccMap"
        '
        'sccMap.Panel1
        '
        Me.sccMap.Panel1.Controls.Add(Me.sccMain)
        Me.sccMap.Panel1.MinSize = 400
        Me.sccMap.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.sccMap.Panel1.Text = "Panel1"
        '
        'sccMap.Panel2
        '
        Me.sccMap.Panel2.Controls.Add(Me.ucMap)
        Me.sccMap.Panel2.MinSize = 250
        Me.sccMap.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.sccMap.Panel2.Text = "Panel2"
        Me.sccMap.Size = New System.Drawing.Size(1014, 462)
        Me.sccMap.SplitterPosition = 583
        Me.sccMap.TabIndex = 11
        '
        'ucMap
        '
        Me.ucMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucMap.Location = New System.Drawing.Point(5, 5)
        Me.ucMap.Name = "ucMap"
        Me.ucMap.Size = New System.Drawing.Size(411, 452)
        Me.ucMap.TabIndex = 0
        '
        'F_BRIRIVO_TA_Assistant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 644)
        Me.Controls.Add(Me.sccMap)
        Me.Controls.Add(Me.rcMain)
        Me.Controls.Add(Me.rsbMain)
        Me.IconOptions.Icon = CType(resources.GetObject("F_BRIRIVO_TA_Assistant.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1014, 644)
        Me.Name = "F_BRIRIVO_TA_Assistant"
        Me.Ribbon = Me.rcMain
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.rsbMain
        Me.Tag = " "
        Me.Text = "Transportauftrag$"
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcIZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rimpbMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripbMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDatumVon.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDatumVon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDatumBis.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDatumBis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sccIZ.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccIZ.Panel1.ResumeLayout(False)
        CType(Me.sccIZ.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccIZ.Panel2.ResumeLayout(False)
        CType(Me.sccIZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccIZ.ResumeLayout(False)
        CType(Me.tlIZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBackgPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmModelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sccMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.Panel1.ResumeLayout(False)
        CType(Me.sccMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.Panel2.ResumeLayout(False)
        CType(Me.sccMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.ResumeLayout(False)
        CType(Me.sccMap.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMap.Panel1.ResumeLayout(False)
        CType(Me.sccMap.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMap.Panel2.ResumeLayout(False)
        CType(Me.sccMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMap.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
