Partial Class ucKopfBM_edit
    Inherits BaseWizzardPage

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New ComponentModel.Container()
        Me.rcKopf_edit = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcKopfx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiInfo = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiWeiter = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDocLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgDokumenten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.xtcKopf = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpBemerkung = New DevExpress.XtraTab.XtraTabPage()
        Me.ucrBemerkungIntern = New ObraBex.ucRTF()
        Me.ucrBemerkungExtern = New ObraBex.ucRTF()
        Me.xtpKopfDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.sccKopfDoc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcKopfDoc = New DevExpress.XtraGrid.GridControl()
        Me.gvKopfDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.peKopfDoc = New DevExpress.XtraEditors.PictureEdit()
        Me.gcBMKopf_Rel = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelTable5 = New ObraBex.ucHelp()
        Me.uchRelTable4 = New ObraBex.ucHelp()
        Me.uchRelTable3 = New ObraBex.ucHelp()
        Me.uchRelTable2 = New ObraBex.ucHelp()
        Me.uchRelTable1 = New ObraBex.ucHelp()
        Me.gcBMKopf_Frei = New DevExpress.XtraEditors.GroupControl()
        Me.uccFreiCheck5 = New ObraBex.ucCheckbox()
        Me.uccFreiCheck4 = New ObraBex.ucCheckbox()
        Me.uccFreiCheck3 = New ObraBex.ucCheckbox()
        Me.uccFreiCheck2 = New ObraBex.ucCheckbox()
        Me.uccFreiCheck1 = New ObraBex.ucCheckbox()
        Me.ucnFreiNum5 = New ObraBex.ucNumber()
        Me.ucnFreiNum4 = New ObraBex.ucNumber()
        Me.uctFreiText5 = New ObraBex.ucText()
        Me.uctFreiText4 = New ObraBex.ucText()
        Me.ucdFreiDatum5 = New ObraBex.ucDate()
        Me.ucdFreiDatum4 = New ObraBex.ucDate()
        Me.uctFreiText3 = New ObraBex.ucText()
        Me.uctFreiText2 = New ObraBex.ucText()
        Me.ucnFreiNum3 = New ObraBex.ucNumber()
        Me.ucnFreiNum2 = New ObraBex.ucNumber()
        Me.ucnFreiNum1 = New ObraBex.ucNumber()
        Me.uctFreiText1 = New ObraBex.ucText()
        Me.ucdFreiDatum3 = New ObraBex.ucDate()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.uchAdrAnsppLiefer = New ObraBex.ucHelp()
        Me.uchAdrAnsprechPartner = New ObraBex.ucHelp()
        Me.uchAdrTransponter = New ObraBex.ucHelp()
        Me.uctKaufnummer = New ObraBex.ucText()
        Me.ucdAbfuhrBis = New ObraBex.ucDate()
        Me.ucdAbfuhrVon = New ObraBex.ucDate()
        Me.uchHabart = New ObraBex.ucHelp()
        Me.uchLieferart = New ObraBex.ucHelp()
        Me.uchACL = New ObraBex.ucHelp()
        Me.uctName = New ObraBex.ucText()
        Me.ucdDatum = New ObraBex.ucDate()
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        CType(Me.rcKopf_edit, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcKopfx, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.xtcKopf, ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcKopf.SuspendLayout()
        Me.xtpBemerkung.SuspendLayout()
        Me.xtpKopfDoc.SuspendLayout()
        CType(Me.sccKopfDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sccKopfDoc.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel1.SuspendLayout()
        CType(Me.sccKopfDoc.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        Me.sccKopfDoc.Panel2.SuspendLayout()
        Me.sccKopfDoc.SuspendLayout()
        CType(Me.gcKopfDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvKopfDoc, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peKopfDoc.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcBMKopf_Rel, ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBMKopf_Rel.SuspendLayout()
        CType(Me.gcBMKopf_Frei, ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBMKopf_Frei.SuspendLayout()
        CType(Me.gcMain, ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.svgImageSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcKopf_edit
        '
        Me.rcKopf_edit.Controller = Me.badcKopfx
        Me.rcKopf_edit.ExpandCollapseItem.Id = 0
        Me.rcKopf_edit.Images = Me.svgImageSmall
        Me.rcKopf_edit.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcKopf_edit.ExpandCollapseItem, Me.BarButtonItem1, Me.BarButtonItem2, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiInfo, Me.bbiClose, Me.bbiWeiter, Me.bbiDocNeu, Me.bbiDocOpen, Me.bbiDocLoschen})
        Me.rcKopf_edit.LargeImages = Me.svgImageLarge
        Me.rcKopf_edit.Location = New Drawing.Point(0, 0)
        Me.rcKopf_edit.MaxItemId = 14
        Me.rcKopf_edit.Name = "rcKopf_edit"
        Me.rcKopf_edit.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcKopf_edit.Size = New Drawing.Size(715, 158)
        '
        'badcKopfx
        '
        Me.badcKopfx.PaintStyleName = "Skin"
        Me.badcKopfx.PropertiesBar.AllowLinkLighting = False
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "OK"
        Me.BarButtonItem1.Id = 1
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Close"
        Me.BarButtonItem2.Id = 2
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 3
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 4
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiAbbrechen.Id = 5
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        '
        'bbiInfo
        '
        Me.bbiInfo.Caption = "Info$"
        Me.bbiInfo.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiInfo.Id = 6
        Me.bbiInfo.ImageOptions.ImageKey = "functionsinformation"
        Me.bbiInfo.ImageOptions.LargeImageKey = "functionsinformation"
        Me.bbiInfo.Name = "bbiInfo"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.CategoryGuid = New Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiClose.Id = 7
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiWeiter
        '
        Me.bbiWeiter.Caption = "Weiter$"
        Me.bbiWeiter.Id = 8
        Me.bbiWeiter.ImageOptions.ImageKey = "nextview"
        Me.bbiWeiter.ImageOptions.LargeImageKey = "nextview"
        Me.bbiWeiter.Name = "bbiWeiter"
        Me.bbiWeiter.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiDocNeu
        '
        Me.bbiDocNeu.Caption = "Neu$"
        Me.bbiDocNeu.Id = 11
        Me.bbiDocNeu.ImageOptions.ImageKey = "addfile"
        Me.bbiDocNeu.ImageOptions.LargeImageKey = "addfile"
        Me.bbiDocNeu.Name = "bbiDocNeu"
        '
        'bbiDocOpen
        '
        Me.bbiDocOpen.Caption = "Öffnen$"
        Me.bbiDocOpen.Id = 12
        Me.bbiDocOpen.ImageOptions.ImageKey = "open2"
        Me.bbiDocOpen.ImageOptions.LargeImageKey = "open2"
        Me.bbiDocOpen.Name = "bbiDocOpen"
        '
        'bbiDocLoschen
        '
        Me.bbiDocLoschen.Caption = "Löschen$"
        Me.bbiDocLoschen.Id = 13
        Me.bbiDocLoschen.ImageOptions.ImageKey = "snapdeletelist"
        Me.bbiDocLoschen.ImageOptions.LargeImageKey = "snapdeletelist"
        Me.bbiDocLoschen.Name = "bbiDocLoschen"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgDokumenten, Me.rpgClose})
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
        'rpgDokumenten
        '
        Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
        Me.rpgDokumenten.Name = "rpgDokumenten"
        Me.rpgDokumenten.Text = "Dokumenten$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.ItemLinks.Add(Me.bbiWeiter)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Beenden$"
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.xtcKopf)
        Me.gcForm.Controls.Add(Me.gcBMKopf_Rel)
        Me.gcForm.Controls.Add(Me.gcBMKopf_Frei)
        Me.gcForm.Controls.Add(Me.gcMain)
        Me.gcForm.Dock = DockStyle.Fill
        Me.gcForm.Location = New Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New Drawing.Size(715, 542)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'xtcKopf
        '
        Me.xtcKopf.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right, AnchorStyles)
        Me.xtcKopf.Location = New Drawing.Point(5, 425)
        Me.xtcKopf.Name = "xtcKopf"
        Me.xtcKopf.SelectedTabPage = Me.xtpBemerkung
        Me.xtcKopf.Size = New Drawing.Size(705, 105)
        Me.xtcKopf.TabIndex = 9
        Me.xtcKopf.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpBemerkung, Me.xtpKopfDoc})
        '
        'xtpBemerkung
        '
        Me.xtpBemerkung.Controls.Add(Me.ucrBemerkungIntern)
        Me.xtpBemerkung.Controls.Add(Me.ucrBemerkungExtern)
        Me.xtpBemerkung.Name = "xtpBemerkung"
        Me.xtpBemerkung.Size = New Drawing.Size(703, 76)
        Me.xtpBemerkung.Text = "Bemerkung$"
        '
        'ucrBemerkungIntern
        '
        Me.ucrBemerkungIntern.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right, AnchorStyles)
        Me.ucrBemerkungIntern.Location = New Drawing.Point(345, 5)
        Me.ucrBemerkungIntern.Margin = New Padding(0)
        Me.ucrBemerkungIntern.Name = "ucrBemerkungIntern"
        Me.ucrBemerkungIntern.Size = New Drawing.Size(354, 65)
        Me.ucrBemerkungIntern.TabIndex = 1
        Me.ucrBemerkungIntern.ValueCaption = "Bemerkung intern$"
        Me.ucrBemerkungIntern.ValueMaxLenght = 500
        '
        'ucrBemerkungExtern
        '
        Me.ucrBemerkungExtern.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left), AnchorStyles)
        Me.ucrBemerkungExtern.Location = New Drawing.Point(5, 5)
        Me.ucrBemerkungExtern.Margin = New Padding(0)
        Me.ucrBemerkungExtern.Name = "ucrBemerkungExtern"
        Me.ucrBemerkungExtern.Size = New Drawing.Size(335, 65)
        Me.ucrBemerkungExtern.TabIndex = 0
        Me.ucrBemerkungExtern.ValueCaption = "Bemerkung extern$"
        Me.ucrBemerkungExtern.ValueMaxLenght = 500
        '
        'xtpKopfDoc
        '
        Me.xtpKopfDoc.Controls.Add(Me.sccKopfDoc)
        Me.xtpKopfDoc.Name = "xtpKopfDoc"
        Me.xtpKopfDoc.Size = New Drawing.Size(703, 84)
        Me.xtpKopfDoc.Text = "Dokumente$"
        '
        'sccKopfDoc
        '
        Me.sccKopfDoc.Dock = DockStyle.Fill
        Me.sccKopfDoc.Location = New Drawing.Point(0, 0)
        Me.sccKopfDoc.Name = "sccKopfDoc"
        '
        'sccKopfDoc.Panel1
        '
        Me.sccKopfDoc.Panel1.Controls.Add(Me.gcKopfDoc)
        Me.sccKopfDoc.Panel1.Text = "Panel1"
        '
        'sccKopfDoc.Panel2
        '
        Me.sccKopfDoc.Panel2.Controls.Add(Me.peKopfDoc)
        Me.sccKopfDoc.Panel2.Text = "Panel2"
        Me.sccKopfDoc.Size = New Drawing.Size(703, 84)
        Me.sccKopfDoc.SplitterPosition = 362
        Me.sccKopfDoc.TabIndex = 5
        Me.sccKopfDoc.Text = "SplitContainerControl1"
        '
        'gcKopfDoc
        '
        Me.gcKopfDoc.AllowDrop = True
        Me.gcKopfDoc.Dock = DockStyle.Fill
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcKopfDoc.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcKopfDoc.Location = New Drawing.Point(0, 0)
        Me.gcKopfDoc.MainView = Me.gvKopfDoc
        Me.gcKopfDoc.Name = "gcKopfDoc"
        Me.gcKopfDoc.Size = New Drawing.Size(362, 84)
        Me.gcKopfDoc.TabIndex = 2
        Me.gcKopfDoc.UseEmbeddedNavigator = True
        Me.gcKopfDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvKopfDoc, Me.GridView5})
        '
        'gvKopfDoc
        '
        Me.gvKopfDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvKopfDoc.GridControl = Me.gcKopfDoc
        Me.gvKopfDoc.Name = "gvKopfDoc"
        Me.gvKopfDoc.OptionsBehavior.Editable = False
        Me.gvKopfDoc.OptionsCustomization.AllowGroup = False
        Me.gvKopfDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvKopfDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvKopfDoc.OptionsView.ShowGroupPanel = False
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.gcKopfDoc
        Me.GridView5.Name = "GridView5"
        '
        'peKopfDoc
        '
        Me.peKopfDoc.Dock = DockStyle.Fill
        Me.peKopfDoc.Location = New Drawing.Point(0, 0)
        Me.peKopfDoc.Name = "peKopfDoc"
        Me.peKopfDoc.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.ByteArray
        Me.peKopfDoc.Properties.ReadOnly = True
        Me.peKopfDoc.Properties.ShowScrollBars = True
        Me.peKopfDoc.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peKopfDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peKopfDoc.Size = New Drawing.Size(331, 84)
        Me.peKopfDoc.TabIndex = 31
        '
        'gcBMKopf_Rel
        '
        Me.gcBMKopf_Rel.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.gcBMKopf_Rel.Controls.Add(Me.uchRelTable5)
        Me.gcBMKopf_Rel.Controls.Add(Me.uchRelTable4)
        Me.gcBMKopf_Rel.Controls.Add(Me.uchRelTable3)
        Me.gcBMKopf_Rel.Controls.Add(Me.uchRelTable2)
        Me.gcBMKopf_Rel.Controls.Add(Me.uchRelTable1)
        Me.gcBMKopf_Rel.Location = New Drawing.Point(5, 125)
        Me.gcBMKopf_Rel.Name = "gcBMKopf_Rel"
        Me.gcBMKopf_Rel.ShowCaption = False
        Me.gcBMKopf_Rel.Size = New Drawing.Size(706, 70)
        Me.gcBMKopf_Rel.TabIndex = 6
        Me.gcBMKopf_Rel.Text = "GroupControl1"
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New Drawing.Point(355, 25)
        Me.uchRelTable5.Margin = New Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 4
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New Drawing.Point(355, 5)
        Me.uchRelTable4.Margin = New Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 3
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New Drawing.Point(10, 45)
        Me.uchRelTable3.Margin = New Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 2
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New Drawing.Point(10, 25)
        Me.uchRelTable2.Margin = New Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 1
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New Drawing.Point(10, 5)
        Me.uchRelTable1.Margin = New Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 0
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        '
        'gcBMKopf_Frei
        '
        Me.gcBMKopf_Frei.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.gcBMKopf_Frei.Controls.Add(Me.uccFreiCheck5)
        Me.gcBMKopf_Frei.Controls.Add(Me.uccFreiCheck4)
        Me.gcBMKopf_Frei.Controls.Add(Me.uccFreiCheck3)
        Me.gcBMKopf_Frei.Controls.Add(Me.uccFreiCheck2)
        Me.gcBMKopf_Frei.Controls.Add(Me.uccFreiCheck1)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucnFreiNum5)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucnFreiNum4)
        Me.gcBMKopf_Frei.Controls.Add(Me.uctFreiText5)
        Me.gcBMKopf_Frei.Controls.Add(Me.uctFreiText4)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucdFreiDatum5)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucdFreiDatum4)
        Me.gcBMKopf_Frei.Controls.Add(Me.uctFreiText3)
        Me.gcBMKopf_Frei.Controls.Add(Me.uctFreiText2)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucnFreiNum3)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucnFreiNum2)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucnFreiNum1)
        Me.gcBMKopf_Frei.Controls.Add(Me.uctFreiText1)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcBMKopf_Frei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcBMKopf_Frei.Location = New Drawing.Point(5, 200)
        Me.gcBMKopf_Frei.Name = "gcBMKopf_Frei"
        Me.gcBMKopf_Frei.ShowCaption = False
        Me.gcBMKopf_Frei.Size = New Drawing.Size(706, 220)
        Me.gcBMKopf_Frei.TabIndex = 7
        Me.gcBMKopf_Frei.Text = "GroupControl1"
        '
        'uccFreiCheck5
        '
        Me.uccFreiCheck5.Location = New Drawing.Point(355, 190)
        Me.uccFreiCheck5.Margin = New Padding(0)
        Me.uccFreiCheck5.Name = "uccFreiCheck5"
        Me.uccFreiCheck5.Size = New Drawing.Size(340, 20)
        Me.uccFreiCheck5.TabIndex = 20
        Me.uccFreiCheck5.ValueCaption = "Freihäkchen5$"
        '
        'uccFreiCheck4
        '
        Me.uccFreiCheck4.Location = New Drawing.Point(355, 170)
        Me.uccFreiCheck4.Margin = New Padding(0)
        Me.uccFreiCheck4.Name = "uccFreiCheck4"
        Me.uccFreiCheck4.Size = New Drawing.Size(340, 20)
        Me.uccFreiCheck4.TabIndex = 19
        Me.uccFreiCheck4.ValueCaption = "Freihäkchen4$"
        '
        'uccFreiCheck3
        '
        Me.uccFreiCheck3.Location = New Drawing.Point(355, 150)
        Me.uccFreiCheck3.Margin = New Padding(0)
        Me.uccFreiCheck3.Name = "uccFreiCheck3"
        Me.uccFreiCheck3.Size = New Drawing.Size(340, 20)
        Me.uccFreiCheck3.TabIndex = 18
        Me.uccFreiCheck3.ValueCaption = "Freihäkchen3$"
        '
        'uccFreiCheck2
        '
        Me.uccFreiCheck2.Location = New Drawing.Point(355, 130)
        Me.uccFreiCheck2.Margin = New Padding(0)
        Me.uccFreiCheck2.Name = "uccFreiCheck2"
        Me.uccFreiCheck2.Size = New Drawing.Size(340, 20)
        Me.uccFreiCheck2.TabIndex = 17
        Me.uccFreiCheck2.ValueCaption = "Freihäkchen2$"
        '
        'uccFreiCheck1
        '
        Me.uccFreiCheck1.Location = New Drawing.Point(355, 110)
        Me.uccFreiCheck1.Margin = New Padding(0)
        Me.uccFreiCheck1.Name = "uccFreiCheck1"
        Me.uccFreiCheck1.Size = New Drawing.Size(340, 20)
        Me.uccFreiCheck1.TabIndex = 16
        Me.uccFreiCheck1.ValueCaption = "Freihäkchen1$"
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New Drawing.Point(10, 190)
        Me.ucnFreiNum5.Margin = New Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New Drawing.Size(170, 20)
        Me.ucnFreiNum5.TabIndex = 10
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueLongVisible = False
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New Drawing.Point(10, 170)
        Me.ucnFreiNum4.Margin = New Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New Drawing.Size(170, 20)
        Me.ucnFreiNum4.TabIndex = 9
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueLongVisible = False
        Me.ucnFreiNum4.ValueMinus = True
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New Drawing.Point(355, 85)
        Me.uctFreiText5.Margin = New Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 15
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New Drawing.Point(355, 65)
        Me.uctFreiText4.Margin = New Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 14
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New Drawing.Point(10, 85)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New Drawing.Size(170, 20)
        Me.ucdFreiDatum5.TabIndex = 5
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        Me.ucdFreiDatum5.ValueLongVisible = False
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New Drawing.Point(10, 65)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New Drawing.Size(170, 20)
        Me.ucdFreiDatum4.TabIndex = 4
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        Me.ucdFreiDatum4.ValueLongVisible = False
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New Drawing.Point(355, 45)
        Me.uctFreiText3.Margin = New Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 13
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New Drawing.Point(355, 25)
        Me.uctFreiText2.Margin = New Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 12
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New Drawing.Point(10, 150)
        Me.ucnFreiNum3.Margin = New Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New Drawing.Size(170, 20)
        Me.ucnFreiNum3.TabIndex = 8
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueLongVisible = False
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New Drawing.Point(10, 130)
        Me.ucnFreiNum2.Margin = New Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New Drawing.Size(170, 20)
        Me.ucnFreiNum2.TabIndex = 7
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueLongVisible = False
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New Drawing.Point(10, 110)
        Me.ucnFreiNum1.Margin = New Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New Drawing.Size(170, 20)
        Me.ucnFreiNum1.TabIndex = 6
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueLongVisible = False
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New Drawing.Point(355, 5)
        Me.uctFreiText1.Margin = New Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 11
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New Drawing.Point(10, 45)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 3
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New Drawing.Point(10, 25)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 2
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New Drawing.Point(10, 5)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 1
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'gcMain
        '
        Me.gcMain.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        Me.gcMain.Controls.Add(Me.uchAdrAnsppLiefer)
        Me.gcMain.Controls.Add(Me.uchAdrAnsprechPartner)
        Me.gcMain.Controls.Add(Me.uchAdrTransponter)
        Me.gcMain.Controls.Add(Me.uctKaufnummer)
        Me.gcMain.Controls.Add(Me.ucdAbfuhrBis)
        Me.gcMain.Controls.Add(Me.ucdAbfuhrVon)
        Me.gcMain.Controls.Add(Me.uchHabart)
        Me.gcMain.Controls.Add(Me.uchLieferart)
        Me.gcMain.Controls.Add(Me.uchACL)
        Me.gcMain.Controls.Add(Me.uctName)
        Me.gcMain.Controls.Add(Me.ucdDatum)
        Me.gcMain.Location = New Drawing.Point(5, 5)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New Drawing.Size(705, 115)
        Me.gcMain.TabIndex = 5
        '
        'uchAdrAnsppLiefer
        '
        Me.uchAdrAnsppLiefer.Location = New Drawing.Point(355, 65)
        Me.uchAdrAnsppLiefer.Margin = New Padding(0)
        Me.uchAdrAnsppLiefer.Name = "uchAdrAnsppLiefer"
        Me.uchAdrAnsppLiefer.Size = New Drawing.Size(340, 20)
        Me.uchAdrAnsppLiefer.TabIndex = 9
        Me.uchAdrAnsppLiefer.ValueCaption = "Lieferadresse$"
        '
        'uchAdrAnsprechPartner
        '
        Me.uchAdrAnsprechPartner.Location = New Drawing.Point(355, 25)
        Me.uchAdrAnsprechPartner.Margin = New Padding(0)
        Me.uchAdrAnsprechPartner.Name = "uchAdrAnsprechPartner"
        Me.uchAdrAnsprechPartner.Size = New Drawing.Size(340, 20)
        Me.uchAdrAnsprechPartner.TabIndex = 7
        Me.uchAdrAnsprechPartner.ValueCaption = "AnsprechPartner$"
        '
        'uchAdrTransponter
        '
        Me.uchAdrTransponter.Location = New Drawing.Point(10, 45)
        Me.uchAdrTransponter.Margin = New Padding(0)
        Me.uchAdrTransponter.Name = "uchAdrTransponter"
        Me.uchAdrTransponter.Size = New Drawing.Size(340, 20)
        Me.uchAdrTransponter.TabIndex = 2
        Me.uchAdrTransponter.ValueCaption = "Transporter-Frächter$"
        '
        'uctKaufnummer
        '
        Me.uctKaufnummer.Location = New Drawing.Point(355, 45)
        Me.uctKaufnummer.Margin = New Padding(0)
        Me.uctKaufnummer.Name = "uctKaufnummer"
        Me.uctKaufnummer.Size = New Drawing.Size(340, 20)
        Me.uctKaufnummer.TabIndex = 8
        Me.uctKaufnummer.ValueCaption = "Kaufnummer$"
        Me.uctKaufnummer.ValueMaxLenght = 50
        Me.uctKaufnummer.ValueSizeLong = True
        '
        'ucdAbfuhrBis
        '
        Me.ucdAbfuhrBis.Location = New Drawing.Point(525, 5)
        Me.ucdAbfuhrBis.Name = "ucdAbfuhrBis"
        Me.ucdAbfuhrBis.Size = New Drawing.Size(170, 20)
        Me.ucdAbfuhrBis.TabIndex = 6
        Me.ucdAbfuhrBis.Value = ""
        Me.ucdAbfuhrBis.ValueCaption = "Abfuhr bis$"
        Me.ucdAbfuhrBis.ValueLongVisible = False
        '
        'ucdAbfuhrVon
        '
        Me.ucdAbfuhrVon.Location = New Drawing.Point(355, 5)
        Me.ucdAbfuhrVon.Name = "ucdAbfuhrVon"
        Me.ucdAbfuhrVon.Size = New Drawing.Size(170, 20)
        Me.ucdAbfuhrVon.TabIndex = 5
        Me.ucdAbfuhrVon.Value = ""
        Me.ucdAbfuhrVon.ValueCaption = "Abfuhr von$"
        Me.ucdAbfuhrVon.ValueLongVisible = False
        '
        'uchHabart
        '
        Me.uchHabart.Location = New Drawing.Point(10, 85)
        Me.uchHabart.Margin = New Padding(0)
        Me.uchHabart.Name = "uchHabart"
        Me.uchHabart.Size = New Drawing.Size(340, 20)
        Me.uchHabart.TabIndex = 4
        Me.uchHabart.ValueCaption = "HAB-Art$"
        '
        'uchLieferart
        '
        Me.uchLieferart.Location = New Drawing.Point(10, 65)
        Me.uchLieferart.Margin = New Padding(0)
        Me.uchLieferart.Name = "uchLieferart"
        Me.uchLieferart.Size = New Drawing.Size(340, 20)
        Me.uchLieferart.TabIndex = 3
        Me.uchLieferart.ValueCaption = "Lieferart$"
        '
        'uchACL
        '
        Me.uchACL.Location = New Drawing.Point(355, 85)
        Me.uchACL.Margin = New Padding(1)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.Size = New Drawing.Size(340, 20)
        Me.uchACL.TabIndex = 10
        Me.uchACL.TabStop = False
        Me.uchACL.ValueCaption = "Org. Einheit$"
        Me.uchACL.valueDataTableSQL = Nothing
        Me.uchACL.ValueLock = True
        Me.uchACL.ValueModel = Nothing
        Me.uchACL.ValueRequired = True
        '
        'uctName
        '
        Me.uctName.Location = New Drawing.Point(10, 5)
        Me.uctName.Margin = New Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.Size = New Drawing.Size(170, 20)
        Me.uctName.TabIndex = 0
        Me.uctName.TabStop = False
        Me.uctName.ValueCaption = "Name$"
        Me.uctName.ValueLock = True
        Me.uctName.ValueLongVisible = False
        Me.uctName.ValueMaxLenght = 20
        Me.uctName.ValueRequired = True
        '
        'ucdDatum
        '
        Me.ucdDatum.Location = New Drawing.Point(10, 25)
        Me.ucdDatum.Name = "ucdDatum"
        Me.ucdDatum.Size = New Drawing.Size(170, 20)
        Me.ucdDatum.TabIndex = 1
        Me.ucdDatum.TabStop = False
        Me.ucdDatum.Value = ""
        Me.ucdDatum.ValueCaption = "Erstellungsdatum$"
        Me.ucdDatum.ValueLock = True
        Me.ucdDatum.ValueLongVisible = False
        Me.ucdDatum.ValueRequired = True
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
        'svgImageLarge
        '
        Me.svgImageLarge.ImageSize = New Drawing.Size(32, 32)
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
        'ucKopfBM_edit
        '
        Me.AutoScaleDimensions = New Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rcKopf_edit)
        Me.MinimumSize = New Drawing.Size(725, 700)
        Me.Name = "ucKopfBM_edit"
        Me.Padding = New Padding(0, 0, 10, 0)
        Me.Size = New Drawing.Size(725, 700)
        CType(Me.rcKopf_edit, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcKopfx, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.xtcKopf, ComponentModel.ISupportInitialize).EndInit()
        Me.xtcKopf.ResumeLayout(False)
        Me.xtpBemerkung.ResumeLayout(False)
        Me.xtpKopfDoc.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel1, ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel1.ResumeLayout(False)
        CType(Me.sccKopfDoc.Panel2, ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.Panel2.ResumeLayout(False)
        CType(Me.sccKopfDoc, ComponentModel.ISupportInitialize).EndInit()
        Me.sccKopfDoc.ResumeLayout(False)
        CType(Me.gcKopfDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvKopfDoc, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peKopfDoc.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcBMKopf_Rel, ComponentModel.ISupportInitialize).EndInit()
        Me.gcBMKopf_Rel.ResumeLayout(False)
        CType(Me.gcBMKopf_Frei, ComponentModel.ISupportInitialize).EndInit()
        Me.gcBMKopf_Frei.ResumeLayout(False)
        CType(Me.gcMain, ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        CType(Me.svgImageSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
