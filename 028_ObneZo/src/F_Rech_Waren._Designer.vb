Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Partial Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Rech_Waren))
        Me.rcRechWaren = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcFWJDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXlS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichernNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDown = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiUp = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiWeiter = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAuftragProjekt = New DevExpress.XtraBars.BarButtonItem()
        Me.bciArtikelAusVertrag = New DevExpress.XtraBars.BarCheckItem()
        Me.bciWarenkatalog = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiSpeichernKopie = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiModelle = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiModel_Spalten = New DevExpress.XtraBars.BarSubItem()
        Me.bbiForderung = New DevExpress.XtraBars.BarButtonItem()
        Me.bciArtikelAusLieferschein = New DevExpress.XtraBars.BarCheckItem()
        Me.btsiEdit = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.bciArtikelAusListen = New DevExpress.XtraBars.BarCheckItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgView = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgAuswahl = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelTable3 = New ObraBex.ucHelp()
        Me.uchRelTable2 = New ObraBex.ucHelp()
        Me.uchRelTable1 = New ObraBex.ucHelp()
        Me.ucrBeschreibung = New ObraBex.ucRTF()
        Me.uchTaetigKeit = New ObraBex.ucHelp()
        Me.uchKunde = New ObraBex.ucHelp()
        Me.uchKostenTraeger = New ObraBex.ucHelp()
        Me.uchErlosArt = New ObraBex.ucHelp()
        Me.uchKostenArt = New ObraBex.ucHelp()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.ucnFreinummer2 = New ObraBex.ucNumber()
        Me.ucnFreinummer1 = New ObraBex.ucNumber()
        Me.ucGewicht_Netto = New ObraBex.ucNumber()
        Me.ucGewicht_Tara = New ObraBex.ucNumber()
        Me.ucGewicht_Brutto = New ObraBex.ucNumber()
        Me.uccFreiBit4 = New ObraBex.ucCheckbox()
        Me.uccFreiBit3 = New ObraBex.ucCheckbox()
        Me.uccFreiBit2 = New ObraBex.ucCheckbox()
        Me.uccFreiBit1 = New ObraBex.ucCheckbox()
        Me.uctFreitext5 = New ObraBex.ucText()
        Me.uctFreitext4 = New ObraBex.ucText()
        Me.uctFreitext3 = New ObraBex.ucText()
        Me.uctFreitext2 = New ObraBex.ucText()
        Me.uctFreitext1 = New ObraBex.ucText()
        Me.uchKonto = New ObraBex.ucHelp()
        Me.uchBetriebsNr = New ObraBex.ucHelp()
        Me.uchProjekt = New ObraBex.ucHelp()
        Me.uchAuftrag_Kopf = New ObraBex.ucHelp()
        Me.uchLieferant = New ObraBex.ucHelp()
        Me.rgNettoBrutto = New DevExpress.XtraEditors.RadioGroup()
        Me.ucnBruttoPreis = New ObraBex.ucNumber()
        Me.ucnEinhpreisBrutto = New ObraBex.ucNumber()
        Me.uchKatPreise = New ObraBex.ucHelp()
        Me.uchQuasator = New ObraBex.ucHelp()
        Me.uchGemarkung = New ObraBex.ucHelp()
        Me.lcRabatt = New DevExpress.XtraEditors.LabelControl()
        Me.ucnRabatt = New ObraBex.ucNumber()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdLeistBring = New ObraBex.ucDate()
        Me.sbWarenkatalog = New DevExpress.XtraEditors.SimpleButton()
        Me.ucnNummer = New ObraBex.ucNumber()
        Me.uchMwst = New ObraBex.ucHelp()
        Me.ucnNettoPreis = New ObraBex.ucNumber()
        Me.ucnMenge = New ObraBex.ucNumber()
        Me.ucnEinhpreisNetto = New ObraBex.ucNumber()
        Me.uchEinheit = New ObraBex.ucHelp()
        Me.uchGruppe = New ObraBex.ucHelp()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.uctBezeichnung = New ObraBex.ucText()
        Me.uctLang = New ObraBex.ucText()
        Me.uctKurz = New ObraBex.ucText()
        Me.gcRechWaren = New DevExpress.XtraGrid.GridControl()
        Me.gvRechWaren = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.rcRechWaren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcFWJDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.rgNettoBrutto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcRechWaren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvRechWaren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcRechWaren
        '
        Me.rcRechWaren.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcRechWaren.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcRechWaren.Controller = Me.badcFWJDx
        Me.rcRechWaren.ExpandCollapseItem.Id = 0
        Me.rcRechWaren.Images = Me.svgImageSmall
        Me.rcRechWaren.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcRechWaren.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiPrintPreview, Me.bbiExport, Me.bbiClose, Me.bbiSpeichernNeu, Me.bbiExportToPDF, Me.bbiExportToXLSX, Me.bbiExportToHTML, Me.bbiExportToText, Me.bbiExportToMHT, Me.bbiExportToXlS, Me.bbiExportToRTF, Me.bbiDown, Me.bbiUp, Me.bbiWeiter, Me.bbiAuftragProjekt, Me.bciArtikelAusVertrag, Me.bciWarenkatalog, Me.bbiSpeichernKopie, Me.bbiModelle, Me.bsiModel_Spalten, Me.bbiForderung, Me.bciArtikelAusLieferschein, Me.btsiEdit, Me.bciArtikelAusListen})
        Me.rcRechWaren.LargeImages = Me.svgImageLarge
        Me.rcRechWaren.Location = New System.Drawing.Point(0, 0)
        Me.rcRechWaren.MaxItemId = 31
        Me.rcRechWaren.Name = "rcRechWaren"
        Me.rcRechWaren.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.rcRechWaren.Size = New System.Drawing.Size(1438, 158)
        Me.rcRechWaren.StatusBar = Me.RibbonStatusBar
        '
        'badcFWJDx
        '
        Me.badcFWJDx.PaintStyleName = "Skin"
        Me.badcFWJDx.PropertiesBar.AllowLinkLighting = False
        Me.badcFWJDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        Me.bbiNeu.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiNeu.Id = 9
        Me.bbiNeu.ImageOptions.ImageKey = "new"
        Me.bbiNeu.ImageOptions.LargeImageKey = "new"
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiBearbeiten.Id = 10
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 11
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAbbrechen.Id = 12
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen$"
        Me.bbiLoschen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiLoschen.Id = 13
        Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschen.Name = "bbiLoschen"
        Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druck Preview$"
        Me.bbiPrintPreview.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiPrintPreview.Id = 14
        Me.bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
        Me.bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
        Me.bbiPrintPreview.Name = "bbiPrintPreview"
        '
        'bbiExport
        '
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExport.Caption = "Export$"
        Me.bbiExport.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiExport.DropDownControl = Me.pmExport
        Me.bbiExport.Id = 15
        Me.bbiExport.ImageOptions.ImageKey = "exportas"
        Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
        Me.bbiExport.Name = "bbiExport"
        '
        'pmExport
        '
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXlS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcRechWaren
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export to PDF"
        Me.bbiExportToPDF.Id = 9
        Me.bbiExportToPDF.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToPDF.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export to XLSX"
        Me.bbiExportToXLSX.Id = 10
        Me.bbiExportToXLSX.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToXLSX.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.Id = 11
        Me.bbiExportToHTML.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToHTML.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text"
        Me.bbiExportToText.Id = 12
        Me.bbiExportToText.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToText.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.Id = 13
        Me.bbiExportToMHT.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToMHT.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        '
        'bbiExportToXlS
        '
        Me.bbiExportToXlS.Caption = "Export to XLS"
        Me.bbiExportToXlS.Id = 14
        Me.bbiExportToXlS.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToXlS.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToXlS.Name = "bbiExportToXlS"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.Id = 15
        Me.bbiExportToRTF.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToRTF.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiClose.Id = 16
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichernNeu
        '
        Me.bbiSpeichernNeu.Caption = "Speichern und neu$"
        Me.bbiSpeichernNeu.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiSpeichernNeu.Id = 18
        Me.bbiSpeichernNeu.ImageOptions.ImageKey = "saveall"
        Me.bbiSpeichernNeu.ImageOptions.LargeImageKey = "saveall"
        Me.bbiSpeichernNeu.Name = "bbiSpeichernNeu"
        '
        'bbiDown
        '
        Me.bbiDown.Caption = "Nach unten$"
        Me.bbiDown.Id = 15
        Me.bbiDown.ImageOptions.ImageKey = "movedown"
        Me.bbiDown.ImageOptions.LargeImageKey = "movedown"
        Me.bbiDown.Name = "bbiDown"
        '
        'bbiUp
        '
        Me.bbiUp.Caption = "Nach oben$"
        Me.bbiUp.Id = 16
        Me.bbiUp.ImageOptions.ImageKey = "moveup"
        Me.bbiUp.ImageOptions.LargeImageKey = "moveup"
        Me.bbiUp.Name = "bbiUp"
        '
        'bbiWeiter
        '
        Me.bbiWeiter.Caption = "Weiter$"
        Me.bbiWeiter.Id = 17
        Me.bbiWeiter.ImageOptions.ImageKey = "nextview"
        Me.bbiWeiter.ImageOptions.LargeImageKey = "nextview"
        Me.bbiWeiter.Name = "bbiWeiter"
        '
        'bbiAuftragProjekt
        '
        Me.bbiAuftragProjekt.Caption = "Auftrag – Projekt"
        Me.bbiAuftragProjekt.Id = 18
        Me.bbiAuftragProjekt.ImageOptions.ImageKey = "productorderdetail-21"
        Me.bbiAuftragProjekt.ImageOptions.LargeImageKey = "productorderdetail-21"
        Me.bbiAuftragProjekt.Name = "bbiAuftragProjekt"
        '
        'bciArtikelAusVertrag
        '
        Me.bciArtikelAusVertrag.Caption = "Artikel aus Vertrag$"
        Me.bciArtikelAusVertrag.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciArtikelAusVertrag.CheckStyle = DevExpress.XtraBars.BarCheckStyles.Radio
        Me.bciArtikelAusVertrag.GroupIndex = 1
        Me.bciArtikelAusVertrag.Id = 20
        Me.bciArtikelAusVertrag.ImageOptions.ImageKey = "employeequickwelcome"
        Me.bciArtikelAusVertrag.ImageOptions.LargeImageKey = "employeequickwelcome"
        Me.bciArtikelAusVertrag.Name = "bciArtikelAusVertrag"
        '
        'bciWarenkatalog
        '
        Me.bciWarenkatalog.Caption = "Artikel aus Warenkatalog$"
        Me.bciWarenkatalog.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciWarenkatalog.CheckStyle = DevExpress.XtraBars.BarCheckStyles.Radio
        Me.bciWarenkatalog.GroupIndex = 1
        Me.bciWarenkatalog.Id = 22
        Me.bciWarenkatalog.ImageOptions.ImageKey = "inserttableofcontents"
        Me.bciWarenkatalog.ImageOptions.LargeImageKey = "inserttableofcontents"
        Me.bciWarenkatalog.Name = "bciWarenkatalog"
        '
        'bbiSpeichernKopie
        '
        Me.bbiSpeichernKopie.Caption = "Speichern und kopieren$"
        Me.bbiSpeichernKopie.Id = 23
        Me.bbiSpeichernKopie.ImageOptions.ImageKey = "saveall"
        Me.bbiSpeichernKopie.ImageOptions.LargeImageKey = "saveall"
        Me.bbiSpeichernKopie.Name = "bbiSpeichernKopie"
        '
        'bbiModelle
        '
        Me.bbiModelle.Caption = "Modelle$"
        Me.bbiModelle.Id = 24
        Me.bbiModelle.ImageOptions.ImageKey = "saveas"
        Me.bbiModelle.ImageOptions.LargeImageKey = "saveas"
        Me.bbiModelle.Name = "bbiModelle"
        '
        'bsiModel_Spalten
        '
        Me.bsiModel_Spalten.Caption = "Keine$"
        Me.bsiModel_Spalten.Id = 26
        Me.bsiModel_Spalten.ImageOptions.ImageKey = "allowuserstoeditranges"
        Me.bsiModel_Spalten.ImageOptions.LargeImageKey = "allowuserstoeditranges"
        Me.bsiModel_Spalten.Name = "bsiModel_Spalten"
        '
        'bbiForderung
        '
        Me.bbiForderung.Caption = "Förderung$"
        Me.bbiForderung.Id = 27
        Me.bbiForderung.ImageOptions.ImageKey = "subtotalspivottable"
        Me.bbiForderung.ImageOptions.LargeImageKey = "subtotalspivottable"
        Me.bbiForderung.Name = "bbiForderung"
        '
        'bciArtikelAusLieferschein
        '
        Me.bciArtikelAusLieferschein.Caption = "ArtikelAusLieferschein$"
        Me.bciArtikelAusLieferschein.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciArtikelAusLieferschein.CheckStyle = DevExpress.XtraBars.BarCheckStyles.Radio
        Me.bciArtikelAusLieferschein.GroupIndex = 1
        Me.bciArtikelAusLieferschein.Id = 28
        Me.bciArtikelAusLieferschein.ImageOptions.ImageKey = "shopping_delivery"
        Me.bciArtikelAusLieferschein.ImageOptions.LargeImageKey = "shopping_delivery"
        Me.bciArtikelAusLieferschein.Name = "bciArtikelAusLieferschein"
        '
        'btsiEdit
        '
        Me.btsiEdit.Caption = "Edit$"
        Me.btsiEdit.Id = 29
        Me.btsiEdit.Name = "btsiEdit"
        '
        'bciArtikelAusListen
        '
        Me.bciArtikelAusListen.Caption = "Artikel aus Listenverwaltung$"
        Me.bciArtikelAusListen.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciArtikelAusListen.CheckStyle = DevExpress.XtraBars.BarCheckStyles.Radio
        Me.bciArtikelAusListen.GroupIndex = 1
        Me.bciArtikelAusListen.Id = 30
        Me.bciArtikelAusListen.ImageOptions.ImageKey = "assigntask"
        Me.bciArtikelAusListen.ImageOptions.LargeImageKey = "assigntask"
        Me.bciArtikelAusListen.Name = "bciArtikelAusListen"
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
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgView, Me.rpgAuswahl, Me.rpgSpecialAktionen, Me.rpgClose})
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
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgView
        '
        Me.rpgView.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgView.ItemLinks.Add(Me.bbiModelle)
        Me.rpgView.ItemLinks.Add(Me.bsiModel_Spalten)
        Me.rpgView.Name = "rpgView"
        Me.rpgView.Text = "Verzeichnismodelle$"
        '
        'rpgAuswahl
        '
        Me.rpgAuswahl.ItemLinks.Add(Me.bciArtikelAusVertrag)
        Me.rpgAuswahl.ItemLinks.Add(Me.bciWarenkatalog)
        Me.rpgAuswahl.ItemLinks.Add(Me.bciArtikelAusLieferschein)
        Me.rpgAuswahl.ItemLinks.Add(Me.bciArtikelAusListen)
        Me.rpgAuswahl.Name = "rpgAuswahl"
        Me.rpgAuswahl.Text = "Auswahl$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.btsiEdit)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSpeichernNeu)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSpeichernKopie)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiDown)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiUp)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAuftragProjekt)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiForderung)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "SpecialAktionen$"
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
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 596)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcRechWaren
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1438, 24)
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcMain)
        Me.gcForm.Controls.Add(Me.gcRechWaren)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(1438, 438)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "gcSize"
        '
        'gcMain
        '
        Me.gcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMain.Controls.Add(Me.uchRelTable3)
        Me.gcMain.Controls.Add(Me.uchRelTable2)
        Me.gcMain.Controls.Add(Me.uchRelTable1)
        Me.gcMain.Controls.Add(Me.ucrBeschreibung)
        Me.gcMain.Controls.Add(Me.uchTaetigKeit)
        Me.gcMain.Controls.Add(Me.uchKunde)
        Me.gcMain.Controls.Add(Me.uchKostenTraeger)
        Me.gcMain.Controls.Add(Me.uchErlosArt)
        Me.gcMain.Controls.Add(Me.uchKostenArt)
        Me.gcMain.Controls.Add(Me.ucdFreiDatum1)
        Me.gcMain.Controls.Add(Me.ucnFreinummer2)
        Me.gcMain.Controls.Add(Me.ucnFreinummer1)
        Me.gcMain.Controls.Add(Me.ucGewicht_Netto)
        Me.gcMain.Controls.Add(Me.ucGewicht_Tara)
        Me.gcMain.Controls.Add(Me.ucGewicht_Brutto)
        Me.gcMain.Controls.Add(Me.uccFreiBit4)
        Me.gcMain.Controls.Add(Me.uccFreiBit3)
        Me.gcMain.Controls.Add(Me.uccFreiBit2)
        Me.gcMain.Controls.Add(Me.uccFreiBit1)
        Me.gcMain.Controls.Add(Me.uctFreitext5)
        Me.gcMain.Controls.Add(Me.uctFreitext4)
        Me.gcMain.Controls.Add(Me.uctFreitext3)
        Me.gcMain.Controls.Add(Me.uctFreitext2)
        Me.gcMain.Controls.Add(Me.uctFreitext1)
        Me.gcMain.Controls.Add(Me.uchKonto)
        Me.gcMain.Controls.Add(Me.uchBetriebsNr)
        Me.gcMain.Controls.Add(Me.uchProjekt)
        Me.gcMain.Controls.Add(Me.uchAuftrag_Kopf)
        Me.gcMain.Controls.Add(Me.uchLieferant)
        Me.gcMain.Controls.Add(Me.rgNettoBrutto)
        Me.gcMain.Controls.Add(Me.ucnBruttoPreis)
        Me.gcMain.Controls.Add(Me.ucnEinhpreisBrutto)
        Me.gcMain.Controls.Add(Me.uchKatPreise)
        Me.gcMain.Controls.Add(Me.uchQuasator)
        Me.gcMain.Controls.Add(Me.uchGemarkung)
        Me.gcMain.Controls.Add(Me.lcRabatt)
        Me.gcMain.Controls.Add(Me.ucnRabatt)
        Me.gcMain.Controls.Add(Me.ucdFreiDatum2)
        Me.gcMain.Controls.Add(Me.ucdLeistBring)
        Me.gcMain.Controls.Add(Me.sbWarenkatalog)
        Me.gcMain.Controls.Add(Me.ucnNummer)
        Me.gcMain.Controls.Add(Me.uchMwst)
        Me.gcMain.Controls.Add(Me.ucnNettoPreis)
        Me.gcMain.Controls.Add(Me.ucnMenge)
        Me.gcMain.Controls.Add(Me.ucnEinhpreisNetto)
        Me.gcMain.Controls.Add(Me.uchEinheit)
        Me.gcMain.Controls.Add(Me.uchGruppe)
        Me.gcMain.Controls.Add(Me.ucrBemerkung)
        Me.gcMain.Controls.Add(Me.uctBezeichnung)
        Me.gcMain.Controls.Add(Me.uctLang)
        Me.gcMain.Controls.Add(Me.uctKurz)
        Me.gcMain.Location = New System.Drawing.Point(5, 120)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(1428, 310)
        Me.gcMain.TabIndex = 8
        Me.gcMain.Text = "GroupControl1"
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(1075, 45)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 49
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(1075, 25)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 48
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(1075, 5)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 47
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'ucrBeschreibung
        '
        Me.ucrBeschreibung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrBeschreibung.Location = New System.Drawing.Point(1075, 75)
        Me.ucrBeschreibung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBeschreibung.Name = "ucrBeschreibung"
        Me.ucrBeschreibung.Size = New System.Drawing.Size(350, 230)
        Me.ucrBeschreibung.TabIndex = 50
        Me.ucrBeschreibung.ValueCaption = "Beschreibung$"
        Me.ucrBeschreibung.ValueMaxLenght = 4000
        '
        'uchTaetigKeit
        '
        Me.uchTaetigKeit.Location = New System.Drawing.Point(715, 25)
        Me.uchTaetigKeit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTaetigKeit.Name = "uchTaetigKeit"
        Me.uchTaetigKeit.Size = New System.Drawing.Size(340, 20)
        Me.uchTaetigKeit.TabIndex = 28
        Me.uchTaetigKeit.ValueCaption = "Tätigkeit$"
        Me.uchTaetigKeit.valueDataTableSQL = Nothing
        Me.uchTaetigKeit.ValueModel = Nothing
        '
        'uchKunde
        '
        Me.uchKunde.Location = New System.Drawing.Point(360, 185)
        Me.uchKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKunde.Name = "uchKunde"
        Me.uchKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchKunde.TabIndex = 22
        Me.uchKunde.ValueCaption = "Kunde$"
        Me.uchKunde.valueDataTableSQL = Nothing
        Me.uchKunde.ValueModel = Nothing
        '
        'uchKostenTraeger
        '
        Me.uchKostenTraeger.Location = New System.Drawing.Point(715, 5)
        Me.uchKostenTraeger.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenTraeger.Name = "uchKostenTraeger"
        Me.uchKostenTraeger.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenTraeger.TabIndex = 27
        Me.uchKostenTraeger.ValueCaption = "Kostentraeger$"
        Me.uchKostenTraeger.valueDataTableSQL = Nothing
        Me.uchKostenTraeger.ValueModel = Nothing
        '
        'uchErlosArt
        '
        Me.uchErlosArt.Location = New System.Drawing.Point(715, 65)
        Me.uchErlosArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErlosArt.Name = "uchErlosArt"
        Me.uchErlosArt.Size = New System.Drawing.Size(340, 20)
        Me.uchErlosArt.TabIndex = 30
        Me.uchErlosArt.ValueCaption = "Erlösart$"
        Me.uchErlosArt.valueDataTableSQL = Nothing
        Me.uchErlosArt.ValueModel = Nothing
        '
        'uchKostenArt
        '
        Me.uchKostenArt.Location = New System.Drawing.Point(715, 45)
        Me.uchKostenArt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostenArt.Name = "uchKostenArt"
        Me.uchKostenArt.Size = New System.Drawing.Size(340, 20)
        Me.uchKostenArt.TabIndex = 29
        Me.uchKostenArt.ValueCaption = "Kostenart$"
        Me.uchKostenArt.valueDataTableSQL = Nothing
        Me.uchKostenArt.ValueModel = Nothing
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(715, 225)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 38
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'ucnFreinummer2
        '
        Me.ucnFreinummer2.Location = New System.Drawing.Point(715, 205)
        Me.ucnFreinummer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreinummer2.Name = "ucnFreinummer2"
        Me.ucnFreinummer2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreinummer2.TabIndex = 37
        Me.ucnFreinummer2.ValueCaption = "Freinummer 2$"
        Me.ucnFreinummer2.ValueDecimal = 2
        Me.ucnFreinummer2.ValueLongVisible = False
        Me.ucnFreinummer2.ValueMinus = True
        Me.ucnFreinummer2.ValueSize = 8
        '
        'ucnFreinummer1
        '
        Me.ucnFreinummer1.Location = New System.Drawing.Point(715, 185)
        Me.ucnFreinummer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreinummer1.Name = "ucnFreinummer1"
        Me.ucnFreinummer1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreinummer1.TabIndex = 36
        Me.ucnFreinummer1.ValueCaption = "Freinummer 1$"
        Me.ucnFreinummer1.ValueDecimal = 2
        Me.ucnFreinummer1.ValueLongVisible = False
        Me.ucnFreinummer1.ValueMinus = True
        Me.ucnFreinummer1.ValueSize = 8
        '
        'ucGewicht_Netto
        '
        Me.ucGewicht_Netto.Location = New System.Drawing.Point(715, 285)
        Me.ucGewicht_Netto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Netto.Name = "ucGewicht_Netto"
        Me.ucGewicht_Netto.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Netto.TabIndex = 41
        Me.ucGewicht_Netto.ValueCaption = "    Netto To$"
        Me.ucGewicht_Netto.ValueDecimal = 4
        Me.ucGewicht_Netto.ValueLongVisible = False
        Me.ucGewicht_Netto.ValueSize = 7
        '
        'ucGewicht_Tara
        '
        Me.ucGewicht_Tara.Location = New System.Drawing.Point(895, 265)
        Me.ucGewicht_Tara.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Tara.Name = "ucGewicht_Tara"
        Me.ucGewicht_Tara.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Tara.TabIndex = 46
        Me.ucGewicht_Tara.ValueCaption = "    Tara To$"
        Me.ucGewicht_Tara.ValueDecimal = 4
        Me.ucGewicht_Tara.ValueLongVisible = False
        Me.ucGewicht_Tara.ValueSize = 7
        '
        'ucGewicht_Brutto
        '
        Me.ucGewicht_Brutto.Location = New System.Drawing.Point(715, 265)
        Me.ucGewicht_Brutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucGewicht_Brutto.Name = "ucGewicht_Brutto"
        Me.ucGewicht_Brutto.Size = New System.Drawing.Size(170, 20)
        Me.ucGewicht_Brutto.TabIndex = 40
        Me.ucGewicht_Brutto.ValueCaption = "    Brutto To$"
        Me.ucGewicht_Brutto.ValueDecimal = 4
        Me.ucGewicht_Brutto.ValueLongVisible = False
        Me.ucGewicht_Brutto.ValueSize = 7
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(895, 245)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4.TabIndex = 45
        Me.uccFreiBit4.ValueCaption = "Freibit4$"
        Me.uccFreiBit4.ValueLongVisible = False
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(895, 225)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 44
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(895, 205)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 43
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(895, 185)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 42
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'uctFreitext5
        '
        Me.uctFreitext5.Location = New System.Drawing.Point(715, 165)
        Me.uctFreitext5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext5.Name = "uctFreitext5"
        Me.uctFreitext5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext5.TabIndex = 35
        Me.uctFreitext5.ValueCaption = "Freitext5$"
        Me.uctFreitext5.ValueMaxLenght = 50
        Me.uctFreitext5.ValueSizeLong = True
        '
        'uctFreitext4
        '
        Me.uctFreitext4.Location = New System.Drawing.Point(715, 145)
        Me.uctFreitext4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext4.Name = "uctFreitext4"
        Me.uctFreitext4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext4.TabIndex = 34
        Me.uctFreitext4.ValueCaption = "Freitext4$"
        Me.uctFreitext4.ValueMaxLenght = 50
        Me.uctFreitext4.ValueSizeLong = True
        '
        'uctFreitext3
        '
        Me.uctFreitext3.Location = New System.Drawing.Point(715, 125)
        Me.uctFreitext3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext3.Name = "uctFreitext3"
        Me.uctFreitext3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext3.TabIndex = 33
        Me.uctFreitext3.ValueCaption = "Freitext3$"
        Me.uctFreitext3.ValueMaxLenght = 50
        Me.uctFreitext3.ValueSizeLong = True
        '
        'uctFreitext2
        '
        Me.uctFreitext2.Location = New System.Drawing.Point(715, 105)
        Me.uctFreitext2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext2.Name = "uctFreitext2"
        Me.uctFreitext2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext2.TabIndex = 32
        Me.uctFreitext2.ValueCaption = "Freitext2$"
        Me.uctFreitext2.ValueMaxLenght = 50
        Me.uctFreitext2.ValueSizeLong = True
        '
        'uctFreitext1
        '
        Me.uctFreitext1.Location = New System.Drawing.Point(715, 85)
        Me.uctFreitext1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreitext1.Name = "uctFreitext1"
        Me.uctFreitext1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreitext1.TabIndex = 31
        Me.uctFreitext1.ValueCaption = "Freitext1$"
        Me.uctFreitext1.ValueMaxLenght = 50
        Me.uctFreitext1.ValueSizeLong = True
        '
        'uchKonto
        '
        Me.uchKonto.Location = New System.Drawing.Point(360, 205)
        Me.uchKonto.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKonto.Name = "uchKonto"
        Me.uchKonto.Size = New System.Drawing.Size(340, 20)
        Me.uchKonto.TabIndex = 23
        Me.uchKonto.ValueCaption = "Konto$"
        Me.uchKonto.valueDataTableSQL = Nothing
        Me.uchKonto.ValueModel = Nothing
        '
        'uchBetriebsNr
        '
        Me.uchBetriebsNr.Location = New System.Drawing.Point(360, 265)
        Me.uchBetriebsNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBetriebsNr.Name = "uchBetriebsNr"
        Me.uchBetriebsNr.Size = New System.Drawing.Size(340, 20)
        Me.uchBetriebsNr.TabIndex = 26
        Me.uchBetriebsNr.ValueCaption = "Betriebsnummer$"
        Me.uchBetriebsNr.valueDataTableSQL = Nothing
        Me.uchBetriebsNr.ValueModel = Nothing
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(360, 245)
        Me.uchProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.Size = New System.Drawing.Size(340, 20)
        Me.uchProjekt.TabIndex = 25
        Me.uchProjekt.ValueCaption = "Projekt$"
        Me.uchProjekt.valueDataTableSQL = Nothing
        Me.uchProjekt.ValueModel = Nothing
        '
        'uchAuftrag_Kopf
        '
        Me.uchAuftrag_Kopf.Location = New System.Drawing.Point(360, 225)
        Me.uchAuftrag_Kopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        Me.uchAuftrag_Kopf.Size = New System.Drawing.Size(340, 20)
        Me.uchAuftrag_Kopf.TabIndex = 24
        Me.uchAuftrag_Kopf.ValueCaption = "Auftragkopf$"
        Me.uchAuftrag_Kopf.valueDataTableSQL = Nothing
        Me.uchAuftrag_Kopf.ValueModel = Nothing
        '
        'uchLieferant
        '
        Me.uchLieferant.Location = New System.Drawing.Point(360, 165)
        Me.uchLieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferant.Name = "uchLieferant"
        Me.uchLieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferant.TabIndex = 21
        Me.uchLieferant.ValueCaption = "Lieferant$"
        Me.uchLieferant.valueDataTableSQL = Nothing
        Me.uchLieferant.ValueModel = Nothing
        '
        'rgNettoBrutto
        '
        Me.rgNettoBrutto.EditValue = CShort(1)
        Me.rgNettoBrutto.Location = New System.Drawing.Point(5, 210)
        Me.rgNettoBrutto.Name = "rgNettoBrutto"
        Me.rgNettoBrutto.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgNettoBrutto.Properties.Appearance.Options.UseBackColor = True
        Me.rgNettoBrutto.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgNettoBrutto.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CShort(1), "Netto$"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CShort(2), "Brutto$")})
        Me.rgNettoBrutto.Properties.ReadOnly = True
        Me.rgNettoBrutto.Size = New System.Drawing.Size(215, 20)
        Me.rgNettoBrutto.TabIndex = 8
        '
        'ucnBruttoPreis
        '
        Me.ucnBruttoPreis.Location = New System.Drawing.Point(540, 25)
        Me.ucnBruttoPreis.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnBruttoPreis.Name = "ucnBruttoPreis"
        Me.ucnBruttoPreis.Size = New System.Drawing.Size(170, 20)
        Me.ucnBruttoPreis.TabIndex = 14
        Me.ucnBruttoPreis.TabStop = False
        Me.ucnBruttoPreis.ValueCaption = "Bruttopreis$"
        Me.ucnBruttoPreis.ValueDecimal = 2
        Me.ucnBruttoPreis.ValueLock = True
        Me.ucnBruttoPreis.ValueLongVisible = False
        Me.ucnBruttoPreis.ValueSize = 14
        '
        'ucnEinhpreisBrutto
        '
        Me.ucnEinhpreisBrutto.Location = New System.Drawing.Point(180, 230)
        Me.ucnEinhpreisBrutto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnEinhpreisBrutto.Name = "ucnEinhpreisBrutto"
        Me.ucnEinhpreisBrutto.Size = New System.Drawing.Size(170, 20)
        Me.ucnEinhpreisBrutto.TabIndex = 10
        Me.ucnEinhpreisBrutto.ValueCaption = "Einhpreis brutto$"
        Me.ucnEinhpreisBrutto.ValueDecimal = 2
        Me.ucnEinhpreisBrutto.ValueLongVisible = False
        Me.ucnEinhpreisBrutto.ValueMinus = True
        Me.ucnEinhpreisBrutto.ValueRequired = True
        Me.ucnEinhpreisBrutto.ValueSize = 12
        '
        'uchKatPreise
        '
        Me.uchKatPreise.Location = New System.Drawing.Point(360, 5)
        Me.uchKatPreise.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKatPreise.Name = "uchKatPreise"
        Me.uchKatPreise.Size = New System.Drawing.Size(340, 20)
        Me.uchKatPreise.TabIndex = 12
        Me.uchKatPreise.ValueCaption = "Kat.Preise$"
        Me.uchKatPreise.valueDataTableSQL = Nothing
        Me.uchKatPreise.ValueModel = Nothing
        '
        'uchQuasator
        '
        Me.uchQuasator.Location = New System.Drawing.Point(360, 145)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.Size = New System.Drawing.Size(340, 20)
        Me.uchQuasator.TabIndex = 20
        Me.uchQuasator.ValueCaption = "Quasator$"
        Me.uchQuasator.valueDataTableSQL = Nothing
        Me.uchQuasator.ValueModel = Nothing
        '
        'uchGemarkung
        '
        Me.uchGemarkung.Location = New System.Drawing.Point(360, 125)
        Me.uchGemarkung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemarkung.Name = "uchGemarkung"
        Me.uchGemarkung.Size = New System.Drawing.Size(340, 20)
        Me.uchGemarkung.TabIndex = 19
        Me.uchGemarkung.ValueCaption = "Gemarkung$"
        Me.uchGemarkung.valueDataTableSQL = Nothing
        Me.uchGemarkung.ValueModel = Nothing
        '
        'lcRabatt
        '
        Me.lcRabatt.Location = New System.Drawing.Point(540, 70)
        Me.lcRabatt.Name = "lcRabatt"
        Me.lcRabatt.Size = New System.Drawing.Size(11, 13)
        Me.lcRabatt.TabIndex = 17
        Me.lcRabatt.Text = "%"
        '
        'ucnRabatt
        '
        Me.ucnRabatt.Location = New System.Drawing.Point(360, 65)
        Me.ucnRabatt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnRabatt.Name = "ucnRabatt"
        Me.ucnRabatt.Size = New System.Drawing.Size(170, 20)
        Me.ucnRabatt.TabIndex = 16
        Me.ucnRabatt.ValueCaption = "Rabatt$"
        Me.ucnRabatt.ValueDecimal = 1
        Me.ucnRabatt.ValueLongVisible = False
        Me.ucnRabatt.ValueSize = 4
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(715, 245)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 39
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdLeistBring
        '
        Me.ucdLeistBring.Location = New System.Drawing.Point(360, 105)
        Me.ucdLeistBring.Name = "ucdLeistBring"
        Me.ucdLeistBring.Size = New System.Drawing.Size(170, 20)
        Me.ucdLeistBring.TabIndex = 18
        Me.ucdLeistBring.Value = ""
        Me.ucdLeistBring.ValueCaption = "Leistungserbringung$"
        Me.ucdLeistBring.ValueLongVisible = False
        '
        'sbWarenkatalog
        '
        Me.sbWarenkatalog.Location = New System.Drawing.Point(180, 5)
        Me.sbWarenkatalog.Name = "sbWarenkatalog"
        Me.sbWarenkatalog.Size = New System.Drawing.Size(100, 20)
        Me.sbWarenkatalog.TabIndex = 1
        Me.sbWarenkatalog.Text = "Warenkatalog$"
        '
        'ucnNummer
        '
        Me.ucnNummer.Location = New System.Drawing.Point(5, 5)
        Me.ucnNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNummer.Name = "ucnNummer"
        Me.ucnNummer.Size = New System.Drawing.Size(170, 20)
        Me.ucnNummer.TabIndex = 0
        Me.ucnNummer.TabStop = False
        Me.ucnNummer.ValueCaption = "Nummer$"
        Me.ucnNummer.ValueLock = True
        Me.ucnNummer.ValueLongVisible = False
        '
        'uchMwst
        '
        Me.uchMwst.Location = New System.Drawing.Point(360, 45)
        Me.uchMwst.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMwst.Name = "uchMwst"
        Me.uchMwst.Size = New System.Drawing.Size(340, 20)
        Me.uchMwst.TabIndex = 15
        Me.uchMwst.ValueCaption = "Mwst$"
        Me.uchMwst.valueDataTableSQL = Nothing
        Me.uchMwst.ValueModel = Nothing
        '
        'ucnNettoPreis
        '
        Me.ucnNettoPreis.Location = New System.Drawing.Point(360, 25)
        Me.ucnNettoPreis.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNettoPreis.Name = "ucnNettoPreis"
        Me.ucnNettoPreis.Size = New System.Drawing.Size(170, 20)
        Me.ucnNettoPreis.TabIndex = 13
        Me.ucnNettoPreis.TabStop = False
        Me.ucnNettoPreis.ValueCaption = "Nettopreis$"
        Me.ucnNettoPreis.ValueDecimal = 2
        Me.ucnNettoPreis.ValueLock = True
        Me.ucnNettoPreis.ValueLongVisible = False
        Me.ucnNettoPreis.ValueSize = 14
        '
        'ucnMenge
        '
        Me.ucnMenge.Location = New System.Drawing.Point(5, 250)
        Me.ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMenge.Name = "ucnMenge"
        Me.ucnMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnMenge.TabIndex = 11
        Me.ucnMenge.ValueCaption = "Menge$"
        Me.ucnMenge.ValueDecimal = 4
        Me.ucnMenge.ValueLongVisible = False
        Me.ucnMenge.ValueMinus = True
        Me.ucnMenge.ValueRequired = True
        Me.ucnMenge.ValueSize = 11
        '
        'ucnEinhpreisNetto
        '
        Me.ucnEinhpreisNetto.Location = New System.Drawing.Point(5, 230)
        Me.ucnEinhpreisNetto.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnEinhpreisNetto.Name = "ucnEinhpreisNetto"
        Me.ucnEinhpreisNetto.Size = New System.Drawing.Size(170, 20)
        Me.ucnEinhpreisNetto.TabIndex = 9
        Me.ucnEinhpreisNetto.ValueCaption = "Einhpreis netto$"
        Me.ucnEinhpreisNetto.ValueDecimal = 2
        Me.ucnEinhpreisNetto.ValueLongVisible = False
        Me.ucnEinhpreisNetto.ValueMinus = True
        Me.ucnEinhpreisNetto.ValueRequired = True
        Me.ucnEinhpreisNetto.ValueSize = 12
        '
        'uchEinheit
        '
        Me.uchEinheit.Location = New System.Drawing.Point(5, 190)
        Me.uchEinheit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinheit.Name = "uchEinheit"
        Me.uchEinheit.Size = New System.Drawing.Size(340, 20)
        Me.uchEinheit.TabIndex = 7
        Me.uchEinheit.ValueCaption = "Einheit$"
        Me.uchEinheit.valueDataTableSQL = Nothing
        Me.uchEinheit.ValueModel = Nothing
        Me.uchEinheit.ValueRequired = True
        '
        'uchGruppe
        '
        Me.uchGruppe.Location = New System.Drawing.Point(5, 25)
        Me.uchGruppe.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGruppe.Name = "uchGruppe"
        Me.uchGruppe.Size = New System.Drawing.Size(340, 20)
        Me.uchGruppe.TabIndex = 2
        Me.uchGruppe.TabStop = False
        Me.uchGruppe.ValueCaption = "Gruppe$"
        Me.uchGruppe.valueDataTableSQL = Nothing
        Me.uchGruppe.ValueLock = True
        Me.uchGruppe.ValueModel = Nothing
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 105)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(335, 80)
        Me.ucrBemerkung.TabIndex = 6
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 200
        '
        'uctBezeichnung
        '
        Me.uctBezeichnung.Location = New System.Drawing.Point(5, 85)
        Me.uctBezeichnung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBezeichnung.Name = "uctBezeichnung"
        Me.uctBezeichnung.Size = New System.Drawing.Size(340, 20)
        Me.uctBezeichnung.TabIndex = 5
        Me.uctBezeichnung.ValueCaption = "Bezeichnung$"
        Me.uctBezeichnung.ValueMaxLenght = 60
        Me.uctBezeichnung.ValueSizeLong = True
        '
        'uctLang
        '
        Me.uctLang.Location = New System.Drawing.Point(5, 65)
        Me.uctLang.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLang.Name = "uctLang"
        Me.uctLang.Size = New System.Drawing.Size(340, 20)
        Me.uctLang.TabIndex = 4
        Me.uctLang.ValueCaption = "Lang$"
        Me.uctLang.ValueMaxLenght = 60
        Me.uctLang.ValueSizeLong = True
        '
        'uctKurz
        '
        Me.uctKurz.Location = New System.Drawing.Point(5, 45)
        Me.uctKurz.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKurz.Name = "uctKurz"
        Me.uctKurz.Size = New System.Drawing.Size(170, 20)
        Me.uctKurz.TabIndex = 3
        Me.uctKurz.TabStop = False
        Me.uctKurz.ValueCaption = "Kurz$"
        Me.uctKurz.ValueLock = True
        Me.uctKurz.ValueLongVisible = False
        Me.uctKurz.ValueMaxLenght = 6
        '
        'gcRechWaren
        '
        Me.gcRechWaren.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcRechWaren.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcRechWaren.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcRechWaren.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcRechWaren.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcRechWaren.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcRechWaren.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcRechWaren.Location = New System.Drawing.Point(5, 5)
        Me.gcRechWaren.MainView = Me.gvRechWaren
        Me.gcRechWaren.Name = "gcRechWaren"
        Me.gcRechWaren.Size = New System.Drawing.Size(1428, 111)
        Me.gcRechWaren.TabIndex = 7
        Me.gcRechWaren.UseEmbeddedNavigator = True
        Me.gcRechWaren.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvRechWaren})
        '
        'gvRechWaren
        '
        Me.gvRechWaren.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvRechWaren.GridControl = Me.gcRechWaren
        Me.gvRechWaren.Name = "gvRechWaren"
        Me.gvRechWaren.OptionsBehavior.Editable = False
        Me.gvRechWaren.OptionsCustomization.AllowFilter = False
        Me.gvRechWaren.OptionsCustomization.AllowGroup = False
        Me.gvRechWaren.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvRechWaren.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvRechWaren.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvRechWaren.OptionsView.ShowGroupPanel = False
        '
        'F_Rech_Waren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1438, 620)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rcRechWaren)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Rech_Waren.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1438, 600)
        Me.Name = "F_Rech_Waren"
        Me.Ribbon = Me.rcRechWaren
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "RechWaren$"
        CType(Me.rcRechWaren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcFWJDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        CType(Me.rgNettoBrutto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcRechWaren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvRechWaren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
