<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_A_AI_Knowledge
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.rcMain = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rsbMain = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpWissen = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpEigenschaften = New DevExpress.XtraTab.XtraTabPage()
        Me.scWissen = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcFelder = New DevExpress.XtraEditors.GroupControl()
        Me.gcTextFix = New DevExpress.XtraEditors.GroupControl()
        Me.gcTextCust = New DevExpress.XtraEditors.GroupControl()
        Me.gcListe = New DevExpress.XtraGrid.GridControl()
        Me.gvListe = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTOPIC_KEY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKATEGORIE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTITEL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTAGS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNODE_TAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colZEICHEN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUNZULASSIG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIST_IMMER_IM_PROMPT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colANZ_AUFRUFE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.uctTopicKey = New ObraBex.ucText()
        Me.uchKategorie = New ObraBex.ucHelp()
        Me.uctTitel = New ObraBex.ucText()
        Me.uctTags = New ObraBex.ucText()
        Me.uctNodeTag = New ObraBex.ucText()
        Me.uccGesperrt = New ObraBex.ucCheckbox()
        Me.uccImmerImPrompt = New ObraBex.ucCheckbox()
        Me.ucnAufrufe = New ObraBex.ucNumber()
        Me.ucrTextFix = New ObraBex.ucRTF()
        Me.ucrTextCust = New ObraBex.ucRTF()
        Me.gcEigenschaften = New DevExpress.XtraEditors.GroupControl()
        Me.uctApiKey = New ObraBex.ucText()
        Me.uctModell = New ObraBex.ucText()
        Me.ucnRunden = New ObraBex.ucNumber()
        Me.ucnZeilen = New ObraBex.ucNumber()
        Me.ucnErgebnisKb = New ObraBex.ucNumber()
        Me.ucnAnhangMb = New ObraBex.ucNumber()
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpWissen.SuspendLayout()
        Me.xtpEigenschaften.SuspendLayout()
        CType(Me.scWissen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scWissen.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scWissen.Panel1.SuspendLayout()
        CType(Me.scWissen.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scWissen.Panel2.SuspendLayout()
        Me.scWissen.SuspendLayout()
        CType(Me.gcFelder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFelder.SuspendLayout()
        CType(Me.gcTextFix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcTextFix.SuspendLayout()
        CType(Me.gcTextCust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcTextCust.SuspendLayout()
        CType(Me.gcListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.gcEigenschaften, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEigenschaften.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcMain
        '
        Me.rcMain.ExpandCollapseItem.Id = 0
        Me.rcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcMain.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiClose})
        Me.rcMain.Images = Me.svgImageSmall
        Me.rcMain.LargeImages = Me.svgImageLarge
        Me.rcMain.Location = New System.Drawing.Point(0, 0)
        Me.rcMain.MaxItemId = 10
        Me.rcMain.Name = "rcMain"
        Me.svgImageSmall.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        '
        'svgImageLarge
        '
        Me.svgImageLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.svgImageLarge.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        '
        'rcMain
        '
        Me.rcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcMain.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.rcMain.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.False
        Me.rcMain.ShowToolbarCustomizeItem = False
        Me.rcMain.Size = New System.Drawing.Size(1100, 143)
        Me.rcMain.StatusBar = Me.rsbMain
        Me.rcMain.Toolbar.ShowCustomizeItem = False
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Aktionen$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Bearbeiten$"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Fenster$"
        '
        'rsbMain
        '
        Me.rsbMain.Location = New System.Drawing.Point(0, 741)
        Me.rsbMain.Name = "rsbMain"
        Me.rsbMain.Ribbon = Me.rcMain
        Me.rsbMain.Size = New System.Drawing.Size(1100, 24)
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu$"
        Me.bbiNeu.Id = 1
        Me.bbiNeu.ImageOptions.ImageKey = "new"
        Me.bbiNeu.ImageOptions.LargeImageKey = "new"
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen$"
        Me.bbiLoschen.Id = 5
        Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschen.Name = "bbiLoschen"
        Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 6
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'xtcMain
        '
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.Location = New System.Drawing.Point(0, 143)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpWissen
        Me.xtcMain.Size = New System.Drawing.Size(1100, 598)
        Me.xtcMain.TabIndex = 0
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpWissen, Me.xtpEigenschaften})
        '
        'xtpWissen
        '
        Me.xtpWissen.Controls.Add(Me.scWissen)
        Me.xtpWissen.Name = "xtpWissen"
        Me.xtpWissen.Size = New System.Drawing.Size(1094, 570)
        Me.xtpWissen.Text = "Wissensdatenbank$"
        '
        'xtpEigenschaften
        '
        Me.xtpEigenschaften.Controls.Add(Me.gcEigenschaften)
        Me.xtpEigenschaften.Name = "xtpEigenschaften"
        Me.xtpEigenschaften.Size = New System.Drawing.Size(1094, 570)
        Me.xtpEigenschaften.Text = "Eigenschaften$"
        '
        'scWissen
        '
        Me.scWissen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scWissen.Horizontal = False
        Me.scWissen.Location = New System.Drawing.Point(0, 0)
        Me.scWissen.Name = "scWissen"
        '
        'scWissen.Panel1
        '
        Me.scWissen.Panel1.Controls.Add(Me.gcListe)
        Me.scWissen.Panel1.Text = "Panel1"
        '
        'scWissen.Panel2
        '
        Me.scWissen.Panel2.Controls.Add(Me.gcMain)
        Me.scWissen.Panel2.Text = "Panel2"
        Me.scWissen.Size = New System.Drawing.Size(1094, 570)
        Me.scWissen.SplitterPosition = 300
        Me.scWissen.TabIndex = 0
        '
        'gcFelder
        '
        Me.gcFelder.Controls.Add(Me.uctTopicKey)
        Me.gcFelder.Controls.Add(Me.uchKategorie)
        Me.gcFelder.Controls.Add(Me.uctTitel)
        Me.gcFelder.Controls.Add(Me.uctTags)
        Me.gcFelder.Controls.Add(Me.uctNodeTag)
        Me.gcFelder.Controls.Add(Me.uccGesperrt)
        Me.gcFelder.Controls.Add(Me.uccImmerImPrompt)
        Me.gcFelder.Controls.Add(Me.ucnAufrufe)
        Me.gcFelder.Dock = System.Windows.Forms.DockStyle.Left
        Me.gcFelder.Location = New System.Drawing.Point(2, 2)
        Me.gcFelder.Name = "gcFelder"
        Me.gcFelder.ShowCaption = False
        Me.gcFelder.Size = New System.Drawing.Size(470, 321)
        Me.gcFelder.TabIndex = 0
        '
        'gcTextFix
        '
        Me.gcTextFix.Controls.Add(Me.ucrTextFix)
        Me.gcTextFix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcTextFix.Location = New System.Drawing.Point(472, 2)
        Me.gcTextFix.Name = "gcTextFix"
        Me.gcTextFix.ShowCaption = False
        Me.gcTextFix.Size = New System.Drawing.Size(468, 321)
        Me.gcTextFix.TabIndex = 1
        '
        'gcTextCust
        '
        Me.gcTextCust.Controls.Add(Me.ucrTextCust)
        Me.gcTextCust.Dock = System.Windows.Forms.DockStyle.Right
        Me.gcTextCust.Location = New System.Drawing.Point(940, 2)
        Me.gcTextCust.Name = "gcTextCust"
        Me.gcTextCust.ShowCaption = False
        Me.gcTextCust.Size = New System.Drawing.Size(340, 321)
        Me.gcTextCust.TabIndex = 2
        '
        'gcListe
        '
        Me.gcListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcListe.Location = New System.Drawing.Point(0, 0)
        Me.gcListe.MainView = Me.gvListe
        Me.gcListe.Name = "gcListe"
        Me.gcListe.Size = New System.Drawing.Size(1094, 240)
        Me.gcListe.TabIndex = 0
        Me.gcListe.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvListe})
        '
        'gvListe
        '
        Me.gvListe.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTOPIC_KEY, Me.colKATEGORIE, Me.colTITEL, Me.colTAGS, Me.colNODE_TAG, Me.colZEICHEN, Me.colANZ_AUFRUFE, Me.colIST_IMMER_IM_PROMPT, Me.colUNZULASSIG})
        Me.gvListe.GridControl = Me.gcListe
        Me.gvListe.Name = "gvListe"
        Me.gvListe.OptionsBehavior.Editable = False
        Me.gvListe.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvListe.OptionsView.ColumnAutoWidth = True
        Me.gvListe.OptionsView.ShowGroupPanel = False
        Me.gvListe.OptionsView.ShowAutoFilterRow = True
        '
        'colTOPIC_KEY
        '
        Me.colTOPIC_KEY.FieldName = "TOPIC_KEY"
        Me.colTOPIC_KEY.Name = "colTOPIC_KEY"
        Me.colTOPIC_KEY.Visible = True
        Me.colTOPIC_KEY.VisibleIndex = 0
        Me.colTOPIC_KEY.Width = 180
        '
        'colKATEGORIE
        '
        Me.colKATEGORIE.FieldName = "KATEGORIE"
        Me.colKATEGORIE.Name = "colKATEGORIE"
        Me.colKATEGORIE.Visible = True
        Me.colKATEGORIE.VisibleIndex = 1
        Me.colKATEGORIE.Width = 130
        '
        'colTITEL
        '
        Me.colTITEL.FieldName = "TITEL"
        Me.colTITEL.Name = "colTITEL"
        Me.colTITEL.Visible = True
        Me.colTITEL.VisibleIndex = 2
        Me.colTITEL.Width = 320
        '
        'colTAGS
        '
        Me.colTAGS.FieldName = "TAGS"
        Me.colTAGS.Name = "colTAGS"
        Me.colTAGS.Visible = True
        Me.colTAGS.VisibleIndex = 3
        Me.colTAGS.Width = 240
        '
        'colNODE_TAG
        '
        Me.colNODE_TAG.FieldName = "NODE_TAG"
        Me.colNODE_TAG.Name = "colNODE_TAG"
        Me.colNODE_TAG.Visible = True
        Me.colNODE_TAG.VisibleIndex = 4
        Me.colNODE_TAG.Width = 110
        '
        'colZEICHEN
        '
        Me.colZEICHEN.FieldName = "ZEICHEN"
        Me.colZEICHEN.Name = "colZEICHEN"
        Me.colZEICHEN.Visible = True
        Me.colZEICHEN.VisibleIndex = 5
        Me.colZEICHEN.Width = 70
        '
        'colANZ_AUFRUFE
        '
        Me.colANZ_AUFRUFE.FieldName = "ANZ_AUFRUFE"
        Me.colANZ_AUFRUFE.Name = "colANZ_AUFRUFE"
        Me.colANZ_AUFRUFE.Visible = True
        Me.colANZ_AUFRUFE.VisibleIndex = 6
        Me.colANZ_AUFRUFE.Width = 70
        '
        'colIST_IMMER_IM_PROMPT
        '
        Me.colIST_IMMER_IM_PROMPT.FieldName = "IST_IMMER_IM_PROMPT"
        Me.colIST_IMMER_IM_PROMPT.Name = "colIST_IMMER_IM_PROMPT"
        Me.colIST_IMMER_IM_PROMPT.Visible = True
        Me.colIST_IMMER_IM_PROMPT.VisibleIndex = 7
        Me.colIST_IMMER_IM_PROMPT.Width = 90
        '
        'colUNZULASSIG
        '
        Me.colUNZULASSIG.FieldName = "UNZULASSIG"
        Me.colUNZULASSIG.Name = "colUNZULASSIG"
        Me.colUNZULASSIG.Visible = True
        Me.colUNZULASSIG.VisibleIndex = 8
        Me.colUNZULASSIG.Width = 70
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.gcTextFix)
        Me.gcMain.Controls.Add(Me.gcTextCust)
        Me.gcMain.Controls.Add(Me.gcFelder)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 0)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.ShowCaption = False
        Me.gcMain.Size = New System.Drawing.Size(1094, 325)
        Me.gcMain.TabIndex = 1
        '
        'uctTopicKey
        '
        Me.uctTopicKey.Location = New System.Drawing.Point(10, 10)
        Me.uctTopicKey.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTopicKey.Name = "uctTopicKey"
        Me.uctTopicKey.Size = New System.Drawing.Size(400, 20)
        Me.uctTopicKey.TabIndex = 0
        Me.uctTopicKey.ValueCaption = "Bezeichnung$"
        Me.uctTopicKey.ValueMaxLenght = 50
        Me.uctTopicKey.ValueRequired = True
        Me.uctTopicKey.ValueWidth = 230
        '
        'uchKategorie
        '
        Me.uchKategorie.Location = New System.Drawing.Point(10, 34)
        Me.uchKategorie.Margin = New System.Windows.Forms.Padding(1)
        Me.uchKategorie.Name = "uchKategorie"
        Me.uchKategorie.Size = New System.Drawing.Size(290, 20)
        Me.uchKategorie.TabIndex = 1
        Me.uchKategorie.ValueCaption = "Kategorie$"
        Me.uchKategorie.valueDataTableSQL = Nothing
        Me.uchKategorie.ValueModel = Nothing
        Me.uchKategorie.ValueRequired = True
        Me.uchKategorie.ValueWidth = 120
        '
        'uctTitel
        '
        Me.uctTitel.Location = New System.Drawing.Point(10, 58)
        Me.uctTitel.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTitel.Name = "uctTitel"
        Me.uctTitel.Size = New System.Drawing.Size(450, 20)
        Me.uctTitel.TabIndex = 2
        Me.uctTitel.ValueCaption = "Titel des Artikels$"
        Me.uctTitel.ValueMaxLenght = 200
        Me.uctTitel.ValueRequired = True
        Me.uctTitel.ValueSizeLong = True
        Me.uctTitel.ValueWidth = 280
        '
        'uctTags
        '
        Me.uctTags.Location = New System.Drawing.Point(10, 82)
        Me.uctTags.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTags.Name = "uctTags"
        Me.uctTags.Size = New System.Drawing.Size(450, 20)
        Me.uctTags.TabIndex = 3
        Me.uctTags.ValueCaption = "Suchbegriffe$"
        Me.uctTags.ValueMaxLenght = 400
        Me.uctTags.ValueSizeLong = True
        Me.uctTags.ValueWidth = 280
        '
        'uctNodeTag
        '
        Me.uctNodeTag.Location = New System.Drawing.Point(10, 106)
        Me.uctNodeTag.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNodeTag.Name = "uctNodeTag"
        Me.uctNodeTag.Size = New System.Drawing.Size(350, 20)
        Me.uctNodeTag.TabIndex = 4
        Me.uctNodeTag.ValueCaption = "Navigationsknoten$"
        Me.uctNodeTag.ValueMaxLenght = 50
        Me.uctNodeTag.ValueWidth = 180
        '
        'uccGesperrt
        '
        Me.uccGesperrt.Location = New System.Drawing.Point(10, 130)
        Me.uccGesperrt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccGesperrt.Name = "uccGesperrt"
        Me.uccGesperrt.Size = New System.Drawing.Size(300, 20)
        Me.uccGesperrt.TabIndex = 6
        Me.uccGesperrt.ValueCaption = "Gesperrt$"
        Me.uccGesperrt.ValueLongVisible = False
        '
        'uccImmerImPrompt
        '
        Me.uccImmerImPrompt.Location = New System.Drawing.Point(10, 154)
        Me.uccImmerImPrompt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccImmerImPrompt.Name = "uccImmerImPrompt"
        Me.uccImmerImPrompt.Size = New System.Drawing.Size(300, 20)
        Me.uccImmerImPrompt.TabIndex = 9
        Me.uccImmerImPrompt.ValueCaption = "Immer im Prompt$"
        Me.uccImmerImPrompt.ValueLongVisible = False
        '
        'ucnAufrufe
        '
        Me.ucnAufrufe.Location = New System.Drawing.Point(10, 178)
        Me.ucnAufrufe.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnAufrufe.Name = "ucnAufrufe"
        Me.ucnAufrufe.Size = New System.Drawing.Size(240, 20)
        Me.ucnAufrufe.TabIndex = 10
        Me.ucnAufrufe.TabStop = False
        Me.ucnAufrufe.ValueCaption = "Aufrufe$"
        Me.ucnAufrufe.ValueLock = True
        Me.ucnAufrufe.ValueLongVisible = False
        Me.ucnAufrufe.ValueSize = 6
        Me.ucnAufrufe.ValueWidth = 70
        '
        'ucrTextFix
        '
        Me.ucrTextFix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucrTextFix.Location = New System.Drawing.Point(0, 0)
        Me.ucrTextFix.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrTextFix.Name = "ucrTextFix"
        Me.ucrTextFix.Size = New System.Drawing.Size(464, 317)
        Me.ucrTextFix.TabIndex = 0
        Me.ucrTextFix.ValueCaption = "Inhalt (Standard)$"
        '
        'ucrTextCust
        '
        Me.ucrTextCust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucrTextCust.Location = New System.Drawing.Point(0, 0)
        Me.ucrTextCust.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrTextCust.Name = "ucrTextCust"
        Me.ucrTextCust.Size = New System.Drawing.Size(336, 317)
        Me.ucrTextCust.TabIndex = 0
        Me.ucrTextCust.ValueCaption = "Inhalt (kundenspezifisch)$"
        '
        'gcEigenschaften
        '
        Me.gcEigenschaften.Controls.Add(Me.uctApiKey)
        Me.gcEigenschaften.Controls.Add(Me.uctModell)
        Me.gcEigenschaften.Controls.Add(Me.ucnRunden)
        Me.gcEigenschaften.Controls.Add(Me.ucnZeilen)
        Me.gcEigenschaften.Controls.Add(Me.ucnErgebnisKb)
        Me.gcEigenschaften.Controls.Add(Me.ucnAnhangMb)
        Me.gcEigenschaften.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEigenschaften.Location = New System.Drawing.Point(0, 0)
        Me.gcEigenschaften.Name = "gcEigenschaften"
        Me.gcEigenschaften.ShowCaption = False
        Me.gcEigenschaften.Size = New System.Drawing.Size(1094, 570)
        Me.gcEigenschaften.TabIndex = 0
        '
        'uctApiKey
        '
        Me.uctApiKey.Location = New System.Drawing.Point(12, 12)
        Me.uctApiKey.Margin = New System.Windows.Forms.Padding(0)
        Me.uctApiKey.Name = "uctApiKey"
        Me.uctApiKey.Size = New System.Drawing.Size(710, 20)
        Me.uctApiKey.TabIndex = 0
        Me.uctApiKey.ValueCaption = "API-Schlüssel$"
        Me.uctApiKey.ValueMaxLenght = 200
        Me.uctApiKey.ValueSizeLong = True
        Me.uctApiKey.ValueWidth = 500
        '
        'uctModell
        '
        Me.uctModell.Location = New System.Drawing.Point(12, 36)
        Me.uctModell.Margin = New System.Windows.Forms.Padding(0)
        Me.uctModell.Name = "uctModell"
        Me.uctModell.Size = New System.Drawing.Size(530, 20)
        Me.uctModell.TabIndex = 1
        Me.uctModell.ValueCaption = "Modell$"
        Me.uctModell.ValueMaxLenght = 100
        Me.uctModell.ValueSizeLong = True
        Me.uctModell.ValueWidth = 320
        '
        'ucnRunden
        '
        Me.ucnRunden.Location = New System.Drawing.Point(12, 68)
        Me.ucnRunden.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnRunden.Name = "ucnRunden"
        Me.ucnRunden.Size = New System.Drawing.Size(290, 20)
        Me.ucnRunden.TabIndex = 2
        Me.ucnRunden.ValueCaption = "Werkzeug-Runden$"
        Me.ucnRunden.ValueLongVisible = False
        Me.ucnRunden.ValueSize = 3
        Me.ucnRunden.ValueWidth = 80
        '
        'ucnZeilen
        '
        Me.ucnZeilen.Location = New System.Drawing.Point(12, 92)
        Me.ucnZeilen.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnZeilen.Name = "ucnZeilen"
        Me.ucnZeilen.Size = New System.Drawing.Size(290, 20)
        Me.ucnZeilen.TabIndex = 3
        Me.ucnZeilen.ValueCaption = "Zeilen je Abfrage$"
        Me.ucnZeilen.ValueLongVisible = False
        Me.ucnZeilen.ValueSize = 5
        Me.ucnZeilen.ValueWidth = 80
        '
        'ucnErgebnisKb
        '
        Me.ucnErgebnisKb.Location = New System.Drawing.Point(12, 116)
        Me.ucnErgebnisKb.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnErgebnisKb.Name = "ucnErgebnisKb"
        Me.ucnErgebnisKb.Size = New System.Drawing.Size(290, 20)
        Me.ucnErgebnisKb.TabIndex = 4
        Me.ucnErgebnisKb.ValueCaption = "Ergebnisgröße (KB)$"
        Me.ucnErgebnisKb.ValueLongVisible = False
        Me.ucnErgebnisKb.ValueSize = 4
        Me.ucnErgebnisKb.ValueWidth = 80
        '
        'ucnAnhangMb
        '
        Me.ucnAnhangMb.Location = New System.Drawing.Point(12, 148)
        Me.ucnAnhangMb.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnAnhangMb.Name = "ucnAnhangMb"
        Me.ucnAnhangMb.Size = New System.Drawing.Size(290, 20)
        Me.ucnAnhangMb.TabIndex = 5
        Me.ucnAnhangMb.ValueCaption = "Max. Anhang (MB)$"
        Me.ucnAnhangMb.ValueLongVisible = False
        Me.ucnAnhangMb.ValueSize = 3
        Me.ucnAnhangMb.ValueWidth = 80
        '
        'F_A_AI_Knowledge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.xtcMain)
        Me.Controls.Add(Me.rsbMain)
        Me.Controls.Add(Me.rcMain)
        Me.Name = "F_A_AI_Knowledge"
        Me.Ribbon = Me.rcMain
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StatusBar = Me.rsbMain
        Me.Text = "KI-Einstellungen$"
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEigenschaften, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEigenschaften.ResumeLayout(False)
        CType(Me.gcTextCust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTextCust.ResumeLayout(False)
        CType(Me.gcTextFix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTextFix.ResumeLayout(False)
        CType(Me.gcFelder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFelder.ResumeLayout(False)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        CType(Me.gvListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scWissen.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scWissen.Panel1.ResumeLayout(False)
        CType(Me.scWissen.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scWissen.Panel2.ResumeLayout(False)
        CType(Me.scWissen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scWissen.ResumeLayout(False)
        Me.xtpEigenschaften.ResumeLayout(False)
        Me.xtpWissen.ResumeLayout(False)
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMain As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpWissen As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpEigenschaften As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents scWissen As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcFelder As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcTextFix As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcTextCust As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcListe As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvListe As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTOPIC_KEY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKATEGORIE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTITEL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTAGS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNODE_TAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colZEICHEN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUNZULASSIG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIST_IMMER_IM_PROMPT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colANZ_AUFRUFE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctTopicKey As ObraBex.ucText
    Friend WithEvents uchKategorie As ObraBex.ucHelp
    Friend WithEvents uctTitel As ObraBex.ucText
    Friend WithEvents uctTags As ObraBex.ucText
    Friend WithEvents uctNodeTag As ObraBex.ucText
    Friend WithEvents uccGesperrt As ObraBex.ucCheckbox
    Friend WithEvents uccImmerImPrompt As ObraBex.ucCheckbox
    Friend WithEvents ucnAufrufe As ObraBex.ucNumber
    Friend WithEvents ucrTextFix As ObraBex.ucRTF
    Friend WithEvents ucrTextCust As ObraBex.ucRTF
    Friend WithEvents gcEigenschaften As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctApiKey As ObraBex.ucText
    Friend WithEvents uctModell As ObraBex.ucText
    Friend WithEvents ucnRunden As ObraBex.ucNumber
    Friend WithEvents ucnZeilen As ObraBex.ucNumber
    Friend WithEvents ucnErgebnisKb As ObraBex.ucNumber
    Friend WithEvents ucnAnhangMb As ObraBex.ucNumber
End Class
