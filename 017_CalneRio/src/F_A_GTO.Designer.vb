Partial Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. 
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim gridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_A_GTO))
        Me.gvJournalDokumente = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcJournal = New DevExpress.XtraGrid.GridControl()
        Me.gvJournal = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.rcGTO = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcGeoTypObjectDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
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
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNeuesDokument = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiErinnTermin = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKMLFlaeche = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAlleZeigen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportMap = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddPOI = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddPolygon = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddLine = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiGeoShapeImport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddSymbol = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddPicture = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgKartenfunktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rsbMitgliedsart = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.xtcGTO = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpKopf = New DevExpress.XtraTab.XtraTabPage()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.xtpDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.sccKopfDoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcDoc = New DevExpress.XtraGrid.GridControl()
        Me.gvDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.peKopfDoc = New DevExpress.XtraEditors.PictureEdit()
        Me.xtpJournal = New DevExpress.XtraTab.XtraTabPage()
        Me.gcJournals = New DevExpress.XtraEditors.GroupControl()
        Me.teErinnTermin = New DevExpress.XtraEditors.TimeEdit()
        Me.lcErinnTermin = New DevExpress.XtraEditors.LabelControl()
        Me.deErinnTermin = New DevExpress.XtraEditors.DateEdit()
        Me.deTimeRemember = New DevExpress.XtraEditors.DateEdit()
        Me.deTo = New DevExpress.XtraEditors.DateEdit()
        Me.teTimeRemember = New DevExpress.XtraEditors.TimeEdit()
        Me.lcTimeRemember = New DevExpress.XtraEditors.LabelControl()
        Me.teTimeTo = New DevExpress.XtraEditors.TimeEdit()
        Me.lcTimeTo = New DevExpress.XtraEditors.LabelControl()
        Me.lcTimeFrom = New DevExpress.XtraEditors.LabelControl()
        Me.teTimeFrom = New DevExpress.XtraEditors.TimeEdit()
        Me.uchKatJournal = New ObraBex.ucHelp()
        Me.ucrNotiz = New ObraBex.ucRTF()
        Me.uctBetreff = New ObraBex.ucText()
        Me.deFrom = New DevExpress.XtraEditors.DateEdit()
        Me.xtpKarte = New DevExpress.XtraTab.XtraTabPage()
        Me.sccMap = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcFlache = New DevExpress.XtraGrid.GridControl()
        Me.gvFlache = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ucMap = New ZenroRa.ucGMap()
        Me.ofdDatei = New System.Windows.Forms.OpenFileDialog()
        Me.bbiGeoBeschreibung = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.gvJournalDokumente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcJournal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvJournal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rcGTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcGeoTypObjectDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcGTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcGTO.SuspendLayout()
        Me.xtpKopf.SuspendLayout()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        Me.xtpDoc.SuspendLayout()
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel1.SuspendLayout()
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel2.SuspendLayout()
        Me.sccKopfDoc.SuspendLayout()
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peKopfDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpJournal.SuspendLayout()
        CType(Me.gcJournals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcJournals.SuspendLayout()
        CType(Me.teErinnTermin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deErinnTermin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deErinnTermin.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deTimeRemember.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deTimeRemember.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teTimeRemember.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teTimeTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teTimeFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpKarte.SuspendLayout()
        CType(Me.sccMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccMap.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMap.Panel1.SuspendLayout()
        CType(Me.sccMap.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccMap.Panel2.SuspendLayout()
        Me.sccMap.SuspendLayout()
        CType(Me.gcFlache, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFlache, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gvJournalDokumente
        '
        Me.gvJournalDokumente.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJournalDokumente.GridControl = Me.gcJournal
        Me.gvJournalDokumente.Name = "gvJournalDokumente"
        Me.gvJournalDokumente.OptionsBehavior.Editable = False
        Me.gvJournalDokumente.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJournalDokumente.OptionsView.ShowGroupPanel = False
        Me.gvJournalDokumente.OptionsView.ShowViewCaption = True
        Me.gvJournalDokumente.ViewCaption = "Dokumente$"
        '
        'gcJournal
        '
        Me.gcJournal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcJournal.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcJournal.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcJournal.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcJournal.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcJournal.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcJournal.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gridLevelNode1.LevelTemplate = Me.gvJournalDokumente
        gridLevelNode1.RelationName = "SubView"
        Me.gcJournal.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {gridLevelNode1})
        Me.gcJournal.Location = New System.Drawing.Point(5, 5)
        Me.gcJournal.MainView = Me.gvJournal
        Me.gcJournal.Name = "gcJournal"
        Me.gcJournal.Size = New System.Drawing.Size(655, 150)
        Me.gcJournal.TabIndex = 45
        Me.gcJournal.UseEmbeddedNavigator = True
        Me.gcJournal.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvJournal, Me.gvJournalDokumente})
        '
        'gvJournal
        '
        Me.gvJournal.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvJournal.GridControl = Me.gcJournal
        Me.gvJournal.Name = "gvJournal"
        Me.gvJournal.OptionsBehavior.Editable = False
        Me.gvJournal.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvJournal.OptionsView.ShowGroupPanel = False
        '
        'rcGTO
        '
        Me.rcGTO.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcGTO.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcGTO.Controller = Me.badcGeoTypObjectDx
        Me.rcGTO.ExpandCollapseItem.Id = 0
        Me.rcGTO.Images = Me.svgImageSmall
        Me.rcGTO.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcGTO.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiPrintPreview, Me.bbiExport, Me.bbiClose, Me.bbiExportToHTML, Me.bbiExportToXLSX, Me.bbiExportToPDF, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiExportToMHT, Me.bbiDocNeu, Me.bbiDocOpen, Me.bbiDocLoschen, Me.bbiNeuesDokument, Me.bbiErinnTermin, Me.bbiKMLFlaeche, Me.bbiInfo, Me.bbiAlleZeigen, Me.bbiExportMap, Me.bbiAddPOI, Me.bbiAddText, Me.bbiAddPolygon, Me.bbiAddLine, Me.bbiGeoShapeImport, Me.bbiAddSymbol, Me.bbiAddPicture, Me.bbiGeoBeschreibung})
        Me.rcGTO.LargeImages = Me.svgImageLarge
        Me.rcGTO.Location = New System.Drawing.Point(0, 0)
        Me.rcGTO.MaxItemId = 49
        Me.rcGTO.Name = "rcGTO"
        Me.rcGTO.PageHeaderItemLinks.Add(Me.bbiInfo)
        Me.rcGTO.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.rcGTO.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcGTO.Size = New System.Drawing.Size(665, 158)
        Me.rcGTO.StatusBar = Me.rsbMitgliedsart
        '
        'badcGeoTypObjectDx
        '
        Me.badcGeoTypObjectDx.PaintStyleName = "Skin"
        Me.badcGeoTypObjectDx.PropertiesBar.AllowLinkLighting = False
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
        Me.svgImageSmall.Add("BindingEditorHelpIcon", "MidetorSVGImageGallery.Icons.BindingEditorHelpIcon.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("DoubleNext", "MidetorSVGImageGallery.Icons.DoubleNext.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("DoublePrev", "MidetorSVGImageGallery.Icons.DoublePrev.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("GettingStarted", "MidetorSVGImageGallery.Icons.GettingStarted.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("pause", "MidetorSVGImageGallery.Icons.pause.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("PercentStyle", "MidetorSVGImageGallery.Icons.PercentStyle.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("Security_WarningCircled1", "MidetorSVGImageGallery.Icons.Security_WarningCircled1.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("Security_WarningCircled2", "MidetorSVGImageGallery.Icons.Security_WarningCircled2.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("servermode", "MidetorSVGImageGallery.Icons.servermode.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("Stop", "MidetorSVGImageGallery.Icons.Stop.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("tasks", "MidetorSVGImageGallery.Icons.tasks.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("Warning", "MidetorSVGImageGallery.Icons.Warning.svg", "MidetorSVGImageGallery")
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu$"
        Me.bbiNeu.Id = 2
        Me.bbiNeu.ImageOptions.ImageKey = "new"
        Me.bbiNeu.ImageOptions.LargeImageKey = "new"
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 3
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 4
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 5
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen$"
        Me.bbiLoschen.Id = 6
        Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschen.Name = "bbiLoschen"
        Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druck Preview$"
        Me.bbiPrintPreview.Id = 7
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
        Me.bbiExport.Id = 8
        Me.bbiExport.ImageOptions.ImageKey = "exportas"
        Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
        Me.bbiExport.Name = "bbiExport"
        '
        'pmExport
        '
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcGTO
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.Id = 10
        Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export to XLSX"
        Me.bbiExportToXLSX.Id = 11
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export to PDF"
        Me.bbiExportToPDF.Id = 12
        Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text "
        Me.bbiExportToText.Id = 13
        Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export to XLS"
        Me.bbiExportToXLS.Id = 14
        Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.Id = 15
        Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.Id = 16
        Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 9
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiDocNeu
        '
        Me.bbiDocNeu.Caption = "Neu$"
        Me.bbiDocNeu.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiDocNeu.Id = 20
        Me.bbiDocNeu.ImageOptions.ImageKey = "addfile"
        Me.bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
        Me.bbiDocNeu.Name = "bbiDocNeu"
        '
        'bbiDocOpen
        '
        Me.bbiDocOpen.Caption = "Öffnen$"
        Me.bbiDocOpen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiDocOpen.Id = 21
        Me.bbiDocOpen.ImageOptions.ImageKey = "open2"
        Me.bbiDocOpen.ImageOptions.LargeImageKey = "open2"
        Me.bbiDocOpen.Name = "bbiDocOpen"
        '
        'bbiDocLoschen
        '
        Me.bbiDocLoschen.Caption = "Löschen$"
        Me.bbiDocLoschen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiDocLoschen.Id = 22
        Me.bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
        Me.bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
        Me.bbiDocLoschen.Name = "bbiDocLoschen"
        '
        'bbiNeuesDokument
        '
        Me.bbiNeuesDokument.Caption = "Neues Dokument$"
        Me.bbiNeuesDokument.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiNeuesDokument.Id = 23
        Me.bbiNeuesDokument.ImageOptions.ImageKey = "addfile"
        Me.bbiNeuesDokument.ImageOptions.LargeImageKey = "addfile"
        Me.bbiNeuesDokument.Name = "bbiNeuesDokument"
        '
        'bbiErinnTermin
        '
        Me.bbiErinnTermin.Caption = "Wiedervorlage$"
        Me.bbiErinnTermin.Id = 24
        Me.bbiErinnTermin.ImageOptions.ImageKey = "actions_calendar"
        Me.bbiErinnTermin.ImageOptions.LargeImageKey = "actions_calendar"
        Me.bbiErinnTermin.Name = "bbiErinnTermin"
        '
        'bbiKMLFlaeche
        '
        Me.bbiKMLFlaeche.Caption = "KML-Fläche zuordnen$"
        Me.bbiKMLFlaeche.Id = 25
        Me.bbiKMLFlaeche.ImageOptions.ImageKey = "charttype_radararea"
        Me.bbiKMLFlaeche.ImageOptions.LargeImageKey = "charttype_radararea"
        Me.bbiKMLFlaeche.Name = "bbiKMLFlaeche"
        '
        'bbiInfo
        '
        Me.bbiInfo.Caption = "Info$"
        Me.bbiInfo.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiInfo.Id = 27
        Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        Me.bbiInfo.Name = "bbiInfo"
        '
        'bbiAlleZeigen
        '
        Me.bbiAlleZeigen.Caption = "Alle Zeigen$"
        Me.bbiAlleZeigen.Id = 29
        Me.bbiAlleZeigen.ImageOptions.ImageKey = "charttype_point"
        Me.bbiAlleZeigen.ImageOptions.LargeImageKey = "charttype_point"
        Me.bbiAlleZeigen.Name = "bbiAlleZeigen"
        '
        'bbiExportMap
        '
        Me.bbiExportMap.Caption = "Karte als Grafik speichern$"
        Me.bbiExportMap.Id = 30
        Me.bbiExportMap.ImageOptions.ImageKey = "image_stretchmode"
        Me.bbiExportMap.ImageOptions.LargeImageKey = "image_stretchmode"
        Me.bbiExportMap.Name = "bbiExportMap"
        '
        'bbiAddPOI
        '
        Me.bbiAddPOI.Caption = "POI setzen (linke Maust.)$"
        Me.bbiAddPOI.Id = 31
        Me.bbiAddPOI.ImageOptions.ImageKey = "mapit"
        Me.bbiAddPOI.ImageOptions.LargeImageKey = "mapit"
        Me.bbiAddPOI.Name = "bbiAddPOI"
        '
        'bbiAddText
        '
        Me.bbiAddText.Caption = "Textfeld setzen$"
        Me.bbiAddText.Id = 32
        Me.bbiAddText.ImageOptions.ImageKey = "textannotation"
        Me.bbiAddText.ImageOptions.LargeImageKey = "textannotation"
        Me.bbiAddText.Name = "bbiAddText"
        '
        'bbiAddPolygon
        '
        Me.bbiAddPolygon.Caption = "Polyg. setzen$"
        Me.bbiAddPolygon.Id = 34
        Me.bbiAddPolygon.ImageOptions.ImageKey = "charttype_polarline"
        Me.bbiAddPolygon.ImageOptions.LargeImageKey = "charttype_polarline"
        Me.bbiAddPolygon.Name = "bbiAddPolygon"
        '
        'bbiAddLine
        '
        Me.bbiAddLine.Caption = "Linie setzen$"
        Me.bbiAddLine.Id = 36
        Me.bbiAddLine.ImageOptions.ImageKey = "chartdatalabels_linecenter"
        Me.bbiAddLine.ImageOptions.LargeImageKey = "chartdatalabels_linecenter"
        Me.bbiAddLine.Name = "bbiAddLine"
        '
        'bbiGeoShapeImport
        '
        Me.bbiGeoShapeImport.Caption = "ArcGis Shape (.shp) Import$"
        Me.bbiGeoShapeImport.Id = 45
        Me.bbiGeoShapeImport.ImageOptions.ImageKey = "importmap"
        Me.bbiGeoShapeImport.ImageOptions.LargeImageKey = "importmap"
        Me.bbiGeoShapeImport.Name = "bbiGeoShapeImport"
        '
        'bbiAddSymbol
        '
        Me.bbiAddSymbol.Caption = "Add Symbol$"
        Me.bbiAddSymbol.Id = 46
        Me.bbiAddSymbol.ImageOptions.ImageKey = "3flags"
        Me.bbiAddSymbol.ImageOptions.LargeImageKey = "3flags"
        Me.bbiAddSymbol.Name = "bbiAddSymbol"
        '
        'bbiAddPicture
        '
        Me.bbiAddPicture.Caption = "Add Picture$"
        Me.bbiAddPicture.Id = 47
        Me.bbiAddPicture.ImageOptions.ImageKey = "insertbubblemap"
        Me.bbiAddPicture.ImageOptions.LargeImageKey = "insertbubblemap"
        Me.bbiAddPicture.Name = "bbiAddPicture"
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
        Me.svgImageLarge.Add("BindingEditorHelpIcon", "MidetorSVGImageGallery.Icons.BindingEditorHelpIcon.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("DoubleNext", "MidetorSVGImageGallery.Icons.DoubleNext.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("DoublePrev", "MidetorSVGImageGallery.Icons.DoublePrev.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("GettingStarted", "MidetorSVGImageGallery.Icons.GettingStarted.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("pause", "MidetorSVGImageGallery.Icons.pause.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("PercentStyle", "MidetorSVGImageGallery.Icons.PercentStyle.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Security_WarningCircled1", "MidetorSVGImageGallery.Icons.Security_WarningCircled1.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Security_WarningCircled2", "MidetorSVGImageGallery.Icons.Security_WarningCircled2.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("servermode", "MidetorSVGImageGallery.Icons.servermode.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Stop", "MidetorSVGImageGallery.Icons.Stop.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("tasks", "MidetorSVGImageGallery.Icons.tasks.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Warning", "MidetorSVGImageGallery.Icons.Warning.svg", "MidetorSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgKartenfunktionen, Me.rpgDokumenten, Me.rpgInfo, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeuesDokument)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiErinnTermin)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiKMLFlaeche)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiGeoShapeImport)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgKartenfunktionen
        '
        Me.rpgKartenfunktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAlleZeigen)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiExportMap)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiGeoBeschreibung)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPOI, True)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddText)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddLine)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPolygon)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddSymbol)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPicture)
        Me.rpgKartenfunktionen.Name = "rpgKartenfunktionen"
        Me.rpgKartenfunktionen.Text = "Kartenfunktionen$"
        '
        'rpgDokumenten
        '
        Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
        Me.rpgDokumenten.Name = "rpgDokumenten"
        Me.rpgDokumenten.Text = "Anhänge$"
        '
        'rpgInfo
        '
        Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
        Me.rpgInfo.Name = "rpgInfo"
        Me.rpgInfo.Text = "Info$"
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
        'rsbMitgliedsart
        '
        Me.rsbMitgliedsart.Location = New System.Drawing.Point(0, 486)
        Me.rsbMitgliedsart.Name = "rsbMitgliedsart"
        Me.rsbMitgliedsart.Ribbon = Me.rcGTO
        Me.rsbMitgliedsart.Size = New System.Drawing.Size(665, 24)
        '
        'xtcGTO
        '
        Me.xtcGTO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcGTO.Location = New System.Drawing.Point(0, 158)
        Me.xtcGTO.Name = "xtcGTO"
        Me.xtcGTO.SelectedTabPage = Me.xtpKopf
        Me.xtcGTO.Size = New System.Drawing.Size(665, 328)
        Me.xtcGTO.TabIndex = 51
        Me.xtcGTO.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopf, Me.xtpDoc, Me.xtpJournal, Me.xtpKarte})
        '
        'xtpKopf
        '
        Me.xtpKopf.Controls.Add(Me.gcMain)
        Me.xtpKopf.Name = "xtpKopf"
        Me.xtpKopf.Size = New System.Drawing.Size(663, 303)
        Me.xtpKopf.Text = "Kopf$"
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.xsc)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 0)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(663, 303)
        Me.gcMain.TabIndex = 52
        Me.gcMain.Text = "GroupControl1"
        '
        'xsc
        '
        Me.xsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xsc.Location = New System.Drawing.Point(2, 2)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(659, 299)
        Me.xsc.TabIndex = 51
        '
        'xtpDoc
        '
        Me.xtpDoc.Controls.Add(Me.sccKopfDoc)
        Me.xtpDoc.Name = "xtpDoc"
        Me.xtpDoc.Size = New System.Drawing.Size(663, 303)
        Me.xtpDoc.Text = "Anhang$"
        '
        'sccKopfDoc
        '
        Me.sccKopfDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccKopfDoc.Location = New System.Drawing.Point(0, 0)
        Me.sccKopfDoc.Name = "sccKopfDoc"
        '
        'sccKopfDoc.Panel1
        '
        Me.sccKopfDoc.Panel1.Controls.Add(Me.gcDoc)
        Me.sccKopfDoc.Panel1.Text = "Panel1"
        '
        'sccKopfDoc.Panel2
        '
        Me.sccKopfDoc.Panel2.Controls.Add(Me.peKopfDoc)
        Me.sccKopfDoc.Panel2.Text = "Panel2"
        Me.sccKopfDoc.Size = New System.Drawing.Size(663, 303)
        Me.sccKopfDoc.SplitterPosition = 327
        Me.sccKopfDoc.TabIndex = 4
        Me.sccKopfDoc.Text = "SplitContainerControl1"
        '
        'gcDoc
        '
        Me.gcDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcDoc.Location = New System.Drawing.Point(0, 0)
        Me.gcDoc.MainView = Me.gvDoc
        Me.gcDoc.Name = "gcDoc"
        Me.gcDoc.Size = New System.Drawing.Size(327, 303)
        Me.gcDoc.TabIndex = 2
        Me.gcDoc.UseEmbeddedNavigator = True
        Me.gcDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDoc, Me.GridView5})
        '
        'gvDoc
        '
        Me.gvDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvDoc.GridControl = Me.gcDoc
        Me.gvDoc.Name = "gvDoc"
        Me.gvDoc.OptionsBehavior.Editable = False
        Me.gvDoc.OptionsCustomization.AllowGroup = False
        Me.gvDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvDoc.OptionsView.ShowGroupPanel = False
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.gcDoc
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
        Me.peKopfDoc.Size = New System.Drawing.Size(326, 303)
        Me.peKopfDoc.TabIndex = 31
        '
        'xtpJournal
        '
        Me.xtpJournal.Controls.Add(Me.gcJournals)
        Me.xtpJournal.Controls.Add(Me.gcJournal)
        Me.xtpJournal.Name = "xtpJournal"
        Me.xtpJournal.Size = New System.Drawing.Size(663, 303)
        Me.xtpJournal.Text = "Journal$"
        '
        'gcJournals
        '
        Me.gcJournals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcJournals.Controls.Add(Me.teErinnTermin)
        Me.gcJournals.Controls.Add(Me.lcErinnTermin)
        Me.gcJournals.Controls.Add(Me.deErinnTermin)
        Me.gcJournals.Controls.Add(Me.deTimeRemember)
        Me.gcJournals.Controls.Add(Me.deTo)
        Me.gcJournals.Controls.Add(Me.teTimeRemember)
        Me.gcJournals.Controls.Add(Me.lcTimeRemember)
        Me.gcJournals.Controls.Add(Me.teTimeTo)
        Me.gcJournals.Controls.Add(Me.lcTimeTo)
        Me.gcJournals.Controls.Add(Me.lcTimeFrom)
        Me.gcJournals.Controls.Add(Me.teTimeFrom)
        Me.gcJournals.Controls.Add(Me.uchKatJournal)
        Me.gcJournals.Controls.Add(Me.ucrNotiz)
        Me.gcJournals.Controls.Add(Me.uctBetreff)
        Me.gcJournals.Controls.Add(Me.deFrom)
        Me.gcJournals.Location = New System.Drawing.Point(5, 160)
        Me.gcJournals.Name = "gcJournals"
        Me.gcJournals.ShowCaption = False
        Me.gcJournals.Size = New System.Drawing.Size(655, 140)
        Me.gcJournals.TabIndex = 46
        '
        'teErinnTermin
        '
        Me.teErinnTermin.EditValue = New Date(CType(0, Long))
        Me.teErinnTermin.Location = New System.Drawing.Point(186, 110)
        Me.teErinnTermin.Name = "teErinnTermin"
        Me.teErinnTermin.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teErinnTermin.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teErinnTermin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teErinnTermin.Properties.EditFormat.FormatString = "HH:mm"
        Me.teErinnTermin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teErinnTermin.Properties.Mask.EditMask = "HH:mm"
        Me.teErinnTermin.Properties.[ReadOnly] = True
        Me.teErinnTermin.Size = New System.Drawing.Size(50, 20)
        Me.teErinnTermin.TabIndex = 13
        Me.teErinnTermin.TabStop = False
        '
        'lcErinnTermin
        '
        Me.lcErinnTermin.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcErinnTermin.Location = New System.Drawing.Point(5, 116)
        Me.lcErinnTermin.Name = "lcErinnTermin"
        Me.lcErinnTermin.Size = New System.Drawing.Size(100, 15)
        Me.lcErinnTermin.TabIndex = 12
        Me.lcErinnTermin.Text = "Wiedervorlage$"
        '
        'deErinnTermin
        '
        Me.deErinnTermin.EditValue = New Date(CType(0, Long))
        Me.deErinnTermin.Location = New System.Drawing.Point(105, 110)
        Me.deErinnTermin.Name = "deErinnTermin"
        Me.deErinnTermin.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deErinnTermin.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deErinnTermin.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deErinnTermin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deErinnTermin.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deErinnTermin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deErinnTermin.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deErinnTermin.Properties.[ReadOnly] = True
        Me.deErinnTermin.Size = New System.Drawing.Size(78, 20)
        Me.deErinnTermin.TabIndex = 10
        Me.deErinnTermin.TabStop = False
        '
        'deTimeRemember
        '
        Me.deTimeRemember.EditValue = New Date(CType(0, Long))
        Me.deTimeRemember.Location = New System.Drawing.Point(105, 91)
        Me.deTimeRemember.Name = "deTimeRemember"
        Me.deTimeRemember.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deTimeRemember.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.deTimeRemember.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deTimeRemember.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deTimeRemember.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTimeRemember.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deTimeRemember.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTimeRemember.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deTimeRemember.Size = New System.Drawing.Size(78, 20)
        Me.deTimeRemember.TabIndex = 6
        Me.deTimeRemember.Visible = False
        '
        'deTo
        '
        Me.deTo.EditValue = New Date(CType(0, Long))
        Me.deTo.Location = New System.Drawing.Point(105, 31)
        Me.deTo.Name = "deTo"
        Me.deTo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.deTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deTo.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTo.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTo.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deTo.Size = New System.Drawing.Size(78, 20)
        Me.deTo.TabIndex = 2
        '
        'teTimeRemember
        '
        Me.teTimeRemember.EditValue = New Date(2012, 10, 17, 0, 0, 0, 0)
        Me.teTimeRemember.Location = New System.Drawing.Point(186, 91)
        Me.teTimeRemember.Name = "teTimeRemember"
        Me.teTimeRemember.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeRemember.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeRemember.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeRemember.Properties.EditFormat.FormatString = "d"
        Me.teTimeRemember.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teTimeRemember.Properties.Mask.EditMask = "HH:mm"
        Me.teTimeRemember.Size = New System.Drawing.Size(50, 20)
        Me.teTimeRemember.TabIndex = 7
        Me.teTimeRemember.Visible = False
        '
        'lcTimeRemember
        '
        Me.lcTimeRemember.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcTimeRemember.Location = New System.Drawing.Point(5, 96)
        Me.lcTimeRemember.Name = "lcTimeRemember"
        Me.lcTimeRemember.Size = New System.Drawing.Size(100, 15)
        Me.lcTimeRemember.TabIndex = 9
        Me.lcTimeRemember.Text = "Zeit erinnern$"
        Me.lcTimeRemember.Visible = False
        '
        'teTimeTo
        '
        Me.teTimeTo.EditValue = New Date(2012, 10, 17, 0, 0, 0, 0)
        Me.teTimeTo.Location = New System.Drawing.Point(189, 31)
        Me.teTimeTo.Name = "teTimeTo"
        Me.teTimeTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeTo.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teTimeTo.Properties.EditFormat.FormatString = "HH:mm"
        Me.teTimeTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teTimeTo.Properties.Mask.EditMask = "HH:mm"
        Me.teTimeTo.Size = New System.Drawing.Size(51, 20)
        Me.teTimeTo.TabIndex = 3
        '
        'lcTimeTo
        '
        Me.lcTimeTo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcTimeTo.Location = New System.Drawing.Point(5, 36)
        Me.lcTimeTo.Name = "lcTimeTo"
        Me.lcTimeTo.Size = New System.Drawing.Size(100, 15)
        Me.lcTimeTo.TabIndex = 8
        Me.lcTimeTo.Text = "Zeit bis$"
        '
        'lcTimeFrom
        '
        Me.lcTimeFrom.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lcTimeFrom.Location = New System.Drawing.Point(5, 16)
        Me.lcTimeFrom.Name = "lcTimeFrom"
        Me.lcTimeFrom.Size = New System.Drawing.Size(100, 15)
        Me.lcTimeFrom.TabIndex = 7
        Me.lcTimeFrom.Text = "Zeit von$"
        '
        'teTimeFrom
        '
        Me.teTimeFrom.EditValue = New Date(CType(0, Long))
        Me.teTimeFrom.Location = New System.Drawing.Point(189, 11)
        Me.teTimeFrom.Name = "teTimeFrom"
        Me.teTimeFrom.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teTimeFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeFrom.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeFrom.Properties.EditFormat.FormatString = "HH:mm"
        Me.teTimeFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeFrom.Properties.Mask.EditMask = "HH:mm"
        Me.teTimeFrom.Size = New System.Drawing.Size(51, 20)
        Me.teTimeFrom.TabIndex = 1
        '
        'uchKatJournal
        '
        Me.uchKatJournal.Location = New System.Drawing.Point(5, 71)
        Me.uchKatJournal.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKatJournal.Name = "uchKatJournal"
        Me.uchKatJournal.Size = New System.Drawing.Size(340, 20)
        Me.uchKatJournal.TabIndex = 5
        Me.uchKatJournal.ValueCaption = "Kategorie$"
        '
        'ucrNotiz
        '
        Me.ucrNotiz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrNotiz.Location = New System.Drawing.Point(345, 11)
        Me.ucrNotiz.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrNotiz.Name = "ucrNotiz"
        Me.ucrNotiz.Size = New System.Drawing.Size(304, 120)
        Me.ucrNotiz.TabIndex = 8
        Me.ucrNotiz.ValueCaption = "Notiz$"
        Me.ucrNotiz.ValueMaxLenght = 2000
        '
        'uctBetreff
        '
        Me.uctBetreff.Location = New System.Drawing.Point(5, 51)
        Me.uctBetreff.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBetreff.Name = "uctBetreff"
        Me.uctBetreff.Size = New System.Drawing.Size(340, 20)
        Me.uctBetreff.TabIndex = 4
        Me.uctBetreff.ValueCaption = "Betreff$"
        Me.uctBetreff.ValueMaxLenght = 100
        Me.uctBetreff.ValueSizeLong = True
        '
        'deFrom
        '
        Me.deFrom.EditValue = New Date(CType(0, Long))
        Me.deFrom.Location = New System.Drawing.Point(105, 10)
        Me.deFrom.Name = "deFrom"
        Me.deFrom.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.deFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deFrom.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deFrom.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deFrom.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deFrom.Size = New System.Drawing.Size(78, 20)
        Me.deFrom.TabIndex = 0
        '
        'xtpKarte
        '
        Me.xtpKarte.Controls.Add(Me.sccMap)
        Me.xtpKarte.Name = "xtpKarte"
        Me.xtpKarte.Size = New System.Drawing.Size(663, 303)
        Me.xtpKarte.Text = "Karte$"
        '
        'sccMap
        '
        Me.sccMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccMap.Location = New System.Drawing.Point(0, 0)
        Me.sccMap.Name = "sccMap"
        '
        'sccMap.Panel1
        '
        Me.sccMap.Panel1.Controls.Add(Me.gcFlache)
        Me.sccMap.Panel1.MinSize = 250
        Me.sccMap.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.sccMap.Panel1.Text = "Panel1"
        '
        'sccMap.Panel2
        '
        Me.sccMap.Panel2.Controls.Add(Me.ucMap)
        Me.sccMap.Panel2.MinSize = 260
        Me.sccMap.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.sccMap.Panel2.Text = "Panel2"
        Me.sccMap.Size = New System.Drawing.Size(663, 303)
        Me.sccMap.SplitterPosition = 332
        Me.sccMap.TabIndex = 2
        '
        'gcFlache
        '
        Me.gcFlache.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFlache.Location = New System.Drawing.Point(5, 5)
        Me.gcFlache.MainView = Me.gvFlache
        Me.gcFlache.MenuManager = Me.rcGTO
        Me.gcFlache.Name = "gcFlache"
        Me.gcFlache.Size = New System.Drawing.Size(322, 293)
        Me.gcFlache.TabIndex = 0
        Me.gcFlache.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFlache})
        '
        'gvFlache
        '
        Me.gvFlache.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFlache.GridControl = Me.gcFlache
        Me.gvFlache.Name = "gvFlache"
        Me.gvFlache.OptionsBehavior.Editable = False
        Me.gvFlache.OptionsView.ColumnAutoWidth = False
        Me.gvFlache.OptionsView.ShowGroupPanel = False
        '
        'ucMap
        '
        Me.ucMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucMap.Location = New System.Drawing.Point(5, 5)
        Me.ucMap.Name = "ucMap"
        Me.ucMap.Size = New System.Drawing.Size(311, 293)
        Me.ucMap.TabIndex = 1
        '
        'ofdDatei
        '
        Me.ofdDatei.FileName = "OpenFileDialog1"
        '
        'bbiGeoBeschreibung
        '
        Me.bbiGeoBeschreibung.Caption = "GeoBeschreibung$"
        Me.bbiGeoBeschreibung.Id = 48
        Me.bbiGeoBeschreibung.ImageOptions.ImageKey = "floatingobjectsendbehindtext"
        Me.bbiGeoBeschreibung.ImageOptions.LargeImageKey = "floatingobjectsendbehindtext"
        Me.bbiGeoBeschreibung.Name = "bbiGeoBeschreibung"
        '
        'F_A_GTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 510)
        Me.Controls.Add(Me.xtcGTO)
        Me.Controls.Add(Me.rsbMitgliedsart)
        Me.Controls.Add(Me.rcGTO)
        Me.IconOptions.Icon = CType(resources.GetObject("F_A_GTO.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(665, 510)
        Me.Name = "F_A_GTO"
        Me.Ribbon = Me.rcGTO
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.rsbMitgliedsart
        Me.Text = "GTO$"
        CType(Me.gvJournalDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcJournal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJournal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rcGTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcGeoTypObjectDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcGTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcGTO.ResumeLayout(False)
        Me.xtpKopf.ResumeLayout(False)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.xtpDoc.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel1.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel2.ResumeLayout(False)
        CType(Me.sccKopfDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.ResumeLayout(False)
        CType(Me.gcDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peKopfDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpJournal.ResumeLayout(False)
        CType(Me.gcJournals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcJournals.ResumeLayout(False)
        CType(Me.teErinnTermin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deErinnTermin.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deErinnTermin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTimeRemember.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTimeRemember.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTimeRemember.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTimeTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTimeFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpKarte.ResumeLayout(False)
        CType(Me.sccMap.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMap.Panel1.ResumeLayout(False)
        CType(Me.sccMap.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMap.Panel2.ResumeLayout(False)
        CType(Me.sccMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccMap.ResumeLayout(False)
        CType(Me.gcFlache, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFlache, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
