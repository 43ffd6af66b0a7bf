Partial Class F_RibbCustAddon
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows-Formular-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows-Formular-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RibbCustAddon))
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions3 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions4 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions5 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions6 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.rcMenu = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcMenuDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCheckAction = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbfragePrufen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ofdImage = New System.Windows.Forms.OpenFileDialog()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcAddon = New DevExpress.XtraGrid.GridControl()
        Me.gvAddon = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.uccIsContextMenu = New ObraBex.ucCheckbox()
        Me.uctGroupName = New ObraBex.ucText()
        Me.gcEreignisse = New DevExpress.XtraEditors.GroupControl()
        Me.uccOnPrint = New ObraBex.ucCheckbox()
        Me.uccOnClose = New ObraBex.ucCheckbox()
        Me.uccOnDelete = New ObraBex.ucCheckbox()
        Me.uccOnSave = New ObraBex.ucCheckbox()
        Me.uccOnEdit = New ObraBex.ucCheckbox()
        Me.uccOnOpen = New ObraBex.ucCheckbox()
        Me.uccIsButton = New ObraBex.ucCheckbox()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpSQL = New DevExpress.XtraTab.XtraTabPage()
        Me.gcSQLCommand = New DevExpress.XtraEditors.GroupControl()
        Me.meSQLCommand = New DevExpress.XtraEditors.MemoEdit()
        Me.xtpToolTip = New DevExpress.XtraTab.XtraTabPage()
        Me.ucrTooltipFooter = New ObraBex.ucRTF()
        Me.ucrTooltipBody = New ObraBex.ucRTF()
        Me.ucrTooltipHeader = New ObraBex.ucRTF()
        Me.sbChooseDir = New DevExpress.XtraEditors.SimpleButton()
        Me.lcWorkingDir = New DevExpress.XtraEditors.LabelControl()
        Me.uctWorkingDir = New ObraBex.ucText()
        Me.uccRefreshData = New ObraBex.ucCheckbox()
        Me.uccIsReport = New ObraBex.ucCheckbox()
        Me.uccWaitProcess = New ObraBex.ucCheckbox()
        Me.tbParameter = New DevExpress.XtraEditors.TextEdit()
        Me.cmbParameters = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.sbChooseExe = New DevExpress.XtraEditors.SimpleButton()
        Me.peImg32 = New DevExpress.XtraEditors.PictureEdit()
        Me.sbImg32Del = New DevExpress.XtraEditors.SimpleButton()
        Me.sbImg32Add = New DevExpress.XtraEditors.SimpleButton()
        Me.uchModule = New ObraBex.ucHelp()
        Me.uchForm = New ObraBex.ucHelp()
        Me.lcImg32 = New DevExpress.XtraEditors.LabelControl()
        Me.lcImg16 = New DevExpress.XtraEditors.LabelControl()
        Me.peImg16 = New DevExpress.XtraEditors.PictureEdit()
        Me.sbImg16Del = New DevExpress.XtraEditors.SimpleButton()
        Me.sbImg16Add = New DevExpress.XtraEditors.SimpleButton()
        Me.lcParameter = New DevExpress.XtraEditors.LabelControl()
        Me.lcCommand = New DevExpress.XtraEditors.LabelControl()
        Me.uctName = New ObraBex.ucText()
        Me.uctCommand = New ObraBex.ucText()
        Me.uccShowStartMsg = New ObraBex.ucCheckbox()
        CType(Me.rcMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcMenuDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcAddon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAddon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.gcEreignisse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEreignisse.SuspendLayout()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpSQL.SuspendLayout()
        CType(Me.gcSQLCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSQLCommand.SuspendLayout()
        CType(Me.meSQLCommand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpToolTip.SuspendLayout()
        CType(Me.tbParameter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbParameters.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peImg32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peImg16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcMenu
        '
        Me.rcMenu.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcMenu.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcMenu.Controller = Me.badcMenuDx
        Me.rcMenu.ExpandCollapseItem.Id = 0
        Me.rcMenu.Images = Me.svgImageSmall
        Me.rcMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcMenu.ExpandCollapseItem, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiCheckAction, Me.bbiBearbeiten, Me.bbiClose, Me.bbiAbfragePrufen, Me.bbiNeu, Me.bbiLoschen, Me.bbiCopy})
        Me.rcMenu.LargeImages = Me.svgImageLarge
        Me.rcMenu.Location = New System.Drawing.Point(0, 0)
        Me.rcMenu.MaxItemId = 10
        Me.rcMenu.Name = "rcMenu"
        Me.rcMenu.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcMenu.Size = New System.Drawing.Size(987, 158)
        Me.rcMenu.StatusBar = Me.RibbonStatusBar
        '
        'badcMenuDx
        '
        Me.badcMenuDx.PaintStyleName = "Skin"
        Me.badcMenuDx.PropertiesBar.AllowLinkLighting = False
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
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.Id = 1
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 2
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        '
        'bbiCheckAction
        '
        Me.bbiCheckAction.Caption = "Prüfen Aktion$"
        Me.bbiCheckAction.Id = 3
        Me.bbiCheckAction.ImageOptions.ImageKey = "singlemasterfilter"
        Me.bbiCheckAction.ImageOptions.LargeImageKey = "singlemasterfilter"
        Me.bbiCheckAction.Name = "bbiCheckAction"
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 4
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 5
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiAbfragePrufen
        '
        Me.bbiAbfragePrufen.Caption = "Prüfen Abfrage$"
        Me.bbiAbfragePrufen.Id = 6
        Me.bbiAbfragePrufen.ImageOptions.ImageKey = "singlemasterfilter"
        Me.bbiAbfragePrufen.ImageOptions.LargeImageKey = "singlemasterfilter"
        Me.bbiAbfragePrufen.Name = "bbiAbfragePrufen"
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "New$"
        Me.bbiNeu.Id = 7
        Me.bbiNeu.ImageOptions.ImageKey = "new"
        Me.bbiNeu.ImageOptions.LargeImageKey = "new"
        Me.bbiNeu.Name = "bbiNeu"
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Loschen$"
        Me.bbiLoschen.Id = 8
        Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschen.Name = "bbiLoschen"
        '
        'bbiCopy
        '
        Me.bbiCopy.Caption = "Kopieren$"
        Me.bbiCopy.Id = 9
        Me.bbiCopy.ImageOptions.ImageKey = "copy"
        Me.bbiCopy.ImageOptions.LargeImageKey = "copy"
        Me.bbiCopy.Name = "bbiCopy"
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCheckAction)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbfragePrufen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCopy)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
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
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 677)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcMenu
        Me.RibbonStatusBar.Size = New System.Drawing.Size(987, 24)
        '
        'ofdImage
        '
        Me.ofdImage.FileName = "OpenFileDialog1"
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcAddon)
        Me.gcForm.Controls.Add(Me.gcMain)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(987, 519)
        Me.gcForm.TabIndex = 48
        Me.gcForm.Text = "GroupControl1"
        '
        'gcAddon
        '
        Me.gcAddon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcAddon.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcAddon.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAddon.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAddon.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAddon.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcAddon.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcAddon.Location = New System.Drawing.Point(5, 5)
        Me.gcAddon.MainView = Me.gvAddon
        Me.gcAddon.Name = "gcAddon"
        Me.gcAddon.Size = New System.Drawing.Size(977, 155)
        Me.gcAddon.TabIndex = 47
        Me.gcAddon.UseEmbeddedNavigator = True
        Me.gcAddon.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAddon})
        '
        'gvAddon
        '
        Me.gvAddon.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAddon.GridControl = Me.gcAddon
        Me.gvAddon.Name = "gvAddon"
        Me.gvAddon.OptionsBehavior.Editable = False
        Me.gvAddon.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAddon.OptionsView.ShowGroupPanel = False
        '
        'gcMain
        '
        Me.gcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMain.Controls.Add(Me.uccShowStartMsg)
        Me.gcMain.Controls.Add(Me.uccIsContextMenu)
        Me.gcMain.Controls.Add(Me.uctGroupName)
        Me.gcMain.Controls.Add(Me.gcEreignisse)
        Me.gcMain.Controls.Add(Me.uccIsButton)
        Me.gcMain.Controls.Add(Me.xtcMain)
        Me.gcMain.Controls.Add(Me.sbChooseDir)
        Me.gcMain.Controls.Add(Me.lcWorkingDir)
        Me.gcMain.Controls.Add(Me.uctWorkingDir)
        Me.gcMain.Controls.Add(Me.uccRefreshData)
        Me.gcMain.Controls.Add(Me.uccIsReport)
        Me.gcMain.Controls.Add(Me.uccWaitProcess)
        Me.gcMain.Controls.Add(Me.tbParameter)
        Me.gcMain.Controls.Add(Me.cmbParameters)
        Me.gcMain.Controls.Add(Me.sbChooseExe)
        Me.gcMain.Controls.Add(Me.peImg32)
        Me.gcMain.Controls.Add(Me.sbImg32Del)
        Me.gcMain.Controls.Add(Me.sbImg32Add)
        Me.gcMain.Controls.Add(Me.uchModule)
        Me.gcMain.Controls.Add(Me.uchForm)
        Me.gcMain.Controls.Add(Me.lcImg32)
        Me.gcMain.Controls.Add(Me.lcImg16)
        Me.gcMain.Controls.Add(Me.peImg16)
        Me.gcMain.Controls.Add(Me.sbImg16Del)
        Me.gcMain.Controls.Add(Me.sbImg16Add)
        Me.gcMain.Controls.Add(Me.lcParameter)
        Me.gcMain.Controls.Add(Me.lcCommand)
        Me.gcMain.Controls.Add(Me.uctName)
        Me.gcMain.Controls.Add(Me.uctCommand)
        Me.gcMain.Location = New System.Drawing.Point(5, 163)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(977, 349)
        Me.gcMain.TabIndex = 46
        Me.gcMain.Text = "Baumliste$"
        '
        'uccIsContextMenu
        '
        Me.uccIsContextMenu.Location = New System.Drawing.Point(360, 90)
        Me.uccIsContextMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIsContextMenu.Name = "uccIsContextMenu"
        Me.uccIsContextMenu.Size = New System.Drawing.Size(340, 20)
        Me.uccIsContextMenu.TabIndex = 47
        Me.uccIsContextMenu.ValueAlignRight = True
        Me.uccIsContextMenu.ValueCaption = "Ist ContextMenu$"
        '
        'uctGroupName
        '
        Me.uctGroupName.Location = New System.Drawing.Point(10, 70)
        Me.uctGroupName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGroupName.Name = "uctGroupName"
        Me.uctGroupName.Size = New System.Drawing.Size(335, 20)
        Me.uctGroupName.TabIndex = 3
        Me.uctGroupName.ValueCaption = "GroupName$"
        Me.uctGroupName.ValueLongVisible = False
        Me.uctGroupName.ValueMaxLenght = 50
        Me.uctGroupName.ValueSizeLong = True
        '
        'gcEreignisse
        '
        Me.gcEreignisse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcEreignisse.Controls.Add(Me.uccOnPrint)
        Me.gcEreignisse.Controls.Add(Me.uccOnClose)
        Me.gcEreignisse.Controls.Add(Me.uccOnDelete)
        Me.gcEreignisse.Controls.Add(Me.uccOnSave)
        Me.gcEreignisse.Controls.Add(Me.uccOnEdit)
        Me.gcEreignisse.Controls.Add(Me.uccOnOpen)
        Me.gcEreignisse.Location = New System.Drawing.Point(705, 5)
        Me.gcEreignisse.Name = "gcEreignisse"
        Me.gcEreignisse.Size = New System.Drawing.Size(268, 155)
        Me.gcEreignisse.TabIndex = 10
        Me.gcEreignisse.Text = "Ereignisse$"
        '
        'uccOnPrint
        '
        Me.uccOnPrint.Location = New System.Drawing.Point(5, 125)
        Me.uccOnPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.uccOnPrint.Name = "uccOnPrint"
        Me.uccOnPrint.Size = New System.Drawing.Size(170, 20)
        Me.uccOnPrint.TabIndex = 5
        Me.uccOnPrint.ValueAlignRight = True
        Me.uccOnPrint.ValueCaption = "Drucken$"
        Me.uccOnPrint.ValueLongVisible = False
        '
        'uccOnClose
        '
        Me.uccOnClose.Location = New System.Drawing.Point(5, 105)
        Me.uccOnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.uccOnClose.Name = "uccOnClose"
        Me.uccOnClose.Size = New System.Drawing.Size(170, 20)
        Me.uccOnClose.TabIndex = 4
        Me.uccOnClose.ValueAlignRight = True
        Me.uccOnClose.ValueCaption = "Nach Schliessen$"
        Me.uccOnClose.ValueLongVisible = False
        '
        'uccOnDelete
        '
        Me.uccOnDelete.Location = New System.Drawing.Point(5, 85)
        Me.uccOnDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.uccOnDelete.Name = "uccOnDelete"
        Me.uccOnDelete.Size = New System.Drawing.Size(170, 20)
        Me.uccOnDelete.TabIndex = 3
        Me.uccOnDelete.ValueAlignRight = True
        Me.uccOnDelete.ValueCaption = "Nach Loschen$"
        Me.uccOnDelete.ValueLongVisible = False
        '
        'uccOnSave
        '
        Me.uccOnSave.Location = New System.Drawing.Point(5, 65)
        Me.uccOnSave.Margin = New System.Windows.Forms.Padding(0)
        Me.uccOnSave.Name = "uccOnSave"
        Me.uccOnSave.Size = New System.Drawing.Size(170, 20)
        Me.uccOnSave.TabIndex = 2
        Me.uccOnSave.ValueAlignRight = True
        Me.uccOnSave.ValueCaption = "Nach Speichern$"
        Me.uccOnSave.ValueLongVisible = False
        '
        'uccOnEdit
        '
        Me.uccOnEdit.Location = New System.Drawing.Point(5, 45)
        Me.uccOnEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccOnEdit.Name = "uccOnEdit"
        Me.uccOnEdit.Size = New System.Drawing.Size(170, 20)
        Me.uccOnEdit.TabIndex = 1
        Me.uccOnEdit.ValueAlignRight = True
        Me.uccOnEdit.ValueCaption = "Nach Bearbeiten$"
        Me.uccOnEdit.ValueLongVisible = False
        '
        'uccOnOpen
        '
        Me.uccOnOpen.Location = New System.Drawing.Point(5, 25)
        Me.uccOnOpen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccOnOpen.Name = "uccOnOpen"
        Me.uccOnOpen.Size = New System.Drawing.Size(170, 20)
        Me.uccOnOpen.TabIndex = 0
        Me.uccOnOpen.ValueAlignRight = True
        Me.uccOnOpen.ValueCaption = "Nach Öffnen$"
        Me.uccOnOpen.ValueLongVisible = False
        '
        'uccIsButton
        '
        Me.uccIsButton.Location = New System.Drawing.Point(360, 50)
        Me.uccIsButton.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIsButton.Name = "uccIsButton"
        Me.uccIsButton.Size = New System.Drawing.Size(340, 20)
        Me.uccIsButton.TabIndex = 8
        Me.uccIsButton.ValueAlignRight = True
        Me.uccIsButton.ValueCaption = "Ist Button$"
        '
        'xtcMain
        '
        Me.xtcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xtcMain.Location = New System.Drawing.Point(5, 220)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpSQL
        Me.xtcMain.Size = New System.Drawing.Size(964, 124)
        Me.xtcMain.TabIndex = 11
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpSQL, Me.xtpToolTip})
        '
        'xtpSQL
        '
        Me.xtpSQL.Controls.Add(Me.gcSQLCommand)
        Me.xtpSQL.Name = "xtpSQL"
        Me.xtpSQL.Size = New System.Drawing.Size(962, 99)
        Me.xtpSQL.Text = "SQL$"
        '
        'gcSQLCommand
        '
        Me.gcSQLCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcSQLCommand.Controls.Add(Me.meSQLCommand)
        Me.gcSQLCommand.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@ID_ACL", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@ID_ACL", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@ID_USERS", True, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@ID_USERS", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@IDs", True, ButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@IDs", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@ID_PARENT", True, ButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@ID_PARENT", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@ID_ADDON", True, ButtonImageOptions5, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@ID_ADDON", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("@TabName", True, ButtonImageOptions6, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "@TabName", -1)})
        Me.gcSQLCommand.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.gcSQLCommand.Location = New System.Drawing.Point(5, 2)
        Me.gcSQLCommand.Name = "gcSQLCommand"
        Me.gcSQLCommand.Size = New System.Drawing.Size(954, 93)
        Me.gcSQLCommand.TabIndex = 38
        '
        'meSQLCommand
        '
        Me.meSQLCommand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meSQLCommand.Location = New System.Drawing.Point(2, 23)
        Me.meSQLCommand.MenuManager = Me.rcMenu
        Me.meSQLCommand.Name = "meSQLCommand"
        Me.meSQLCommand.Properties.MaxLength = 2000
        Me.meSQLCommand.Size = New System.Drawing.Size(950, 68)
        Me.meSQLCommand.TabIndex = 0
        '
        'xtpToolTip
        '
        Me.xtpToolTip.Controls.Add(Me.ucrTooltipFooter)
        Me.xtpToolTip.Controls.Add(Me.ucrTooltipBody)
        Me.xtpToolTip.Controls.Add(Me.ucrTooltipHeader)
        Me.xtpToolTip.Name = "xtpToolTip"
        Me.xtpToolTip.Size = New System.Drawing.Size(962, 99)
        Me.xtpToolTip.Text = "ToolTip$"
        '
        'ucrTooltipFooter
        '
        Me.ucrTooltipFooter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrTooltipFooter.Location = New System.Drawing.Point(505, 5)
        Me.ucrTooltipFooter.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrTooltipFooter.Name = "ucrTooltipFooter"
        Me.ucrTooltipFooter.Size = New System.Drawing.Size(255, 75)
        Me.ucrTooltipFooter.TabIndex = 5
        Me.ucrTooltipFooter.ValueCaption = "Footer$"
        Me.ucrTooltipFooter.ValueMaxLenght = 300
        '
        'ucrTooltipBody
        '
        Me.ucrTooltipBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ucrTooltipBody.Location = New System.Drawing.Point(265, 5)
        Me.ucrTooltipBody.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrTooltipBody.Name = "ucrTooltipBody"
        Me.ucrTooltipBody.Size = New System.Drawing.Size(235, 75)
        Me.ucrTooltipBody.TabIndex = 4
        Me.ucrTooltipBody.ValueCaption = "Body$"
        Me.ucrTooltipBody.ValueMaxLenght = 500
        '
        'ucrTooltipHeader
        '
        Me.ucrTooltipHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucrTooltipHeader.Location = New System.Drawing.Point(5, 5)
        Me.ucrTooltipHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrTooltipHeader.Name = "ucrTooltipHeader"
        Me.ucrTooltipHeader.Size = New System.Drawing.Size(255, 75)
        Me.ucrTooltipHeader.TabIndex = 3
        Me.ucrTooltipHeader.ValueCaption = "Header$"
        Me.ucrTooltipHeader.ValueMaxLenght = 300
        '
        'sbChooseDir
        '
        Me.sbChooseDir.Location = New System.Drawing.Point(635, 175)
        Me.sbChooseDir.Name = "sbChooseDir"
        Me.sbChooseDir.Size = New System.Drawing.Size(50, 18)
        Me.sbChooseDir.TabIndex = 9
        Me.sbChooseDir.Text = "..."
        '
        'lcWorkingDir
        '
        Me.lcWorkingDir.Location = New System.Drawing.Point(10, 180)
        Me.lcWorkingDir.Name = "lcWorkingDir"
        Me.lcWorkingDir.Size = New System.Drawing.Size(67, 13)
        Me.lcWorkingDir.TabIndex = 46
        Me.lcWorkingDir.Text = "Ausführen in$"
        '
        'uctWorkingDir
        '
        Me.uctWorkingDir.Location = New System.Drawing.Point(105, 175)
        Me.uctWorkingDir.Margin = New System.Windows.Forms.Padding(0)
        Me.uctWorkingDir.Name = "uctWorkingDir"
        Me.uctWorkingDir.Size = New System.Drawing.Size(525, 20)
        Me.uctWorkingDir.TabIndex = 4
        Me.uctWorkingDir.ValueCaption = "Command$"
        Me.uctWorkingDir.ValueCaptionVisible = False
        Me.uctWorkingDir.ValueLongVisible = False
        Me.uctWorkingDir.ValueMaxLenght = 200
        Me.uctWorkingDir.ValueSizeLong = True
        Me.uctWorkingDir.ValueWidth = 525
        '
        'uccRefreshData
        '
        Me.uccRefreshData.Location = New System.Drawing.Point(360, 30)
        Me.uccRefreshData.Margin = New System.Windows.Forms.Padding(0)
        Me.uccRefreshData.Name = "uccRefreshData"
        Me.uccRefreshData.Size = New System.Drawing.Size(340, 20)
        Me.uccRefreshData.TabIndex = 7
        Me.uccRefreshData.ValueAlignRight = True
        Me.uccRefreshData.ValueCaption = "Verzeichnis aktualisieren$"
        '
        'uccIsReport
        '
        Me.uccIsReport.Location = New System.Drawing.Point(360, 70)
        Me.uccIsReport.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIsReport.Name = "uccIsReport"
        Me.uccIsReport.Size = New System.Drawing.Size(340, 20)
        Me.uccIsReport.TabIndex = 9
        Me.uccIsReport.ValueAlignRight = True
        Me.uccIsReport.ValueCaption = "Ist Report$"
        '
        'uccWaitProcess
        '
        Me.uccWaitProcess.Location = New System.Drawing.Point(360, 10)
        Me.uccWaitProcess.Margin = New System.Windows.Forms.Padding(0)
        Me.uccWaitProcess.Name = "uccWaitProcess"
        Me.uccWaitProcess.Size = New System.Drawing.Size(340, 20)
        Me.uccWaitProcess.TabIndex = 6
        Me.uccWaitProcess.ValueAlignRight = True
        Me.uccWaitProcess.ValueCaption = "Warten auf ende$"
        '
        'tbParameter
        '
        Me.tbParameter.Location = New System.Drawing.Point(105, 195)
        Me.tbParameter.MenuManager = Me.rcMenu
        Me.tbParameter.Name = "tbParameter"
        Me.tbParameter.Properties.MaxLength = 500
        Me.tbParameter.Size = New System.Drawing.Size(610, 20)
        Me.tbParameter.TabIndex = 5
        '
        'cmbParameters
        '
        Me.cmbParameters.Location = New System.Drawing.Point(720, 195)
        Me.cmbParameters.MenuManager = Me.rcMenu
        Me.cmbParameters.Name = "cmbParameters"
        Me.cmbParameters.Properties.AutoHeight = False
        Me.cmbParameters.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.cmbParameters.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbParameters.Size = New System.Drawing.Size(50, 20)
        Me.cmbParameters.TabIndex = 11
        '
        'sbChooseExe
        '
        Me.sbChooseExe.Location = New System.Drawing.Point(635, 155)
        Me.sbChooseExe.Name = "sbChooseExe"
        Me.sbChooseExe.Size = New System.Drawing.Size(50, 18)
        Me.sbChooseExe.TabIndex = 7
        Me.sbChooseExe.Text = "..."
        '
        'peImg32
        '
        Me.peImg32.Location = New System.Drawing.Point(115, 125)
        Me.peImg32.MenuManager = Me.rcMenu
        Me.peImg32.Name = "peImg32"
        Me.peImg32.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peImg32.Properties.Appearance.Options.UseBackColor = True
        Me.peImg32.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peImg32.Properties.ShowMenu = False
        Me.peImg32.Size = New System.Drawing.Size(24, 24)
        Me.peImg32.TabIndex = 34
        '
        'sbImg32Del
        '
        Me.sbImg32Del.ImageOptions.Image = CType(resources.GetObject("sbImg32Del.ImageOptions.Image"), System.Drawing.Image)
        Me.sbImg32Del.Location = New System.Drawing.Point(275, 125)
        Me.sbImg32Del.Name = "sbImg32Del"
        Me.sbImg32Del.Size = New System.Drawing.Size(75, 25)
        Me.sbImg32Del.TabIndex = 33
        Me.sbImg32Del.Text = "Löschen$"
        '
        'sbImg32Add
        '
        Me.sbImg32Add.ImageOptions.Image = CType(resources.GetObject("sbImg32Add.ImageOptions.Image"), System.Drawing.Image)
        Me.sbImg32Add.Location = New System.Drawing.Point(190, 125)
        Me.sbImg32Add.Name = "sbImg32Add"
        Me.sbImg32Add.Size = New System.Drawing.Size(75, 25)
        Me.sbImg32Add.TabIndex = 5
        Me.sbImg32Add.Text = "Auswahl$"
        '
        'uchModule
        '
        Me.uchModule.Location = New System.Drawing.Point(10, 50)
        Me.uchModule.Margin = New System.Windows.Forms.Padding(0)
        Me.uchModule.Name = "uchModule"
        Me.uchModule.Size = New System.Drawing.Size(340, 20)
        Me.uchModule.TabIndex = 2
        Me.uchModule.TabStop = False
        Me.uchModule.ValueCaption = "Modul$"
        Me.uchModule.ValueLock = True
        Me.uchModule.ValueSizeLong = True
        '
        'uchForm
        '
        Me.uchForm.Location = New System.Drawing.Point(10, 30)
        Me.uchForm.Margin = New System.Windows.Forms.Padding(0)
        Me.uchForm.Name = "uchForm"
        Me.uchForm.Size = New System.Drawing.Size(340, 20)
        Me.uchForm.TabIndex = 1
        Me.uchForm.ValueCaption = "Formname$"
        Me.uchForm.ValueRequired = True
        '
        'lcImg32
        '
        Me.lcImg32.Location = New System.Drawing.Point(10, 130)
        Me.lcImg32.Name = "lcImg32"
        Me.lcImg32.Size = New System.Drawing.Size(36, 13)
        Me.lcImg32.TabIndex = 29
        Me.lcImg32.Text = "Img32$"
        '
        'lcImg16
        '
        Me.lcImg16.Location = New System.Drawing.Point(10, 100)
        Me.lcImg16.Name = "lcImg16"
        Me.lcImg16.Size = New System.Drawing.Size(36, 13)
        Me.lcImg16.TabIndex = 28
        Me.lcImg16.Text = "Img16$"
        '
        'peImg16
        '
        Me.peImg16.Location = New System.Drawing.Point(115, 95)
        Me.peImg16.MenuManager = Me.rcMenu
        Me.peImg16.Name = "peImg16"
        Me.peImg16.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peImg16.Properties.Appearance.Options.UseBackColor = True
        Me.peImg16.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peImg16.Properties.ShowMenu = False
        Me.peImg16.Size = New System.Drawing.Size(24, 24)
        Me.peImg16.TabIndex = 26
        '
        'sbImg16Del
        '
        Me.sbImg16Del.ImageOptions.Image = CType(resources.GetObject("sbImg16Del.ImageOptions.Image"), System.Drawing.Image)
        Me.sbImg16Del.Location = New System.Drawing.Point(275, 95)
        Me.sbImg16Del.Name = "sbImg16Del"
        Me.sbImg16Del.Size = New System.Drawing.Size(75, 25)
        Me.sbImg16Del.TabIndex = 25
        Me.sbImg16Del.Text = "Löschen$"
        '
        'sbImg16Add
        '
        Me.sbImg16Add.ImageOptions.Image = CType(resources.GetObject("sbImg16Add.ImageOptions.Image"), System.Drawing.Image)
        Me.sbImg16Add.Location = New System.Drawing.Point(190, 95)
        Me.sbImg16Add.Name = "sbImg16Add"
        Me.sbImg16Add.Size = New System.Drawing.Size(75, 25)
        Me.sbImg16Add.TabIndex = 4
        Me.sbImg16Add.Text = "Auswahl$"
        '
        'lcParameter
        '
        Me.lcParameter.Location = New System.Drawing.Point(10, 200)
        Me.lcParameter.Name = "lcParameter"
        Me.lcParameter.Size = New System.Drawing.Size(61, 13)
        Me.lcParameter.TabIndex = 12
        Me.lcParameter.Text = "Parameters$"
        '
        'lcCommand
        '
        Me.lcCommand.Location = New System.Drawing.Point(10, 160)
        Me.lcCommand.Name = "lcCommand"
        Me.lcCommand.Size = New System.Drawing.Size(53, 13)
        Me.lcCommand.TabIndex = 9
        Me.lcCommand.Text = "Command$"
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(10, 10)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.Size = New System.Drawing.Size(335, 20)
        Me.uctName.TabIndex = 0
        Me.uctName.ValueCaption = "Name$"
        Me.uctName.ValueLongVisible = False
        Me.uctName.ValueMaxLenght = 50
        Me.uctName.ValueRequired = True
        Me.uctName.ValueSizeLong = True
        '
        'uctCommand
        '
        Me.uctCommand.Location = New System.Drawing.Point(105, 155)
        Me.uctCommand.Margin = New System.Windows.Forms.Padding(0)
        Me.uctCommand.Name = "uctCommand"
        Me.uctCommand.Size = New System.Drawing.Size(525, 20)
        Me.uctCommand.TabIndex = 3
        Me.uctCommand.ValueCaption = "Command$"
        Me.uctCommand.ValueCaptionVisible = False
        Me.uctCommand.ValueLongVisible = False
        Me.uctCommand.ValueMaxLenght = 200
        Me.uctCommand.ValueSizeLong = True
        Me.uctCommand.ValueWidth = 525
        '
        'uccShowStartMsg
        '
        Me.uccShowStartMsg.Location = New System.Drawing.Point(360, 110)
        Me.uccShowStartMsg.Margin = New System.Windows.Forms.Padding(0)
        Me.uccShowStartMsg.Name = "uccShowStartMsg"
        Me.uccShowStartMsg.Size = New System.Drawing.Size(340, 20)
        Me.uccShowStartMsg.TabIndex = 48
        Me.uccShowStartMsg.ValueAlignRight = True
        Me.uccShowStartMsg.ValueCaption = "Sicherheitsabfrage$"
        '
        'F_RibbCustAddon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(987, 701)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rcMenu)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_RibbCustAddon.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(983, 699)
        Me.Name = "F_RibbCustAddon"
        Me.Ribbon = Me.rcMenu
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Add-On Einstellungen$"
        CType(Me.rcMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcMenuDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcAddon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAddon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        CType(Me.gcEreignisse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEreignisse.ResumeLayout(False)
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpSQL.ResumeLayout(False)
        CType(Me.gcSQLCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSQLCommand.ResumeLayout(False)
        CType(Me.meSQLCommand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpToolTip.ResumeLayout(False)
        CType(Me.tbParameter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbParameters.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peImg32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peImg16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
