#Region "using"

Imports System.ComponentModel
Imports DevExpress.Utils.MVVM

Imports DevExpress.XtraBars

Imports DevExpress.Utils.Svg

#End Region ' using


Partial Public Class F_A_T_TableUni
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_A_T_TableUni))
        Me.rcTabelle = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.badcTblDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem
        Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rsbMitgliedsart = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcControls = New DevExpress.XtraEditors.GroupControl()
        Me.uctTabelleNummer = New ObraBex.ucText()
        Me.uccTabelleUnzulassig = New ObraBex.ucCheckbox()
        Me.ucnTabelleLDNR = New ObraBex.ucNumber()
        Me.ucnTabelleID = New ObraBex.ucNumber()
        Me.uctTabelleLang = New ObraBex.ucText()
        Me.uctTabelleKurz = New ObraBex.ucText()
        Me.uccTabelleStandart = New ObraBex.ucCheckbox()
        Me.gcData = New DevExpress.XtraGrid.GridControl()
        Me.gvData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.mvvmContext = New DevExpress.Utils.MVVM.MVVMContext(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        CType(Me.rcTabelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcTblDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls.SuspendLayout()
        CType(Me.gcData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mvvmContext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcTabelle
        '
        Me.rcTabelle.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcTabelle.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcTabelle.Controller = Me.badcTblDx
        Me.rcTabelle.ExpandCollapseItem.Id = 0
        Me.rcTabelle.Images = Me.svgImageSmall
        Me.rcTabelle.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcTabelle.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiPrintPreview, Me.bbiExport, Me.bbiClose, Me.bbiExportToHTML, Me.bbiExportToXLSX, Me.bbiExportToPDF, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiExportToMHT})
        Me.rcTabelle.LargeImages = Me.svgImageLarge
        Me.rcTabelle.Location = New System.Drawing.Point(0, 0)
        Me.rcTabelle.MaxItemId = 17
        Me.rcTabelle.Name = "rcTabelle"
        Me.rcTabelle.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.rcTabelle.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.rcTabelle.Size = New System.Drawing.Size(756, 162)
        Me.rcTabelle.StatusBar = Me.rsbMitgliedsart
        '
        'badcTblDx
        '
        Me.badcTblDx.PaintStyleName = "Skin"
        Me.badcTblDx.PropertiesBar.AllowLinkLighting = False
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu$"
        Me.bbiNeu.Id = 2
        Me.bbiNeu.ImageOptions.ImageKey = "new"
        Me.bbiNeu.ImageOptions.LargeImageKey = "new"
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 3
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 4
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 5
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen$"
        Me.bbiLoschen.Id = 6
        Me.bbiLoschen.ImageOptions.ImageKey = "actions_trash"
        Me.bbiLoschen.ImageOptions.LargeImageKey = "actions_trash"
        Me.bbiLoschen.Name = "bbiLoschen"
        Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druck Preview$"
        Me.bbiPrintPreview.Id = 7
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
        Me.bbiExport.Id = 8
        Me.bbiExport.ImageOptions.ImageKey = "exportas"
        Me.bbiExport.ImageOptions.LargeImageKey = "exportas"
        Me.bbiExport.Name = "bbiExport"
        '
        'pmExport
        '
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcTabelle
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.Id = 10
        Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "Export to XLSX"
        Me.bbiExportToXLSX.Id = 11
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "Export to PDF"
        Me.bbiExportToPDF.Id = 12
        Me.bbiExportToPDF.ImageOptions.ImageKey = "ExportToPDF"
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text "
        Me.bbiExportToText.Id = 13
        Me.bbiExportToText.ImageOptions.ImageKey = "ExportToTXT"
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "Export to XLS"
        Me.bbiExportToXLS.Id = 14
        Me.bbiExportToXLS.ImageOptions.ImageKey = "ExportToXLS"
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "Export to RTF"
        Me.bbiExportToRTF.Id = 15
        Me.bbiExportToRTF.ImageOptions.ImageKey = "ExportToRTF"
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.Id = 16
        Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 9
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        Me.bbiClose.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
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
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'rsbMitgliedsart
        '
        Me.rsbMitgliedsart.Location = New System.Drawing.Point(0, 477)
        Me.rsbMitgliedsart.Name = "rsbMitgliedsart"
        Me.rsbMitgliedsart.Ribbon = Me.rcTabelle
        Me.rsbMitgliedsart.Size = New System.Drawing.Size(756, 26)
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcControls)
        Me.gcForm.Controls.Add(Me.gcData)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 162)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(756, 315)
        Me.gcForm.TabIndex = 48
        Me.gcForm.Text = "GroupControl1"
        '
        'gcControls
        '
        Me.gcControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls.Controls.Add(Me.uctTabelleNummer)
        Me.gcControls.Controls.Add(Me.uccTabelleUnzulassig)
        Me.gcControls.Controls.Add(Me.ucnTabelleLDNR)
        Me.gcControls.Controls.Add(Me.ucnTabelleID)
        Me.gcControls.Controls.Add(Me.uctTabelleLang)
        Me.gcControls.Controls.Add(Me.uctTabelleKurz)
        Me.gcControls.Controls.Add(Me.uccTabelleStandart)
        Me.gcControls.Location = New System.Drawing.Point(5, 215)
        Me.gcControls.Name = "gcControls"
        Me.gcControls.ShowCaption = False
        Me.gcControls.Size = New System.Drawing.Size(746, 93)
        Me.gcControls.TabIndex = 48
        Me.gcControls.Text = "GroupControl1"
        '
        'uctTabelleNummer
        '
        Me.uctTabelleNummer.Location = New System.Drawing.Point(5, 25)
        Me.uctTabelleNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTabelleNummer.Name = "uctTabelleNummer"
        Me.uctTabelleNummer.Size = New System.Drawing.Size(340, 20)
        Me.uctTabelleNummer.TabIndex = 8
        Me.uctTabelleNummer.ValueCaption = "Nummer$"
        Me.uctTabelleNummer.ValueMaxLenght = 2
        '
        'uccTabelleUnzulassig
        '
        Me.uccTabelleUnzulassig.Location = New System.Drawing.Point(345, 45)
        Me.uccTabelleUnzulassig.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTabelleUnzulassig.Name = "uccTabelleUnzulassig"
        Me.uccTabelleUnzulassig.Size = New System.Drawing.Size(340, 20)
        Me.uccTabelleUnzulassig.TabIndex = 13
        Me.uccTabelleUnzulassig.ValueCaption = "Unzülassig$"
        Me.uccTabelleUnzulassig.ValueEnabled = False
        '
        'ucnTabelleLDNR
        '
        Me.ucnTabelleLDNR.Location = New System.Drawing.Point(345, 5)
        Me.ucnTabelleLDNR.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnTabelleLDNR.Name = "ucnTabelleLDNR"
        Me.ucnTabelleLDNR.Size = New System.Drawing.Size(340, 20)
        Me.ucnTabelleLDNR.TabIndex = 11
        Me.ucnTabelleLDNR.ValueCaption = "LDNR$"
        Me.ucnTabelleLDNR.ValueSize = 4
        '
        'ucnTabelleID
        '
        Me.ucnTabelleID.Location = New System.Drawing.Point(5, 5)
        Me.ucnTabelleID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnTabelleID.Name = "ucnTabelleID"
        Me.ucnTabelleID.Size = New System.Drawing.Size(340, 20)
        Me.ucnTabelleID.TabIndex = 7
        Me.ucnTabelleID.ValueCaption = "ID$"
        Me.ucnTabelleID.ValueRequired = True
        Me.ucnTabelleID.ValueSize = 9
        '
        'uctTabelleLang
        '
        Me.uctTabelleLang.Location = New System.Drawing.Point(5, 65)
        Me.uctTabelleLang.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTabelleLang.Name = "uctTabelleLang"
        Me.uctTabelleLang.Size = New System.Drawing.Size(340, 20)
        Me.uctTabelleLang.TabIndex = 10
        Me.uctTabelleLang.ValueCaption = "Lang$"
        Me.uctTabelleLang.ValueMaxLenght = 10
        Me.uctTabelleLang.ValueSizeLong = True
        '
        'uctTabelleKurz
        '
        Me.uctTabelleKurz.Location = New System.Drawing.Point(5, 45)
        Me.uctTabelleKurz.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTabelleKurz.Name = "uctTabelleKurz"
        Me.uctTabelleKurz.Size = New System.Drawing.Size(340, 20)
        Me.uctTabelleKurz.TabIndex = 9
        Me.uctTabelleKurz.ValueCaption = "Kurz$"
        Me.uctTabelleKurz.ValueMaxLenght = 5
        Me.uctTabelleKurz.ValueSizeLong = True
        '
        'uccTabelleStandart
        '
        Me.uccTabelleStandart.Location = New System.Drawing.Point(345, 25)
        Me.uccTabelleStandart.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTabelleStandart.Name = "uccTabelleStandart"
        Me.uccTabelleStandart.Size = New System.Drawing.Size(340, 20)
        Me.uccTabelleStandart.TabIndex = 12
        Me.uccTabelleStandart.ValueCaption = "Standart$"
        Me.uccTabelleStandart.ValueEnabled = False
        '
        'gcData
        '
        Me.gcData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcData.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcData.Location = New System.Drawing.Point(5, 5)
        Me.gcData.MainView = Me.gvData
        Me.gcData.Name = "gcData"
        Me.gcData.Size = New System.Drawing.Size(746, 205)
        Me.gcData.TabIndex = 46
        Me.gcData.UseEmbeddedNavigator = True
        Me.gcData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvData})
        '
        'gvData
        '
        Me.gvData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvData.GridControl = Me.gcData
        Me.gvData.Name = "gvData"
        Me.gvData.OptionsBehavior.Editable = False
        Me.gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvData.OptionsView.ShowGroupPanel = False
        '
        'mvvmContext
        '
        Me.mvvmContext.ContainerControl = Me
        Me.mvvmContext.ViewModelType = GetType(T_TableItemUni_ViewModel)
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
        'F_A_T_TableUni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 503)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rsbMitgliedsart)
        Me.Controls.Add(Me.rcTabelle)
        Me.IconOptions.Icon = CType(resources.GetObject("F_A_T_TableUni.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(744, 497)
        Me.Name = "F_A_T_TableUni"
        Me.Ribbon = Me.rcTabelle
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.rsbMitgliedsart
        Me.Text = "Table$"
        CType(Me.rcTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcTblDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls.ResumeLayout(False)
        CType(Me.gcData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mvvmContext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
