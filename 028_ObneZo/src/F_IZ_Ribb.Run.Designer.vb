Partial Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wichtig: Für den Designer ist die folgende Prozedur erforderlich.
    'Das Bearbeiten ist nur unter Verwendung des Windows Form-Designers möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_IZ_Ribb))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Me.rcMain = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.badcIZ = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiAbout = New DevExpress.XtraBars.BarButtonItem
        Me.bciFullView = New DevExpress.XtraBars.BarCheckItem
        Me.bciFindenView = New DevExpress.XtraBars.BarCheckItem
        Me.bsiModel_Spalten = New DevExpress.XtraBars.BarSubItem
        Me.bsiModel_Selektion = New DevExpress.XtraBars.BarSubItem
        Me.bbiResetDXconfig = New DevExpress.XtraBars.BarButtonItem
        Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToXML = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToImage = New DevExpress.XtraBars.BarButtonItem
        Me.bbiSelektion = New DevExpress.XtraBars.BarButtonItem
        Me.bbiSelektionKI = New DevExpress.XtraBars.BarButtonItem
        Me.bbiModelle = New DevExpress.XtraBars.BarButtonItem
        Me.bsiAnzahl = New DevExpress.XtraBars.BarStaticItem
        Me.beiProgressBarMarq = New DevExpress.XtraBars.BarEditItem
        Me.rimpbMain = New DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
        Me.beiProgressBar = New DevExpress.XtraBars.BarEditItem
        Me.ripbMain = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.bbiTreeViewSpalten = New DevExpress.XtraBars.BarButtonItem
        Me.bbiListViewSpalten = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExcel = New DevExpress.XtraBars.BarButtonItem
        Me.pmExcelVorlage = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAdr = New DevExpress.XtraBars.BarButtonItem
        Me.bbiHab = New DevExpress.XtraBars.BarButtonItem
        Me.bbiLvSpaltenAusgewahlte = New DevExpress.XtraBars.BarButtonItem
        Me.bbiKombiModel = New DevExpress.XtraBars.BarButtonItem
        Me.bsiKombiModell = New DevExpress.XtraBars.BarSubItem
        Me.bciGruppieren = New DevExpress.XtraBars.BarCheckItem
        Me.bciSpaltenWieOben = New DevExpress.XtraBars.BarCheckItem
        Me.bbiWeiter = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCoordinateAll = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCoordinateSel = New DevExpress.XtraBars.BarButtonItem
        Me.bbiiStammLoschen = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAllesLoschen = New DevExpress.XtraBars.BarButtonItem
        Me.bbiEinfugen = New DevExpress.XtraBars.BarButtonItem
        Me.bbiEinfugenAlles = New DevExpress.XtraBars.BarButtonItem
        Me.bbiStapelAufteilen = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAufnahProt = New DevExpress.XtraBars.BarButtonItem
        Me.bsiZwischenSumme = New DevExpress.XtraBars.BarSubItem
        Me.bsiWhere = New DevExpress.XtraBars.BarStaticItem
        Me.bbiKLRRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.bbiGridFilteringUI = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAIChat = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAIChatGridTooling = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAIAssistant = New DevExpress.XtraBars.BarButtonItem
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgVerfugbaresData = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgAusgewahltesData = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgView = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgSelektion = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgKombiModel = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpWeitereFunktionen = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgErweiterteVerzFunktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.rsbMain = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.RibbonGalleryBarItem1 = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.sccIZ = New DevExpress.XtraEditors.SplitContainerControl
        Me.tlIZ = New DevExpress.XtraTreeList.TreeList
        Me.colKey = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.gcIZ = New DevExpress.XtraGrid.GridControl
        Me.gvIZ = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.pbBackgPicture = New System.Windows.Forms.PictureBox
        Me.pmModelle = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.sccMain = New DevExpress.XtraEditors.SplitContainerControl
        Me.gcIZ2 = New DevExpress.XtraGrid.GridControl
        Me.gvIZ2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gridBM = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.bbiAIChatDx = New DevExpress.XtraBars.BarButtonItem
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rimpbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ripbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExcelVorlage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccIZ.Panel1.SuspendLayout()
        CType(Me.sccIZ.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccIZ.Panel2.SuspendLayout()
        CType(Me.sccIZ.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccIZ.SuspendLayout()
        CType(Me.tlIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvIZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBackgPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmModelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMain.Panel1.SuspendLayout()
        CType(Me.sccMain.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMain.Panel2.SuspendLayout()
        CType(Me.sccMain.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMain.SuspendLayout()
        CType(Me.gcIZ2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvIZ2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridBM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcMain
        '
        Me.rcMain.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcMain.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcMain.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Status", New System.Guid("eba3318e-4e8c-4d49-9f41-c5595caf8e37")), New DevExpress.XtraBars.BarManagerCategory("Tools und Infos", New System.Guid("223e56a0-eb9c-455e-8f11-e72a49e6998f")), New DevExpress.XtraBars.BarManagerCategory("Aktionen", New System.Guid("8a36f528-0c62-456a-bce2-5b70a5a7250f")), New DevExpress.XtraBars.BarManagerCategory("Verwaltung", New System.Guid("4197e762-a0b7-42b4-8416-6e6746efadfe")), New DevExpress.XtraBars.BarManagerCategory("Export", New System.Guid("d0672d0c-6bf9-46a2-b42a-cb5b67e5a2f6")), New DevExpress.XtraBars.BarManagerCategory("Selektion", New System.Guid("fd32f6f1-654c-40d7-bc4d-b0440ec23e92"))})
        Me.rcMain.Controller = Me.badcIZ
        Me.rcMain.ExpandCollapseItem.Id = 0
        Me.rcMain.Images = Me.svgImageSmall
        Me.rcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcMain.ExpandCollapseItem, Me.bbiAbout, Me.bciFullView, Me.bciFindenView, Me.bsiModel_Spalten, Me.bsiModel_Selektion, Me.bbiResetDXconfig, Me.bbiPrintPreview, Me.bbiExport, Me.bbiExportToPDF, Me.bbiExportToXML, Me.bbiExportToHTML, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToXLSX, Me.bbiExportToRTF, Me.bbiExportToImage, Me.bbiExportToText, Me.bbiSelektion, Me.bbiModelle, Me.bsiAnzahl, Me.beiProgressBarMarq, Me.beiProgressBar, Me.bbiTreeViewSpalten, Me.bbiListViewSpalten, Me.bbiExcel, Me.bbiClose, Me.bbiAdr, Me.bbiHab, Me.bbiLvSpaltenAusgewahlte, Me.bbiKombiModel, Me.bsiKombiModell, Me.bciGruppieren, Me.bciSpaltenWieOben, Me.bbiWeiter, Me.bbiCoordinateAll, Me.bbiCoordinateSel, Me.bbiiStammLoschen, Me.bbiAllesLoschen, Me.bbiEinfugen, Me.bbiEinfugenAlles, Me.bbiStapelAufteilen, Me.bbiAufnahProt, Me.bsiZwischenSumme, Me.bsiWhere, Me.bbiKLRRefresh, Me.bbiGridFilteringUI, Me.bbiAIChat, Me.bbiAIChatGridTooling, Me.bbiAIChatDx, Me.bbiAIAssistant, Me.bbiSelektionKI})
        Me.rcMain.LargeImages = Me.svgImageLarge
        Me.rcMain.Location = New System.Drawing.Point(0, 0)
        Me.rcMain.MaxItemId = 10
        Me.rcMain.Name = "rcMain"
        Me.rcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpWeitereFunktionen, Me.rpExport})
        Me.rcMain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.rimpbMain, Me.ripbMain})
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
        Me.svgImageSmall.Add("AI", "MidetorSVGImageGallery.Icons.AI.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("AIAnalyze", "MidetorSVGImageGallery.Icons.AIAnalyze.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("AIAnimation", "MidetorSVGImageGallery.Icons.AIAnimation.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("AIData", "MidetorSVGImageGallery.Icons.AIData.svg", "MidetorSVGImageGallery")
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
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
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
        'bbiSelektionKI
        '
        Me.bbiSelektionKI.Caption = "KI-Selektion$"
        Me.bbiSelektionKI.Id = 127
        Me.bbiSelektionKI.ImageOptions.ImageKey = "AI"
        Me.bbiSelektionKI.ImageOptions.LargeImageKey = "AI"
        Me.bbiSelektionKI.Name = "bbiSelektionKI"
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
        'bbiExcel
        '
        Me.bbiExcel.ActAsDropDown = True
        Me.bbiExcel.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExcel.Caption = "Excel-Vorlage$"
        Me.bbiExcel.DropDownControl = Me.pmExcelVorlage
        Me.bbiExcel.Id = 73
        Me.bbiExcel.ImageOptions.ImageKey = "ExportToXLS"
        Me.bbiExcel.ImageOptions.LargeImageKey = "ExportToXLS"
        Me.bbiExcel.Name = "bbiExcel"
        '
        'pmExcelVorlage
        '
        Me.pmExcelVorlage.Name = "pmExcelVorlage"
        Me.pmExcelVorlage.Ribbon = Me.rcMain
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 74
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAdr
        '
        Me.bbiAdr.Caption = "Adress öffnen$"
        Me.bbiAdr.Id = 75
        Me.bbiAdr.ImageOptions.ImageKey = "business_businesswoman"
        Me.bbiAdr.ImageOptions.LargeImageKey = "business_businesswoman"
        Me.bbiAdr.Name = "bbiAdr"
        '
        'bbiHab
        '
        Me.bbiHab.Caption = "HAB öffnen$"
        Me.bbiHab.Id = 76
        Me.bbiHab.ImageOptions.ImageKey = "task"
        Me.bbiHab.ImageOptions.LargeImageKey = "task"
        Me.bbiHab.Name = "bbiHab"
        '
        'bbiLvSpaltenAusgewahlte
        '
        Me.bbiLvSpaltenAusgewahlte.Caption = "lv Spalten2$"
        Me.bbiLvSpaltenAusgewahlte.Id = 77
        Me.bbiLvSpaltenAusgewahlte.ImageOptions.ImageKey = "3trafficlightsrimmed"
        Me.bbiLvSpaltenAusgewahlte.ImageOptions.LargeImageKey = "panelbottom"
        Me.bbiLvSpaltenAusgewahlte.Name = "bbiLvSpaltenAusgewahlte"
        '
        'bbiKombiModel
        '
        Me.bbiKombiModel.Caption = "Kombi-Modell erstellen$"
        Me.bbiKombiModel.Id = 78
        Me.bbiKombiModel.ImageOptions.ImageKey = "saveall"
        Me.bbiKombiModel.ImageOptions.LargeImageKey = "saveall"
        Me.bbiKombiModel.Name = "bbiKombiModel"
        '
        'bsiKombiModell
        '
        Me.bsiKombiModell.Caption = "Kombi-Modell$"
        Me.bsiKombiModell.Id = 80
        Me.bsiKombiModell.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bsiKombiModell.Name = "bsiKombiModell"
        '
        'bciGruppieren
        '
        Me.bciGruppieren.BindableChecked = True
        Me.bciGruppieren.Caption = "Gruppieren$"
        Me.bciGruppieren.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciGruppieren.Checked = True
        Me.bciGruppieren.Id = 82
        Me.bciGruppieren.ImageOptions.ImageKey = "group"
        Me.bciGruppieren.ImageOptions.LargeImageKey = "group"
        Me.bciGruppieren.Name = "bciGruppieren"
        '
        'bciSpaltenWieOben
        '
        Me.bciSpaltenWieOben.Caption = "Spalten wie oben$"
        Me.bciSpaltenWieOben.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bciSpaltenWieOben.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciSpaltenWieOben.Id = 85
        Me.bciSpaltenWieOben.ImageOptions.ImageKey = "repeatcolumnheadersoneverypage"
        Me.bciSpaltenWieOben.ImageOptions.LargeImageKey = "repeatcolumnheadersoneverypage"
        Me.bciSpaltenWieOben.Name = "bciSpaltenWieOben"
        '
        'bbiWeiter
        '
        Me.bbiWeiter.Caption = "Weiter$"
        Me.bbiWeiter.Id = 89
        Me.bbiWeiter.ImageOptions.ImageKey = "nextview"
        Me.bbiWeiter.ImageOptions.LargeImageKey = "nextview"
        Me.bbiWeiter.Name = "bbiWeiter"
        '
        'bbiCoordinateAll
        '
        Me.bbiCoordinateAll.Caption = "Karte für gesamte Liste$"
        Me.bbiCoordinateAll.Id = 91
        Me.bbiCoordinateAll.ImageOptions.ImageKey = "travel_map"
        Me.bbiCoordinateAll.ImageOptions.LargeImageKey = "travel_map"
        Me.bbiCoordinateAll.Name = "bbiCoordinateAll"
        '
        'bbiCoordinateSel
        '
        Me.bbiCoordinateSel.Caption = "Karte für Auswahl anzeigen$"
        Me.bbiCoordinateSel.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiCoordinateSel.Id = 99
        Me.bbiCoordinateSel.ImageOptions.ImageKey = "insertbubblemap"
        Me.bbiCoordinateSel.ImageOptions.LargeImageKey = "insertbubblemap"
        Me.bbiCoordinateSel.Name = "bbiCoordinateSel"
        '
        'bbiiStammLoschen
        '
        Me.bbiiStammLoschen.Caption = "Stamm löschen$"
        Me.bbiiStammLoschen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiiStammLoschen.Id = 100
        Me.bbiiStammLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiiStammLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiiStammLoschen.Name = "bbiiStammLoschen"
        '
        'bbiAllesLoschen
        '
        Me.bbiAllesLoschen.Caption = "Alles löschen$"
        Me.bbiAllesLoschen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAllesLoschen.Id = 101
        Me.bbiAllesLoschen.ImageOptions.ImageKey = "deletetable"
        Me.bbiAllesLoschen.ImageOptions.LargeImageKey = "deletetable"
        Me.bbiAllesLoschen.Name = "bbiAllesLoschen"
        '
        'bbiEinfugen
        '
        Me.bbiEinfugen.Caption = "Einfügen$"
        Me.bbiEinfugen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiEinfugen.Id = 102
        Me.bbiEinfugen.ImageOptions.ImageKey = "inserttablecells"
        Me.bbiEinfugen.ImageOptions.LargeImageKey = "inserttablecells"
        Me.bbiEinfugen.Name = "bbiEinfugen"
        '
        'bbiEinfugenAlles
        '
        Me.bbiEinfugenAlles.Caption = "Einfügen alles$"
        Me.bbiEinfugenAlles.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiEinfugenAlles.Id = 103
        Me.bbiEinfugenAlles.ImageOptions.ImageKey = "drilldown"
        Me.bbiEinfugenAlles.ImageOptions.LargeImageKey = "drilldown"
        Me.bbiEinfugenAlles.Name = "bbiEinfugenAlles"
        '
        'bbiStapelAufteilen
        '
        Me.bbiStapelAufteilen.Caption = "Stapel aufteilen$"
        Me.bbiStapelAufteilen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiStapelAufteilen.Id = 104
        Me.bbiStapelAufteilen.ImageOptions.ImageKey = "clearhyperlinks"
        Me.bbiStapelAufteilen.ImageOptions.LargeImageKey = "clearhyperlinks"
        Me.bbiStapelAufteilen.Name = "bbiStapelAufteilen"
        '
        'bbiAufnahProt
        '
        Me.bbiAufnahProt.Caption = "Aufnahmeprotokoll öffnen"
        Me.bbiAufnahProt.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAufnahProt.Id = 114
        Me.bbiAufnahProt.Name = "bbiAufnahProt"
        '
        'bsiZwischenSumme
        '
        Me.bsiZwischenSumme.Caption = "ZwischenSumme$"
        Me.bsiZwischenSumme.Id = 126
        Me.bsiZwischenSumme.Name = "bsiZwischenSumme"
        '
        'bsiWhere
        '
        Me.bsiWhere.Caption = "bsiWhere"
        Me.bsiWhere.Id = 1
        Me.bsiWhere.Name = "bsiWhere"
        Me.bsiWhere.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiKLRRefresh
        '
        Me.bbiKLRRefresh.Caption = "Aktualisieren$"
        Me.bbiKLRRefresh.Id = 3
        Me.bbiKLRRefresh.ImageOptions.ImageKey = "actions_refresh"
        Me.bbiKLRRefresh.ImageOptions.LargeImageKey = "actions_refresh"
        Me.bbiKLRRefresh.Name = "bbiKLRRefresh"
        '
        'bbiGridFilteringUI
        '
        Me.bbiGridFilteringUI.Caption = "GridFilteringUI$"
        Me.bbiGridFilteringUI.Id = 5
        Me.bbiGridFilteringUI.ImageOptions.ImageKey = "editfilter"
        Me.bbiGridFilteringUI.ImageOptions.LargeImageKey = "editfilter"
        Me.bbiGridFilteringUI.Name = "bbiGridFilteringUI"
        '
        'bbiAIChat
        '
        Me.bbiAIChat.Caption = "KI Chatbot$"
        Me.bbiAIChat.Id = 6
        Me.bbiAIChat.ImageOptions.ImageKey = "AIData"
        Me.bbiAIChat.ImageOptions.LargeImageKey = "AIData"
        Me.bbiAIChat.Name = "bbiAIChat"
        '
        'bbiAIChatGridTooling
        '
        Me.bbiAIChatGridTooling.Caption = "AI Chat Grid Tooling$"
        Me.bbiAIChatGridTooling.Id = 7
        Me.bbiAIChatGridTooling.ImageOptions.ImageKey = "AI"
        Me.bbiAIChatGridTooling.ImageOptions.LargeImageKey = "AI"
        Me.bbiAIChatGridTooling.Name = "bbiAIChatGridTooling"
        '
        'bbiAIAssistant
        '
        Me.bbiAIAssistant.Caption = "KI-Assistent$"
        Me.bbiAIAssistant.Id = 9
        Me.bbiAIAssistant.ImageOptions.ImageKey = "AI"
        Me.bbiAIAssistant.ImageOptions.LargeImageKey = "AI"
        Me.bbiAIAssistant.Name = "bbiAIAssistant"
        Me.bbiAIAssistant.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
        Me.svgImageLarge.Add("AI", "MidetorSVGImageGallery.Icons.AI.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("AIAnalyze", "MidetorSVGImageGallery.Icons.AIAnalyze.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("AIAnimation", "MidetorSVGImageGallery.Icons.AIAnimation.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("AIData", "MidetorSVGImageGallery.Icons.AIData.svg", "MidetorSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgVerfugbaresData, Me.rpgAusgewahltesData, Me.rpgView, Me.rpgSelektion, Me.rpgKombiModel, Me.rpgSpecialAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu"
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
        'rpgAusgewahltesData
        '
        Me.rpgAusgewahltesData.AllowTextClipping = False
        Me.rpgAusgewahltesData.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAusgewahltesData.ItemLinks.Add(Me.bbiLvSpaltenAusgewahlte)
        Me.rpgAusgewahltesData.Name = "rpgAusgewahltesData"
        Me.rpgAusgewahltesData.Text = "Ausgewähltes Data$"
        '
        'rpgView
        '
        Me.rpgView.ItemLinks.Add(Me.bbiModelle, True)
        Me.rpgView.ItemLinks.Add(Me.bsiModel_Spalten)
        Me.rpgView.ItemLinks.Add(Me.bciGruppieren, True)
        Me.rpgView.ItemLinks.Add(Me.bciSpaltenWieOben)
        Me.rpgView.ItemLinks.Add(Me.bsiZwischenSumme)
        Me.rpgView.Name = "rpgView"
        Me.rpgView.Text = "Konfiguration des Verzeichnisses$"
        '
        'rpgSelektion
        '
        Me.rpgSelektion.ItemLinks.Add(Me.bbiSelektion)
        Me.rpgSelektion.ItemLinks.Add(Me.bbiSelektionKI)
        Me.rpgSelektion.ItemLinks.Add(Me.bsiModel_Selektion)
        Me.rpgSelektion.Name = "rpgSelektion"
        Me.rpgSelektion.Text = "Selektion und Modelle$"
        '
        'rpgKombiModel
        '
        Me.rpgKombiModel.ItemLinks.Add(Me.bbiKombiModel)
        Me.rpgKombiModel.ItemLinks.Add(Me.bsiKombiModell)
        Me.rpgKombiModel.Name = "rpgKombiModel"
        Me.rpgKombiModel.Text = "Kombinationsmodell$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAIAssistant)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAdr)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiHab)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEinfugen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEinfugenAlles)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiiStammLoschen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStapelAufteilen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAllesLoschen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCoordinateAll)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCoordinateSel)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAufnahProt)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiKLRRefresh)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiGridFilteringUI)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAIChat)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAIChatGridTooling)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAIChatDx)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.ItemLinks.Add(Me.bbiWeiter)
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
        Me.rpgExport.ItemLinks.Add(Me.bbiExcel)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'rsbMain
        '
        Me.rsbMain.ItemLinks.Add(Me.bsiAnzahl)
        Me.rsbMain.ItemLinks.Add(Me.bsiWhere, True)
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
        Me.sccIZ.Panel1.MinSize = 100
        Me.sccIZ.Panel1.Text = "sgpTV"
        '
        'sccIZ.Panel2
        '
        Me.sccIZ.Panel2.Controls.Add(Me.gcIZ)
        Me.sccIZ.Panel2.Controls.Add(Me.pbBackgPicture)
        Me.sccIZ.Panel2.MinSize = 100
        Me.sccIZ.Panel2.Text = "sgpLV"
        Me.sccIZ.Size = New System.Drawing.Size(1014, 313)
        Me.sccIZ.SplitterPosition = 207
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
        Me.tlIZ.Size = New System.Drawing.Size(207, 313)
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
        'gcIZ
        '
        Me.gcIZ.AccessibleDescription = ""
        Me.gcIZ.AllowDrop = True
        Me.gcIZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcIZ.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcIZ.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcIZ.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcIZ.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcIZ.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode2.RelationName = "Level1"
        Me.gcIZ.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.gcIZ.Location = New System.Drawing.Point(0, 0)
        Me.gcIZ.MainView = Me.gvIZ
        Me.gcIZ.Name = "gcIZ"
        Me.gcIZ.Size = New System.Drawing.Size(797, 313)
        Me.gcIZ.TabIndex = 19
        Me.gcIZ.UseEmbeddedNavigator = True
        Me.gcIZ.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvIZ})
        '
        'gvIZ
        '
        Me.gvIZ.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.gvIZ.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvIZ.FooterPanelHeight = 20
        Me.gvIZ.GridControl = Me.gcIZ
        Me.gvIZ.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvIZ.Name = "gvIZ"
        Me.gvIZ.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvIZ.OptionsBehavior.Editable = False
        Me.gvIZ.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvIZ.OptionsFind.AlwaysVisible = True
        Me.gvIZ.OptionsFind.ShowCloseButton = False
        Me.gvIZ.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvIZ.OptionsLayout.StoreAllOptions = True
        Me.gvIZ.OptionsLayout.StoreAppearance = True
        Me.gvIZ.OptionsLayout.StoreFormatRules = True
        Me.gvIZ.OptionsMenu.ShowConditionalFormattingItem = True
        Me.gvIZ.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvIZ.OptionsPrint.AutoWidth = False
        Me.gvIZ.OptionsPrint.PrintDetails = True
        Me.gvIZ.OptionsPrint.PrintFilterInfo = True
        Me.gvIZ.OptionsPrint.PrintPreview = True
        Me.gvIZ.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvIZ.OptionsSelection.MultiSelect = True
        Me.gvIZ.OptionsView.ColumnAutoWidth = False
        Me.gvIZ.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.gvIZ.OptionsView.ShowAutoFilterRow = True
        Me.gvIZ.OptionsView.ShowFooter = True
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
        Me.sccMain.Location = New System.Drawing.Point(0, 158)
        Me.sccMain.Name = "sccMain"
        '
        'sccMain.Panel1
        '
        Me.sccMain.Panel1.Controls.Add(Me.sccIZ)
        Me.sccMain.Panel1.MinSize = 100
        Me.sccMain.Panel1.Text = "Panel1"
        '
        'sccMain.Panel2
        '
        Me.sccMain.Panel2.Controls.Add(Me.gcIZ2)
        Me.sccMain.Panel2.MinSize = 100
        Me.sccMain.Panel2.Text = "Panel2"
        Me.sccMain.Size = New System.Drawing.Size(1014, 462)
        Me.sccMain.SplitterPosition = 313
        Me.sccMain.TabIndex = 8
        Me.sccMain.Text = "SplitContainerControl1"
        '
        'gcIZ2
        '
        Me.gcIZ2.AccessibleDescription = ""
        Me.gcIZ2.AllowDrop = True
        Me.gcIZ2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcIZ2.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcIZ2.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcIZ2.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcIZ2.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcIZ2.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcIZ2.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcIZ2.Location = New System.Drawing.Point(0, 0)
        Me.gcIZ2.MainView = Me.gvIZ2
        Me.gcIZ2.Name = "gcIZ2"
        Me.gcIZ2.Size = New System.Drawing.Size(1014, 139)
        Me.gcIZ2.TabIndex = 20
        Me.gcIZ2.UseEmbeddedNavigator = True
        Me.gcIZ2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvIZ2})
        '
        'gvIZ2
        '
        Me.gvIZ2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6})
        Me.gvIZ2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvIZ2.FooterPanelHeight = 20
        Me.gvIZ2.GridControl = Me.gcIZ2
        Me.gvIZ2.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvIZ2.Name = "gvIZ2"
        Me.gvIZ2.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvIZ2.OptionsBehavior.Editable = False
        Me.gvIZ2.OptionsCustomization.AllowFilter = False
        Me.gvIZ2.OptionsCustomization.AllowGroup = False
        Me.gvIZ2.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvIZ2.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvIZ2.OptionsFilter.AllowFilterEditor = False
        Me.gvIZ2.OptionsFind.Behavior = DevExpress.XtraEditors.FindPanelBehavior.Search
        Me.gvIZ2.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvIZ2.OptionsLayout.StoreAllOptions = True
        Me.gvIZ2.OptionsLayout.StoreAppearance = True
        Me.gvIZ2.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvIZ2.OptionsMenu.ShowAutoFilterRowItem = False
        Me.gvIZ2.OptionsMenu.ShowConditionalFormattingItem = True
        Me.gvIZ2.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvIZ2.OptionsPrint.AutoWidth = False
        Me.gvIZ2.OptionsPrint.PrintDetails = True
        Me.gvIZ2.OptionsPrint.PrintFilterInfo = True
        Me.gvIZ2.OptionsPrint.PrintPreview = True
        Me.gvIZ2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvIZ2.OptionsSelection.MultiSelect = True
        Me.gvIZ2.OptionsView.ColumnAutoWidth = False
        Me.gvIZ2.OptionsView.ShowGroupPanel = False
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "GridColumn1"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "GridColumn2"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "GridColumn3"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        '
        'bbiAIChatDx
        '
        Me.bbiAIChatDx.Caption = "KI Chatbot DX$"
        Me.bbiAIChatDx.Id = 8
        Me.bbiAIChatDx.ImageOptions.ImageKey = "AIAnalyze"
        Me.bbiAIChatDx.ImageOptions.LargeImageKey = "AIAnalyze"
        Me.bbiAIChatDx.Name = "bbiAIChatDx"
        '
        'F_IZ_Ribb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 644)
        Me.Controls.Add(Me.sccMain)
        Me.Controls.Add(Me.rcMain)
        Me.Controls.Add(Me.rsbMain)
        Me.IconOptions.Icon = CType(resources.GetObject("F_IZ_Ribb.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1014, 644)
        Me.Name = "F_IZ_Ribb"
        Me.Ribbon = Me.rcMain
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.rsbMain
        Me.Tag = " "
        Me.Text = "Informationszentrum$"
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcIZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rimpbMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ripbMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExcelVorlage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sccIZ.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccIZ.Panel1.ResumeLayout(False)
        CType(Me.sccIZ.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccIZ.Panel2.ResumeLayout(False)
        CType(Me.sccIZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccIZ.ResumeLayout(False)
        CType(Me.tlIZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcIZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvIZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBackgPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmModelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sccMain.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.Panel1.ResumeLayout(False)
        CType(Me.sccMain.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.Panel2.ResumeLayout(False)
        CType(Me.sccMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMain.ResumeLayout(False)
        CType(Me.gcIZ2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvIZ2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridBM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
