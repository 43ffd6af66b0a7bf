Partial Class F_HAB_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_HAB_Auftrag))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.rcRibbon = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcRib = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
        Me.tsAuftragPrufung = New DevExpress.XtraBars.BarToggleSwitchItem()
        Me.bbiHabAuftragCheck = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgStammdaten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcHabdaten = New DevExpress.XtraGrid.GridControl()
        Me.gvHabdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpListe = New DevExpress.XtraTab.XtraTabPage()
        Me.gcKopf = New DevExpress.XtraGrid.GridControl()
        Me.gvKopf = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpLos = New DevExpress.XtraTab.XtraTabPage()
        Me.gcLosdaten = New DevExpress.XtraGrid.GridControl()
        Me.gvLosdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpPolter = New DevExpress.XtraTab.XtraTabPage()
        Me.gcPolterdaten = New DevExpress.XtraGrid.GridControl()
        Me.gvPolterdaten = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.xtpStamm = New DevExpress.XtraTab.XtraTabPage()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcControls = New DevExpress.XtraEditors.GroupControl()
        Me.gcKLR = New DevExpress.XtraEditors.GroupControl()
        Me.uccObrinoMassnahme = New ObraBex.ucCheckbox()
        Me.imgObrinoMassnahme = New DevExpress.XtraEditors.PictureEdit()
        Me.uchObrinoMassnahme = New ObraBex.ucHelp()
        Me.uccBetriebsNr = New ObraBex.ucCheckbox()
        Me.uccErlossGruppe = New ObraBex.ucCheckbox()
        Me.uccProjekt = New ObraBex.ucCheckbox()
        Me.uccKostentrager = New ObraBex.ucCheckbox()
        Me.imgBetriebsNr = New DevExpress.XtraEditors.PictureEdit()
        Me.imgErlossGruppe = New DevExpress.XtraEditors.PictureEdit()
        Me.imgProjekt = New DevExpress.XtraEditors.PictureEdit()
        Me.imgKostentrager = New DevExpress.XtraEditors.PictureEdit()
        Me.uchKostentrager = New ObraBex.ucHelp()
        Me.uchErlossGruppe = New ObraBex.ucHelp()
        Me.uchBetriebsNr = New ObraBex.ucHelp()
        Me.uchProjekt = New ObraBex.ucHelp()
        Me.gcAuftrag = New DevExpress.XtraEditors.GroupControl()
        Me.imgAuftrag_Kopf = New DevExpress.XtraEditors.PictureEdit()
        Me.uchAuftrag_Kopf = New ObraBex.ucHelp()
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        CType(Me.rcRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcRib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHabdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHabdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpListe.SuspendLayout()
        CType(Me.gcKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpLos.SuspendLayout()
        CType(Me.gcLosdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLosdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpPolter.SuspendLayout()
        CType(Me.gcPolterdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPolterdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpStamm.SuspendLayout()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls.SuspendLayout()
        CType(Me.gcKLR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKLR.SuspendLayout()
        CType(Me.imgObrinoMassnahme.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBetriebsNr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgErlossGruppe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProjekt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgKostentrager.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAuftrag.SuspendLayout()
        CType(Me.imgAuftrag_Kopf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcRibbon
        '
        Me.rcRibbon.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcRibbon.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcRibbon.Controller = Me.badcRib
        Me.rcRibbon.ExpandCollapseItem.Id = 0
        Me.rcRibbon.Images = Me.svgImageSmall
        Me.rcRibbon.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcRibbon.ExpandCollapseItem, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiClose, Me.bbiSpeichernClose, Me.tsAuftragPrufung, Me.bbiHabAuftragCheck})
        Me.rcRibbon.LargeImages = Me.svgImageLarge
        Me.rcRibbon.Location = New System.Drawing.Point(0, 0)
        Me.rcRibbon.MaxItemId = 21
        Me.rcRibbon.Name = "rcRibbon"
        Me.rcRibbon.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcRibbon.Size = New System.Drawing.Size(675, 162)
        Me.rcRibbon.StatusBar = Me.RibbonStatusBar
        '
        'badcRib
        '
        Me.badcRib.PaintStyleName = "Skin"
        Me.badcRib.PropertiesBar.AllowLinkLighting = False
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiBearbeiten.Id = 1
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
        Me.bbiSpeichern.Id = 2
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAbbrechen.Id = 3
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiClose.Id = 4
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichernClose
        '
        Me.bbiSpeichernClose.Caption = "SpeichernClose$"
        Me.bbiSpeichernClose.Id = 18
        Me.bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        Me.bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        Me.bbiSpeichernClose.Name = "bbiSpeichernClose"
        '
        'tsAuftragPrufung
        '
        Me.tsAuftragPrufung.Caption = "bei Eingabe prüfen$"
        Me.tsAuftragPrufung.Id = 19
        Me.tsAuftragPrufung.Name = "tsAuftragPrufung"
        '
        'bbiHabAuftragCheck
        '
        Me.bbiHabAuftragCheck.Caption = "Prüfung öffnen$"
        Me.bbiHabAuftragCheck.Id = 20
        Me.bbiHabAuftragCheck.ImageOptions.ImageKey = "singlepageview"
        Me.bbiHabAuftragCheck.ImageOptions.LargeImageKey = "singlepageview"
        Me.bbiHabAuftragCheck.Name = "bbiHabAuftragCheck"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgStammdaten, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgStammdaten
        '
        Me.rpgStammdaten.ItemLinks.Add(Me.tsAuftragPrufung)
        Me.rpgStammdaten.ItemLinks.Add(Me.bbiHabAuftragCheck)
        Me.rpgStammdaten.Name = "rpgStammdaten"
        Me.rpgStammdaten.Text = "Auftragsstammdaten prüfen$"
        '
        'rpgClose
        '
        Me.rpgClose.AllowTextClipping = False
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 574)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcRibbon
        Me.RibbonStatusBar.Size = New System.Drawing.Size(675, 26)
        '
        'gcHabdaten
        '
        Me.gcHabdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        GridLevelNode1.RelationName = "Level1"
        Me.gcHabdaten.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcHabdaten.Location = New System.Drawing.Point(0, 0)
        Me.gcHabdaten.MainView = Me.gvHabdaten
        Me.gcHabdaten.Name = "gcHabdaten"
        Me.gcHabdaten.Size = New System.Drawing.Size(665, 151)
        Me.gcHabdaten.TabIndex = 2
        Me.gcHabdaten.UseEmbeddedNavigator = True
        Me.gcHabdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHabdaten, Me.GridView1})
        '
        'gvHabdaten
        '
        Me.gvHabdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHabdaten.GridControl = Me.gcHabdaten
        Me.gvHabdaten.Name = "gvHabdaten"
        Me.gvHabdaten.OptionsBehavior.Editable = False
        Me.gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHabdaten.OptionsView.ColumnAutoWidth = False
        Me.gvHabdaten.OptionsView.ShowGroupPanel = False
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.gcHabdaten
        Me.GridView1.Name = "GridView1"
        '
        'xtcMain
        '
        Me.xtcMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcMain.Location = New System.Drawing.Point(5, 5)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpListe
        Me.xtcMain.Size = New System.Drawing.Size(667, 180)
        Me.xtcMain.TabIndex = 1412
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpListe, Me.xtpLos, Me.xtpPolter, Me.xtpStamm})
        '
        'xtpListe
        '
        Me.xtpListe.Controls.Add(Me.gcKopf)
        Me.xtpListe.Name = "xtpListe"
        Me.xtpListe.Size = New System.Drawing.Size(665, 151)
        Me.xtpListe.Text = "Kopfdaten$"
        '
        'gcKopf
        '
        Me.gcKopf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcKopf.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcKopf.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcKopf.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcKopf.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcKopf.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcKopf.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcKopf.Location = New System.Drawing.Point(0, 0)
        Me.gcKopf.MainView = Me.gvKopf
        Me.gcKopf.Name = "gcKopf"
        Me.gcKopf.Size = New System.Drawing.Size(665, 151)
        Me.gcKopf.TabIndex = 1404
        Me.gcKopf.UseEmbeddedNavigator = True
        Me.gcKopf.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvKopf, Me.GridView5})
        '
        'gvKopf
        '
        Me.gvKopf.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvKopf.GridControl = Me.gcKopf
        Me.gvKopf.Name = "gvKopf"
        Me.gvKopf.OptionsBehavior.Editable = False
        Me.gvKopf.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvKopf.OptionsView.ColumnAutoWidth = False
        Me.gvKopf.OptionsView.ShowGroupPanel = False
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.gcKopf
        Me.GridView5.Name = "GridView5"
        '
        'xtpLos
        '
        Me.xtpLos.Controls.Add(Me.gcLosdaten)
        Me.xtpLos.Name = "xtpLos"
        Me.xtpLos.Size = New System.Drawing.Size(665, 151)
        Me.xtpLos.Text = "Losdaten$"
        '
        'gcLosdaten
        '
        Me.gcLosdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLosdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcLosdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcLosdaten.Location = New System.Drawing.Point(0, 0)
        Me.gcLosdaten.MainView = Me.gvLosdaten
        Me.gcLosdaten.Name = "gcLosdaten"
        Me.gcLosdaten.Size = New System.Drawing.Size(665, 151)
        Me.gcLosdaten.TabIndex = 2
        Me.gcLosdaten.UseEmbeddedNavigator = True
        Me.gcLosdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLosdaten, Me.GridView3})
        '
        'gvLosdaten
        '
        Me.gvLosdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLosdaten.GridControl = Me.gcLosdaten
        Me.gvLosdaten.Name = "gvLosdaten"
        Me.gvLosdaten.OptionsBehavior.Editable = False
        Me.gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLosdaten.OptionsView.ColumnAutoWidth = False
        Me.gvLosdaten.OptionsView.ShowGroupPanel = False
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.gcLosdaten
        Me.GridView3.Name = "GridView3"
        '
        'xtpPolter
        '
        Me.xtpPolter.Controls.Add(Me.gcPolterdaten)
        Me.xtpPolter.Name = "xtpPolter"
        Me.xtpPolter.Size = New System.Drawing.Size(665, 151)
        Me.xtpPolter.Text = "Polterdaten$"
        '
        'gcPolterdaten
        '
        Me.gcPolterdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcPolterdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcPolterdaten.Location = New System.Drawing.Point(0, 0)
        Me.gcPolterdaten.MainView = Me.gvPolterdaten
        Me.gcPolterdaten.Name = "gcPolterdaten"
        Me.gcPolterdaten.Size = New System.Drawing.Size(665, 151)
        Me.gcPolterdaten.TabIndex = 2
        Me.gcPolterdaten.UseEmbeddedNavigator = True
        Me.gcPolterdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPolterdaten, Me.GridView2})
        '
        'gvPolterdaten
        '
        Me.gvPolterdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvPolterdaten.GridControl = Me.gcPolterdaten
        Me.gvPolterdaten.Name = "gvPolterdaten"
        Me.gvPolterdaten.OptionsBehavior.Editable = False
        Me.gvPolterdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvPolterdaten.OptionsView.ColumnAutoWidth = False
        Me.gvPolterdaten.OptionsView.ShowGroupPanel = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.gcPolterdaten
        Me.GridView2.Name = "GridView2"
        '
        'xtpStamm
        '
        Me.xtpStamm.Controls.Add(Me.gcHabdaten)
        Me.xtpStamm.Name = "xtpStamm"
        Me.xtpStamm.Size = New System.Drawing.Size(665, 151)
        Me.xtpStamm.Text = "Habdaten$"
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcControls)
        Me.gcForm.Controls.Add(Me.xtcMain)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 162)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(675, 412)
        Me.gcForm.TabIndex = 1415
        Me.gcForm.Text = "GroupControl1"
        '
        'gcControls
        '
        Me.gcControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls.Controls.Add(Me.gcKLR)
        Me.gcControls.Controls.Add(Me.gcAuftrag)
        Me.gcControls.Location = New System.Drawing.Point(5, 190)
        Me.gcControls.Name = "gcControls"
        Me.gcControls.ShowCaption = False
        Me.gcControls.Size = New System.Drawing.Size(665, 215)
        Me.gcControls.TabIndex = 1413
        Me.gcControls.Text = "GroupControl1"
        '
        'gcKLR
        '
        Me.gcKLR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcKLR.Controls.Add(Me.uccObrinoMassnahme)
        Me.gcKLR.Controls.Add(Me.imgObrinoMassnahme)
        Me.gcKLR.Controls.Add(Me.uchObrinoMassnahme)
        Me.gcKLR.Controls.Add(Me.uccBetriebsNr)
        Me.gcKLR.Controls.Add(Me.uccErlossGruppe)
        Me.gcKLR.Controls.Add(Me.uccProjekt)
        Me.gcKLR.Controls.Add(Me.uccKostentrager)
        Me.gcKLR.Controls.Add(Me.imgBetriebsNr)
        Me.gcKLR.Controls.Add(Me.imgErlossGruppe)
        Me.gcKLR.Controls.Add(Me.imgProjekt)
        Me.gcKLR.Controls.Add(Me.imgKostentrager)
        Me.gcKLR.Controls.Add(Me.uchKostentrager)
        Me.gcKLR.Controls.Add(Me.uchErlossGruppe)
        Me.gcKLR.Controls.Add(Me.uchBetriebsNr)
        Me.gcKLR.Controls.Add(Me.uchProjekt)
        Me.gcKLR.Location = New System.Drawing.Point(5, 70)
        Me.gcKLR.Name = "gcKLR"
        Me.gcKLR.Size = New System.Drawing.Size(653, 140)
        Me.gcKLR.TabIndex = 1
        Me.gcKLR.Text = "Betriebswitschft"
        '
        'uccObrinoMassnahme
        '
        Me.uccObrinoMassnahme.Location = New System.Drawing.Point(380, 110)
        Me.uccObrinoMassnahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uccObrinoMassnahme.Name = "uccObrinoMassnahme"
        Me.uccObrinoMassnahme.Size = New System.Drawing.Size(170, 20)
        Me.uccObrinoMassnahme.TabIndex = 42
        Me.uccObrinoMassnahme.ValueAlignRight = True
        Me.uccObrinoMassnahme.ValueCaption = "Feld leeren$"
        Me.uccObrinoMassnahme.ValueLongVisible = False
        '
        'imgObrinoMassnahme
        '
        Me.imgObrinoMassnahme.EditValue = resources.GetObject("imgObrinoMassnahme.EditValue")
        Me.imgObrinoMassnahme.Location = New System.Drawing.Point(355, 110)
        Me.imgObrinoMassnahme.Name = "imgObrinoMassnahme"
        Me.imgObrinoMassnahme.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgObrinoMassnahme.Properties.Appearance.Options.UseBackColor = True
        Me.imgObrinoMassnahme.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgObrinoMassnahme.Properties.ShowMenu = False
        Me.imgObrinoMassnahme.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgObrinoMassnahme.Size = New System.Drawing.Size(20, 20)
        Me.imgObrinoMassnahme.TabIndex = 41
        Me.imgObrinoMassnahme.Visible = False
        '
        'uchObrinoMassnahme
        '
        Me.uchObrinoMassnahme.Location = New System.Drawing.Point(10, 110)
        Me.uchObrinoMassnahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObrinoMassnahme.Name = "uchObrinoMassnahme"
        Me.uchObrinoMassnahme.Size = New System.Drawing.Size(340, 20)
        Me.uchObrinoMassnahme.TabIndex = 40
        Me.uchObrinoMassnahme.ValueCaption = "Massnahme$"
        '
        'uccBetriebsNr
        '
        Me.uccBetriebsNr.Location = New System.Drawing.Point(380, 90)
        Me.uccBetriebsNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uccBetriebsNr.Name = "uccBetriebsNr"
        Me.uccBetriebsNr.Size = New System.Drawing.Size(170, 20)
        Me.uccBetriebsNr.TabIndex = 39
        Me.uccBetriebsNr.ValueAlignRight = True
        Me.uccBetriebsNr.ValueCaption = "Feld leeren$"
        Me.uccBetriebsNr.ValueLongVisible = False
        '
        'uccErlossGruppe
        '
        Me.uccErlossGruppe.Location = New System.Drawing.Point(380, 70)
        Me.uccErlossGruppe.Margin = New System.Windows.Forms.Padding(0)
        Me.uccErlossGruppe.Name = "uccErlossGruppe"
        Me.uccErlossGruppe.Size = New System.Drawing.Size(170, 20)
        Me.uccErlossGruppe.TabIndex = 38
        Me.uccErlossGruppe.ValueAlignRight = True
        Me.uccErlossGruppe.ValueCaption = "Feld leeren$"
        Me.uccErlossGruppe.ValueLongVisible = False
        '
        'uccProjekt
        '
        Me.uccProjekt.Location = New System.Drawing.Point(380, 50)
        Me.uccProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccProjekt.Name = "uccProjekt"
        Me.uccProjekt.Size = New System.Drawing.Size(170, 20)
        Me.uccProjekt.TabIndex = 37
        Me.uccProjekt.ValueAlignRight = True
        Me.uccProjekt.ValueCaption = "Feld leeren$"
        Me.uccProjekt.ValueLongVisible = False
        '
        'uccKostentrager
        '
        Me.uccKostentrager.Location = New System.Drawing.Point(380, 30)
        Me.uccKostentrager.Margin = New System.Windows.Forms.Padding(0)
        Me.uccKostentrager.Name = "uccKostentrager"
        Me.uccKostentrager.Size = New System.Drawing.Size(170, 20)
        Me.uccKostentrager.TabIndex = 36
        Me.uccKostentrager.ValueAlignRight = True
        Me.uccKostentrager.ValueCaption = "Feld leeren$"
        Me.uccKostentrager.ValueLongVisible = False
        '
        'imgBetriebsNr
        '
        Me.imgBetriebsNr.EditValue = resources.GetObject("imgBetriebsNr.EditValue")
        Me.imgBetriebsNr.Location = New System.Drawing.Point(355, 90)
        Me.imgBetriebsNr.Name = "imgBetriebsNr"
        Me.imgBetriebsNr.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgBetriebsNr.Properties.Appearance.Options.UseBackColor = True
        Me.imgBetriebsNr.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgBetriebsNr.Properties.ShowMenu = False
        Me.imgBetriebsNr.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgBetriebsNr.Size = New System.Drawing.Size(20, 20)
        Me.imgBetriebsNr.TabIndex = 34
        Me.imgBetriebsNr.Visible = False
        '
        'imgErlossGruppe
        '
        Me.imgErlossGruppe.EditValue = resources.GetObject("imgErlossGruppe.EditValue")
        Me.imgErlossGruppe.Location = New System.Drawing.Point(355, 70)
        Me.imgErlossGruppe.Name = "imgErlossGruppe"
        Me.imgErlossGruppe.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgErlossGruppe.Properties.Appearance.Options.UseBackColor = True
        Me.imgErlossGruppe.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgErlossGruppe.Properties.ShowMenu = False
        Me.imgErlossGruppe.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgErlossGruppe.Size = New System.Drawing.Size(20, 20)
        Me.imgErlossGruppe.TabIndex = 33
        Me.imgErlossGruppe.Visible = False
        '
        'imgProjekt
        '
        Me.imgProjekt.EditValue = resources.GetObject("imgProjekt.EditValue")
        Me.imgProjekt.Location = New System.Drawing.Point(355, 50)
        Me.imgProjekt.Name = "imgProjekt"
        Me.imgProjekt.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgProjekt.Properties.Appearance.Options.UseBackColor = True
        Me.imgProjekt.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgProjekt.Properties.ShowMenu = False
        Me.imgProjekt.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgProjekt.Size = New System.Drawing.Size(20, 20)
        Me.imgProjekt.TabIndex = 32
        Me.imgProjekt.Visible = False
        '
        'imgKostentrager
        '
        Me.imgKostentrager.EditValue = resources.GetObject("imgKostentrager.EditValue")
        Me.imgKostentrager.Location = New System.Drawing.Point(355, 30)
        Me.imgKostentrager.Name = "imgKostentrager"
        Me.imgKostentrager.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgKostentrager.Properties.Appearance.Options.UseBackColor = True
        Me.imgKostentrager.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgKostentrager.Properties.ShowMenu = False
        Me.imgKostentrager.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgKostentrager.Size = New System.Drawing.Size(20, 20)
        Me.imgKostentrager.TabIndex = 31
        Me.imgKostentrager.Visible = False
        '
        'uchKostentrager
        '
        Me.uchKostentrager.Location = New System.Drawing.Point(10, 30)
        Me.uchKostentrager.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostentrager.Name = "uchKostentrager"
        Me.uchKostentrager.Size = New System.Drawing.Size(340, 20)
        Me.uchKostentrager.TabIndex = 1
        Me.uchKostentrager.ValueCaption = "Kostenträger$"
        '
        'uchErlossGruppe
        '
        Me.uchErlossGruppe.Location = New System.Drawing.Point(10, 70)
        Me.uchErlossGruppe.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErlossGruppe.Name = "uchErlossGruppe"
        Me.uchErlossGruppe.Size = New System.Drawing.Size(340, 20)
        Me.uchErlossGruppe.TabIndex = 3
        Me.uchErlossGruppe.ValueCaption = "Erlösgruppe$"
        '
        'uchBetriebsNr
        '
        Me.uchBetriebsNr.Location = New System.Drawing.Point(10, 90)
        Me.uchBetriebsNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBetriebsNr.Name = "uchBetriebsNr"
        Me.uchBetriebsNr.Size = New System.Drawing.Size(340, 20)
        Me.uchBetriebsNr.TabIndex = 4
        Me.uchBetriebsNr.ValueCaption = "Betriebsnummer$"
        '
        'uchProjekt
        '
        Me.uchProjekt.Location = New System.Drawing.Point(10, 50)
        Me.uchProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjekt.Name = "uchProjekt"
        Me.uchProjekt.Size = New System.Drawing.Size(340, 20)
        Me.uchProjekt.TabIndex = 2
        Me.uchProjekt.ValueCaption = "Projekt$"
        '
        'gcAuftrag
        '
        Me.gcAuftrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAuftrag.Controls.Add(Me.imgAuftrag_Kopf)
        Me.gcAuftrag.Controls.Add(Me.uchAuftrag_Kopf)
        Me.gcAuftrag.Location = New System.Drawing.Point(5, 10)
        Me.gcAuftrag.Name = "gcAuftrag"
        Me.gcAuftrag.Size = New System.Drawing.Size(653, 55)
        Me.gcAuftrag.TabIndex = 0
        Me.gcAuftrag.Text = "Allgemein"
        '
        'imgAuftrag_Kopf
        '
        Me.imgAuftrag_Kopf.EditValue = resources.GetObject("imgAuftrag_Kopf.EditValue")
        Me.imgAuftrag_Kopf.Location = New System.Drawing.Point(355, 30)
        Me.imgAuftrag_Kopf.Name = "imgAuftrag_Kopf"
        Me.imgAuftrag_Kopf.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.imgAuftrag_Kopf.Properties.Appearance.Options.UseBackColor = True
        Me.imgAuftrag_Kopf.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgAuftrag_Kopf.Properties.ShowMenu = False
        Me.imgAuftrag_Kopf.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgAuftrag_Kopf.Size = New System.Drawing.Size(20, 20)
        Me.imgAuftrag_Kopf.TabIndex = 32
        Me.imgAuftrag_Kopf.Visible = False
        '
        'uchAuftrag_Kopf
        '
        Me.uchAuftrag_Kopf.Location = New System.Drawing.Point(10, 30)
        Me.uchAuftrag_Kopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        Me.uchAuftrag_Kopf.Size = New System.Drawing.Size(340, 20)
        Me.uchAuftrag_Kopf.TabIndex = 0
        Me.uchAuftrag_Kopf.ValueCaption = "AuftragKopf$"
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
        'F_HAB_Auftrag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 600)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcRibbon)
        Me.IconOptions.Icon = CType(resources.GetObject("F_HAB_Auftrag.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(675, 600)
        Me.Name = "F_HAB_Auftrag"
        Me.Ribbon = Me.rcRibbon
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "F_HAB_Auftrag$"
        CType(Me.rcRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcRib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpListe.ResumeLayout(False)
        CType(Me.gcKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvKopf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpLos.ResumeLayout(False)
        CType(Me.gcLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLosdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpPolter.ResumeLayout(False)
        CType(Me.gcPolterdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPolterdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpStamm.ResumeLayout(False)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls.ResumeLayout(False)
        CType(Me.gcKLR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKLR.ResumeLayout(False)
        CType(Me.imgObrinoMassnahme.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBetriebsNr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgErlossGruppe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProjekt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgKostentrager.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAuftrag.ResumeLayout(False)
        CType(Me.imgAuftrag_Kopf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
