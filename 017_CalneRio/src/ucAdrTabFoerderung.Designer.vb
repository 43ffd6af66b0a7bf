Partial Class ucAdrTabFoerderung
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Erforderliche Methode für die Designerunterstützung.
    ''' Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucAdrTabFoerderung))
        rcAdr = New DevExpress.XtraBars.Ribbon.RibbonControl()
        bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
        bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        bbiClose = New DevExpress.XtraBars.BarButtonItem()
        bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        bbiAlert = New DevExpress.XtraBars.BarButtonItem()
        bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        bbiExport = New DevExpress.XtraBars.BarButtonItem()
        pmExport = New DevExpress.XtraBars.PopupMenu(components)
        bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        bbiAusdruck = New DevExpress.XtraBars.BarButtonItem()
        pmReport = New DevExpress.XtraBars.PopupMenu(components)
        bbiR_ADR01 = New DevExpress.XtraBars.BarButtonItem()
        bbiR_ADR02 = New DevExpress.XtraBars.BarButtonItem()
        bbiDocNeu = New DevExpress.XtraBars.BarButtonItem()
        bbiDocOpen = New DevExpress.XtraBars.BarButtonItem()
        bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem()
        bbiExportLeistKalkul = New DevExpress.XtraBars.BarButtonItem()
        bbiCalcMengeIst = New DevExpress.XtraBars.BarButtonItem()
        rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgDokument = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgInfo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        xtcFOERDER = New JalviVia.MyTabControl()
        xtpForderungKopf = New DevExpress.XtraTab.XtraTabPage()
        sccForderung = New DevExpress.XtraEditors.SplitContainerControl()
        gcFoerderung = New DevExpress.XtraGrid.GridControl()
        gvFoerderung = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcFoerderungPlatz = New DevExpress.XtraEditors.GroupControl()
        ucdAusstellungsdatum = New ObraBex.ucDate()
        LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        lcBemerkung = New DevExpress.XtraEditors.LabelControl()
        ucrFoerderungBemerkung = New ObraBex.ucRTF()
        uctFoerderungDokument = New ObraBex.ucText()
        uccFoerderungFreigabe = New ObraBex.ucCheckbox()
        gcForderAbWickl = New DevExpress.XtraEditors.GroupControl()
        uccForderAbWickl = New ObraBex.ucCheckbox()
        lcForderAbWickl = New DevExpress.XtraEditors.LabelControl()
        uchForderAbWicklMWST = New ObraBex.ucHelp()
        ucnForderAbWicklProzent = New ObraBex.ucNumber()
        uccFoerderungStandard = New ObraBex.ucCheckbox()
        uchFoerderungMWST = New ObraBex.ucHelp()
        uchFoerderungME = New ObraBex.ucHelp()
        ucnDienstleisterSatz = New ObraBex.ucNumber()
        ucnFoerdersummeGesamt = New ObraBex.ucNumber()
        ucnProzentFoerderung = New ObraBex.ucNumber()
        ucdLaufzeit_Bis = New ObraBex.ucDate()
        ucdLaufzeit_Von = New ObraBex.ucDate()
        uctZuwendungsbescheid = New ObraBex.ucText()
        uchDienstleister = New ObraBex.ucHelp()
        uchFoerderstelle = New ObraBex.ucHelp()
        gcLeistKalkul = New DevExpress.XtraGrid.GridControl()
        gvLeistKalkul = New DevExpress.XtraGrid.Views.Grid.GridView()
        rilue = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        xtpForderungFrei = New DevExpress.XtraTab.XtraTabPage()
        gcFoerderungFrei = New DevExpress.XtraEditors.GroupControl()
        uccFreiBitForder5 = New ObraBex.ucCheckbox()
        uccFreiBitForder4 = New ObraBex.ucCheckbox()
        uccFreiBitForder3 = New ObraBex.ucCheckbox()
        uccFreiBitForder2 = New ObraBex.ucCheckbox()
        uccFreiBitForder1 = New ObraBex.ucCheckbox()
        uchRelTableForder5 = New ObraBex.ucHelp()
        uchRelTableForder4 = New ObraBex.ucHelp()
        uchRelTableForder3 = New ObraBex.ucHelp()
        uchRelTableForder2 = New ObraBex.ucHelp()
        uchRelTableForder1 = New ObraBex.ucHelp()
        ucnFreiNumForder3 = New ObraBex.ucNumber()
        ucnFreiNumForder2 = New ObraBex.ucNumber()
        ucnFreiNumForder1 = New ObraBex.ucNumber()
        ucnFreiNumForder5 = New ObraBex.ucNumber()
        ucnFreiNumForder4 = New ObraBex.ucNumber()
        uctFreiTextForder5 = New ObraBex.ucText()
        uctFreiTextForder4 = New ObraBex.ucText()
        ucdFreiDatumForder5 = New ObraBex.ucDate()
        ucdFreiDatumForder4 = New ObraBex.ucDate()
        uctFreiTextForder3 = New ObraBex.ucText()
        uctFreiTextForder2 = New ObraBex.ucText()
        uctFreiTextForder1 = New ObraBex.ucText()
        ucdFreiDatumForder3 = New ObraBex.ucDate()
        ucdFreiDatumForder2 = New ObraBex.ucDate()
        ucdFreiDatumForder1 = New ObraBex.ucDate()
        svgImageSmall = New DevExpress.Utils.SvgImageCollection(components)
        svgImageLarge = New DevExpress.Utils.SvgImageCollection(components)
        CType(rcAdr, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmExport, ComponentModel.ISupportInitialize).BeginInit()
        CType(pmReport, ComponentModel.ISupportInitialize).BeginInit()
        CType(xtcFOERDER, ComponentModel.ISupportInitialize).BeginInit()
        xtcFOERDER.SuspendLayout()
        xtpForderungKopf.SuspendLayout()
        CType(sccForderung, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccForderung.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccForderung.Panel1.SuspendLayout()
        CType(sccForderung.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccForderung.Panel2.SuspendLayout()
        sccForderung.SuspendLayout()
        CType(gcFoerderung, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvFoerderung, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcFoerderungPlatz, ComponentModel.ISupportInitialize).BeginInit()
        gcFoerderungPlatz.SuspendLayout()
        CType(gcForderAbWickl, ComponentModel.ISupportInitialize).BeginInit()
        gcForderAbWickl.SuspendLayout()
        CType(gcLeistKalkul, ComponentModel.ISupportInitialize).BeginInit()
        CType(gvLeistKalkul, ComponentModel.ISupportInitialize).BeginInit()
        CType(rilue, ComponentModel.ISupportInitialize).BeginInit()
        xtpForderungFrei.SuspendLayout()
        CType(gcFoerderungFrei, ComponentModel.ISupportInitialize).BeginInit()
        gcFoerderungFrei.SuspendLayout()
        CType(svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' rcAdr
        ' 
        rcAdr.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcAdr.ApplicationButtonImageOptions.Image"), Image)
        rcAdr.ExpandCollapseItem.Id = 0
        rcAdr.Images = svgImageSmall
        rcAdr.Items.AddRange(New DevExpress.XtraBars.BarItem() {rcAdr.ExpandCollapseItem, bbiBearbeiten, bbiSpeichern, bbiSpeichernClose, bbiAbbrechen, bbiClose, bbiInfo, bbiNeu, bbiLoschen, bbiAlert, bbiPrintPreview, bbiExport, bbiAusdruck, bbiExportToHTML, bbiExportToPDF, bbiExportToXLS, bbiExportToText, bbiExportToXLSX, bbiExportToRTF, bbiExportToMHT, bbiR_ADR01, bbiR_ADR02, bbiDocNeu, bbiDocOpen, bbiDocLoschen, bbiExportLeistKalkul, bbiCalcMengeIst})
        rcAdr.LargeImages = svgImageLarge
        rcAdr.Location = New Point(0, 0)
        rcAdr.MaxItemId = 43
        rcAdr.Name = "rcAdr"
        rcAdr.PageHeaderItemLinks.Add(bbiInfo)
        rcAdr.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {rpMainMenu, rpExport})
        rcAdr.Size = New Size(725, 158)
        ' 
        ' bbiBearbeiten
        ' 
        bbiBearbeiten.Caption = "Bearbeiten$"
        bbiBearbeiten.Id = 2
        bbiBearbeiten.ImageOptions.ImageKey = "edit"
        bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        bbiBearbeiten.Name = "bbiBearbeiten"
        ' 
        ' bbiSpeichern
        ' 
        bbiSpeichern.Caption = "Speichern$"
        bbiSpeichern.CausesValidation = True
        bbiSpeichern.Id = 3
        bbiSpeichern.ImageOptions.ImageKey = "save"
        bbiSpeichern.ImageOptions.LargeImageKey = "save"
        bbiSpeichern.Name = "bbiSpeichern"
        ' 
        ' bbiSpeichernClose
        ' 
        bbiSpeichernClose.Caption = "Speichern && Schließen$"
        bbiSpeichernClose.CausesValidation = True
        bbiSpeichernClose.Id = 4
        bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        bbiSpeichernClose.Name = "bbiSpeichernClose"
        ' 
        ' bbiAbbrechen
        ' 
        bbiAbbrechen.Caption = "Abbrechen$"
        bbiAbbrechen.Id = 5
        bbiAbbrechen.ImageOptions.ImageKey = "undo"
        bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        bbiAbbrechen.Name = "bbiAbbrechen"
        ' 
        ' bbiClose
        ' 
        bbiClose.Caption = "Schliessen$"
        bbiClose.Id = 6
        bbiClose.ImageOptions.ImageKey = "close"
        bbiClose.ImageOptions.LargeImageKey = "close"
        bbiClose.Name = "bbiClose"
        ' 
        ' bbiInfo
        ' 
        bbiInfo.Caption = "Info$"
        bbiInfo.Id = 7
        bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        bbiInfo.Name = "bbiInfo"
        ' 
        ' bbiNeu
        ' 
        bbiNeu.Caption = "Neu$"
        bbiNeu.Id = 20
        bbiNeu.ImageOptions.ImageKey = "new"
        bbiNeu.ImageOptions.LargeImageKey = "new"
        bbiNeu.Name = "bbiNeu"
        ' 
        ' bbiLoschen
        ' 
        bbiLoschen.Caption = "Löschen$"
        bbiLoschen.Id = 21
        bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        bbiLoschen.Name = "bbiLoschen"
        ' 
        ' bbiAlert
        ' 
        bbiAlert.Caption = "Alert$"
        bbiAlert.Id = 22
        bbiAlert.ImageOptions.ImageKey = "bo_notifications"
        bbiAlert.ImageOptions.LargeImageKey = "bo_notifications"
        bbiAlert.Name = "bbiAlert"
        ' 
        ' bbiPrintPreview
        ' 
        bbiPrintPreview.Caption = "Druck Preview$"
        bbiPrintPreview.Id = 23
        bbiPrintPreview.ImageOptions.ImageKey = "showprintpreview"
        bbiPrintPreview.ImageOptions.LargeImageKey = "showprintpreview"
        bbiPrintPreview.Name = "bbiPrintPreview"
        ' 
        ' bbiExport
        ' 
        bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        bbiExport.Caption = "Export$"
        bbiExport.DropDownControl = pmExport
        bbiExport.Id = 24
        bbiExport.ImageOptions.ImageKey = "exportas"
        bbiExport.ImageOptions.LargeImageKey = "exportas"
        bbiExport.Name = "bbiExport"
        ' 
        ' pmExport
        ' 
        pmExport.ItemLinks.Add(bbiExportToHTML)
        pmExport.ItemLinks.Add(bbiExportToPDF)
        pmExport.ItemLinks.Add(bbiExportToXLS)
        pmExport.ItemLinks.Add(bbiExportToText)
        pmExport.ItemLinks.Add(bbiExportToXLSX)
        pmExport.ItemLinks.Add(bbiExportToRTF)
        pmExport.ItemLinks.Add(bbiExportToMHT)
        pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        pmExport.Name = "pmExport"
        pmExport.Ribbon = rcAdr
        ' 
        ' bbiExportToHTML
        ' 
        bbiExportToHTML.Caption = "Export To HTML"
        bbiExportToHTML.Id = 26
        bbiExportToHTML.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToHTML.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiExportToHTML.Name = "bbiExportToHTML"
        ' 
        ' bbiExportToPDF
        ' 
        bbiExportToPDF.Caption = "Export To PDF"
        bbiExportToPDF.Id = 27
        bbiExportToPDF.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToPDF.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiExportToPDF.Name = "bbiExportToPDF"
        ' 
        ' bbiExportToXLS
        ' 
        bbiExportToXLS.Caption = "Export To XLS"
        bbiExportToXLS.Id = 28
        bbiExportToXLS.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToXLS.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiExportToXLS.Name = "bbiExportToXLS"
        ' 
        ' bbiExportToText
        ' 
        bbiExportToText.Caption = "Export To Text"
        bbiExportToText.Id = 29
        bbiExportToText.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToText.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiExportToText.Name = "bbiExportToText"
        ' 
        ' bbiExportToXLSX
        ' 
        bbiExportToXLSX.Caption = "Export To XLSX"
        bbiExportToXLSX.Id = 30
        bbiExportToXLSX.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToXLSX.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiExportToXLSX.Name = "bbiExportToXLSX"
        ' 
        ' bbiExportToRTF
        ' 
        bbiExportToRTF.Caption = "Export To RTF"
        bbiExportToRTF.Id = 31
        bbiExportToRTF.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToRTF.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiExportToRTF.Name = "bbiExportToRTF"
        ' 
        ' bbiExportToMHT
        ' 
        bbiExportToMHT.Caption = "Export To MHT"
        bbiExportToMHT.Id = 32
        bbiExportToMHT.ImageOptions.SvgImage = CType(resources.GetObject("bbiExportToMHT.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        bbiExportToMHT.Name = "bbiExportToMHT"
        ' 
        ' bbiAusdruck
        ' 
        bbiAusdruck.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        bbiAusdruck.Caption = "Ausdruck$"
        bbiAusdruck.DropDownControl = pmReport
        bbiAusdruck.Id = 25
        bbiAusdruck.ImageOptions.ImageKey = "defaultprinter"
        bbiAusdruck.ImageOptions.LargeImageKey = "defaultprinter"
        bbiAusdruck.Name = "bbiAusdruck"
        ' 
        ' pmReport
        ' 
        pmReport.ItemLinks.Add(bbiR_ADR01)
        pmReport.ItemLinks.Add(bbiR_ADR02)
        pmReport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        pmReport.Name = "pmReport"
        pmReport.Ribbon = rcAdr
        ' 
        ' bbiR_ADR01
        ' 
        bbiR_ADR01.Caption = "ADR01-Adressejournal"
        bbiR_ADR01.Id = 33
        bbiR_ADR01.ImageOptions.ImageKey = "open2"
        bbiR_ADR01.ImageOptions.LargeImageKey = "open2"
        bbiR_ADR01.Name = "bbiR_ADR01"
        ' 
        ' bbiR_ADR02
        ' 
        bbiR_ADR02.Caption = "ADR02-Adresse"
        bbiR_ADR02.Id = 34
        bbiR_ADR02.ImageOptions.ImageKey = "open2"
        bbiR_ADR02.ImageOptions.LargeImageKey = "open2"
        bbiR_ADR02.Name = "bbiR_ADR02"
        ' 
        ' bbiDocNeu
        ' 
        bbiDocNeu.Caption = "Einfügen$"
        bbiDocNeu.Id = 38
        bbiDocNeu.ImageOptions.ImageKey = "addfile"
        bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
        bbiDocNeu.Name = "bbiDocNeu"
        ' 
        ' bbiDocOpen
        ' 
        bbiDocOpen.Caption = "Öffnen$"
        bbiDocOpen.Id = 39
        bbiDocOpen.ImageOptions.ImageKey = "open2"
        bbiDocOpen.ImageOptions.LargeImageKey = "open2"
        bbiDocOpen.Name = "bbiDocOpen"
        ' 
        ' bbiDocLoschen
        ' 
        bbiDocLoschen.Caption = "Löschen$"
        bbiDocLoschen.Id = 40
        bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
        bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
        bbiDocLoschen.Name = "bbiDocLoschen"
        ' 
        ' bbiExportLeistKalkul
        ' 
        bbiExportLeistKalkul.Caption = "Genehmigte Stunden je Leistung$"
        bbiExportLeistKalkul.Id = 41
        bbiExportLeistKalkul.ImageOptions.ImageKey = "ExportToXLS"
        bbiExportLeistKalkul.ImageOptions.LargeImageKey = "ExportToXLS"
        bbiExportLeistKalkul.Name = "bbiExportLeistKalkul"
        ' 
        ' bbiCalcMengeIst
        ' 
        bbiCalcMengeIst.Caption = "Kalkulation der Menge-Ist$"
        bbiCalcMengeIst.Id = 42
        bbiCalcMengeIst.ImageOptions.ImageKey = "calculatenow"
        bbiCalcMengeIst.ImageOptions.LargeImageKey = "calculatenow"
        bbiCalcMengeIst.Name = "bbiCalcMengeIst"
        ' 
        ' rpMainMenu
        ' 
        rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgAktionen, rpgSpecialAktionen, rpgDokument, rpgInfo, rpgClose})
        rpMainMenu.Name = "rpMainMenu"
        rpMainMenu.Text = "Hauptmenu$"
        ' 
        ' rpgAktionen
        ' 
        rpgAktionen.ItemLinks.Add(bbiNeu)
        rpgAktionen.ItemLinks.Add(bbiBearbeiten)
        rpgAktionen.ItemLinks.Add(bbiSpeichern)
        rpgAktionen.ItemLinks.Add(bbiSpeichernClose)
        rpgAktionen.ItemLinks.Add(bbiAbbrechen)
        rpgAktionen.ItemLinks.Add(bbiLoschen)
        rpgAktionen.Name = "rpgAktionen"
        rpgAktionen.Text = "Aktionen$"
        ' 
        ' rpgSpecialAktionen
        ' 
        rpgSpecialAktionen.ItemLinks.Add(bbiAlert)
        rpgSpecialAktionen.ItemLinks.Add(bbiCalcMengeIst)
        rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        rpgSpecialAktionen.Text = "Spezial Aktionen$"
        ' 
        ' rpgDokument
        ' 
        rpgDokument.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.False
        rpgDokument.ItemLinks.Add(bbiDocNeu)
        rpgDokument.ItemLinks.Add(bbiDocOpen)
        rpgDokument.ItemLinks.Add(bbiDocLoschen)
        rpgDokument.Name = "rpgDokument"
        rpgDokument.Text = "Dokument$"
        ' 
        ' rpgInfo
        ' 
        rpgInfo.ItemLinks.Add(bbiInfo)
        rpgInfo.Name = "rpgInfo"
        rpgInfo.Text = "Info$"
        rpgInfo.Visible = False
        ' 
        ' rpgClose
        ' 
        rpgClose.ItemLinks.Add(bbiClose)
        rpgClose.Name = "rpgClose"
        rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        rpgClose.Text = "Beenden$"
        ' 
        ' rpExport
        ' 
        rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {rpgExport})
        rpExport.Name = "rpExport"
        rpExport.Text = "Druck und Export$"
        ' 
        ' rpgExport
        ' 
        rpgExport.ItemLinks.Add(bbiPrintPreview)
        rpgExport.ItemLinks.Add(bbiExport)
        rpgExport.ItemLinks.Add(bbiAusdruck)
        rpgExport.ItemLinks.Add(bbiExportLeistKalkul)
        rpgExport.Name = "rpgExport"
        rpgExport.Text = "Druck und Export$"
        ' 
        ' xtcFOERDER
        ' 
        xtcFOERDER.Dock = DockStyle.Fill
        xtcFOERDER.Location = New Point(0, 158)
        xtcFOERDER.Name = "xtcFOERDER"
        xtcFOERDER.SelectedTabPage = xtpForderungKopf
        xtcFOERDER.Size = New Size(725, 522)
        xtcFOERDER.TabIndex = 50
        xtcFOERDER.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {xtpForderungKopf, xtpForderungFrei})
        ' 
        ' xtpForderungKopf
        ' 
        xtpForderungKopf.Controls.Add(sccForderung)
        xtpForderungKopf.Name = "xtpForderungKopf"
        xtpForderungKopf.Size = New Size(723, 493)
        xtpForderungKopf.Text = "FOERDER$"
        ' 
        ' sccForderung
        ' 
        sccForderung.Dock = DockStyle.Fill
        sccForderung.Horizontal = False
        sccForderung.Location = New Point(0, 0)
        sccForderung.Name = "sccForderung"
        ' 
        ' sccForderung.Panel1
        ' 
        sccForderung.Panel1.Controls.Add(gcFoerderung)
        sccForderung.Panel1MinSize = 100
        sccForderung.Panel1.Text = "Panel1"
        ' 
        ' sccForderung.Panel2
        ' 
        sccForderung.Panel2.Controls.Add(gcFoerderungPlatz)
        sccForderung.Panel2.Controls.Add(gcLeistKalkul)
        sccForderung.Panel2MinSize = 450
        sccForderung.Panel2.Text = "Panel2"
        sccForderung.Size = New Size(723, 493)
        sccForderung.SplitterPosition = 162
        sccForderung.TabIndex = 49
        ' 
        ' gcFoerderung
        ' 
        gcFoerderung.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcFoerderung.EmbeddedNavigator.Buttons.Append.Visible = False
        gcFoerderung.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcFoerderung.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcFoerderung.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcFoerderung.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcFoerderung.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcFoerderung.Location = New Point(5, 5)
        gcFoerderung.MainView = gvFoerderung
        gcFoerderung.Name = "gcFoerderung"
        gcFoerderung.Size = New Size(712, 90)
        gcFoerderung.TabIndex = 4
        gcFoerderung.UseEmbeddedNavigator = True
        gcFoerderung.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvFoerderung})
        ' 
        ' gvFoerderung
        ' 
        gvFoerderung.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        gvFoerderung.GridControl = gcFoerderung
        gvFoerderung.Name = "gvFoerderung"
        gvFoerderung.OptionsBehavior.Editable = False
        gvFoerderung.OptionsSelection.EnableAppearanceFocusedCell = False
        gvFoerderung.OptionsView.ColumnAutoWidth = False
        gvFoerderung.OptionsView.ShowGroupPanel = False
        ' 
        ' gcFoerderungPlatz
        ' 
        gcFoerderungPlatz.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcFoerderungPlatz.Controls.Add(ucdAusstellungsdatum)
        gcFoerderungPlatz.Controls.Add(LabelControl3)
        gcFoerderungPlatz.Controls.Add(LabelControl2)
        gcFoerderungPlatz.Controls.Add(lcBemerkung)
        gcFoerderungPlatz.Controls.Add(ucrFoerderungBemerkung)
        gcFoerderungPlatz.Controls.Add(uctFoerderungDokument)
        gcFoerderungPlatz.Controls.Add(uccFoerderungFreigabe)
        gcFoerderungPlatz.Controls.Add(gcForderAbWickl)
        gcFoerderungPlatz.Controls.Add(uccFoerderungStandard)
        gcFoerderungPlatz.Controls.Add(uchFoerderungMWST)
        gcFoerderungPlatz.Controls.Add(uchFoerderungME)
        gcFoerderungPlatz.Controls.Add(ucnDienstleisterSatz)
        gcFoerderungPlatz.Controls.Add(ucnFoerdersummeGesamt)
        gcFoerderungPlatz.Controls.Add(ucnProzentFoerderung)
        gcFoerderungPlatz.Controls.Add(ucdLaufzeit_Bis)
        gcFoerderungPlatz.Controls.Add(ucdLaufzeit_Von)
        gcFoerderungPlatz.Controls.Add(uctZuwendungsbescheid)
        gcFoerderungPlatz.Controls.Add(uchDienstleister)
        gcFoerderungPlatz.Controls.Add(uchFoerderstelle)
        gcFoerderungPlatz.Location = New Point(5, 5)
        gcFoerderungPlatz.Name = "gcFoerderungPlatz"
        gcFoerderungPlatz.ShowCaption = False
        gcFoerderungPlatz.Size = New Size(712, 270)
        gcFoerderungPlatz.TabIndex = 5
        gcFoerderungPlatz.Text = "GroupControl1"
        ' 
        ' ucdAusstellungsdatum
        ' 
        ucdAusstellungsdatum.Location = New Point(10, 50)
        ucdAusstellungsdatum.Name = "ucdAusstellungsdatum"
        ucdAusstellungsdatum.Size = New Size(170, 20)
        ucdAusstellungsdatum.TabIndex = 2
        ucdAusstellungsdatum.Value = ""
        ucdAusstellungsdatum.ValueCaption = "Ausstellungsdatum$"
        ucdAusstellungsdatum.ValueLongVisible = False
        ' 
        ' LabelControl3
        ' 
        LabelControl3.Location = New Point(185, 135)
        LabelControl3.Name = "LabelControl3"
        LabelControl3.Size = New Size(6, 13)
        LabelControl3.TabIndex = 17
        LabelControl3.Text = "€"
        ' 
        ' LabelControl2
        ' 
        LabelControl2.Location = New Point(185, 115)
        LabelControl2.Name = "LabelControl2"
        LabelControl2.Size = New Size(11, 13)
        LabelControl2.TabIndex = 16
        LabelControl2.Text = "%"
        ' 
        ' lcBemerkung
        ' 
        lcBemerkung.Location = New Point(10, 155)
        lcBemerkung.Name = "lcBemerkung"
        lcBemerkung.Size = New Size(59, 13)
        lcBemerkung.TabIndex = 15
        lcBemerkung.Text = "Bemerkung$"
        ' 
        ' ucrFoerderungBemerkung
        ' 
        ucrFoerderungBemerkung.Location = New Point(110, 150)
        ucrFoerderungBemerkung.Margin = New Padding(0)
        ucrFoerderungBemerkung.Name = "ucrFoerderungBemerkung"
        ucrFoerderungBemerkung.Size = New Size(235, 75)
        ucrFoerderungBemerkung.TabIndex = 7
        ucrFoerderungBemerkung.ValueMaxLenght = 2000
        ' 
        ' uctFoerderungDokument
        ' 
        uctFoerderungDokument.Location = New Point(10, 245)
        uctFoerderungDokument.Margin = New Padding(0)
        uctFoerderungDokument.Name = "uctFoerderungDokument"
        uctFoerderungDokument.Size = New Size(340, 20)
        uctFoerderungDokument.TabIndex = 9
        uctFoerderungDokument.TabStop = False
        uctFoerderungDokument.ValueCaption = "Dokument$"
        uctFoerderungDokument.ValueLock = True
        uctFoerderungDokument.ValueMaxLenght = 300
        uctFoerderungDokument.ValueSizeLong = True
        ' 
        ' uccFoerderungFreigabe
        ' 
        uccFoerderungFreigabe.Location = New Point(10, 225)
        uccFoerderungFreigabe.Margin = New Padding(0)
        uccFoerderungFreigabe.Name = "uccFoerderungFreigabe"
        uccFoerderungFreigabe.Size = New Size(170, 20)
        uccFoerderungFreigabe.TabIndex = 8
        uccFoerderungFreigabe.ValueCaption = "Freigabe$"
        uccFoerderungFreigabe.ValueLongVisible = False
        ' 
        ' gcForderAbWickl
        ' 
        gcForderAbWickl.Controls.Add(uccForderAbWickl)
        gcForderAbWickl.Controls.Add(lcForderAbWickl)
        gcForderAbWickl.Controls.Add(uchForderAbWicklMWST)
        gcForderAbWickl.Controls.Add(ucnForderAbWicklProzent)
        gcForderAbWickl.Location = New Point(355, 110)
        gcForderAbWickl.Name = "gcForderAbWickl"
        gcForderAbWickl.Size = New Size(350, 95)
        gcForderAbWickl.TabIndex = 15
        gcForderAbWickl.Text = "Abwicklungsentgelt$"
        ' 
        ' uccForderAbWickl
        ' 
        uccForderAbWickl.Location = New Point(175, 70)
        uccForderAbWickl.Margin = New Padding(0)
        uccForderAbWickl.Name = "uccForderAbWickl"
        uccForderAbWickl.Size = New Size(20, 20)
        uccForderAbWickl.TabIndex = 2
        uccForderAbWickl.ValueAlignRight = True
        uccForderAbWickl.ValueCaption = ""
        uccForderAbWickl.ValueNoCaption = True
        ' 
        ' lcForderAbWickl
        ' 
        lcForderAbWickl.Location = New Point(5, 75)
        lcForderAbWickl.Name = "lcForderAbWickl"
        lcForderAbWickl.Size = New Size(170, 13)
        lcForderAbWickl.TabIndex = 2
        lcForderAbWickl.Text = "auch auf nicht förderfäfige Menge$"
        ' 
        ' uchForderAbWicklMWST
        ' 
        uchForderAbWicklMWST.Location = New Point(5, 50)
        uchForderAbWicklMWST.Margin = New Padding(0)
        uchForderAbWicklMWST.Name = "uchForderAbWicklMWST"
        uchForderAbWicklMWST.Size = New Size(340, 20)
        uchForderAbWicklMWST.TabIndex = 1
        uchForderAbWicklMWST.ValueCaption = "Mwst Satz$"
        uchForderAbWicklMWST.valueDataTableSQL = Nothing
        uchForderAbWicklMWST.ValueModel = Nothing
        ' 
        ' ucnForderAbWicklProzent
        ' 
        ucnForderAbWicklProzent.Location = New Point(5, 30)
        ucnForderAbWicklProzent.Margin = New Padding(0)
        ucnForderAbWicklProzent.Name = "ucnForderAbWicklProzent"
        ucnForderAbWicklProzent.Size = New Size(170, 20)
        ucnForderAbWicklProzent.TabIndex = 0
        ucnForderAbWicklProzent.ValueCaption = "Prozentsatz$"
        ucnForderAbWicklProzent.ValueDecimal = 2
        ucnForderAbWicklProzent.ValueLongVisible = False
        ucnForderAbWicklProzent.ValueSize = 5
        ' 
        ' uccFoerderungStandard
        ' 
        uccFoerderungStandard.Location = New Point(355, 90)
        uccFoerderungStandard.Margin = New Padding(0)
        uccFoerderungStandard.Name = "uccFoerderungStandard"
        uccFoerderungStandard.Size = New Size(170, 20)
        uccFoerderungStandard.TabIndex = 14
        uccFoerderungStandard.ValueCaption = "Standard$"
        uccFoerderungStandard.ValueLongVisible = False
        ' 
        ' uchFoerderungMWST
        ' 
        uchFoerderungMWST.Location = New Point(355, 70)
        uchFoerderungMWST.Margin = New Padding(0)
        uchFoerderungMWST.Name = "uchFoerderungMWST"
        uchFoerderungMWST.Size = New Size(340, 20)
        uchFoerderungMWST.TabIndex = 13
        uchFoerderungMWST.ValueCaption = "Mwst Satz$"
        uchFoerderungMWST.valueDataTableSQL = Nothing
        uchFoerderungMWST.ValueModel = Nothing
        ' 
        ' uchFoerderungME
        ' 
        uchFoerderungME.Location = New Point(355, 50)
        uchFoerderungME.Margin = New Padding(0)
        uchFoerderungME.Name = "uchFoerderungME"
        uchFoerderungME.Size = New Size(340, 20)
        uchFoerderungME.TabIndex = 12
        uchFoerderungME.ValueCaption = "Abrechnungseinheit$"
        uchFoerderungME.valueDataTableSQL = Nothing
        uchFoerderungME.ValueModel = Nothing
        ' 
        ' ucnDienstleisterSatz
        ' 
        ucnDienstleisterSatz.Location = New Point(355, 30)
        ucnDienstleisterSatz.Margin = New Padding(0)
        ucnDienstleisterSatz.Name = "ucnDienstleisterSatz"
        ucnDienstleisterSatz.Size = New Size(170, 20)
        ucnDienstleisterSatz.TabIndex = 11
        ucnDienstleisterSatz.ValueCaption = "Satz Dienstleister$"
        ucnDienstleisterSatz.ValueDecimal = 2
        ucnDienstleisterSatz.ValueLongVisible = False
        ucnDienstleisterSatz.ValueSize = 7
        ' 
        ' ucnFoerdersummeGesamt
        ' 
        ucnFoerdersummeGesamt.Location = New Point(10, 130)
        ucnFoerdersummeGesamt.Margin = New Padding(0)
        ucnFoerdersummeGesamt.Name = "ucnFoerdersummeGesamt"
        ucnFoerdersummeGesamt.Size = New Size(170, 20)
        ucnFoerdersummeGesamt.TabIndex = 6
        ucnFoerdersummeGesamt.ValueCaption = "Fördersumme gesamt$"
        ucnFoerdersummeGesamt.ValueDecimal = 2
        ucnFoerdersummeGesamt.ValueLongVisible = False
        ucnFoerdersummeGesamt.ValueSize = 9
        ' 
        ' ucnProzentFoerderung
        ' 
        ucnProzentFoerderung.Location = New Point(10, 110)
        ucnProzentFoerderung.Margin = New Padding(0)
        ucnProzentFoerderung.Name = "ucnProzentFoerderung"
        ucnProzentFoerderung.Size = New Size(170, 20)
        ucnProzentFoerderung.TabIndex = 5
        ucnProzentFoerderung.ValueCaption = "Prozent Förderung$"
        ucnProzentFoerderung.ValueDecimal = 2
        ucnProzentFoerderung.ValueLongVisible = False
        ucnProzentFoerderung.ValueSize = 5
        ' 
        ' ucdLaufzeit_Bis
        ' 
        ucdLaufzeit_Bis.Location = New Point(10, 90)
        ucdLaufzeit_Bis.Name = "ucdLaufzeit_Bis"
        ucdLaufzeit_Bis.Size = New Size(170, 20)
        ucdLaufzeit_Bis.TabIndex = 4
        ucdLaufzeit_Bis.Value = ""
        ucdLaufzeit_Bis.ValueCaption = "Laufzeit bis$"
        ucdLaufzeit_Bis.ValueLongVisible = False
        ' 
        ' ucdLaufzeit_Von
        ' 
        ucdLaufzeit_Von.Location = New Point(10, 70)
        ucdLaufzeit_Von.Name = "ucdLaufzeit_Von"
        ucdLaufzeit_Von.Size = New Size(170, 20)
        ucdLaufzeit_Von.TabIndex = 3
        ucdLaufzeit_Von.Value = ""
        ucdLaufzeit_Von.ValueCaption = "Laufzeit von$"
        ucdLaufzeit_Von.ValueLongVisible = False
        ' 
        ' uctZuwendungsbescheid
        ' 
        uctZuwendungsbescheid.Location = New Point(10, 30)
        uctZuwendungsbescheid.Margin = New Padding(0)
        uctZuwendungsbescheid.Name = "uctZuwendungsbescheid"
        uctZuwendungsbescheid.Size = New Size(340, 20)
        uctZuwendungsbescheid.TabIndex = 1
        uctZuwendungsbescheid.ValueCaption = "Zuwendungsbescheid$"
        uctZuwendungsbescheid.ValueMaxLenght = 75
        uctZuwendungsbescheid.ValueSizeLong = True
        ' 
        ' uchDienstleister
        ' 
        uchDienstleister.Location = New Point(355, 10)
        uchDienstleister.Margin = New Padding(0)
        uchDienstleister.Name = "uchDienstleister"
        uchDienstleister.Size = New Size(340, 20)
        uchDienstleister.TabIndex = 10
        uchDienstleister.ValueCaption = "Dienstleister$"
        uchDienstleister.valueDataTableSQL = Nothing
        uchDienstleister.ValueModel = Nothing
        ' 
        ' uchFoerderstelle
        ' 
        uchFoerderstelle.Location = New Point(10, 10)
        uchFoerderstelle.Margin = New Padding(0)
        uchFoerderstelle.Name = "uchFoerderstelle"
        uchFoerderstelle.Size = New Size(340, 20)
        uchFoerderstelle.TabIndex = 0
        uchFoerderstelle.ValueCaption = "Förderstelle$"
        uchFoerderstelle.valueDataTableSQL = Nothing
        uchFoerderstelle.ValueModel = Nothing
        ' 
        ' gcLeistKalkul
        ' 
        gcLeistKalkul.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcLeistKalkul.EmbeddedNavigator.Buttons.Append.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.Edit.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        gcLeistKalkul.EmbeddedNavigator.Buttons.Remove.Visible = False
        gcLeistKalkul.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        gcLeistKalkul.Location = New Point(6, 280)
        gcLeistKalkul.MainView = gvLeistKalkul
        gcLeistKalkul.Name = "gcLeistKalkul"
        gcLeistKalkul.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {rilue})
        gcLeistKalkul.Size = New Size(711, 97)
        gcLeistKalkul.TabIndex = 48
        gcLeistKalkul.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {gvLeistKalkul})
        ' 
        ' gvLeistKalkul
        ' 
        gvLeistKalkul.GridControl = gcLeistKalkul
        gvLeistKalkul.Name = "gvLeistKalkul"
        gvLeistKalkul.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        gvLeistKalkul.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        gvLeistKalkul.OptionsBehavior.Editable = False
        gvLeistKalkul.OptionsCustomization.AllowGroup = False
        gvLeistKalkul.OptionsCustomization.AllowQuickHideColumns = False
        gvLeistKalkul.OptionsFind.AllowFindPanel = False
        gvLeistKalkul.OptionsMenu.EnableGroupPanelMenu = False
        gvLeistKalkul.OptionsNavigation.EnterMoveNextColumn = True
        gvLeistKalkul.OptionsSelection.EnableAppearanceFocusedRow = False
        gvLeistKalkul.OptionsView.ColumnAutoWidth = False
        gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        gvLeistKalkul.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        gvLeistKalkul.OptionsView.ShowGroupPanel = False
        gvLeistKalkul.OptionsView.ShowViewCaption = True
        gvLeistKalkul.ViewCaption = "Genehmigte Stunden je Leistungsbereiche$"
        ' 
        ' rilue
        ' 
        rilue.AutoHeight = False
        rilue.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        rilue.Name = "rilue"
        ' 
        ' xtpForderungFrei
        ' 
        xtpForderungFrei.Controls.Add(gcFoerderungFrei)
        xtpForderungFrei.Name = "xtpForderungFrei"
        xtpForderungFrei.Size = New Size(723, 493)
        xtpForderungFrei.Text = "FOERDER-Frei$"
        ' 
        ' gcFoerderungFrei
        ' 
        gcFoerderungFrei.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        gcFoerderungFrei.Controls.Add(uccFreiBitForder5)
        gcFoerderungFrei.Controls.Add(uccFreiBitForder4)
        gcFoerderungFrei.Controls.Add(uccFreiBitForder3)
        gcFoerderungFrei.Controls.Add(uccFreiBitForder2)
        gcFoerderungFrei.Controls.Add(uccFreiBitForder1)
        gcFoerderungFrei.Controls.Add(uchRelTableForder5)
        gcFoerderungFrei.Controls.Add(uchRelTableForder4)
        gcFoerderungFrei.Controls.Add(uchRelTableForder3)
        gcFoerderungFrei.Controls.Add(uchRelTableForder2)
        gcFoerderungFrei.Controls.Add(uchRelTableForder1)
        gcFoerderungFrei.Controls.Add(ucnFreiNumForder3)
        gcFoerderungFrei.Controls.Add(ucnFreiNumForder2)
        gcFoerderungFrei.Controls.Add(ucnFreiNumForder1)
        gcFoerderungFrei.Controls.Add(ucnFreiNumForder5)
        gcFoerderungFrei.Controls.Add(ucnFreiNumForder4)
        gcFoerderungFrei.Controls.Add(uctFreiTextForder5)
        gcFoerderungFrei.Controls.Add(uctFreiTextForder4)
        gcFoerderungFrei.Controls.Add(ucdFreiDatumForder5)
        gcFoerderungFrei.Controls.Add(ucdFreiDatumForder4)
        gcFoerderungFrei.Controls.Add(uctFreiTextForder3)
        gcFoerderungFrei.Controls.Add(uctFreiTextForder2)
        gcFoerderungFrei.Controls.Add(uctFreiTextForder1)
        gcFoerderungFrei.Controls.Add(ucdFreiDatumForder3)
        gcFoerderungFrei.Controls.Add(ucdFreiDatumForder2)
        gcFoerderungFrei.Controls.Add(ucdFreiDatumForder1)
        gcFoerderungFrei.Location = New Point(5, 5)
        gcFoerderungFrei.Name = "gcFoerderungFrei"
        gcFoerderungFrei.ShowCaption = False
        gcFoerderungFrei.Size = New Size(713, 478)
        gcFoerderungFrei.TabIndex = 0
        gcFoerderungFrei.Text = "GroupControl1"
        ' 
        ' uccFreiBitForder5
        ' 
        uccFreiBitForder5.Location = New Point(355, 185)
        uccFreiBitForder5.Margin = New Padding(0)
        uccFreiBitForder5.Name = "uccFreiBitForder5"
        uccFreiBitForder5.Size = New Size(170, 20)
        uccFreiBitForder5.TabIndex = 24
        uccFreiBitForder5.ValueCaption = "Freiauswahl5$"
        uccFreiBitForder5.ValueLongVisible = False
        ' 
        ' uccFreiBitForder4
        ' 
        uccFreiBitForder4.Location = New Point(355, 165)
        uccFreiBitForder4.Margin = New Padding(0)
        uccFreiBitForder4.Name = "uccFreiBitForder4"
        uccFreiBitForder4.Size = New Size(170, 20)
        uccFreiBitForder4.TabIndex = 23
        uccFreiBitForder4.ValueCaption = "Freiauswahl4$"
        uccFreiBitForder4.ValueLongVisible = False
        ' 
        ' uccFreiBitForder3
        ' 
        uccFreiBitForder3.Location = New Point(355, 145)
        uccFreiBitForder3.Margin = New Padding(0)
        uccFreiBitForder3.Name = "uccFreiBitForder3"
        uccFreiBitForder3.Size = New Size(170, 20)
        uccFreiBitForder3.TabIndex = 22
        uccFreiBitForder3.ValueCaption = "Freiauswahl3$"
        uccFreiBitForder3.ValueLongVisible = False
        ' 
        ' uccFreiBitForder2
        ' 
        uccFreiBitForder2.Location = New Point(355, 125)
        uccFreiBitForder2.Margin = New Padding(0)
        uccFreiBitForder2.Name = "uccFreiBitForder2"
        uccFreiBitForder2.Size = New Size(170, 20)
        uccFreiBitForder2.TabIndex = 21
        uccFreiBitForder2.ValueCaption = "Freiauswahl2$"
        uccFreiBitForder2.ValueLongVisible = False
        ' 
        ' uccFreiBitForder1
        ' 
        uccFreiBitForder1.Location = New Point(355, 105)
        uccFreiBitForder1.Margin = New Padding(0)
        uccFreiBitForder1.Name = "uccFreiBitForder1"
        uccFreiBitForder1.Size = New Size(170, 20)
        uccFreiBitForder1.TabIndex = 20
        uccFreiBitForder1.ValueCaption = "Freiauswahl1$"
        uccFreiBitForder1.ValueLongVisible = False
        ' 
        ' uchRelTableForder5
        ' 
        uchRelTableForder5.Location = New Point(10, 85)
        uchRelTableForder5.Margin = New Padding(0)
        uchRelTableForder5.Name = "uchRelTableForder5"
        uchRelTableForder5.Size = New Size(340, 20)
        uchRelTableForder5.TabIndex = 4
        uchRelTableForder5.ValueCaption = "Reltable5$"
        uchRelTableForder5.valueDataTableSQL = Nothing
        uchRelTableForder5.ValueModel = Nothing
        ' 
        ' uchRelTableForder4
        ' 
        uchRelTableForder4.Location = New Point(10, 65)
        uchRelTableForder4.Margin = New Padding(0)
        uchRelTableForder4.Name = "uchRelTableForder4"
        uchRelTableForder4.Size = New Size(340, 20)
        uchRelTableForder4.TabIndex = 3
        uchRelTableForder4.ValueCaption = "Reltable4$"
        uchRelTableForder4.valueDataTableSQL = Nothing
        uchRelTableForder4.ValueModel = Nothing
        ' 
        ' uchRelTableForder3
        ' 
        uchRelTableForder3.Location = New Point(10, 45)
        uchRelTableForder3.Margin = New Padding(0)
        uchRelTableForder3.Name = "uchRelTableForder3"
        uchRelTableForder3.Size = New Size(340, 20)
        uchRelTableForder3.TabIndex = 2
        uchRelTableForder3.ValueCaption = "Reltable3$"
        uchRelTableForder3.valueDataTableSQL = Nothing
        uchRelTableForder3.ValueModel = Nothing
        ' 
        ' uchRelTableForder2
        ' 
        uchRelTableForder2.Location = New Point(10, 25)
        uchRelTableForder2.Margin = New Padding(0)
        uchRelTableForder2.Name = "uchRelTableForder2"
        uchRelTableForder2.Size = New Size(340, 20)
        uchRelTableForder2.TabIndex = 1
        uchRelTableForder2.ValueCaption = "Reltable2$"
        uchRelTableForder2.valueDataTableSQL = Nothing
        uchRelTableForder2.ValueModel = Nothing
        ' 
        ' uchRelTableForder1
        ' 
        uchRelTableForder1.Location = New Point(10, 5)
        uchRelTableForder1.Margin = New Padding(0)
        uchRelTableForder1.Name = "uchRelTableForder1"
        uchRelTableForder1.Size = New Size(340, 20)
        uchRelTableForder1.TabIndex = 0
        uchRelTableForder1.ValueCaption = "Reltable1$"
        uchRelTableForder1.valueDataTableSQL = Nothing
        uchRelTableForder1.ValueModel = Nothing
        ' 
        ' ucnFreiNumForder3
        ' 
        ucnFreiNumForder3.Location = New Point(355, 45)
        ucnFreiNumForder3.Margin = New Padding(0)
        ucnFreiNumForder3.Name = "ucnFreiNumForder3"
        ucnFreiNumForder3.Size = New Size(170, 20)
        ucnFreiNumForder3.TabIndex = 17
        ucnFreiNumForder3.ValueCaption = "Freinum3$"
        ucnFreiNumForder3.ValueDecimal = 2
        ucnFreiNumForder3.ValueLongVisible = False
        ucnFreiNumForder3.ValueMinus = True
        ' 
        ' ucnFreiNumForder2
        ' 
        ucnFreiNumForder2.Location = New Point(355, 25)
        ucnFreiNumForder2.Margin = New Padding(0)
        ucnFreiNumForder2.Name = "ucnFreiNumForder2"
        ucnFreiNumForder2.Size = New Size(170, 20)
        ucnFreiNumForder2.TabIndex = 16
        ucnFreiNumForder2.ValueCaption = "Freinum2$"
        ucnFreiNumForder2.ValueDecimal = 2
        ucnFreiNumForder2.ValueLongVisible = False
        ucnFreiNumForder2.ValueMinus = True
        ' 
        ' ucnFreiNumForder1
        ' 
        ucnFreiNumForder1.Location = New Point(355, 5)
        ucnFreiNumForder1.Margin = New Padding(0)
        ucnFreiNumForder1.Name = "ucnFreiNumForder1"
        ucnFreiNumForder1.Size = New Size(170, 20)
        ucnFreiNumForder1.TabIndex = 15
        ucnFreiNumForder1.ValueCaption = "Freinum1$"
        ucnFreiNumForder1.ValueDecimal = 2
        ucnFreiNumForder1.ValueLongVisible = False
        ucnFreiNumForder1.ValueMinus = True
        ' 
        ' ucnFreiNumForder5
        ' 
        ucnFreiNumForder5.Location = New Point(355, 85)
        ucnFreiNumForder5.Margin = New Padding(0)
        ucnFreiNumForder5.Name = "ucnFreiNumForder5"
        ucnFreiNumForder5.Size = New Size(170, 20)
        ucnFreiNumForder5.TabIndex = 19
        ucnFreiNumForder5.ValueCaption = "Freinum5$"
        ucnFreiNumForder5.ValueDecimal = 2
        ucnFreiNumForder5.ValueLongVisible = False
        ucnFreiNumForder5.ValueMinus = True
        ' 
        ' ucnFreiNumForder4
        ' 
        ucnFreiNumForder4.Location = New Point(355, 65)
        ucnFreiNumForder4.Margin = New Padding(0)
        ucnFreiNumForder4.Name = "ucnFreiNumForder4"
        ucnFreiNumForder4.Size = New Size(170, 20)
        ucnFreiNumForder4.TabIndex = 18
        ucnFreiNumForder4.ValueCaption = "Freinum4$"
        ucnFreiNumForder4.ValueDecimal = 2
        ucnFreiNumForder4.ValueLongVisible = False
        ucnFreiNumForder4.ValueMinus = True
        ' 
        ' uctFreiTextForder5
        ' 
        uctFreiTextForder5.Location = New Point(10, 285)
        uctFreiTextForder5.Margin = New Padding(0)
        uctFreiTextForder5.Name = "uctFreiTextForder5"
        uctFreiTextForder5.Size = New Size(340, 20)
        uctFreiTextForder5.TabIndex = 14
        uctFreiTextForder5.ValueCaption = "Freitext5$"
        uctFreiTextForder5.ValueMaxLenght = 50
        uctFreiTextForder5.ValueSizeLong = True
        ' 
        ' uctFreiTextForder4
        ' 
        uctFreiTextForder4.Location = New Point(10, 265)
        uctFreiTextForder4.Margin = New Padding(0)
        uctFreiTextForder4.Name = "uctFreiTextForder4"
        uctFreiTextForder4.Size = New Size(340, 20)
        uctFreiTextForder4.TabIndex = 13
        uctFreiTextForder4.ValueCaption = "Freitext4$"
        uctFreiTextForder4.ValueMaxLenght = 50
        uctFreiTextForder4.ValueSizeLong = True
        ' 
        ' ucdFreiDatumForder5
        ' 
        ucdFreiDatumForder5.Location = New Point(10, 185)
        ucdFreiDatumForder5.Name = "ucdFreiDatumForder5"
        ucdFreiDatumForder5.Size = New Size(170, 20)
        ucdFreiDatumForder5.TabIndex = 9
        ucdFreiDatumForder5.Value = ""
        ucdFreiDatumForder5.ValueCaption = "Freidatum5$"
        ucdFreiDatumForder5.ValueLongVisible = False
        ' 
        ' ucdFreiDatumForder4
        ' 
        ucdFreiDatumForder4.Location = New Point(10, 165)
        ucdFreiDatumForder4.Name = "ucdFreiDatumForder4"
        ucdFreiDatumForder4.Size = New Size(170, 20)
        ucdFreiDatumForder4.TabIndex = 8
        ucdFreiDatumForder4.Value = ""
        ucdFreiDatumForder4.ValueCaption = "Freidatum4$"
        ucdFreiDatumForder4.ValueLongVisible = False
        ' 
        ' uctFreiTextForder3
        ' 
        uctFreiTextForder3.Location = New Point(10, 245)
        uctFreiTextForder3.Margin = New Padding(0)
        uctFreiTextForder3.Name = "uctFreiTextForder3"
        uctFreiTextForder3.Size = New Size(340, 20)
        uctFreiTextForder3.TabIndex = 12
        uctFreiTextForder3.ValueCaption = "Freitext3$"
        uctFreiTextForder3.ValueMaxLenght = 50
        uctFreiTextForder3.ValueSizeLong = True
        ' 
        ' uctFreiTextForder2
        ' 
        uctFreiTextForder2.Location = New Point(10, 225)
        uctFreiTextForder2.Margin = New Padding(0)
        uctFreiTextForder2.Name = "uctFreiTextForder2"
        uctFreiTextForder2.Size = New Size(340, 20)
        uctFreiTextForder2.TabIndex = 11
        uctFreiTextForder2.ValueCaption = "Freitext2$"
        uctFreiTextForder2.ValueMaxLenght = 50
        uctFreiTextForder2.ValueSizeLong = True
        ' 
        ' uctFreiTextForder1
        ' 
        uctFreiTextForder1.Location = New Point(10, 205)
        uctFreiTextForder1.Margin = New Padding(0)
        uctFreiTextForder1.Name = "uctFreiTextForder1"
        uctFreiTextForder1.Size = New Size(340, 20)
        uctFreiTextForder1.TabIndex = 10
        uctFreiTextForder1.ValueCaption = "Freitext1$"
        uctFreiTextForder1.ValueMaxLenght = 50
        uctFreiTextForder1.ValueSizeLong = True
        ' 
        ' ucdFreiDatumForder3
        ' 
        ucdFreiDatumForder3.Location = New Point(10, 145)
        ucdFreiDatumForder3.Name = "ucdFreiDatumForder3"
        ucdFreiDatumForder3.Size = New Size(170, 20)
        ucdFreiDatumForder3.TabIndex = 7
        ucdFreiDatumForder3.Value = ""
        ucdFreiDatumForder3.ValueCaption = "Freidatum3$"
        ucdFreiDatumForder3.ValueLongVisible = False
        ' 
        ' ucdFreiDatumForder2
        ' 
        ucdFreiDatumForder2.Location = New Point(10, 125)
        ucdFreiDatumForder2.Name = "ucdFreiDatumForder2"
        ucdFreiDatumForder2.Size = New Size(170, 20)
        ucdFreiDatumForder2.TabIndex = 6
        ucdFreiDatumForder2.Value = ""
        ucdFreiDatumForder2.ValueCaption = "Freidatum2$"
        ucdFreiDatumForder2.ValueLongVisible = False
        ' 
        ' ucdFreiDatumForder1
        ' 
        ucdFreiDatumForder1.Location = New Point(10, 105)
        ucdFreiDatumForder1.Name = "ucdFreiDatumForder1"
        ucdFreiDatumForder1.Size = New Size(170, 20)
        ucdFreiDatumForder1.TabIndex = 5
        ucdFreiDatumForder1.Value = ""
        ucdFreiDatumForder1.ValueCaption = "Freidatum1$"
        ucdFreiDatumForder1.ValueLongVisible = False
        ' 
        ' svgImageSmall
        ' 
        svgImageSmall.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        svgImageSmall.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
        ' 
        ' svgImageLarge
        ' 
        svgImageLarge.ImageSize = New Size(32, 32)
        svgImageLarge.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        svgImageLarge.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
        ' 
        ' ucAdrTabFoerderung
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(xtcFOERDER)
        Controls.Add(rcAdr)
        MinimumSize = New Size(725, 680)
        Name = "ucAdrTabFoerderung"
        Size = New Size(725, 680)
        CType(rcAdr, ComponentModel.ISupportInitialize).EndInit()
        CType(pmExport, ComponentModel.ISupportInitialize).EndInit()
        CType(pmReport, ComponentModel.ISupportInitialize).EndInit()
        CType(xtcFOERDER, ComponentModel.ISupportInitialize).EndInit()
        xtcFOERDER.ResumeLayout(False)
        xtpForderungKopf.ResumeLayout(False)
        CType(sccForderung.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccForderung.Panel1.ResumeLayout(False)
        CType(sccForderung.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccForderung.Panel2.ResumeLayout(False)
        CType(sccForderung, ComponentModel.ISupportInitialize).EndInit()
        sccForderung.ResumeLayout(False)
        CType(gcFoerderung, ComponentModel.ISupportInitialize).EndInit()
        CType(gvFoerderung, ComponentModel.ISupportInitialize).EndInit()
        CType(gcFoerderungPlatz, ComponentModel.ISupportInitialize).EndInit()
        gcFoerderungPlatz.ResumeLayout(False)
        gcFoerderungPlatz.PerformLayout()
        CType(gcForderAbWickl, ComponentModel.ISupportInitialize).EndInit()
        gcForderAbWickl.ResumeLayout(False)
        gcForderAbWickl.PerformLayout()
        CType(gcLeistKalkul, ComponentModel.ISupportInitialize).EndInit()
        CType(gvLeistKalkul, ComponentModel.ISupportInitialize).EndInit()
        CType(rilue, ComponentModel.ISupportInitialize).EndInit()
        xtpForderungFrei.ResumeLayout(False)
        CType(gcFoerderungFrei, ComponentModel.ISupportInitialize).EndInit()
        gcFoerderungFrei.ResumeLayout(False)
        CType(svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
