Partial Class F_HAB_Hoehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_HAB_Hoehen))
        Me.rcEdit = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcEdit = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcStkl = New DevExpress.XtraGrid.GridControl()
        Me.gvStkl = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcPolterTeilC = New DevExpress.XtraEditors.GroupControl()
        Me.lcRm4 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnVolC = New ObraBex.ucNumber()
        Me.gcBerechneteDM = New DevExpress.XtraEditors.GroupControl()
        Me.lcVolB = New DevExpress.XtraEditors.LabelControl()
        Me.txtVolB = New DevExpress.XtraEditors.TextEdit()
        Me.txtVolA = New DevExpress.XtraEditors.TextEdit()
        Me.lcRm2 = New DevExpress.XtraEditors.LabelControl()
        Me.lcVolA = New DevExpress.XtraEditors.LabelControl()
        Me.lcRm1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnHohe_B = New ObraBex.ucNumber()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnLang_B = New ObraBex.ucNumber()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnHohe_A = New ObraBex.ucNumber()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnLang_A = New ObraBex.ucNumber()
        Me.gcHinten = New DevExpress.XtraEditors.GroupControl()
        Me.gcPolterTeilB_h = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnHoehe_B_h = New ObraBex.ucNumber()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnLang_B_h = New ObraBex.ucNumber()
        Me.gcPolterTeilA_h = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnSektLange_h = New ObraBex.ucNumber()
        Me.uctAnzahl_h = New ObraBex.ucText()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.gcEdit2 = New DevExpress.XtraGrid.GridControl()
        Me.gvEdit2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ucnLang_A_h = New ObraBex.ucNumber()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnLang_h = New ObraBex.ucNumber()
        Me.gcVorne = New DevExpress.XtraEditors.GroupControl()
        Me.gcPolterTeilB_v = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnHoehe_B_v = New ObraBex.ucNumber()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnLang_B_v = New ObraBex.ucNumber()
        Me.gcPolterTeilA_v = New DevExpress.XtraEditors.GroupControl()
        Me.ucnSektLange_v = New ObraBex.ucNumber()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnLang_A_v = New ObraBex.ucNumber()
        Me.gcEdit = New DevExpress.XtraGrid.GridControl()
        Me.gvEdit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colHEIGHT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.uctAnzahl_v = New ObraBex.ucText()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnLang_v = New ObraBex.ucNumber()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.lcKubatur = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.lcRaumm = New DevExpress.XtraEditors.LabelControl()
        Me.ucnReduktionsfaktor = New ObraBex.ucNumber()
        Me.txtKub = New DevExpress.XtraEditors.TextEdit()
        Me.lcFm1 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnHolzL = New ObraBex.ucNumber()
        Me.txtRaum = New DevExpress.XtraEditors.TextEdit()
        Me.ucnDm = New ObraBex.ucNumber()
        Me.lcRm3 = New DevExpress.XtraEditors.LabelControl()
        Me.ucnUFakt = New ObraBex.ucNumber()
        CType(Me.rcEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcStkl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStkl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcPolterTeilC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolterTeilC.SuspendLayout()
        CType(Me.gcBerechneteDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBerechneteDM.SuspendLayout()
        CType(Me.txtVolB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVolA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHinten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHinten.SuspendLayout()
        CType(Me.gcPolterTeilB_h, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolterTeilB_h.SuspendLayout()
        CType(Me.gcPolterTeilA_h, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolterTeilA_h.SuspendLayout()
        CType(Me.gcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcVorne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcVorne.SuspendLayout()
        CType(Me.gcPolterTeilB_v, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolterTeilB_v.SuspendLayout()
        CType(Me.gcPolterTeilA_v, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPolterTeilA_v.SuspendLayout()
        CType(Me.gcEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.txtKub.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRaum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcEdit
        '
        Me.rcEdit.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcEdit.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcEdit.Controller = Me.badcEdit
        Me.rcEdit.ExpandCollapseItem.Id = 0
        Me.rcEdit.Images = Me.svgImageSmall
        Me.rcEdit.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcEdit.ExpandCollapseItem, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiClose})
        Me.rcEdit.LargeImages = Me.svgImageLarge
        Me.rcEdit.Location = New System.Drawing.Point(0, 0)
        Me.rcEdit.MaxItemId = 5
        Me.rcEdit.Name = "rcEdit"
        Me.rcEdit.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcEdit.Size = New System.Drawing.Size(833, 158)
        Me.rcEdit.StatusBar = Me.RibbonStatusBar
        '
        'badcEdit
        '
        Me.badcEdit.PaintStyleName = "Skin"
        Me.badcEdit.PropertiesBar.AllowLinkLighting = False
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
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 1
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 2
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 3
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 4
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Beenden$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 700)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcEdit
        Me.RibbonStatusBar.Size = New System.Drawing.Size(833, 24)
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcStkl)
        Me.gcForm.Controls.Add(Me.gcPolterTeilC)
        Me.gcForm.Controls.Add(Me.gcBerechneteDM)
        Me.gcForm.Controls.Add(Me.gcHinten)
        Me.gcForm.Controls.Add(Me.gcVorne)
        Me.gcForm.Controls.Add(Me.gcMain)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(833, 542)
        Me.gcForm.TabIndex = 10
        Me.gcForm.Text = "GroupControl1"
        '
        'gcStkl
        '
        Me.gcStkl.Location = New System.Drawing.Point(415, 260)
        Me.gcStkl.MainView = Me.gvStkl
        Me.gcStkl.Name = "gcStkl"
        Me.gcStkl.Size = New System.Drawing.Size(408, 240)
        Me.gcStkl.TabIndex = 13
        Me.gcStkl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStkl})
        '
        'gvStkl
        '
        Me.gvStkl.GridControl = Me.gcStkl
        Me.gvStkl.Name = "gvStkl"
        Me.gvStkl.OptionsCustomization.AllowFilter = False
        Me.gvStkl.OptionsCustomization.AllowGroup = False
        Me.gvStkl.OptionsCustomization.AllowSort = False
        Me.gvStkl.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvStkl.OptionsView.ColumnAutoWidth = False
        Me.gvStkl.OptionsView.ShowFooter = True
        Me.gvStkl.OptionsView.ShowGroupPanel = False
        Me.gvStkl.OptionsView.ShowViewCaption = True
        Me.gvStkl.ViewCaption = "Verteilung Stärkeklasse$"
        '
        'gcPolterTeilC
        '
        Me.gcPolterTeilC.Controls.Add(Me.lcRm4)
        Me.gcPolterTeilC.Controls.Add(Me.ucnVolC)
        Me.gcPolterTeilC.Location = New System.Drawing.Point(415, 125)
        Me.gcPolterTeilC.Name = "gcPolterTeilC"
        Me.gcPolterTeilC.Size = New System.Drawing.Size(408, 55)
        Me.gcPolterTeilC.TabIndex = 11
        Me.gcPolterTeilC.Text = "Polter Teil C$"
        '
        'lcRm4
        '
        Me.lcRm4.Location = New System.Drawing.Point(175, 35)
        Me.lcRm4.Name = "lcRm4"
        Me.lcRm4.Size = New System.Drawing.Size(15, 13)
        Me.lcRm4.TabIndex = 15
        Me.lcRm4.Text = "Rm"
        '
        'ucnVolC
        '
        Me.ucnVolC.Location = New System.Drawing.Point(5, 30)
        Me.ucnVolC.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnVolC.Name = "ucnVolC"
        Me.ucnVolC.Size = New System.Drawing.Size(170, 20)
        Me.ucnVolC.TabIndex = 0
        Me.ucnVolC.ValueCaption = "Unterlagen$"
        Me.ucnVolC.ValueDecimal = 2
        Me.ucnVolC.ValueLongVisible = False
        Me.ucnVolC.ValueSize = 6
        '
        'gcBerechneteDM
        '
        Me.gcBerechneteDM.Controls.Add(Me.lcVolB)
        Me.gcBerechneteDM.Controls.Add(Me.txtVolB)
        Me.gcBerechneteDM.Controls.Add(Me.txtVolA)
        Me.gcBerechneteDM.Controls.Add(Me.lcRm2)
        Me.gcBerechneteDM.Controls.Add(Me.lcVolA)
        Me.gcBerechneteDM.Controls.Add(Me.lcRm1)
        Me.gcBerechneteDM.Controls.Add(Me.LabelControl19)
        Me.gcBerechneteDM.Controls.Add(Me.ucnHohe_B)
        Me.gcBerechneteDM.Controls.Add(Me.LabelControl18)
        Me.gcBerechneteDM.Controls.Add(Me.ucnLang_B)
        Me.gcBerechneteDM.Controls.Add(Me.LabelControl17)
        Me.gcBerechneteDM.Controls.Add(Me.ucnHohe_A)
        Me.gcBerechneteDM.Controls.Add(Me.LabelControl16)
        Me.gcBerechneteDM.Controls.Add(Me.ucnLang_A)
        Me.gcBerechneteDM.Location = New System.Drawing.Point(415, 5)
        Me.gcBerechneteDM.Name = "gcBerechneteDM"
        Me.gcBerechneteDM.Size = New System.Drawing.Size(408, 115)
        Me.gcBerechneteDM.TabIndex = 10
        Me.gcBerechneteDM.Text = "Berechnete Durchschnittswerte$"
        '
        'lcVolB
        '
        Me.lcVolB.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcVolB.Appearance.Options.UseFont = True
        Me.lcVolB.Location = New System.Drawing.Point(190, 95)
        Me.lcVolB.Name = "lcVolB"
        Me.lcVolB.Size = New System.Drawing.Size(37, 13)
        Me.lcVolB.TabIndex = 30
        Me.lcVolB.Text = "Vol. B$"
        '
        'txtVolB
        '
        Me.txtVolB.EditValue = ""
        Me.txtVolB.Location = New System.Drawing.Point(290, 90)
        Me.txtVolB.MenuManager = Me.rcEdit
        Me.txtVolB.Name = "txtVolB"
        Me.txtVolB.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolB.Properties.Appearance.Options.UseFont = True
        Me.txtVolB.Properties.Appearance.Options.UseTextOptions = True
        Me.txtVolB.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtVolB.Properties.ReadOnly = True
        Me.txtVolB.Size = New System.Drawing.Size(70, 20)
        Me.txtVolB.TabIndex = 29
        '
        'txtVolA
        '
        Me.txtVolA.EditValue = ""
        Me.txtVolA.Location = New System.Drawing.Point(290, 50)
        Me.txtVolA.MenuManager = Me.rcEdit
        Me.txtVolA.Name = "txtVolA"
        Me.txtVolA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolA.Properties.Appearance.Options.UseFont = True
        Me.txtVolA.Properties.Appearance.Options.UseTextOptions = True
        Me.txtVolA.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtVolA.Properties.ReadOnly = True
        Me.txtVolA.Size = New System.Drawing.Size(70, 20)
        Me.txtVolA.TabIndex = 28
        '
        'lcRm2
        '
        Me.lcRm2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcRm2.Appearance.Options.UseFont = True
        Me.lcRm2.Location = New System.Drawing.Point(360, 95)
        Me.lcRm2.Name = "lcRm2"
        Me.lcRm2.Size = New System.Drawing.Size(19, 13)
        Me.lcRm2.TabIndex = 27
        Me.lcRm2.Text = "Rm"
        '
        'lcVolA
        '
        Me.lcVolA.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcVolA.Appearance.Options.UseFont = True
        Me.lcVolA.Location = New System.Drawing.Point(190, 55)
        Me.lcVolA.Name = "lcVolA"
        Me.lcVolA.Size = New System.Drawing.Size(38, 13)
        Me.lcVolA.TabIndex = 26
        Me.lcVolA.Text = "Vol. A$"
        '
        'lcRm1
        '
        Me.lcRm1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcRm1.Appearance.Options.UseFont = True
        Me.lcRm1.Location = New System.Drawing.Point(360, 55)
        Me.lcRm1.Name = "lcRm1"
        Me.lcRm1.Size = New System.Drawing.Size(19, 13)
        Me.lcRm1.TabIndex = 23
        Me.lcRm1.Text = "Rm"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(175, 95)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl19.TabIndex = 21
        Me.LabelControl19.Text = "m"
        '
        'ucnHohe_B
        '
        Me.ucnHohe_B.Location = New System.Drawing.Point(5, 90)
        Me.ucnHohe_B.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHohe_B.Name = "ucnHohe_B"
        Me.ucnHohe_B.Size = New System.Drawing.Size(170, 20)
        Me.ucnHohe_B.TabIndex = 3
        Me.ucnHohe_B.TabStop = False
        Me.ucnHohe_B.ValueCaption = "Höhe B$"
        Me.ucnHohe_B.ValueDecimal = 2
        Me.ucnHohe_B.ValueLock = True
        Me.ucnHohe_B.ValueLongVisible = False
        Me.ucnHohe_B.ValueSize = 11
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(175, 75)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl18.TabIndex = 19
        Me.LabelControl18.Text = "m"
        '
        'ucnLang_B
        '
        Me.ucnLang_B.Location = New System.Drawing.Point(5, 70)
        Me.ucnLang_B.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_B.Name = "ucnLang_B"
        Me.ucnLang_B.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_B.TabIndex = 2
        Me.ucnLang_B.TabStop = False
        Me.ucnLang_B.ValueCaption = "Länge B$"
        Me.ucnLang_B.ValueDecimal = 2
        Me.ucnLang_B.ValueLock = True
        Me.ucnLang_B.ValueLongVisible = False
        Me.ucnLang_B.ValueSize = 11
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(175, 55)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl17.TabIndex = 17
        Me.LabelControl17.Text = "m"
        '
        'ucnHohe_A
        '
        Me.ucnHohe_A.Location = New System.Drawing.Point(5, 50)
        Me.ucnHohe_A.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHohe_A.Name = "ucnHohe_A"
        Me.ucnHohe_A.Size = New System.Drawing.Size(170, 20)
        Me.ucnHohe_A.TabIndex = 1
        Me.ucnHohe_A.TabStop = False
        Me.ucnHohe_A.ValueCaption = "Höhe A$"
        Me.ucnHohe_A.ValueDecimal = 2
        Me.ucnHohe_A.ValueLock = True
        Me.ucnHohe_A.ValueLongVisible = False
        Me.ucnHohe_A.ValueSize = 11
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(175, 35)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl16.TabIndex = 15
        Me.LabelControl16.Text = "m"
        '
        'ucnLang_A
        '
        Me.ucnLang_A.Location = New System.Drawing.Point(5, 30)
        Me.ucnLang_A.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_A.Name = "ucnLang_A"
        Me.ucnLang_A.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_A.TabIndex = 0
        Me.ucnLang_A.TabStop = False
        Me.ucnLang_A.ValueCaption = "Länge A$"
        Me.ucnLang_A.ValueDecimal = 2
        Me.ucnLang_A.ValueLock = True
        Me.ucnLang_A.ValueLongVisible = False
        Me.ucnLang_A.ValueSize = 11
        '
        'gcHinten
        '
        Me.gcHinten.Controls.Add(Me.gcPolterTeilB_h)
        Me.gcHinten.Controls.Add(Me.gcPolterTeilA_h)
        Me.gcHinten.Controls.Add(Me.LabelControl15)
        Me.gcHinten.Controls.Add(Me.ucnLang_h)
        Me.gcHinten.Location = New System.Drawing.Point(212, 5)
        Me.gcHinten.Name = "gcHinten"
        Me.gcHinten.Size = New System.Drawing.Size(200, 495)
        Me.gcHinten.TabIndex = 9
        Me.gcHinten.Text = "Hinten$"
        '
        'gcPolterTeilB_h
        '
        Me.gcPolterTeilB_h.Controls.Add(Me.LabelControl11)
        Me.gcPolterTeilB_h.Controls.Add(Me.ucnHoehe_B_h)
        Me.gcPolterTeilB_h.Controls.Add(Me.LabelControl12)
        Me.gcPolterTeilB_h.Controls.Add(Me.ucnLang_B_h)
        Me.gcPolterTeilB_h.Location = New System.Drawing.Point(5, 410)
        Me.gcPolterTeilB_h.Name = "gcPolterTeilB_h"
        Me.gcPolterTeilB_h.Size = New System.Drawing.Size(190, 75)
        Me.gcPolterTeilB_h.TabIndex = 16
        Me.gcPolterTeilB_h.Text = "Polter Teil B$"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(175, 55)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl11.TabIndex = 15
        Me.LabelControl11.Text = "m"
        '
        'ucnHoehe_B_h
        '
        Me.ucnHoehe_B_h.Location = New System.Drawing.Point(5, 50)
        Me.ucnHoehe_B_h.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHoehe_B_h.Name = "ucnHoehe_B_h"
        Me.ucnHoehe_B_h.Size = New System.Drawing.Size(170, 20)
        Me.ucnHoehe_B_h.TabIndex = 1
        Me.ucnHoehe_B_h.ValueCaption = "Sektionshöhe$"
        Me.ucnHoehe_B_h.ValueDecimal = 2
        Me.ucnHoehe_B_h.ValueLongVisible = False
        Me.ucnHoehe_B_h.ValueSize = 6
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(175, 35)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl12.TabIndex = 13
        Me.LabelControl12.Text = "m"
        '
        'ucnLang_B_h
        '
        Me.ucnLang_B_h.Location = New System.Drawing.Point(5, 30)
        Me.ucnLang_B_h.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_B_h.Name = "ucnLang_B_h"
        Me.ucnLang_B_h.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_B_h.TabIndex = 0
        Me.ucnLang_B_h.ValueCaption = "Länge Teil B$"
        Me.ucnLang_B_h.ValueDecimal = 2
        Me.ucnLang_B_h.ValueLongVisible = False
        Me.ucnLang_B_h.ValueSize = 6
        '
        'gcPolterTeilA_h
        '
        Me.gcPolterTeilA_h.Controls.Add(Me.LabelControl5)
        Me.gcPolterTeilA_h.Controls.Add(Me.ucnSektLange_h)
        Me.gcPolterTeilA_h.Controls.Add(Me.uctAnzahl_h)
        Me.gcPolterTeilA_h.Controls.Add(Me.LabelControl14)
        Me.gcPolterTeilA_h.Controls.Add(Me.gcEdit2)
        Me.gcPolterTeilA_h.Controls.Add(Me.ucnLang_A_h)
        Me.gcPolterTeilA_h.Location = New System.Drawing.Point(5, 55)
        Me.gcPolterTeilA_h.Name = "gcPolterTeilA_h"
        Me.gcPolterTeilA_h.Size = New System.Drawing.Size(190, 350)
        Me.gcPolterTeilA_h.TabIndex = 15
        Me.gcPolterTeilA_h.Text = "Polter Teil A$"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(65, 75)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl5.TabIndex = 23
        Me.LabelControl5.Text = "m"
        '
        'ucnSektLange_h
        '
        Me.ucnSektLange_h.Location = New System.Drawing.Point(5, 50)
        Me.ucnSektLange_h.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSektLange_h.Name = "ucnSektLange_h"
        Me.ucnSektLange_h.Size = New System.Drawing.Size(60, 40)
        Me.ucnSektLange_h.TabIndex = 22
        Me.ucnSektLange_h.ValueCaption = "Sekt.Länge$"
        Me.ucnSektLange_h.ValueCaptionOnTop = True
        Me.ucnSektLange_h.ValueDecimal = 1
        Me.ucnSektLange_h.ValueLongVisible = False
        Me.ucnSektLange_h.ValueSize = 3
        Me.ucnSektLange_h.ValueWidth = 60
        '
        'uctAnzahl_h
        '
        Me.uctAnzahl_h.Location = New System.Drawing.Point(5, 95)
        Me.uctAnzahl_h.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAnzahl_h.Name = "uctAnzahl_h"
        Me.uctAnzahl_h.Size = New System.Drawing.Size(60, 40)
        Me.uctAnzahl_h.TabIndex = 18
        Me.uctAnzahl_h.TabStop = False
        Me.uctAnzahl_h.ValueCaption = "Anzahl$"
        Me.uctAnzahl_h.ValueCaptionOnTop = True
        Me.uctAnzahl_h.ValueLock = True
        Me.uctAnzahl_h.ValueLongVisible = False
        Me.uctAnzahl_h.ValueMaxLenght = 0
        Me.uctAnzahl_h.ValueWidth = 60
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(175, 35)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl14.TabIndex = 13
        Me.LabelControl14.Text = "m"
        '
        'gcEdit2
        '
        Me.gcEdit2.Location = New System.Drawing.Point(80, 55)
        Me.gcEdit2.MainView = Me.gvEdit2
        Me.gcEdit2.Name = "gcEdit2"
        Me.gcEdit2.Size = New System.Drawing.Size(95, 280)
        Me.gcEdit2.TabIndex = 1
        Me.gcEdit2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEdit2})
        '
        'gvEdit2
        '
        Me.gvEdit2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1})
        Me.gvEdit2.GridControl = Me.gcEdit2
        Me.gvEdit2.Name = "gvEdit2"
        Me.gvEdit2.OptionsCustomization.AllowFilter = False
        Me.gvEdit2.OptionsCustomization.AllowGroup = False
        Me.gvEdit2.OptionsCustomization.AllowSort = False
        Me.gvEdit2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvEdit2.OptionsView.ShowColumnHeaders = False
        Me.gvEdit2.OptionsView.ShowGroupPanel = False
        Me.gvEdit2.OptionsView.ShowViewCaption = True
        Me.gvEdit2.ViewCaption = "Sektionshöhen"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "HEIGHT"
        Me.GridColumn1.FieldName = "HEIGHT"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'ucnLang_A_h
        '
        Me.ucnLang_A_h.Location = New System.Drawing.Point(5, 30)
        Me.ucnLang_A_h.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_A_h.Name = "ucnLang_A_h"
        Me.ucnLang_A_h.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_A_h.TabIndex = 0
        Me.ucnLang_A_h.ValueCaption = "Länge Teil A$"
        Me.ucnLang_A_h.ValueDecimal = 2
        Me.ucnLang_A_h.ValueLongVisible = False
        Me.ucnLang_A_h.ValueSize = 6
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(180, 35)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl15.TabIndex = 13
        Me.LabelControl15.Text = "m"
        '
        'ucnLang_h
        '
        Me.ucnLang_h.Location = New System.Drawing.Point(10, 30)
        Me.ucnLang_h.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_h.Name = "ucnLang_h"
        Me.ucnLang_h.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_h.TabIndex = 0
        Me.ucnLang_h.ValueCaption = "Polterlänge$"
        Me.ucnLang_h.ValueDecimal = 2
        Me.ucnLang_h.ValueLongVisible = False
        Me.ucnLang_h.ValueSize = 6
        '
        'gcVorne
        '
        Me.gcVorne.Controls.Add(Me.gcPolterTeilB_v)
        Me.gcVorne.Controls.Add(Me.gcPolterTeilA_v)
        Me.gcVorne.Controls.Add(Me.LabelControl6)
        Me.gcVorne.Controls.Add(Me.ucnLang_v)
        Me.gcVorne.Location = New System.Drawing.Point(7, 5)
        Me.gcVorne.Name = "gcVorne"
        Me.gcVorne.Size = New System.Drawing.Size(200, 495)
        Me.gcVorne.TabIndex = 8
        Me.gcVorne.Text = "Vorne$"
        '
        'gcPolterTeilB_v
        '
        Me.gcPolterTeilB_v.Controls.Add(Me.LabelControl9)
        Me.gcPolterTeilB_v.Controls.Add(Me.ucnHoehe_B_v)
        Me.gcPolterTeilB_v.Controls.Add(Me.LabelControl8)
        Me.gcPolterTeilB_v.Controls.Add(Me.ucnLang_B_v)
        Me.gcPolterTeilB_v.Location = New System.Drawing.Point(5, 410)
        Me.gcPolterTeilB_v.Name = "gcPolterTeilB_v"
        Me.gcPolterTeilB_v.Size = New System.Drawing.Size(190, 75)
        Me.gcPolterTeilB_v.TabIndex = 16
        Me.gcPolterTeilB_v.Text = "Polter Teil B$"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(175, 55)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl9.TabIndex = 15
        Me.LabelControl9.Text = "m"
        '
        'ucnHoehe_B_v
        '
        Me.ucnHoehe_B_v.Location = New System.Drawing.Point(5, 50)
        Me.ucnHoehe_B_v.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHoehe_B_v.Name = "ucnHoehe_B_v"
        Me.ucnHoehe_B_v.Size = New System.Drawing.Size(170, 20)
        Me.ucnHoehe_B_v.TabIndex = 1
        Me.ucnHoehe_B_v.ValueCaption = "Sektionshöhe$"
        Me.ucnHoehe_B_v.ValueDecimal = 2
        Me.ucnHoehe_B_v.ValueLongVisible = False
        Me.ucnHoehe_B_v.ValueSize = 6
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(175, 35)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl8.TabIndex = 13
        Me.LabelControl8.Text = "m"
        '
        'ucnLang_B_v
        '
        Me.ucnLang_B_v.Location = New System.Drawing.Point(5, 30)
        Me.ucnLang_B_v.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_B_v.Name = "ucnLang_B_v"
        Me.ucnLang_B_v.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_B_v.TabIndex = 0
        Me.ucnLang_B_v.ValueCaption = "Länge Teil B$"
        Me.ucnLang_B_v.ValueDecimal = 2
        Me.ucnLang_B_v.ValueLongVisible = False
        Me.ucnLang_B_v.ValueSize = 6
        '
        'gcPolterTeilA_v
        '
        Me.gcPolterTeilA_v.Controls.Add(Me.ucnSektLange_v)
        Me.gcPolterTeilA_v.Controls.Add(Me.LabelControl4)
        Me.gcPolterTeilA_v.Controls.Add(Me.LabelControl7)
        Me.gcPolterTeilA_v.Controls.Add(Me.ucnLang_A_v)
        Me.gcPolterTeilA_v.Controls.Add(Me.gcEdit)
        Me.gcPolterTeilA_v.Controls.Add(Me.uctAnzahl_v)
        Me.gcPolterTeilA_v.Location = New System.Drawing.Point(5, 55)
        Me.gcPolterTeilA_v.Name = "gcPolterTeilA_v"
        Me.gcPolterTeilA_v.Size = New System.Drawing.Size(190, 350)
        Me.gcPolterTeilA_v.TabIndex = 15
        Me.gcPolterTeilA_v.Text = "Polter Teil A$"
        '
        'ucnSektLange_v
        '
        Me.ucnSektLange_v.Location = New System.Drawing.Point(5, 55)
        Me.ucnSektLange_v.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSektLange_v.Name = "ucnSektLange_v"
        Me.ucnSektLange_v.Size = New System.Drawing.Size(60, 40)
        Me.ucnSektLange_v.TabIndex = 21
        Me.ucnSektLange_v.ValueCaption = "Sekt.Länge$"
        Me.ucnSektLange_v.ValueCaptionOnTop = True
        Me.ucnSektLange_v.ValueDecimal = 1
        Me.ucnSektLange_v.ValueLongVisible = False
        Me.ucnSektLange_v.ValueSize = 3
        Me.ucnSektLange_v.ValueWidth = 60
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(65, 80)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl4.TabIndex = 20
        Me.LabelControl4.Text = "m"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(175, 35)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl7.TabIndex = 13
        Me.LabelControl7.Text = "m"
        '
        'ucnLang_A_v
        '
        Me.ucnLang_A_v.Location = New System.Drawing.Point(5, 30)
        Me.ucnLang_A_v.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_A_v.Name = "ucnLang_A_v"
        Me.ucnLang_A_v.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_A_v.TabIndex = 0
        Me.ucnLang_A_v.ValueCaption = "Länge Teil A$"
        Me.ucnLang_A_v.ValueDecimal = 2
        Me.ucnLang_A_v.ValueLongVisible = False
        Me.ucnLang_A_v.ValueSize = 6
        '
        'gcEdit
        '
        Me.gcEdit.Location = New System.Drawing.Point(80, 55)
        Me.gcEdit.MainView = Me.gvEdit
        Me.gcEdit.Name = "gcEdit"
        Me.gcEdit.Size = New System.Drawing.Size(95, 280)
        Me.gcEdit.TabIndex = 1
        Me.gcEdit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEdit})
        '
        'gvEdit
        '
        Me.gvEdit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colHEIGHT})
        Me.gvEdit.GridControl = Me.gcEdit
        Me.gvEdit.Name = "gvEdit"
        Me.gvEdit.OptionsCustomization.AllowFilter = False
        Me.gvEdit.OptionsCustomization.AllowGroup = False
        Me.gvEdit.OptionsCustomization.AllowSort = False
        Me.gvEdit.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvEdit.OptionsView.ShowColumnHeaders = False
        Me.gvEdit.OptionsView.ShowGroupPanel = False
        Me.gvEdit.OptionsView.ShowViewCaption = True
        Me.gvEdit.ViewCaption = "Sektionshöhen"
        '
        'colHEIGHT
        '
        Me.colHEIGHT.Caption = "HEIGHT"
        Me.colHEIGHT.FieldName = "HEIGHT"
        Me.colHEIGHT.Name = "colHEIGHT"
        Me.colHEIGHT.Visible = True
        Me.colHEIGHT.VisibleIndex = 0
        '
        'uctAnzahl_v
        '
        Me.uctAnzahl_v.Location = New System.Drawing.Point(5, 95)
        Me.uctAnzahl_v.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAnzahl_v.Name = "uctAnzahl_v"
        Me.uctAnzahl_v.Size = New System.Drawing.Size(60, 40)
        Me.uctAnzahl_v.TabIndex = 16
        Me.uctAnzahl_v.TabStop = False
        Me.uctAnzahl_v.ValueCaption = "Anzahl$"
        Me.uctAnzahl_v.ValueCaptionOnTop = True
        Me.uctAnzahl_v.ValueLock = True
        Me.uctAnzahl_v.ValueLongVisible = False
        Me.uctAnzahl_v.ValueMaxLenght = 0
        Me.uctAnzahl_v.ValueWidth = 60
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(180, 35)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl6.TabIndex = 13
        Me.LabelControl6.Text = "m"
        '
        'ucnLang_v
        '
        Me.ucnLang_v.Location = New System.Drawing.Point(10, 30)
        Me.ucnLang_v.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLang_v.Name = "ucnLang_v"
        Me.ucnLang_v.Size = New System.Drawing.Size(170, 20)
        Me.ucnLang_v.TabIndex = 0
        Me.ucnLang_v.ValueCaption = "Polterlänge$"
        Me.ucnLang_v.ValueDecimal = 2
        Me.ucnLang_v.ValueLongVisible = False
        Me.ucnLang_v.ValueSize = 6
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.lcKubatur)
        Me.gcMain.Controls.Add(Me.LabelControl2)
        Me.gcMain.Controls.Add(Me.lcRaumm)
        Me.gcMain.Controls.Add(Me.ucnReduktionsfaktor)
        Me.gcMain.Controls.Add(Me.txtKub)
        Me.gcMain.Controls.Add(Me.lcFm1)
        Me.gcMain.Controls.Add(Me.ucnHolzL)
        Me.gcMain.Controls.Add(Me.txtRaum)
        Me.gcMain.Controls.Add(Me.ucnDm)
        Me.gcMain.Controls.Add(Me.lcRm3)
        Me.gcMain.Controls.Add(Me.ucnUFakt)
        Me.gcMain.Location = New System.Drawing.Point(415, 185)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(408, 70)
        Me.gcMain.TabIndex = 12
        '
        'lcKubatur
        '
        Me.lcKubatur.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcKubatur.Appearance.Options.UseFont = True
        Me.lcKubatur.Location = New System.Drawing.Point(200, 50)
        Me.lcKubatur.Name = "lcKubatur"
        Me.lcKubatur.Size = New System.Drawing.Size(52, 13)
        Me.lcKubatur.TabIndex = 36
        Me.lcKubatur.Text = "Kubatur$"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(175, 30)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(8, 13)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "m"
        '
        'lcRaumm
        '
        Me.lcRaumm.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcRaumm.Appearance.Options.UseFont = True
        Me.lcRaumm.Location = New System.Drawing.Point(200, 10)
        Me.lcRaumm.Name = "lcRaumm"
        Me.lcRaumm.Size = New System.Drawing.Size(51, 13)
        Me.lcRaumm.TabIndex = 33
        Me.lcRaumm.Text = "Raumm$"
        '
        'ucnReduktionsfaktor
        '
        Me.ucnReduktionsfaktor.Location = New System.Drawing.Point(5, 45)
        Me.ucnReduktionsfaktor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnReduktionsfaktor.Name = "ucnReduktionsfaktor"
        Me.ucnReduktionsfaktor.Size = New System.Drawing.Size(170, 20)
        Me.ucnReduktionsfaktor.TabIndex = 2
        Me.ucnReduktionsfaktor.ValueCaption = "Red.Faktor$"
        Me.ucnReduktionsfaktor.ValueDecimal = 3
        Me.ucnReduktionsfaktor.ValueLongVisible = False
        Me.ucnReduktionsfaktor.ValueRequired = True
        Me.ucnReduktionsfaktor.ValueSize = 4
        '
        'txtKub
        '
        Me.txtKub.EditValue = ""
        Me.txtKub.Location = New System.Drawing.Point(300, 45)
        Me.txtKub.MenuManager = Me.rcEdit
        Me.txtKub.Name = "txtKub"
        Me.txtKub.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKub.Properties.Appearance.Options.UseFont = True
        Me.txtKub.Properties.Appearance.Options.UseTextOptions = True
        Me.txtKub.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtKub.Properties.ReadOnly = True
        Me.txtKub.Size = New System.Drawing.Size(70, 20)
        Me.txtKub.TabIndex = 35
        '
        'lcFm1
        '
        Me.lcFm1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcFm1.Appearance.Options.UseFont = True
        Me.lcFm1.Location = New System.Drawing.Point(370, 50)
        Me.lcFm1.Name = "lcFm1"
        Me.lcFm1.Size = New System.Drawing.Size(17, 13)
        Me.lcFm1.TabIndex = 34
        Me.lcFm1.Text = "Fm"
        '
        'ucnHolzL
        '
        Me.ucnHolzL.Location = New System.Drawing.Point(5, 25)
        Me.ucnHolzL.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnHolzL.Name = "ucnHolzL"
        Me.ucnHolzL.Size = New System.Drawing.Size(170, 20)
        Me.ucnHolzL.TabIndex = 1
        Me.ucnHolzL.ValueCaption = "Holz-Länge$"
        Me.ucnHolzL.ValueDecimal = 1
        Me.ucnHolzL.ValueLongVisible = False
        Me.ucnHolzL.ValueSize = 3
        '
        'txtRaum
        '
        Me.txtRaum.EditValue = ""
        Me.txtRaum.Location = New System.Drawing.Point(300, 5)
        Me.txtRaum.MenuManager = Me.rcEdit
        Me.txtRaum.Name = "txtRaum"
        Me.txtRaum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRaum.Properties.Appearance.Options.UseFont = True
        Me.txtRaum.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRaum.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtRaum.Properties.ReadOnly = True
        Me.txtRaum.Size = New System.Drawing.Size(70, 20)
        Me.txtRaum.TabIndex = 32
        '
        'ucnDm
        '
        Me.ucnDm.Location = New System.Drawing.Point(5, 5)
        Me.ucnDm.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDm.Name = "ucnDm"
        Me.ucnDm.Size = New System.Drawing.Size(170, 20)
        Me.ucnDm.TabIndex = 0
        Me.ucnDm.ValueCaption = "Dm$"
        Me.ucnDm.ValueLongVisible = False
        Me.ucnDm.ValueSize = 3
        '
        'lcRm3
        '
        Me.lcRm3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcRm3.Appearance.Options.UseFont = True
        Me.lcRm3.Location = New System.Drawing.Point(370, 10)
        Me.lcRm3.Name = "lcRm3"
        Me.lcRm3.Size = New System.Drawing.Size(19, 13)
        Me.lcRm3.TabIndex = 31
        Me.lcRm3.Text = "Rm"
        '
        'ucnUFakt
        '
        Me.ucnUFakt.Location = New System.Drawing.Point(200, 25)
        Me.ucnUFakt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnUFakt.Name = "ucnUFakt"
        Me.ucnUFakt.Size = New System.Drawing.Size(170, 20)
        Me.ucnUFakt.TabIndex = 3
        Me.ucnUFakt.ValueCaption = "UFakt$"
        Me.ucnUFakt.ValueDecimal = 3
        Me.ucnUFakt.ValueLongVisible = False
        Me.ucnUFakt.ValueSize = 5
        '
        'F_HAB_Hoehen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 724)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rcEdit)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("F_HAB_Hoehen.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(835, 725)
        Me.Name = "F_HAB_Hoehen"
        Me.Ribbon = Me.rcEdit
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Hoehenvermessung$"
        CType(Me.rcEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcStkl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStkl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcPolterTeilC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterTeilC.ResumeLayout(False)
        Me.gcPolterTeilC.PerformLayout()
        CType(Me.gcBerechneteDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBerechneteDM.ResumeLayout(False)
        Me.gcBerechneteDM.PerformLayout()
        CType(Me.txtVolB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVolA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHinten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHinten.ResumeLayout(False)
        Me.gcHinten.PerformLayout()
        CType(Me.gcPolterTeilB_h, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterTeilB_h.ResumeLayout(False)
        Me.gcPolterTeilB_h.PerformLayout()
        CType(Me.gcPolterTeilA_h, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterTeilA_h.ResumeLayout(False)
        Me.gcPolterTeilA_h.PerformLayout()
        CType(Me.gcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcVorne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcVorne.ResumeLayout(False)
        Me.gcVorne.PerformLayout()
        CType(Me.gcPolterTeilB_v, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterTeilB_v.ResumeLayout(False)
        Me.gcPolterTeilB_v.PerformLayout()
        CType(Me.gcPolterTeilA_v, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPolterTeilA_v.ResumeLayout(False)
        Me.gcPolterTeilA_v.PerformLayout()
        CType(Me.gcEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        CType(Me.txtKub.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRaum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
