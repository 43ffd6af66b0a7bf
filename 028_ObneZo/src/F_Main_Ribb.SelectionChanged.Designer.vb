Partial Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Verwendung mit dem Designer.
    'Die Methode kann mit dem Designer geändert werden.  
    'Ändern Sie sie nicht mit dem Code-Editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Main_Ribb))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgNavBarLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgNavBarSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcLV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpGrid.SuspendLayout()
        CType(Me.sccGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sccGrid.SuspendLayout()
        CType(Me.gvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'svgImageLarge
        '
        Me.svgImageLarge.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("ExportToXML", "MidetorSVGImageGallery.Icons.ExportToXML.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("AI", "MidetorSVGImageGallery.Icons.AI.svg", "MidetorSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgLohnAuswertung, Me.rpgSelektion, Me.rpgView, Me.rpgKombiModel, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeitenQuick, False, "", "", True)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAktualisieren)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiGridFilteringUI)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiGridFilterClear)
        Me.rpgAktionen.ItemLinks.Add(Me.bciHtmlPreview)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Collapsed
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiDemo)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCopy)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiIZ)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAdrJournal)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSerienAnderung)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiIZ_WPV_Plan)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiIZ_WPV_LNW)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSelHabSerienAnder)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSelSerienAnder)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAnruf)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEinlesen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiOffnen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiEinlesenAll)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSerienbeleg)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiSeriendruck)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStorno)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStornoNew)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bsiTAAssistant)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bsiTAPlan)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikFreigaben)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikAcl)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikEmail)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLfsAbgleich)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikAbgeschlossen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bsiHDSSerienAnder)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikSerienAnder)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikNeuAusVorlage)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikVorlage)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLfsSubTransport)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiListeVerschieben)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStehverschieben)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAdr)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiVersandMailDruck)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCIMAbgleichLfs)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCIMAbgleich)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiMap)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiFreigabeFurAbgleich)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStornoANLIEFERBESTAETIGUNG)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStornoTRANS_AUF)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiHabOld)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAlert)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiMessage)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAufgabe)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLfsGroupDel)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLfsGroupAdd)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLfsLadungGroupAdd)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLfsLadungGroupDel)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLogistikUsersUnlock)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bsiEudrService)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Collapsed
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgLohnAuswertung
        '
        Me.rpgLohnAuswertung.ItemLinks.Add(Me.beiDateFrom)
        Me.rpgLohnAuswertung.ItemLinks.Add(Me.beiDateTo)
        Me.rpgLohnAuswertung.ItemLinks.Add(Me.btsiLohnAbschliessen)
        Me.rpgLohnAuswertung.ItemLinks.Add(Me.bbiLohnAusdruck)
        Me.rpgLohnAuswertung.Name = "rpgLohnAuswertung"
        Me.rpgLohnAuswertung.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Collapsed
        Me.rpgLohnAuswertung.Text = "Auswertung$"
        '
        'rpgSelektion
        '
        Me.rpgSelektion.ItemLinks.Add(Me.bbiSelektion)
        Me.rpgSelektion.ItemLinks.Add(Me.bbiSelektionKI)
        Me.rpgSelektion.ItemLinks.Add(Me.bsiModel_Selektion)
        Me.rpgSelektion.Name = "rpgSelektion"
        Me.rpgSelektion.Text = "Selektion und Modelle$"
        '
        'rpgView
        '
        Me.rpgView.ItemLinks.Add(Me.bbiModelle, True)
        Me.rpgView.ItemLinks.Add(Me.bsiModel_Spalten)
        Me.rpgView.ItemLinks.Add(Me.bbiListViewSpalten)
        Me.rpgView.ItemLinks.Add(Me.bbiPreviewSpalten)
        Me.rpgView.ItemLinks.Add(Me.bbiCocpitDocumnts)
        Me.rpgView.Name = "rpgView"
        Me.rpgView.Text = "Verzeichnismodelle$"
        '
        'rpgKombiModel
        '
        Me.rpgKombiModel.ItemLinks.Add(Me.bbiKombiModel)
        Me.rpgKombiModel.ItemLinks.Add(Me.bsiKombiModell)
        Me.rpgKombiModel.Name = "rpgKombiModel"
        Me.rpgKombiModel.Text = "Kombinationsmodelle$"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Collapsed
        Me.rpgClose.Text = "Beenden$"
        '
        'rpWeitereFunktionen
        '
        Me.rpWeitereFunktionen.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgErweiterteVerzFunktionen, Me.rpgErweiterteSpecialAktionen})
        Me.rpWeitereFunktionen.Name = "rpWeitereFunktionen"
        Me.rpWeitereFunktionen.Text = "Weitere Funktionen$"
        '
        'rpgErweiterteVerzFunktionen
        '
        Me.rpgErweiterteVerzFunktionen.ItemLinks.Add(Me.bciFullView)
        Me.rpgErweiterteVerzFunktionen.ItemLinks.Add(Me.bciFindenView)
        Me.rpgErweiterteVerzFunktionen.ItemLinks.Add(Me.bbiFullTextSearch)
        Me.rpgErweiterteVerzFunktionen.ItemLinks.Add(Me.bbiResetDXconfig)
        Me.rpgErweiterteVerzFunktionen.Name = "rpgErweiterteVerzFunktionen"
        Me.rpgErweiterteVerzFunktionen.Text = "Erweiterte Verzeichnisfunktionen$"
        '
        'rpgErweiterteSpecialAktionen
        '
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiWebBenutzer)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiEmailAdd)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiOutlookContactSynch)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiEmailErzeugen)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiWPVImport)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiWPVExport)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiExportAdrKaufer)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiExportAdrVerkaufer)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiExportAdrUnternehmer)
        Me.rpgErweiterteSpecialAktionen.ItemLinks.Add(Me.bbiExportAdrRucker)
        Me.rpgErweiterteSpecialAktionen.Name = "rpgErweiterteSpecialAktionen"
        Me.rpgErweiterteSpecialAktionen.Text = "Erweiterte Spezial Aktionen$"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport, Me.rpgVersandmodul, Me.rpgVertrage})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgExport
        '
        Me.rpgExport.ItemLinks.Add(Me.bbiPrintPreview)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruck)
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruckEinfachHolz)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'rpgVersandmodul
        '
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailAdd)
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailAddBckg)
        Me.rpgVersandmodul.Name = "rpgVersandmodul"
        Me.rpgVersandmodul.Text = "Versandmodul$"
        '
        'rpgVertrage
        '
        Me.rpgVertrage.ItemLinks.Add(Me.bbiVertrageExport)
        Me.rpgVertrage.ItemLinks.Add(Me.bbiVertrageMail)
        Me.rpgVertrage.Name = "rpgVertrage"
        Me.rpgVertrage.Text = "Vertrage$"
        '
        'rpTools
        '
        Me.rpTools.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgKI, Me.rpgAppearance, Me.rpgInfo})
        Me.rpTools.Name = "rpTools"
        Me.rpTools.Text = "Tools und Infos$"
        '
        'rpgAppearance
        '
        Me.rpgAppearance.ItemLinks.Add(Me.rgbiSkins)
        Me.rpgAppearance.ItemLinks.Add(Me.sddbiSkin)
        Me.rpgAppearance.ItemLinks.Add(Me.sprgbiSkinColorPalette)
        Me.rpgAppearance.ItemLinks.Add(Me.bbiAppAussehen)
        Me.rpgAppearance.Name = "rpgAppearance"
        Me.rpgAppearance.Text = "Appearance$"
        '
        'rpgInfo
        '
        Me.rpgInfo.ItemLinks.Add(Me.bbiNews)
        Me.rpgInfo.Name = "rpgInfo"
        Me.rpgInfo.Text = "Info$"
        '
        'ritsLohnAbschliessen
        '
        Me.ritsLohnAbschliessen.AutoHeight = False
        Me.ritsLohnAbschliessen.Name = "ritsLohnAbschliessen"
        Me.ritsLohnAbschliessen.OffText = "probe$"
        Me.ritsLohnAbschliessen.OnText = "definitiv$"
        Me.ritsLohnAbschliessen.ShowText = False
        '
        'rsbMain
        '
        Me.rsbMain.ItemLinks.Add(Me.bbiACL)
        Me.rsbMain.ItemLinks.Add(Me.bsiBenutzerL, True)
        Me.rsbMain.ItemLinks.Add(Me.bsiProductVersion)
        Me.rsbMain.ItemLinks.Add(Me.bsiBenutzer)
        Me.rsbMain.ItemLinks.Add(Me.bsiVertreterL, True)
        Me.rsbMain.ItemLinks.Add(Me.bsiVertreter)
        Me.rsbMain.ItemLinks.Add(Me.bbiMainStart, True)
        Me.rsbMain.ItemLinks.Add(Me.bsiLizenz, True)
        Me.rsbMain.Location = New System.Drawing.Point(0, 624)
        Me.rsbMain.Name = "rsbMain"
        Me.rsbMain.Ribbon = Me.rcMain
        Me.rsbMain.Size = New System.Drawing.Size(1071, 24)
        '
        'pmReportVERTR
        '
        Me.pmReportVERTR.ItemLinks.Add(Me.bbiR_VERTR01)
        Me.pmReportVERTR.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesTextDescription
        Me.pmReportVERTR.Name = "pmReportVERTR"
        Me.pmReportVERTR.Ribbon = Me.rcMain
        '
        'sccMain
        '
        Me.sccMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.sccMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccMain.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.sccMain.Location = New System.Drawing.Point(0, 158)
        Me.sccMain.Name = "sccMain"
        '
        'sccMain.Panel1
        '
        Me.sccMain.Panel1.Controls.Add(Me.nbc)
        Me.sccMain.Panel1.Controls.Add(Me.tl)
        Me.sccMain.Panel1.MinSize = 25
        Me.sccMain.Panel1.Text = "sgpTV"
        '
        'sccMain.Panel2
        '
        Me.sccMain.Panel2.Controls.Add(Me.xtcMain)
        Me.sccMain.Panel2.MinSize = 25
        Me.sccMain.Panel2.Text = "sgpLV"
        Me.sccMain.ShowCaption = True
        Me.sccMain.Size = New System.Drawing.Size(1071, 466)
        Me.sccMain.SplitterPosition = 217
        Me.sccMain.TabIndex = 5
        Me.sccMain.Text = "sccMainaaaaaaaa"
        '
        'nbc
        '
        Me.nbc.ActiveGroup = Me.NavBarGroup1
        Me.nbc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbc.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroup1, Me.NavBarGroup2, Me.NavBarGroup3})
        Me.nbc.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.NavBarItem1, Me.NavBarItem2, Me.NavBarItem3, Me.NavBarItem4, Me.NavBarItem5, Me.NavBarItem6, Me.NavBarItem7, Me.NavBarItem8})
        Me.nbc.LargeImages = Me.svgNavBarLarge
        Me.nbc.Location = New System.Drawing.Point(0, 0)
        Me.nbc.Name = "nbc"
        Me.nbc.OptionsNavPane.ExpandedWidth = 217
        Me.nbc.OptionsNavPane.ShowGroupImageInHeader = True
        Me.nbc.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.nbc.Size = New System.Drawing.Size(217, 441)
        Me.nbc.SmallImages = Me.svgNavBarSmall
        Me.nbc.TabIndex = 16
        Me.nbc.Text = "NavBarControl1"
        '
        'NavBarGroup1
        '
        Me.NavBarGroup1.Caption = "NavBarGroup1"
        Me.NavBarGroup1.Expanded = True
        Me.NavBarGroup1.ImageOptions.LargeImage = CType(resources.GetObject("NavBarGroup1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.NavBarGroup1.ImageOptions.SmallImage = CType(resources.GetObject("NavBarGroup1.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.NavBarGroup1.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem1), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem3), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem4), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem5), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem6), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem7), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem8)})
        Me.NavBarGroup1.Name = "NavBarGroup1"
        '
        'NavBarItem1
        '
        Me.NavBarItem1.Caption = "NavBarItem1"
        Me.NavBarItem1.Name = "NavBarItem1"
        '
        'NavBarItem3
        '
        Me.NavBarItem3.Caption = "NavBarItem3"
        Me.NavBarItem3.Name = "NavBarItem3"
        '
        'NavBarItem4
        '
        Me.NavBarItem4.Caption = "NavBarItem4"
        Me.NavBarItem4.Name = "NavBarItem4"
        '
        'NavBarItem5
        '
        Me.NavBarItem5.Caption = "NavBarItem5"
        Me.NavBarItem5.Name = "NavBarItem5"
        '
        'NavBarItem6
        '
        Me.NavBarItem6.Caption = "NavBarItem6"
        Me.NavBarItem6.Name = "NavBarItem6"
        '
        'NavBarItem7
        '
        Me.NavBarItem7.Caption = "NavBarItem7"
        Me.NavBarItem7.Name = "NavBarItem7"
        '
        'NavBarItem8
        '
        Me.NavBarItem8.Caption = "NavBarItem8"
        Me.NavBarItem8.Name = "NavBarItem8"
        '
        'NavBarGroup2
        '
        Me.NavBarGroup2.Caption = "NavBarGroup2"
        Me.NavBarGroup2.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItem2)})
        Me.NavBarGroup2.Name = "NavBarGroup2"
        '
        'NavBarItem2
        '
        Me.NavBarItem2.Caption = "NavBarItem2"
        Me.NavBarItem2.Name = "NavBarItem2"
        '
        'NavBarGroup3
        '
        Me.NavBarGroup3.Caption = "NavBarGroup3"
        Me.NavBarGroup3.Name = "NavBarGroup3"
        '
        'svgNavBarLarge
        '
        Me.svgNavBarLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.svgNavBarLarge.Add("accounting", "MidetorSVGImageGallery.NavBar.accounting.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("bo_address", "MidetorSVGImageGallery.NavBar.bo_address.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("bo_kpi_definition", "MidetorSVGImageGallery.NavBar.bo_kpi_definition.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("bo_position", "MidetorSVGImageGallery.NavBar.bo_position.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("bo_workflowdefinition", "MidetorSVGImageGallery.NavBar.bo_workflowdefinition.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("business_euro", "MidetorSVGImageGallery.NavBar.business_euro.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("chart", "MidetorSVGImageGallery.NavBar.chart.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("charttype_radarpoint", "MidetorSVGImageGallery.NavBar.charttype_radarpoint.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("customerquicksales", "MidetorSVGImageGallery.NavBar.customerquicksales.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("employeequickwelcome", "MidetorSVGImageGallery.NavBar.employeequickwelcome.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("find", "MidetorSVGImageGallery.NavBar.find.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("glyph_mail", "MidetorSVGImageGallery.NavBar.glyph_mail.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("grouplabels", "MidetorSVGImageGallery.NavBar.grouplabels.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("initialstate", "MidetorSVGImageGallery.NavBar.initialstate.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("insertcombobox", "MidetorSVGImageGallery.NavBar.insertcombobox.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("insertpiemap", "MidetorSVGImageGallery.NavBar.insertpiemap.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("listbullets", "MidetorSVGImageGallery.NavBar.listbullets.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("marqueezoom", "MidetorSVGImageGallery.NavBar.marqueezoom.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("pencolor", "MidetorSVGImageGallery.NavBar.pencolor.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("productquickcomparisons", "MidetorSVGImageGallery.NavBar.productquickcomparisons.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("properties", "MidetorSVGImageGallery.NavBar.properties.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("reviewers", "MidetorSVGImageGallery.NavBar.reviewers.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("security_bug", "MidetorSVGImageGallery.NavBar.security_bug.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("shipment", "MidetorSVGImageGallery.NavBar.shipment.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("switchtimescalesto", "MidetorSVGImageGallery.NavBar.switchtimescalesto.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("task", "MidetorSVGImageGallery.NavBar.task.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("travel_forest", "MidetorSVGImageGallery.NavBar.travel_forest.svg", "MidetorSVGImageGallery")
        Me.svgNavBarLarge.Add("valuesposition", "MidetorSVGImageGallery.NavBar.valuesposition.svg", "MidetorSVGImageGallery")
        '
        'svgNavBarSmall
        '
        Me.svgNavBarSmall.Add("accounting", "MidetorSVGImageGallery.NavBar.accounting.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("bo_address", "MidetorSVGImageGallery.NavBar.bo_address.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("bo_kpi_definition", "MidetorSVGImageGallery.NavBar.bo_kpi_definition.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("bo_position", "MidetorSVGImageGallery.NavBar.bo_position.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("bo_workflowdefinition", "MidetorSVGImageGallery.NavBar.bo_workflowdefinition.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("business_euro", "MidetorSVGImageGallery.NavBar.business_euro.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("chart", "MidetorSVGImageGallery.NavBar.chart.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("charttype_radarpoint", "MidetorSVGImageGallery.NavBar.charttype_radarpoint.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("customerquicksales", "MidetorSVGImageGallery.NavBar.customerquicksales.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("employeequickwelcome", "MidetorSVGImageGallery.NavBar.employeequickwelcome.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("find", "MidetorSVGImageGallery.NavBar.find.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("glyph_mail", "MidetorSVGImageGallery.NavBar.glyph_mail.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("grouplabels", "MidetorSVGImageGallery.NavBar.grouplabels.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("initialstate", "MidetorSVGImageGallery.NavBar.initialstate.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("insertcombobox", "MidetorSVGImageGallery.NavBar.insertcombobox.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("insertpiemap", "MidetorSVGImageGallery.NavBar.insertpiemap.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("listbullets", "MidetorSVGImageGallery.NavBar.listbullets.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("marqueezoom", "MidetorSVGImageGallery.NavBar.marqueezoom.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("pencolor", "MidetorSVGImageGallery.NavBar.pencolor.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("productquickcomparisons", "MidetorSVGImageGallery.NavBar.productquickcomparisons.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("properties", "MidetorSVGImageGallery.NavBar.properties.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("reviewers", "MidetorSVGImageGallery.NavBar.reviewers.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("security_bug", "MidetorSVGImageGallery.NavBar.security_bug.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("shipment", "MidetorSVGImageGallery.NavBar.shipment.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("switchtimescalesto", "MidetorSVGImageGallery.NavBar.switchtimescalesto.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("task", "MidetorSVGImageGallery.NavBar.task.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("travel_forest", "MidetorSVGImageGallery.NavBar.travel_forest.svg", "MidetorSVGImageGallery")
        Me.svgNavBarSmall.Add("valuesposition", "MidetorSVGImageGallery.NavBar.valuesposition.svg", "MidetorSVGImageGallery")
        '
        'tl
        '
        Me.tl.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colKey})
        Me.tl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tl.Location = New System.Drawing.Point(0, 0)
        Me.tl.Name = "tl"
        Me.tl.OptionsBehavior.AutoChangeParent = False
        Me.tl.OptionsBehavior.AutoNodeHeight = False
        Me.tl.OptionsBehavior.AutoSelectAllInEditor = False
        Me.tl.OptionsBehavior.CloseEditorOnLostFocus = False
        Me.tl.OptionsBehavior.Editable = False
        Me.tl.OptionsBehavior.ResizeNodes = False
        Me.tl.OptionsBehavior.SmartMouseHover = False
        Me.tl.OptionsMenu.EnableColumnMenu = False
        Me.tl.OptionsMenu.EnableFooterMenu = False
        Me.tl.OptionsPrint.PrintHorzLines = False
        Me.tl.OptionsPrint.PrintVertLines = False
        Me.tl.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.tl.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.tl.OptionsView.ShowColumns = False
        Me.tl.OptionsView.ShowHorzLines = False
        Me.tl.OptionsView.ShowIndicator = False
        Me.tl.OptionsView.ShowVertLines = False
        Me.tl.Size = New System.Drawing.Size(217, 441)
        Me.tl.TabIndex = 15
        Me.tl.Visible = False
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
        'xtcMain
        '
        Me.xtcMain.AccessibleDescription = ""
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.Location = New System.Drawing.Point(0, 0)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpGrid
        Me.xtcMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.xtcMain.Size = New System.Drawing.Size(840, 441)
        Me.xtcMain.TabIndex = 23
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpGrid, Me.xtpUserControl})
        '
        'xtpGrid
        '
        Me.xtpGrid.Controls.Add(Me.sccGrid)
        Me.xtpGrid.Name = "xtpGrid"
        Me.xtpGrid.Size = New System.Drawing.Size(838, 439)
        Me.xtpGrid.Text = "xtpGrid"
        '
        'sccGrid
        '
        Me.sccGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccGrid.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.sccGrid.Location = New System.Drawing.Point(0, 0)
        Me.sccGrid.Name = "sccGrid"
        '
        'sccGrid.Panel1
        '
        Me.sccGrid.Panel1.Controls.Add(Me.gcLV)
        Me.sccGrid.Panel1.Controls.Add(Me.gcGridFilter)
        Me.sccGrid.Panel1.Controls.Add(Me.llTreeviewDoubleClick)
        Me.sccGrid.Panel1.MinSize = 20
        Me.sccGrid.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.sccGrid.Panel1.Text = "Panel1"
        '
        'sccGrid.Panel2
        '
        Me.sccGrid.Panel2.Controls.Add(Me.ucDataPreview)
        Me.sccGrid.Panel2.MinSize = 25
        Me.sccGrid.Panel2.Padding = New System.Windows.Forms.Padding(4)
        Me.sccGrid.Panel2.Text = "Panel2"
        Me.sccGrid.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
        Me.sccGrid.Size = New System.Drawing.Size(838, 439)
        Me.sccGrid.SplitterPosition = 537
        Me.sccGrid.TabIndex = 22
        '
        'gcLV
        '
        Me.gcLV.AccessibleDescription = "hm hm"
        Me.gcLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLV.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcLV.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLV.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLV.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLV.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcLV.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcLV.Location = New System.Drawing.Point(4, 43)
        Me.gcLV.MainView = Me.gvMain
        Me.gcLV.Name = "gcLV"
        Me.gcLV.Size = New System.Drawing.Size(830, 392)
        Me.gcLV.TabIndex = 19
        Me.gcLV.UseEmbeddedNavigator = True
        Me.gcLV.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMain})
        Me.gcLV.Visible = False
        '
        'gvMain
        '
        Me.gvMain.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvMain.FooterPanelHeight = 20
        Me.gvMain.GridControl = Me.gcLV
        Me.gvMain.Name = "gvMain"
        Me.gvMain.OptionsBehavior.AllowIncrementalSearch = True
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgNavBarLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgNavBarSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpGrid.ResumeLayout(False)
        CType(Me.sccGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sccGrid.ResumeLayout(False)
        CType(Me.gvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
