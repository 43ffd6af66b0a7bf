Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports ObraBex
Imports ObraBex.cpr
Imports MidetorNGrep.ServiceReference_Reporting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraReports.Parameters
Imports System.Net.Mime
Imports System.Net.Mail
Imports DevExpress.XtraReports.UI
Imports System.ComponentModel

Partial Class F_Warenkatalog_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Warenkatalog_Anderung))
        Dim GridLevelNode6 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.rcAdr = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcAdrDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAuswahlFields = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschenAlles = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbfrageAnzeigen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAnderung = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiInfo = New DevExpress.XtraBars.BarStaticItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.ofdDatei = New System.Windows.Forms.OpenFileDialog()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ucrBeschreibung = New ObraBex.ucRTF()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.uccMWST_Satz_Erzwingen = New ObraBex.ucCheckbox()
        Me.uchAdrKat = New ObraBex.ucHelp()
        Me.uchKommastellen = New ObraBex.ucHelp()
        Me.uchTaetigKeit = New ObraBex.ucHelp()
        Me.uchKunde = New ObraBex.ucHelp()
        Me.uchQuasator = New ObraBex.ucHelp()
        Me.uchKostenTraeger = New ObraBex.ucHelp()
        Me.uccAbschlagszahlung = New ObraBex.ucCheckbox()
        Me.uchErlosArt = New ObraBex.ucHelp()
        Me.uchKostenArt = New ObraBex.ucHelp()
        Me.ucGewicht_Netto = New ObraBex.ucNumber()
        Me.ucGewicht_Tara = New ObraBex.ucNumber()
        Me.ucGewicht_Brutto = New ObraBex.ucNumber()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.uchACLorg = New ObraBex.ucHelp()
        Me.uchKontoErlos = New ObraBex.ucHelp()
        Me.uchKontoAufwand = New ObraBex.ucHelp()
        Me.uccFreiBit4 = New ObraBex.ucCheckbox()
        Me.uccFreiBit3 = New ObraBex.ucCheckbox()
        Me.uccFreiBit2 = New ObraBex.ucCheckbox()
        Me.uccFreiBit1 = New ObraBex.ucCheckbox()
        Me.uchLieferant = New ObraBex.ucHelp()
        Me.rgNettoBrutto = New DevExpress.XtraEditors.RadioGroup()
        Me.gcEinhPreise = New DevExpress.XtraGrid.GridControl()
        Me.abgvEinhPreise = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.gridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.uchMwst = New ObraBex.ucHelp()
        Me.uctKurz = New ObraBex.ucText()
        Me.ucnFreinummer2 = New ObraBex.ucNumber()
        Me.ucnFreinummer1 = New ObraBex.ucNumber()
        Me.uccUnzulassig = New ObraBex.ucCheckbox()
        Me.uccFaktura = New ObraBex.ucCheckbox()
        Me.uctFreitext5 = New ObraBex.ucText()
        Me.uctFreitext4 = New ObraBex.ucText()
        Me.uctFreitext3 = New ObraBex.ucText()
        Me.uctFreitext2 = New ObraBex.ucText()
        Me.uctFreitext1 = New ObraBex.ucText()
        Me.uchEinheit = New ObraBex.ucHelp()
        Me.uctBezeichnung = New ObraBex.ucText()
        Me.uctLang = New ObraBex.ucText()
        Me.uchWarenGr = New ObraBex.ucHelp()
        CType(Me.rcAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcAdrDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.rgNettoBrutto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcEinhPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.abgvEinhPreise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        ' 
        ' rcAdr
        ' 
        Me.rcAdr.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcAdr.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcAdr.Controller = Me.badcAdrDx
        Me.rcAdr.ExpandCollapseItem.Id = 0
        Me.rcAdr.Images = Me.svgImageSmall
        Me.rcAdr.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcAdr.ExpandCollapseItem, Me.bbiClose, Me.bbiAuswahlFields, Me.bbiLoschenAlles, Me.bbiAbfrageAnzeigen, Me.bbiAnderung, Me.bsiInfo})
        Me.rcAdr.LargeImages = Me.svgImageLarge
        Me.rcAdr.Location = New System.Drawing.Point(0, 0)
        Me.rcAdr.MaxItemId = 12
        Me.rcAdr.Name = "rcAdr"
        Me.rcAdr.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcAdr.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcAdr.Size = New System.Drawing.Size(1055, 158)
        Me.rcAdr.StatusBar = Me.RibbonStatusBar
        ' 
        ' badcAdrDx
        ' 
        Me.badcAdrDx.PaintStyleName = "Skin"
        Me.badcAdrDx.PropertiesBar.AllowLinkLighting = False
        Me.badcAdrDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
        ' 
        ' svgImageSmall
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
        ' bbiClose
        ' 
        Me.bbiClose.Caption = "Schließen" & ChrW(36)
        Me.bbiClose.Id = 1
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ' 
        ' bbiAuswahlFields
        ' 
        Me.bbiAuswahlFields.Caption = "Auswahl Felder" & ChrW(36)
        Me.bbiAuswahlFields.Id = 2
        Me.bbiAuswahlFields.ImageOptions.ImageKey = "tableautofitcontents"
        Me.bbiAuswahlFields.ImageOptions.LargeImageKey = "tableautofitcontents"
        Me.bbiAuswahlFields.Name = "bbiAuswahlFields"
        ' 
        ' bbiLoschenAlles
        ' 
        Me.bbiLoschenAlles.Caption = "Alles löschen" & ChrW(36)
        Me.bbiLoschenAlles.Id = 3
        Me.bbiLoschenAlles.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschenAlles.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschenAlles.Name = "bbiLoschenAlles"
        ' 
        ' bbiAbfrageAnzeigen
        ' 
        Me.bbiAbfrageAnzeigen.Caption = "Anzeigen" & ChrW(36)
        Me.bbiAbfrageAnzeigen.CloseRadialMenuOnItemClick = True
        Me.bbiAbfrageAnzeigen.Id = 4
        Me.bbiAbfrageAnzeigen.ImageOptions.ImageKey = "singlemasterfilter"
        Me.bbiAbfrageAnzeigen.ImageOptions.LargeImageKey = "singlemasterfilter"
        Me.bbiAbfrageAnzeigen.Name = "bbiAbfrageAnzeigen"
        ' 
        ' bbiAnderung
        ' 
        Me.bbiAnderung.Caption = "Serienänderung" & ChrW(36)
        Me.bbiAnderung.CausesValidation = True
        Me.bbiAnderung.Id = 5
        Me.bbiAnderung.ImageOptions.ImageKey = "trackingchanges_allmarkup"
        Me.bbiAnderung.ImageOptions.LargeImageKey = "trackingchanges_allmarkup"
        Me.bbiAnderung.Name = "bbiAnderung"
        ' 
        ' bsiInfo
        ' 
        Me.bsiInfo.Caption = "Anzahl" & ChrW(36)
        Me.bsiInfo.Id = 4
        Me.bsiInfo.ImageOptions.ImageKey = "imageimport"
        Me.bsiInfo.Name = "bsiInfo"
        Me.bsiInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ' 
        ' svgImageLarge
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
        ' rpMainMenu
        ' 
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSpecialAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu" & ChrW(36)
        ' 
        ' rpgSpecialAktionen
        ' 
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAuswahlFields)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLoschenAlles)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAbfrageAnzeigen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAnderung)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen" & ChrW(36)
        ' 
        ' rpgClose
        ' 
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden" & ChrW(36)
        ' 
        ' RibbonStatusBar
        ' 
        Me.RibbonStatusBar.ItemLinks.Add(Me.bsiInfo)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 889)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcAdr
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1055, 24)
        ' 
        ' pmExport
        ' 
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        ' 
        ' ofdDatei
        ' 
        Me.ofdDatei.FileName = "OpenFileDialog1"
        ' 
        ' gcMain
        ' 
        Me.gcMain.Controls.Add(Me.GroupControl1)
        Me.gcMain.Controls.Add(Me.uccMWST_Satz_Erzwingen)
        Me.gcMain.Controls.Add(Me.uchAdrKat)
        Me.gcMain.Controls.Add(Me.uchKommastellen)
        Me.gcMain.Controls.Add(Me.uchTaetigKeit)
        Me.gcMain.Controls.Add(Me.uchKunde)
        Me.gcMain.Controls.Add(Me.uchQuasator)
        Me.gcMain.Controls.Add(Me.uchKostenTraeger)
        Me.gcMain.Controls.Add(Me.uccAbschlagszahlung)
        Me.gcMain.Controls.Add(Me.uchErlosArt)
        Me.gcMain.Controls.Add(Me.uchKostenArt)
        Me.gcMain.Controls.Add(Me.ucGewicht_Netto)
        Me.gcMain.Controls.Add(Me.ucGewicht_Tara)
        Me.gcMain.Controls.Add(Me.ucGewicht_Brutto)
        Me.gcMain.Controls.Add(Me.ucdFreiDatum2)
        Me.gcMain.Controls.Add(Me.ucdFreiDatum1)
        Me.gcMain.Controls.Add(Me.uchACLorg)
        Me.gcMain.Controls.Add(Me.uchKontoErlos)
        Me.gcMain.Controls.Add(Me.uchKontoAufwand)
        Me.gcMain.Controls.Add(Me.uccFreiBit4)
        Me.gcMain.Controls.Add(Me.uccFreiBit3)
        Me.gcMain.Controls.Add(Me.uccFreiBit2)
        Me.gcMain.Controls.Add(Me.uccFreiBit1)
        Me.gcMain.Controls.Add(Me.uchLieferant)
        Me.gcMain.Controls.Add(Me.rgNettoBrutto)
        Me.gcMain.Controls.Add(Me.gcEinhPreise)
        Me.gcMain.Controls.Add(Me.uchMwst)
        Me.gcMain.Controls.Add(Me.uctKurz)
        Me.gcMain.Controls.Add(Me.ucnFreinummer2)
        Me.gcMain.Controls.Add(Me.ucnFreinummer1)
        Me.gcMain.Controls.Add(Me.uccUnzulassig)
        Me.gcMain.Controls.Add(Me.uccFaktura)
        Me.gcMain.Controls.Add(Me.uctFreitext5)
        Me.gcMain.Controls.Add(Me.uctFreitext4)
        Me.gcMain.Controls.Add(Me.uctFreitext3)
        Me.gcMain.Controls.Add(Me.uctFreitext2)
        Me.gcMain.Controls.Add(Me.uctFreitext1)
        Me.gcMain.Controls.Add(Me.uchEinheit)
        Me.gcMain.Controls.Add(Me.uctBezeichnung)
        Me.gcMain.Controls.Add(Me.uctLang)
        Me.gcMain.Controls.Add(Me.uchWarenGr)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 158)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(1055, 731)
        Me.gcMain.TabIndex = 2
        Me.gcMain.Text = "Main"
        ' 
        ' GroupControl1
        ' 
        Me.GroupControl1.Controls.Add(Me.ucrBeschreibung)
        Me.GroupControl1.Controls.Add(Me.ucrBemerkung)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 568)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(1049, 159)
        Me.GroupControl1.TabIndex = 303
        Me.GroupControl1.Text = "GroupControl1"
        ' 
        ' ucrBeschreibung
        ' 
        Me.ucrBeschreibung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucrBeschreibung.Location = New System.Drawing.Point(504, 8)
        Me.ucrBeschreibung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBeschreibung.Name = "ucrBeschreibung"
        Me.ucrBeschreibung.Size = New System.Drawing.Size(536, 144)
        Me.ucrBeschreibung.TabIndex = 40
        Me.ucrBeschreibung.ValueCaption = "Beschreibung" & ChrW(36)
        Me.ucrBeschreibung.ValueMaxLenght = 4000
        ' 
        ' ucrBemerkung
        ' 
        Me.ucrBemerkung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrBemerkung.Location = New System.Drawing.Point(8, 8)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(496, 144)
        Me.ucrBemerkung.TabIndex = 41
        Me.ucrBemerkung.ValueCaption = "Bemerkung" & ChrW(36)
        Me.ucrBemerkung.ValueMaxLenght = 200
        ' 
        ' uccMWST_Satz_Erzwingen
        ' 
        Me.uccMWST_Satz_Erzwingen.Location = New System.Drawing.Point(805, 30)
        Me.uccMWST_Satz_Erzwingen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMWST_Satz_Erzwingen.Name = "uccMWST_Satz_Erzwingen"
        Me.uccMWST_Satz_Erzwingen.Size = New System.Drawing.Size(170, 20)
        Me.uccMWST_Satz_Erzwingen.TabIndex = 302
        Me.uccMWST_Satz_Erzwingen.ValueAlignRight = True
        Me.uccMWST_Satz_Erzwingen.ValueCaption = "MWST-Satz erzwingen" & ChrW(36)
        Me.uccMWST_Satz_Erzwingen.ValueLongVisible = False
        ' 
        ' uchAdrKat
        ' 
        Me.uchAdrKat.Location = New System.Drawing.Point(10, 330)
        Me.uchAdrKat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrKat.Name = "uchAdrKat"
        Me.uchAdrKat.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrKat.TabIndex = 17
        Me.uchAdrKat.ValueCaption = "Adresskategorie" & ChrW(36)
        Me.uchAdrKat.valueDataTableSQL = Nothing
        Me.uchAdrKat.ValueModel = Nothing
        ' 
        ' uchKommastellen
        ' 
        Me.uchKommastellen.Location = New System.Drawing.Point(365, 50)
        Me.uchKommastellen.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKommastellen.Name = "uchKommastellen"
        Me.uchKommastellen.Size = New System.Drawing.Size(340, 20)
        Me.uchKommastellen.TabIndex = 23
        Me.uchKommastellen.ValueCaption = "Kommastellen" & ChrW(36)
        Me.uchKommastellen.valueDataTableSQL = Nothing
        Me.uchKommastellen.ValueModel = Nothing
        ' 
        ' uchTaetigKeit
        ' 
        Me.uchTaetigKeit.Location = New System.Drawing.Point(10, 170)
        Me.uchTaetigKeit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTaetigKeit.Name = "uchTaetigKeit"
        Me.uchTaetigKeit.Size = New System.Drawing.Size(340, 20)
        Me.uchTaetigKeit.TabIndex = 8
        Me.uchTaetigKeit.ValueCaption = "Tätigkeit" & ChrW(36)
        Me.uchTaetigKeit.valueDataTableSQL = Nothing
        Me.uchTaetigKeit.ValueModel = Nothing
        ' 
        ' uchKunde
        ' 
        Me.uchKunde.Location = New System.Drawing.Point(10, 130)
        Me.uchKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKunde.Name = "uchKunde"
        Me.uchKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchKunde.TabIndex = 6
        Me.uchKunde.ValueCaption = "Kunde" & ChrW(36)
        Me.uchKunde.valueDataTableSQL = Nothing
        Me.uchKunde.ValueModel = Nothing
        ' 
        ' uchQuasator
        ' 
        Me.uchQuasator.Location = New System.Drawing.Point(10, 310)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.Size = New System.Drawing.Size(340, 20)
        Me.uchQuasator.TabIndex = 16
        Me.uchQuasator.ValueCaption = "Quasator" & ChrW(36)
        Me.uchQuasator.valueDataTableSQL = Nothing
        Me.uchQuasator.ValueModel = Nothing
        ' 
        ' uchKostenTraeger
        ' 
        Me.uchKostenTraeger.Location = New System.Drawing.Point(10, 150)
        Me.uchKostenTraeger.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenTraeger.Name = "uchKostenTraeger"
        Me.uchKostenTraeger.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenTraeger.TabIndex = 7
        Me.uchKostenTraeger.ValueCaption = "Kostentraeger" & ChrW(36)
        Me.uchKostenTraeger.valueDataTableSQL = Nothing
        Me.uchKostenTraeger.ValueModel = Nothing
        ' 
        ' uccAbschlagszahlung
        ' 
        Me.uccAbschlagszahlung.Location = New System.Drawing.Point(365, 30)
        Me.uccAbschlagszahlung.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbschlagszahlung.Name = "uccAbschlagszahlung"
        Me.uccAbschlagszahlung.Size = New System.Drawing.Size(340, 20)
        Me.uccAbschlagszahlung.TabIndex = 20
        Me.uccAbschlagszahlung.ValueCaption = "Abschlagszahlung" & ChrW(36)
        ' 
        ' uchErlosArt
        ' 
        Me.uchErlosArt.Location = New System.Drawing.Point(10, 210)
        Me.uchErlosArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErlosArt.Name = "uchErlosArt"
        Me.uchErlosArt.Size = New System.Drawing.Size(340, 20)
        Me.uchErlosArt.TabIndex = 10
        Me.uchErlosArt.ValueCaption = "Erlösart" & ChrW(36)
        Me.uchErlosArt.valueDataTableSQL = Nothing
        Me.uchErlosArt.ValueModel = Nothing
        ' 
        ' uchKostenArt
        ' 
        Me.uchKostenArt.Location = New System.Drawing.Point(10, 190)
        Me.uchKostenArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenArt.Name = "uchKostenArt"
        Me.uchKostenArt.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenArt.TabIndex = 9
        Me.uchKostenArt.ValueCaption = "Kostenart" & ChrW(36)
        Me.uchKostenArt.valueDataTableSQL = Nothing
        Me.uchKostenArt.ValueModel = Nothing
        ' 
        ' ucGewicht_Netto
        ' 
        Me.ucGewicht_Netto.Location = New System.Drawing.Point(355, 482)
        Me.ucGewicht_Netto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Netto.Name = "ucGewicht_Netto"
        Me.ucGewicht_Netto.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Netto.TabIndex = 39
        Me.ucGewicht_Netto.ValueCaption = "Netto To" & ChrW(36)
        Me.ucGewicht_Netto.ValueDecimal = 4
        Me.ucGewicht_Netto.ValueLongVisible = False
        Me.ucGewicht_Netto.ValueSize = 7
        ' 
        ' ucGewicht_Tara
        ' 
        Me.ucGewicht_Tara.Location = New System.Drawing.Point(355, 462)
        Me.ucGewicht_Tara.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Tara.Name = "ucGewicht_Tara"
        Me.ucGewicht_Tara.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Tara.TabIndex = 38
        Me.ucGewicht_Tara.ValueCaption = "Tara To" & ChrW(36)
        Me.ucGewicht_Tara.ValueDecimal = 4
        Me.ucGewicht_Tara.ValueLongVisible = False
        Me.ucGewicht_Tara.ValueSize = 7
        ' 
        ' ucGewicht_Brutto
        ' 
        Me.ucGewicht_Brutto.Location = New System.Drawing.Point(355, 442)
        Me.ucGewicht_Brutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Brutto.Name = "ucGewicht_Brutto"
        Me.ucGewicht_Brutto.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Brutto.TabIndex = 37
        Me.ucGewicht_Brutto.ValueCaption = "Brutto To" & ChrW(36)
        Me.ucGewicht_Brutto.ValueDecimal = 4
        Me.ucGewicht_Brutto.ValueLongVisible = False
        Me.ucGewicht_Brutto.ValueSize = 7
        ' 
        ' ucdFreiDatum2
        ' 
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(10, 520)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 32
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2" & ChrW(36)
        Me.ucdFreiDatum2.ValueLongVisible = False
        ' 
        ' ucdFreiDatum1
        ' 
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(10, 500)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 31
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1" & ChrW(36)
        Me.ucdFreiDatum1.ValueLongVisible = False
        ' 
        ' uchACLorg
        ' 
        Me.uchACLorg.Location = New System.Drawing.Point(10, 290)
        Me.uchACLorg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLorg.Name = "uchACLorg"
        Me.uchACLorg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLorg.TabIndex = 15
        Me.uchACLorg.ValueCaption = "Org. Einheit" & ChrW(36)
        Me.uchACLorg.valueDataTableSQL = Nothing
        Me.uchACLorg.ValueModel = Nothing
        ' 
        ' uchKontoErlos
        ' 
        Me.uchKontoErlos.Location = New System.Drawing.Point(10, 230)
        Me.uchKontoErlos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoErlos.Name = "uchKontoErlos"
        Me.uchKontoErlos.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoErlos.TabIndex = 11
        Me.uchKontoErlos.ValueCaption = "Erlöskonto" & ChrW(36)
        Me.uchKontoErlos.valueDataTableSQL = Nothing
        Me.uchKontoErlos.ValueModel = Nothing
        ' 
        ' uchKontoAufwand
        ' 
        Me.uchKontoAufwand.Location = New System.Drawing.Point(10, 250)
        Me.uchKontoAufwand.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoAufwand.Name = "uchKontoAufwand"
        Me.uchKontoAufwand.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoAufwand.TabIndex = 12
        Me.uchKontoAufwand.ValueCaption = "Aufwandskonto" & ChrW(36)
        Me.uchKontoAufwand.valueDataTableSQL = Nothing
        Me.uchKontoAufwand.ValueModel = Nothing
        ' 
        ' uccFreiBit4
        ' 
        Me.uccFreiBit4.Location = New System.Drawing.Point(185, 520)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4.TabIndex = 36
        Me.uccFreiBit4.ValueCaption = "Freibit4" & ChrW(36)
        Me.uccFreiBit4.ValueLongVisible = False
        ' 
        ' uccFreiBit3
        ' 
        Me.uccFreiBit3.Location = New System.Drawing.Point(185, 500)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 35
        Me.uccFreiBit3.ValueCaption = "Freibit3" & ChrW(36)
        Me.uccFreiBit3.ValueLongVisible = False
        ' 
        ' uccFreiBit2
        ' 
        Me.uccFreiBit2.Location = New System.Drawing.Point(185, 480)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 34
        Me.uccFreiBit2.ValueCaption = "Freibit2" & ChrW(36)
        Me.uccFreiBit2.ValueLongVisible = False
        ' 
        ' uccFreiBit1
        ' 
        Me.uccFreiBit1.Location = New System.Drawing.Point(185, 460)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 33
        Me.uccFreiBit1.ValueCaption = "Freibit1" & ChrW(36)
        Me.uccFreiBit1.ValueLongVisible = False
        ' 
        ' uchLieferant
        ' 
        Me.uchLieferant.Location = New System.Drawing.Point(10, 110)
        Me.uchLieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferant.Name = "uchLieferant"
        Me.uchLieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferant.TabIndex = 5
        Me.uchLieferant.ValueCaption = "Lieferant" & ChrW(36)
        Me.uchLieferant.valueDataTableSQL = Nothing
        Me.uchLieferant.ValueModel = Nothing
        ' 
        ' rgNettoBrutto
        ' 
        Me.rgNettoBrutto.EditValue = CShort(1)
        Me.rgNettoBrutto.Location = New System.Drawing.Point(805, 50)
        Me.rgNettoBrutto.Name = "rgNettoBrutto"
        Me.rgNettoBrutto.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgNettoBrutto.Properties.Appearance.Options.UseBackColor = True
        Me.rgNettoBrutto.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgNettoBrutto.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CShort(1), "Netto" & ChrW(36)), New DevExpress.XtraEditors.Controls.RadioGroupItem(CShort(2), "Brutto" & ChrW(36))})
        Me.rgNettoBrutto.Size = New System.Drawing.Size(240, 25)
        Me.rgNettoBrutto.TabIndex = 22
        ' 
        ' gcEinhPreise
        ' 
        Me.gcEinhPreise.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcEinhPreise.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        GridLevelNode6.RelationName = "Level1"
        Me.gcEinhPreise.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode6})
        Me.gcEinhPreise.Location = New System.Drawing.Point(360, 80)
        Me.gcEinhPreise.MainView = Me.abgvEinhPreise
        Me.gcEinhPreise.Name = "gcEinhPreise"
        Me.gcEinhPreise.Size = New System.Drawing.Size(689, 352)
        Me.gcEinhPreise.TabIndex = 300
        Me.gcEinhPreise.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.abgvEinhPreise, Me.GridView2})
        ' 
        ' abgvEinhPreise
        ' 
        Me.abgvEinhPreise.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.abgvEinhPreise.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.abgvEinhPreise.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand1})
        Me.abgvEinhPreise.GridControl = Me.gcEinhPreise
        Me.abgvEinhPreise.Name = "abgvEinhPreise"
        Me.abgvEinhPreise.OptionsBehavior.FocusLeaveOnTab = True
        Me.abgvEinhPreise.OptionsCustomization.AllowBandMoving = False
        Me.abgvEinhPreise.OptionsCustomization.AllowColumnMoving = False
        Me.abgvEinhPreise.OptionsCustomization.AllowFilter = False
        Me.abgvEinhPreise.OptionsCustomization.AllowGroup = False
        Me.abgvEinhPreise.OptionsCustomization.AllowQuickHideColumns = False
        Me.abgvEinhPreise.OptionsCustomization.AllowSort = False
        Me.abgvEinhPreise.OptionsCustomization.ShowBandsInCustomizationForm = False
        Me.abgvEinhPreise.OptionsFind.AllowFindPanel = False
        Me.abgvEinhPreise.OptionsMenu.EnableGroupPanelMenu = False
        Me.abgvEinhPreise.OptionsMenu.ShowAutoFilterRowItem = False
        Me.abgvEinhPreise.OptionsMenu.ShowSplitItem = False
        Me.abgvEinhPreise.OptionsNavigation.EnterMoveNextColumn = True
        Me.abgvEinhPreise.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.abgvEinhPreise.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.abgvEinhPreise.OptionsView.ShowFooter = True
        Me.abgvEinhPreise.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.abgvEinhPreise.OptionsView.ShowGroupPanel = False
        Me.abgvEinhPreise.OptionsView.ShowViewCaption = True
        Me.abgvEinhPreise.ViewCaption = "Einheit Preise" & ChrW(36)
        ' 
        ' gridBand1
        ' 
        Me.gridBand1.Caption = "gridBand1"
        Me.gridBand1.Name = "gridBand1"
        Me.gridBand1.VisibleIndex = 0
        ' 
        ' GridView2
        ' 
        Me.GridView2.GridControl = Me.gcEinhPreise
        Me.GridView2.Name = "GridView2"
        ' 
        ' uchMwst
        ' 
        Me.uchMwst.Location = New System.Drawing.Point(705, 10)
        Me.uchMwst.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMwst.Name = "uchMwst"
        Me.uchMwst.Size = New System.Drawing.Size(340, 20)
        Me.uchMwst.TabIndex = 19
        Me.uchMwst.ValueCaption = "Mwst" & ChrW(36)
        Me.uchMwst.valueDataTableSQL = Nothing
        Me.uchMwst.ValueModel = Nothing
        ' 
        ' uctKurz
        ' 
        Me.uctKurz.Location = New System.Drawing.Point(10, 30)
        Me.uctKurz.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKurz.Name = "uctKurz"
        Me.uctKurz.Size = New System.Drawing.Size(170, 20)
        Me.uctKurz.TabIndex = 1
        Me.uctKurz.ValueCaption = "Kurz" & ChrW(36)
        Me.uctKurz.ValueLongVisible = False
        Me.uctKurz.ValueMaxLenght = 6
        ' 
        ' ucnFreinummer2
        ' 
        Me.ucnFreinummer2.Location = New System.Drawing.Point(10, 480)
        Me.ucnFreinummer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreinummer2.Name = "ucnFreinummer2"
        Me.ucnFreinummer2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreinummer2.TabIndex = 30
        Me.ucnFreinummer2.ValueCaption = "Freinummer 2" & ChrW(36)
        Me.ucnFreinummer2.ValueDecimal = 2
        Me.ucnFreinummer2.ValueLongVisible = False
        Me.ucnFreinummer2.ValueSize = 8
        ' 
        ' ucnFreinummer1
        ' 
        Me.ucnFreinummer1.Location = New System.Drawing.Point(10, 460)
        Me.ucnFreinummer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreinummer1.Name = "ucnFreinummer1"
        Me.ucnFreinummer1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreinummer1.TabIndex = 29
        Me.ucnFreinummer1.ValueCaption = "Freinummer 1" & ChrW(36)
        Me.ucnFreinummer1.ValueDecimal = 2
        Me.ucnFreinummer1.ValueLongVisible = False
        Me.ucnFreinummer1.ValueSize = 8
        ' 
        ' uccUnzulassig
        ' 
        Me.uccUnzulassig.Location = New System.Drawing.Point(185, 270)
        Me.uccUnzulassig.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnzulassig.Name = "uccUnzulassig"
        Me.uccUnzulassig.Size = New System.Drawing.Size(170, 20)
        Me.uccUnzulassig.TabIndex = 14
        Me.uccUnzulassig.ValueCaption = "Unzulassig" & ChrW(36)
        Me.uccUnzulassig.ValueLongVisible = False
        ' 
        ' uccFaktura
        ' 
        Me.uccFaktura.Location = New System.Drawing.Point(10, 270)
        Me.uccFaktura.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFaktura.Name = "uccFaktura"
        Me.uccFaktura.Size = New System.Drawing.Size(170, 20)
        Me.uccFaktura.TabIndex = 13
        Me.uccFaktura.ValueCaption = "Faktura" & ChrW(36)
        Me.uccFaktura.ValueLongVisible = False
        ' 
        ' uctFreitext5
        ' 
        Me.uctFreitext5.Location = New System.Drawing.Point(10, 435)
        Me.uctFreitext5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext5.Name = "uctFreitext5"
        Me.uctFreitext5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext5.TabIndex = 28
        Me.uctFreitext5.ValueCaption = "Freitext5" & ChrW(36)
        Me.uctFreitext5.ValueMaxLenght = 50
        Me.uctFreitext5.ValueSizeLong = True
        ' 
        ' uctFreitext4
        ' 
        Me.uctFreitext4.Location = New System.Drawing.Point(10, 415)
        Me.uctFreitext4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext4.Name = "uctFreitext4"
        Me.uctFreitext4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext4.TabIndex = 27
        Me.uctFreitext4.ValueCaption = "Freitext4" & ChrW(36)
        Me.uctFreitext4.ValueMaxLenght = 50
        Me.uctFreitext4.ValueSizeLong = True
        ' 
        ' uctFreitext3
        ' 
        Me.uctFreitext3.Location = New System.Drawing.Point(10, 395)
        Me.uctFreitext3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext3.Name = "uctFreitext3"
        Me.uctFreitext3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext3.TabIndex = 26
        Me.uctFreitext3.ValueCaption = "Freitext3" & ChrW(36)
        Me.uctFreitext3.ValueMaxLenght = 50
        Me.uctFreitext3.ValueSizeLong = True
        ' 
        ' uctFreitext2
        ' 
        Me.uctFreitext2.Location = New System.Drawing.Point(10, 375)
        Me.uctFreitext2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext2.Name = "uctFreitext2"
        Me.uctFreitext2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext2.TabIndex = 25
        Me.uctFreitext2.ValueCaption = "Freitext2" & ChrW(36)
        Me.uctFreitext2.ValueMaxLenght = 50
        Me.uctFreitext2.ValueSizeLong = True
        ' 
        ' uctFreitext1
        ' 
        Me.uctFreitext1.Location = New System.Drawing.Point(10, 355)
        Me.uctFreitext1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext1.Name = "uctFreitext1"
        Me.uctFreitext1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext1.TabIndex = 24
        Me.uctFreitext1.ValueCaption = "Freitext1" & ChrW(36)
        Me.uctFreitext1.ValueMaxLenght = 50
        Me.uctFreitext1.ValueSizeLong = True
        ' 
        ' uchEinheit
        ' 
        Me.uchEinheit.Location = New System.Drawing.Point(365, 10)
        Me.uchEinheit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinheit.Name = "uchEinheit"
        Me.uchEinheit.Size = New System.Drawing.Size(340, 20)
        Me.uchEinheit.TabIndex = 18
        Me.uchEinheit.ValueCaption = "Einheit" & ChrW(36)
        Me.uchEinheit.valueDataTableSQL = Nothing
        Me.uchEinheit.ValueModel = Nothing
        ' 
        ' uctBezeichnung
        ' 
        Me.uctBezeichnung.Location = New System.Drawing.Point(10, 90)
        Me.uctBezeichnung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBezeichnung.Name = "uctBezeichnung"
        Me.uctBezeichnung.Size = New System.Drawing.Size(340, 20)
        Me.uctBezeichnung.TabIndex = 4
        Me.uctBezeichnung.ValueCaption = "Bezeichnung" & ChrW(36)
        Me.uctBezeichnung.ValueMaxLenght = 60
        Me.uctBezeichnung.ValueSizeLong = True
        ' 
        ' uctLang
        ' 
        Me.uctLang.Location = New System.Drawing.Point(10, 50)
        Me.uctLang.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLang.Name = "uctLang"
        Me.uctLang.Size = New System.Drawing.Size(340, 20)
        Me.uctLang.TabIndex = 2
        Me.uctLang.ValueCaption = "Artikel" & ChrW(36)
        Me.uctLang.ValueMaxLenght = 60
        Me.uctLang.ValueSizeLong = True
        ' 
        ' uchWarenGr
        ' 
        Me.uchWarenGr.Location = New System.Drawing.Point(10, 70)
        Me.uchWarenGr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWarenGr.Name = "uchWarenGr"
        Me.uchWarenGr.Size = New System.Drawing.Size(340, 20)
        Me.uchWarenGr.TabIndex = 3
        Me.uchWarenGr.ValueCaption = "Gruppe" & ChrW(36)
        Me.uchWarenGr.valueDataTableSQL = Nothing
        Me.uchWarenGr.ValueModel = Nothing
        ' 
        ' F_Warenkatalog_Anderung
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1055, 913)
        Me.Controls.Add(Me.gcMain)
        Me.Controls.Add(Me.rcAdr)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.MinimumSize = New System.Drawing.Size(1057, 914)
        Me.Name = "F_Warenkatalog_Anderung"
        Me.Ribbon = Me.rcAdr
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "F_Warenkatalog_Anderung" & ChrW(36)
        CType(Me.rcAdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcAdrDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.rgNettoBrutto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEinhPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.abgvEinhPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
