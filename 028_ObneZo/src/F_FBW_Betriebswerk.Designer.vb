Partial Class F_FBW_Betriebswerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_FBW_Betriebswerk))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.rcOBRINO = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcFBWDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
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
        Me.tgsShowMap = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgsShowWO = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.tgsShowGem = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.bbiZoomAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiMapImageSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiMapImage = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiReportPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.pmReportPreview = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiDruck = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiRepTemplate = New DevExpress.XtraBars.BarSubItem()
        Me.PdfFileOpenBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfFileOpenBarItem()
        Me.PdfFileSaveAsBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfFileSaveAsBarItem()
        Me.PdfFilePrintBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfFilePrintBarItem()
        Me.PdfFindTextBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfFindTextBarItem()
        Me.PdfPreviousPageBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfPreviousPageBarItem()
        Me.PdfNextPageBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfNextPageBarItem()
        Me.PdfSetPageNumberBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfSetPageNumberBarItem()
        Me.RepositoryItemPageNumberEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPageNumberEdit()
        Me.PdfZoomOutBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoomOutBarItem()
        Me.PdfZoomInBarItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoomInBarItem()
        Me.PdfExactZoomListBarSubItem1 = New DevExpress.XtraPdfViewer.Bars.PdfExactZoomListBarSubItem()
        Me.PdfZoom10CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom10CheckItem()
        Me.PdfZoom25CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom25CheckItem()
        Me.PdfZoom50CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom50CheckItem()
        Me.PdfZoom75CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom75CheckItem()
        Me.PdfZoom100CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom100CheckItem()
        Me.PdfZoom125CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom125CheckItem()
        Me.PdfZoom150CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom150CheckItem()
        Me.PdfZoom200CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom200CheckItem()
        Me.PdfZoom400CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom400CheckItem()
        Me.PdfZoom500CheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfZoom500CheckItem()
        Me.PdfSetActualSizeZoomModeCheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfSetActualSizeZoomModeCheckItem()
        Me.PdfSetPageLevelZoomModeCheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfSetPageLevelZoomModeCheckItem()
        Me.PdfSetFitWidthZoomModeCheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfSetFitWidthZoomModeCheckItem()
        Me.PdfSetFitVisibleZoomModeCheckItem1 = New DevExpress.XtraPdfViewer.Bars.PdfSetFitVisibleZoomModeCheckItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgKartenfunktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpPDFViewer = New DevExpress.XtraPdfViewer.Bars.PdfRibbonPage()
        Me.PdfFileRibbonPageGroup1 = New DevExpress.XtraPdfViewer.Bars.PdfFileRibbonPageGroup()
        Me.PdfFindRibbonPageGroup1 = New DevExpress.XtraPdfViewer.Bars.PdfFindRibbonPageGroup()
        Me.PdfNavigationRibbonPageGroup1 = New DevExpress.XtraPdfViewer.Bars.PdfNavigationRibbonPageGroup()
        Me.PdfZoomRibbonPageGroup1 = New DevExpress.XtraPdfViewer.Bars.PdfZoomRibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.sccSpliter = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcControls = New DevExpress.XtraEditors.GroupControl()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpKopf = New DevExpress.XtraTab.XtraTabPage()
        Me.xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.xtcGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpBaumart = New DevExpress.XtraTab.XtraTabPage()
        Me.sccBaumart = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcBaumart = New DevExpress.XtraGrid.GridControl()
        Me.gvBaumart = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcBaumartSum = New DevExpress.XtraGrid.GridControl()
        Me.gvBaumartSum = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpStandort = New DevExpress.XtraTab.XtraTabPage()
        Me.sccStandort = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcStandort = New DevExpress.XtraGrid.GridControl()
        Me.gvStandort = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcStandortSum = New DevExpress.XtraGrid.GridControl()
        Me.gvStandortSum = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpPlanung = New DevExpress.XtraTab.XtraTabPage()
        Me.sccPlanung = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcPlanung = New DevExpress.XtraGrid.GridControl()
        Me.gvPlanung = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcPlanungSum = New DevExpress.XtraGrid.GridControl()
        Me.gvPlanungSum = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpVollzug = New DevExpress.XtraTab.XtraTabPage()
        Me.sccVollzug = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcVollzug = New DevExpress.XtraGrid.GridControl()
        Me.gvVollzug = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcVollzugSum = New DevExpress.XtraGrid.GridControl()
        Me.gvVollzugSum = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcQuasator = New DevExpress.XtraEditors.GroupControl()
        Me.ucnNutzungssatz = New ObraBex.ucNumber()
        Me.ucnHektar = New ObraBex.ucNumber()
        Me.uchMassenermittlung = New ObraBex.ucHelp()
        Me.uchNA = New ObraBex.ucHelp()
        Me.uchQuasator = New ObraBex.ucHelp()
        Me.gcQuasatorBestend = New DevExpress.XtraEditors.GroupControl()
        Me.gcWaldFunktion = New DevExpress.XtraGrid.GridControl()
        Me.gvWaldFunktion = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lcBestandsform = New DevExpress.XtraEditors.LabelControl()
        Me.uctSchichtigkeit = New ObraBex.ucText()
        Me.ucrBeschreibung = New ObraBex.ucRTF()
        Me.uctStabilitaet = New ObraBex.ucText()
        Me.uctQualitaet = New ObraBex.ucText()
        Me.uctSchlussgradBis = New ObraBex.ucText()
        Me.uctSchlussgradVon = New ObraBex.ucText()
        Me.uchMischungsformBis = New ObraBex.ucHelp()
        Me.uchMischungsformVon = New ObraBex.ucHelp()
        Me.uctBestandsform = New ObraBex.ucText()
        Me.xtpPDF = New DevExpress.XtraTab.XtraTabPage()
        Me.pvPdf = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.nbcWO = New DevExpress.XtraNavBar.NavBarControl()
        Me.nvg = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.tlQuasator = New DevExpress.XtraTreeList.TreeList()
        Me.ucMap = New ZenroRa.ucGMap()
        Me.nameColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.PdfBarController1 = New DevExpress.XtraPdfViewer.Bars.PdfBarController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        CType(Me.rcOBRINO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcFBWDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmReportPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPageNumberEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccSpliter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccSpliter.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccSpliter.Panel1.SuspendLayout()
        CType(Me.sccSpliter.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccSpliter.Panel2.SuspendLayout()
        Me.sccSpliter.SuspendLayout()
        CType(Me.gcControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls.SuspendLayout()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpKopf.SuspendLayout()
        Me.xsc.SuspendLayout()
        CType(Me.xtcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcGrid.SuspendLayout()
        Me.xtpBaumart.SuspendLayout()
        CType(Me.sccBaumart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccBaumart.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccBaumart.Panel1.SuspendLayout()
        CType(Me.sccBaumart.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccBaumart.Panel2.SuspendLayout()
        Me.sccBaumart.SuspendLayout()
        CType(Me.gcBaumart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvBaumart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcBaumartSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvBaumartSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpStandort.SuspendLayout()
        CType(Me.sccStandort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccStandort.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccStandort.Panel1.SuspendLayout()
        CType(Me.sccStandort.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccStandort.Panel2.SuspendLayout()
        Me.sccStandort.SuspendLayout()
        CType(Me.gcStandort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStandort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStandortSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStandortSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpPlanung.SuspendLayout()
        CType(Me.sccPlanung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccPlanung.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccPlanung.Panel1.SuspendLayout()
        CType(Me.sccPlanung.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccPlanung.Panel2.SuspendLayout()
        Me.sccPlanung.SuspendLayout()
        CType(Me.gcPlanung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPlanung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcPlanungSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPlanungSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpVollzug.SuspendLayout()
        CType(Me.sccVollzug, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccVollzug.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccVollzug.Panel1.SuspendLayout()
        CType(Me.sccVollzug.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccVollzug.Panel2.SuspendLayout()
        Me.sccVollzug.SuspendLayout()
        CType(Me.gcVollzug, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVollzug, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcVollzugSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVollzugSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcQuasator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcQuasator.SuspendLayout()
        CType(Me.gcQuasatorBestend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcQuasatorBestend.SuspendLayout()
        CType(Me.gcWaldFunktion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvWaldFunktion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpPDF.SuspendLayout()
        CType(Me.nbcWO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nbcWO.SuspendLayout()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        CType(Me.tlQuasator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PdfBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcOBRINO
        '
        Me.rcOBRINO.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcOBRINO.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcOBRINO.Controller = Me.badcFBWDx
        Me.rcOBRINO.ExpandCollapseItem.Id = 0
        Me.rcOBRINO.Images = Me.svgImageSmall
        Me.rcOBRINO.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcOBRINO.ExpandCollapseItem, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiPrintPreview, Me.bbiExport, Me.bbiClose, Me.bbiExportToPDF, Me.bbiExportToHTML, Me.bbiExportToXLSX, Me.bbiExportToMHT, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiInfo, Me.bbiSpeichernClose, Me.tgsShowMap, Me.tgsShowWO, Me.tgsShowGem, Me.bbiZoomAll, Me.bbiMapImageSave, Me.bbiMapImage, Me.bbiReportPreview, Me.bbiDruck, Me.bsiRepTemplate, Me.PdfFileOpenBarItem1, Me.PdfFileSaveAsBarItem1, Me.PdfFilePrintBarItem1, Me.PdfFindTextBarItem1, Me.PdfPreviousPageBarItem1, Me.PdfNextPageBarItem1, Me.PdfSetPageNumberBarItem1, Me.PdfZoomOutBarItem1, Me.PdfZoomInBarItem1, Me.PdfExactZoomListBarSubItem1, Me.PdfZoom10CheckItem1, Me.PdfZoom25CheckItem1, Me.PdfZoom50CheckItem1, Me.PdfZoom75CheckItem1, Me.PdfZoom100CheckItem1, Me.PdfZoom125CheckItem1, Me.PdfZoom150CheckItem1, Me.PdfZoom200CheckItem1, Me.PdfZoom400CheckItem1, Me.PdfZoom500CheckItem1, Me.PdfSetActualSizeZoomModeCheckItem1, Me.PdfSetPageLevelZoomModeCheckItem1, Me.PdfSetFitWidthZoomModeCheckItem1, Me.PdfSetFitVisibleZoomModeCheckItem1})
        Me.rcOBRINO.LargeImages = Me.svgImageLarge
        Me.rcOBRINO.Location = New System.Drawing.Point(0, 0)
        Me.rcOBRINO.MaxItemId = 86
        Me.rcOBRINO.Name = "rcOBRINO"
        Me.rcOBRINO.PageHeaderItemLinks.Add(Me.bbiInfo)
        Me.rcOBRINO.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport, Me.rpPDFViewer})
        Me.rcOBRINO.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPageNumberEdit1})
        Me.rcOBRINO.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcOBRINO.Size = New System.Drawing.Size(1200, 162)
        Me.rcOBRINO.StatusBar = Me.RibbonStatusBar
        '
        'badcFBWDx
        '
        Me.badcFBWDx.PaintStyleName = "Skin"
        Me.badcFBWDx.PropertiesBar.AllowLinkLighting = False
        Me.badcFBWDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        Me.pmExport.Ribbon = Me.rcOBRINO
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
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLS"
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
        'tgsShowMap
        '
        Me.tgsShowMap.Caption = "Karen ein-/ausblenden$"
        Me.tgsShowMap.Id = 30
        Me.tgsShowMap.Name = "tgsShowMap"
        '
        'tgsShowWO
        '
        Me.tgsShowWO.Caption = "Quasatore einblenden$"
        Me.tgsShowWO.Id = 36
        Me.tgsShowWO.Name = "tgsShowWO"
        '
        'tgsShowGem
        '
        Me.tgsShowGem.Caption = "Gemarkungen einblenden$"
        Me.tgsShowGem.Id = 37
        Me.tgsShowGem.Name = "tgsShowGem"
        '
        'bbiZoomAll
        '
        Me.bbiZoomAll.Caption = "Alle Objekte anzeigen$"
        Me.bbiZoomAll.Id = 56
        Me.bbiZoomAll.ImageOptions.ImageKey = "charttype_point"
        Me.bbiZoomAll.ImageOptions.LargeImageKey = "charttype_point"
        Me.bbiZoomAll.Name = "bbiZoomAll"
        '
        'bbiMapImageSave
        '
        Me.bbiMapImageSave.Caption = "Karte für Ausdruck speichern$"
        Me.bbiMapImageSave.Id = 57
        Me.bbiMapImageSave.ImageOptions.ImageKey = "image_stretchmode"
        Me.bbiMapImageSave.ImageOptions.LargeImageKey = "image_stretchmode"
        Me.bbiMapImageSave.Name = "bbiMapImageSave"
        '
        'bbiMapImage
        '
        Me.bbiMapImage.Caption = "Karte Vorschou$"
        Me.bbiMapImage.Id = 58
        Me.bbiMapImage.ImageOptions.ImageKey = "boundimage"
        Me.bbiMapImage.ImageOptions.LargeImageKey = "boundimage"
        Me.bbiMapImage.Name = "bbiMapImage"
        '
        'bbiReportPreview
        '
        Me.bbiReportPreview.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiReportPreview.Caption = "Report Preview$"
        Me.bbiReportPreview.DropDownControl = Me.pmReportPreview
        Me.bbiReportPreview.Id = 59
        Me.bbiReportPreview.ImageOptions.ImageKey = "printarea"
        Me.bbiReportPreview.ImageOptions.LargeImageKey = "printarea"
        Me.bbiReportPreview.Name = "bbiReportPreview"
        '
        'pmReportPreview
        '
        Me.pmReportPreview.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmReportPreview.Name = "pmReportPreview"
        '
        'bbiDruck
        '
        Me.bbiDruck.Caption = "Druck$"
        Me.bbiDruck.Id = 60
        Me.bbiDruck.ImageOptions.ImageKey = "print"
        Me.bbiDruck.ImageOptions.LargeImageKey = "print"
        Me.bbiDruck.Name = "bbiDruck"
        '
        'bsiRepTemplate
        '
        Me.bsiRepTemplate.Caption = "RepTemplate$"
        Me.bsiRepTemplate.Id = 61
        Me.bsiRepTemplate.ImageOptions.ImageKey = "definename"
        Me.bsiRepTemplate.ImageOptions.LargeImageKey = "definename"
        Me.bsiRepTemplate.Name = "bsiRepTemplate"
        '
        'PdfFileOpenBarItem1
        '
        Me.PdfFileOpenBarItem1.Id = 62
        Me.PdfFileOpenBarItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O))
        Me.PdfFileOpenBarItem1.Name = "PdfFileOpenBarItem1"
        Me.PdfFileOpenBarItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'PdfFileSaveAsBarItem1
        '
        Me.PdfFileSaveAsBarItem1.Id = 63
        Me.PdfFileSaveAsBarItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S))
        Me.PdfFileSaveAsBarItem1.Name = "PdfFileSaveAsBarItem1"
        '
        'PdfFilePrintBarItem1
        '
        Me.PdfFilePrintBarItem1.Id = 64
        Me.PdfFilePrintBarItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P))
        Me.PdfFilePrintBarItem1.Name = "PdfFilePrintBarItem1"
        '
        'PdfFindTextBarItem1
        '
        Me.PdfFindTextBarItem1.Id = 65
        Me.PdfFindTextBarItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F))
        Me.PdfFindTextBarItem1.Name = "PdfFindTextBarItem1"
        '
        'PdfPreviousPageBarItem1
        '
        Me.PdfPreviousPageBarItem1.Id = 66
        Me.PdfPreviousPageBarItem1.Name = "PdfPreviousPageBarItem1"
        '
        'PdfNextPageBarItem1
        '
        Me.PdfNextPageBarItem1.Id = 67
        Me.PdfNextPageBarItem1.Name = "PdfNextPageBarItem1"
        '
        'PdfSetPageNumberBarItem1
        '
        Me.PdfSetPageNumberBarItem1.Edit = Me.RepositoryItemPageNumberEdit1
        Me.PdfSetPageNumberBarItem1.Id = 68
        Me.PdfSetPageNumberBarItem1.Name = "PdfSetPageNumberBarItem1"
        '
        'RepositoryItemPageNumberEdit1
        '
        Me.RepositoryItemPageNumberEdit1.AutoHeight = False
        Me.RepositoryItemPageNumberEdit1.Mask.EditMask = "########;"
        Me.RepositoryItemPageNumberEdit1.Name = "RepositoryItemPageNumberEdit1"
        '
        'PdfZoomOutBarItem1
        '
        Me.PdfZoomOutBarItem1.Id = 69
        Me.PdfZoomOutBarItem1.Name = "PdfZoomOutBarItem1"
        ToolTipTitleItem1.Text = "Zoom Out (Ctrl + Minus)"
        ToolTipItem1.Text = "Zoom out to see more of the page at a reduced size."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.PdfZoomOutBarItem1.SuperTip = SuperToolTip1
        '
        'PdfZoomInBarItem1
        '
        Me.PdfZoomInBarItem1.Id = 70
        Me.PdfZoomInBarItem1.Name = "PdfZoomInBarItem1"
        ToolTipTitleItem2.Text = "Zoom In (Ctrl + Plus)"
        ToolTipItem2.Text = "Zoom in to get a close-up view of the PDF document."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.PdfZoomInBarItem1.SuperTip = SuperToolTip2
        '
        'PdfExactZoomListBarSubItem1
        '
        Me.PdfExactZoomListBarSubItem1.Id = 71
        Me.PdfExactZoomListBarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom10CheckItem1, True), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom25CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom50CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom75CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom100CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom125CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom150CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom200CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom400CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfZoom500CheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfSetActualSizeZoomModeCheckItem1, True), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfSetPageLevelZoomModeCheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfSetFitWidthZoomModeCheckItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PdfSetFitVisibleZoomModeCheckItem1)})
        Me.PdfExactZoomListBarSubItem1.Name = "PdfExactZoomListBarSubItem1"
        Me.PdfExactZoomListBarSubItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'PdfZoom10CheckItem1
        '
        Me.PdfZoom10CheckItem1.Id = 72
        Me.PdfZoom10CheckItem1.Name = "PdfZoom10CheckItem1"
        '
        'PdfZoom25CheckItem1
        '
        Me.PdfZoom25CheckItem1.Id = 73
        Me.PdfZoom25CheckItem1.Name = "PdfZoom25CheckItem1"
        '
        'PdfZoom50CheckItem1
        '
        Me.PdfZoom50CheckItem1.Id = 74
        Me.PdfZoom50CheckItem1.Name = "PdfZoom50CheckItem1"
        '
        'PdfZoom75CheckItem1
        '
        Me.PdfZoom75CheckItem1.Id = 75
        Me.PdfZoom75CheckItem1.Name = "PdfZoom75CheckItem1"
        '
        'PdfZoom100CheckItem1
        '
        Me.PdfZoom100CheckItem1.Id = 76
        Me.PdfZoom100CheckItem1.Name = "PdfZoom100CheckItem1"
        '
        'PdfZoom125CheckItem1
        '
        Me.PdfZoom125CheckItem1.Id = 77
        Me.PdfZoom125CheckItem1.Name = "PdfZoom125CheckItem1"
        '
        'PdfZoom150CheckItem1
        '
        Me.PdfZoom150CheckItem1.Id = 78
        Me.PdfZoom150CheckItem1.Name = "PdfZoom150CheckItem1"
        '
        'PdfZoom200CheckItem1
        '
        Me.PdfZoom200CheckItem1.Id = 79
        Me.PdfZoom200CheckItem1.Name = "PdfZoom200CheckItem1"
        '
        'PdfZoom400CheckItem1
        '
        Me.PdfZoom400CheckItem1.Id = 80
        Me.PdfZoom400CheckItem1.Name = "PdfZoom400CheckItem1"
        '
        'PdfZoom500CheckItem1
        '
        Me.PdfZoom500CheckItem1.Id = 81
        Me.PdfZoom500CheckItem1.Name = "PdfZoom500CheckItem1"
        '
        'PdfSetActualSizeZoomModeCheckItem1
        '
        Me.PdfSetActualSizeZoomModeCheckItem1.Id = 82
        Me.PdfSetActualSizeZoomModeCheckItem1.Name = "PdfSetActualSizeZoomModeCheckItem1"
        '
        'PdfSetPageLevelZoomModeCheckItem1
        '
        Me.PdfSetPageLevelZoomModeCheckItem1.Id = 83
        Me.PdfSetPageLevelZoomModeCheckItem1.Name = "PdfSetPageLevelZoomModeCheckItem1"
        '
        'PdfSetFitWidthZoomModeCheckItem1
        '
        Me.PdfSetFitWidthZoomModeCheckItem1.Id = 84
        Me.PdfSetFitWidthZoomModeCheckItem1.Name = "PdfSetFitWidthZoomModeCheckItem1"
        '
        'PdfSetFitVisibleZoomModeCheckItem1
        '
        Me.PdfSetFitVisibleZoomModeCheckItem1.Id = 85
        Me.PdfSetFitVisibleZoomModeCheckItem1.Name = "PdfSetFitVisibleZoomModeCheckItem1"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSpecialAktionen, Me.rpgKartenfunktionen, Me.rpgInfo, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.tgsShowMap)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
        '
        'rpgKartenfunktionen
        '
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.tgsShowWO)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.tgsShowGem)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiZoomAll)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiMapImageSave)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiMapImage)
        Me.rpgKartenfunktionen.Name = "rpgKartenfunktionen"
        Me.rpgKartenfunktionen.Text = "Kartenfunktionen$"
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
        Me.rpgExport.ItemLinks.Add(Me.bbiReportPreview)
        Me.rpgExport.ItemLinks.Add(Me.bsiRepTemplate, True)
        Me.rpgExport.ItemLinks.Add(Me.bbiDruck)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'rpPDFViewer
        '
        Me.rpPDFViewer.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PdfFileRibbonPageGroup1, Me.PdfFindRibbonPageGroup1, Me.PdfNavigationRibbonPageGroup1, Me.PdfZoomRibbonPageGroup1})
        Me.rpPDFViewer.Name = "rpPDFViewer"
        '
        'PdfFileRibbonPageGroup1
        '
        Me.PdfFileRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.PdfFileRibbonPageGroup1.ItemLinks.Add(Me.PdfFileOpenBarItem1)
        Me.PdfFileRibbonPageGroup1.ItemLinks.Add(Me.PdfFileSaveAsBarItem1)
        Me.PdfFileRibbonPageGroup1.ItemLinks.Add(Me.PdfFilePrintBarItem1)
        Me.PdfFileRibbonPageGroup1.Name = "PdfFileRibbonPageGroup1"
        '
        'PdfFindRibbonPageGroup1
        '
        Me.PdfFindRibbonPageGroup1.AllowTextClipping = False
        Me.PdfFindRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.PdfFindRibbonPageGroup1.ItemLinks.Add(Me.PdfFindTextBarItem1)
        Me.PdfFindRibbonPageGroup1.Name = "PdfFindRibbonPageGroup1"
        '
        'PdfNavigationRibbonPageGroup1
        '
        Me.PdfNavigationRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.PdfNavigationRibbonPageGroup1.ItemLinks.Add(Me.PdfPreviousPageBarItem1)
        Me.PdfNavigationRibbonPageGroup1.ItemLinks.Add(Me.PdfNextPageBarItem1)
        Me.PdfNavigationRibbonPageGroup1.ItemLinks.Add(Me.PdfSetPageNumberBarItem1)
        Me.PdfNavigationRibbonPageGroup1.Name = "PdfNavigationRibbonPageGroup1"
        '
        'PdfZoomRibbonPageGroup1
        '
        Me.PdfZoomRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.PdfZoomRibbonPageGroup1.ItemLinks.Add(Me.PdfZoomOutBarItem1)
        Me.PdfZoomRibbonPageGroup1.ItemLinks.Add(Me.PdfZoomInBarItem1)
        Me.PdfZoomRibbonPageGroup1.ItemLinks.Add(Me.PdfExactZoomListBarSubItem1)
        Me.PdfZoomRibbonPageGroup1.Name = "PdfZoomRibbonPageGroup1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 824)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcOBRINO
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1200, 26)
        '
        'sccSpliter
        '
        Me.sccSpliter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccSpliter.Location = New System.Drawing.Point(0, 162)
        Me.sccSpliter.Name = "sccSpliter"
        '
        'sccSpliter.Panel1
        '
        Me.sccSpliter.Panel1.Controls.Add(Me.gcControls)
        Me.sccSpliter.Panel1.Controls.Add(Me.nbcWO)
        Me.sccSpliter.Panel1.MinSize = 970
        Me.sccSpliter.Panel1.Text = "Panel1"
        '
        'sccSpliter.Panel2
        '
        Me.sccSpliter.Panel2.Controls.Add(Me.ucMap)
        Me.sccSpliter.Panel2.MinSize = 150
        Me.sccSpliter.Panel2.Text = "Panel2"
        Me.sccSpliter.Size = New System.Drawing.Size(1200, 662)
        Me.sccSpliter.SplitterPosition = 900
        Me.sccSpliter.TabIndex = 4
        '
        'gcControls
        '
        Me.gcControls.Controls.Add(Me.xtcMain)
        Me.gcControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcControls.Location = New System.Drawing.Point(249, 0)
        Me.gcControls.Name = "gcControls"
        Me.gcControls.ShowCaption = False
        Me.gcControls.Size = New System.Drawing.Size(721, 662)
        Me.gcControls.TabIndex = 25
        Me.gcControls.Text = "GroupControl1"
        '
        'xtcMain
        '
        Me.xtcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xtcMain.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcMain.Location = New System.Drawing.Point(5, 5)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpKopf
        Me.xtcMain.Size = New System.Drawing.Size(710, 650)
        Me.xtcMain.TabIndex = 5
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKopf, Me.xtpPDF})
        '
        'xtpKopf
        '
        Me.xtpKopf.Controls.Add(Me.xsc)
        Me.xtpKopf.Controls.Add(Me.gcQuasator)
        Me.xtpKopf.Controls.Add(Me.gcQuasatorBestend)
        Me.xtpKopf.Name = "xtpKopf"
        Me.xtpKopf.Size = New System.Drawing.Size(708, 621)
        Me.xtpKopf.Text = "Bestandesdaten$"
        '
        'xsc
        '
        Me.xsc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xsc.Controls.Add(Me.xtcGrid)
        Me.xsc.Location = New System.Drawing.Point(5, 325)
        Me.xsc.Name = "xsc"
        Me.xsc.Size = New System.Drawing.Size(700, 290)
        Me.xsc.TabIndex = 5
        '
        'xtcGrid
        '
        Me.xtcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcGrid.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcGrid.Location = New System.Drawing.Point(0, 0)
        Me.xtcGrid.Name = "xtcGrid"
        Me.xtcGrid.SelectedTabPage = Me.xtpBaumart
        Me.xtcGrid.Size = New System.Drawing.Size(700, 290)
        Me.xtcGrid.TabIndex = 4
        Me.xtcGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpBaumart, Me.xtpStandort, Me.xtpPlanung, Me.xtpVollzug})
        '
        'xtpBaumart
        '
        Me.xtpBaumart.Controls.Add(Me.sccBaumart)
        Me.xtpBaumart.Name = "xtpBaumart"
        Me.xtpBaumart.Size = New System.Drawing.Size(698, 261)
        Me.xtpBaumart.Text = "Baumarten$"
        '
        'sccBaumart
        '
        Me.sccBaumart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.sccBaumart.Horizontal = False
        Me.sccBaumart.IsSplitterFixed = True
        Me.sccBaumart.Location = New System.Drawing.Point(5, 5)
        Me.sccBaumart.Name = "sccBaumart"
        '
        'sccBaumart.Panel1
        '
        Me.sccBaumart.Panel1.Controls.Add(Me.gcBaumart)
        Me.sccBaumart.Panel1.Text = "Panel1"
        '
        'sccBaumart.Panel2
        '
        Me.sccBaumart.Panel2.Controls.Add(Me.gcBaumartSum)
        Me.sccBaumart.Panel2.Text = "Panel2"
        Me.sccBaumart.Size = New System.Drawing.Size(690, 250)
        Me.sccBaumart.SplitterPosition = 125
        Me.sccBaumart.TabIndex = 4
        '
        'gcBaumart
        '
        Me.gcBaumart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcBaumart.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcBaumart.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcBaumart.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcBaumart.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcBaumart.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcBaumart.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcBaumart.Location = New System.Drawing.Point(0, 0)
        Me.gcBaumart.MainView = Me.gvBaumart
        Me.gcBaumart.Name = "gcBaumart"
        Me.gcBaumart.Size = New System.Drawing.Size(690, 125)
        Me.gcBaumart.TabIndex = 2
        Me.gcBaumart.UseEmbeddedNavigator = True
        Me.gcBaumart.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvBaumart})
        '
        'gvBaumart
        '
        Me.gvBaumart.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvBaumart.GridControl = Me.gcBaumart
        Me.gvBaumart.Name = "gvBaumart"
        Me.gvBaumart.OptionsBehavior.Editable = False
        Me.gvBaumart.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvBaumart.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvBaumart.OptionsView.ColumnAutoWidth = False
        Me.gvBaumart.OptionsView.ShowFooter = True
        Me.gvBaumart.OptionsView.ShowGroupPanel = False
        '
        'gcBaumartSum
        '
        Me.gcBaumartSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcBaumartSum.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcBaumartSum.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcBaumartSum.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcBaumartSum.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcBaumartSum.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcBaumartSum.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcBaumartSum.Location = New System.Drawing.Point(0, 0)
        Me.gcBaumartSum.MainView = Me.gvBaumartSum
        Me.gcBaumartSum.Name = "gcBaumartSum"
        Me.gcBaumartSum.Size = New System.Drawing.Size(690, 115)
        Me.gcBaumartSum.TabIndex = 3
        Me.gcBaumartSum.UseEmbeddedNavigator = True
        Me.gcBaumartSum.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvBaumartSum})
        '
        'gvBaumartSum
        '
        Me.gvBaumartSum.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvBaumartSum.GridControl = Me.gcBaumartSum
        Me.gvBaumartSum.Name = "gvBaumartSum"
        Me.gvBaumartSum.OptionsBehavior.Editable = False
        Me.gvBaumartSum.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvBaumartSum.OptionsSelection.EnableAppearanceFocusedCell = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub

End Class
