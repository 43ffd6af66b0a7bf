Partial Class F_Lager_Kopf
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badc = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichernClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.sbAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.gcLagerKopf = New DevExpress.XtraEditors.GroupControl()
        Me.ucdDatum = New ObraBex.ucDate()
        Me.uctLager = New ObraBex.ucText()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.sbDel = New DevExpress.XtraEditors.SimpleButton()
        Me.gcReltable = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelAdr5 = New ObraBex.ucHelp()
        Me.uchRelAdr4 = New ObraBex.ucHelp()
        Me.uchRelAdr3 = New ObraBex.ucHelp()
        Me.uchRelAdr2 = New ObraBex.ucHelp()
        Me.uchRelAdr1 = New ObraBex.ucHelp()
        Me.uccFreiBit5 = New ObraBex.ucCheckbox()
        Me.uchRelTable5 = New ObraBex.ucHelp()
        Me.uccFreiBit4 = New ObraBex.ucCheckbox()
        Me.uchRelTable4 = New ObraBex.ucHelp()
        Me.uccFreiBit3 = New ObraBex.ucCheckbox()
        Me.uchRelTable3 = New ObraBex.ucHelp()
        Me.uccFreiBit2 = New ObraBex.ucCheckbox()
        Me.uchRelTable2 = New ObraBex.ucHelp()
        Me.uccFreiBit1 = New ObraBex.ucCheckbox()
        Me.uchRelTable1 = New ObraBex.ucHelp()
        Me.ucnFreiNum5 = New ObraBex.ucNumber()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        Me.ucnFreiNum4 = New ObraBex.ucNumber()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucnFreiNum3 = New ObraBex.ucNumber()
        Me.ucdFreiDatum3 = New ObraBex.ucDate()
        Me.ucnFreiNum2 = New ObraBex.ucNumber()
        Me.ucdFreiDatum4 = New ObraBex.ucDate()
        Me.ucnFreiNum1 = New ObraBex.ucNumber()
        Me.ucdFreiDatum5 = New ObraBex.ucDate()
        Me.uctFreiText5 = New ObraBex.ucText()
        Me.uctFreiText1 = New ObraBex.ucText()
        Me.uctFreiText4 = New ObraBex.ucText()
        Me.uctFreiText2 = New ObraBex.ucText()
        Me.uctFreiText3 = New ObraBex.ucText()
        Me.gcLager = New DevExpress.XtraGrid.GridControl()
        Me.gvLager = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcLagerKopf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLagerKopf.SuspendLayout()
        CType(Me.gcReltable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcReltable.SuspendLayout()
        CType(Me.gcLager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = My.Resources.Images.NG
        Me.RibbonControl.Controller = Me.badc
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Images = Me.svgImageSmall
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiSpeichernClose, Me.bbiAbbrechen, Me.bbiClose, Me.bbiPrintPreview, Me.bbiExport, Me.bbiExportToPDF, Me.bbiExportToXLSX, Me.bbiExportToHTML, Me.bbiExportToText, Me.bbiExportToMHT, Me.bbiExportToXLS, Me.bbiExportToRTF})
        Me.RibbonControl.LargeImages = Me.svgImageLarge
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.RibbonControl.Size = New System.Drawing.Size(714, 162)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'badc
        '
        Me.badc.PaintStyleName = "Skin"
        Me.badc.PropertiesBar.AllowLinkLighting = False
        Me.badc.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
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
        '
        'bbiSpeichernClose
        '
        Me.bbiSpeichernClose.Caption = "Speichern und Schließen$"
        Me.bbiSpeichernClose.Id = 3
        Me.bbiSpeichernClose.ImageOptions.ImageKey = "saveandclose"
        Me.bbiSpeichernClose.ImageOptions.LargeImageKey = "saveandclose"
        Me.bbiSpeichernClose.Name = "bbiSpeichernClose"
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 4
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 5
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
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
        Me.pmExport.ItemLinks.Add(Me.bbiExportToPDF)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLSX)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToHTML)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToText)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToMHT)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToXLS)
        Me.pmExport.ItemLinks.Add(Me.bbiExportToRTF)
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.RibbonControl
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
        Me.bbiExportToXLSX.Id = 10
        Me.bbiExportToXLSX.ImageOptions.ImageKey = "ExportToXLSX"
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "Export to HTML"
        Me.bbiExportToHTML.Id = 11
        Me.bbiExportToHTML.ImageOptions.ImageKey = "ExportToHTML"
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Export to Text"
        Me.bbiExportToText.Id = 12
        Me.bbiExportToText.ImageOptions.ImageKey = "cellsautoheight"
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "Export to MHT"
        Me.bbiExportToMHT.Id = 13
        Me.bbiExportToMHT.ImageOptions.ImageKey = "ExportToMHT"
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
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
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgClose
        '
        Me.rpgClose.AllowTextClipping = False
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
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
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 808)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(714, 26)
        '
        'sbAdd
        '
        Me.sbAdd.Location = New System.Drawing.Point(5, 615)
        Me.sbAdd.Name = "sbAdd"
        Me.sbAdd.Size = New System.Drawing.Size(75, 25)
        Me.sbAdd.TabIndex = 1418
        Me.sbAdd.Text = "Hinzufugen$"
        '
        'gcLagerKopf
        '
        Me.gcLagerKopf.Controls.Add(Me.ucdDatum)
        Me.gcLagerKopf.Controls.Add(Me.uctLager)
        Me.gcLagerKopf.Controls.Add(Me.ucrBemerkung)
        Me.gcLagerKopf.Location = New System.Drawing.Point(5, 165)
        Me.gcLagerKopf.Name = "gcLagerKopf"
        Me.gcLagerKopf.ShowCaption = False
        Me.gcLagerKopf.Size = New System.Drawing.Size(700, 125)
        Me.gcLagerKopf.TabIndex = 1415
        Me.gcLagerKopf.Text = "GroupControl1"
        '
        'ucdDatum
        '
        Me.ucdDatum.Location = New System.Drawing.Point(350, 5)
        Me.ucdDatum.Name = "ucdDatum"
        Me.ucdDatum.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatum.TabIndex = 4
        Me.ucdDatum.Value = ""
        Me.ucdDatum.ValueCaption = "Datum-Erstellung$"
        Me.ucdDatum.ValueLongVisible = False
        Me.ucdDatum.ValueRequired = True
        '
        'uctLager
        '
        Me.uctLager.Location = New System.Drawing.Point(5, 10)
        Me.uctLager.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLager.Name = "uctLager"
        Me.uctLager.Size = New System.Drawing.Size(340, 20)
        Me.uctLager.TabIndex = 2
        Me.uctLager.TabStop = False
        Me.uctLager.ValueCaption = "Zugangslager$"
        Me.uctLager.ValueLock = True
        Me.uctLager.ValueMaxLenght = 100
        Me.uctLager.ValueRequired = True
        Me.uctLager.ValueSizeLong = True
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 35)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(690, 85)
        Me.ucrBemerkung.TabIndex = 18
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 200
        '
        'sbDel
        '
        Me.sbDel.Location = New System.Drawing.Point(90, 615)
        Me.sbDel.Name = "sbDel"
        Me.sbDel.Size = New System.Drawing.Size(75, 25)
        Me.sbDel.TabIndex = 1419
        Me.sbDel.Text = "Loschen$"
        '
        'gcReltable
        '
        Me.gcReltable.Controls.Add(Me.uchRelAdr5)
        Me.gcReltable.Controls.Add(Me.uchRelAdr4)
        Me.gcReltable.Controls.Add(Me.uchRelAdr3)
        Me.gcReltable.Controls.Add(Me.uchRelAdr2)
        Me.gcReltable.Controls.Add(Me.uchRelAdr1)
        Me.gcReltable.Controls.Add(Me.uccFreiBit5)
        Me.gcReltable.Controls.Add(Me.uchRelTable5)
        Me.gcReltable.Controls.Add(Me.uccFreiBit4)
        Me.gcReltable.Controls.Add(Me.uchRelTable4)
        Me.gcReltable.Controls.Add(Me.uccFreiBit3)
        Me.gcReltable.Controls.Add(Me.uchRelTable3)
        Me.gcReltable.Controls.Add(Me.uccFreiBit2)
        Me.gcReltable.Controls.Add(Me.uchRelTable2)
        Me.gcReltable.Controls.Add(Me.uccFreiBit1)
        Me.gcReltable.Controls.Add(Me.uchRelTable1)
        Me.gcReltable.Controls.Add(Me.ucnFreiNum5)
        Me.gcReltable.Controls.Add(Me.ucdFreiDatum1)
        Me.gcReltable.Controls.Add(Me.ucnFreiNum4)
        Me.gcReltable.Controls.Add(Me.ucdFreiDatum2)
        Me.gcReltable.Controls.Add(Me.ucnFreiNum3)
        Me.gcReltable.Controls.Add(Me.ucdFreiDatum3)
        Me.gcReltable.Controls.Add(Me.ucnFreiNum2)
        Me.gcReltable.Controls.Add(Me.ucdFreiDatum4)
        Me.gcReltable.Controls.Add(Me.ucnFreiNum1)
        Me.gcReltable.Controls.Add(Me.ucdFreiDatum5)
        Me.gcReltable.Controls.Add(Me.uctFreiText5)
        Me.gcReltable.Controls.Add(Me.uctFreiText1)
        Me.gcReltable.Controls.Add(Me.uctFreiText4)
        Me.gcReltable.Controls.Add(Me.uctFreiText2)
        Me.gcReltable.Controls.Add(Me.uctFreiText3)
        Me.gcReltable.Location = New System.Drawing.Point(5, 295)
        Me.gcReltable.Name = "gcReltable"
        Me.gcReltable.ShowCaption = False
        Me.gcReltable.Size = New System.Drawing.Size(700, 310)
        Me.gcReltable.TabIndex = 1416
        Me.gcReltable.Text = "GroupControl1"
        '
        'uchRelAdr5
        '
        Me.uchRelAdr5.Location = New System.Drawing.Point(350, 85)
        Me.uchRelAdr5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelAdr5.Name = "uchRelAdr5"
        Me.uchRelAdr5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelAdr5.TabIndex = 18
        Me.uchRelAdr5.ValueCaption = "RelADR5$"
        Me.uchRelAdr5.valueDataTableSQL = Nothing
        Me.uchRelAdr5.ValueModel = Nothing
        '
        'uchRelAdr4
        '
        Me.uchRelAdr4.Location = New System.Drawing.Point(350, 65)
        Me.uchRelAdr4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelAdr4.Name = "uchRelAdr4"
        Me.uchRelAdr4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelAdr4.TabIndex = 17
        Me.uchRelAdr4.ValueCaption = "RelADR4$"
        Me.uchRelAdr4.valueDataTableSQL = Nothing
        Me.uchRelAdr4.ValueModel = Nothing
        '
        'uchRelAdr3
        '
        Me.uchRelAdr3.Location = New System.Drawing.Point(350, 45)
        Me.uchRelAdr3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelAdr3.Name = "uchRelAdr3"
        Me.uchRelAdr3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelAdr3.TabIndex = 16
        Me.uchRelAdr3.ValueCaption = "RelADR3$"
        Me.uchRelAdr3.valueDataTableSQL = Nothing
        Me.uchRelAdr3.ValueModel = Nothing
        '
        'uchRelAdr2
        '
        Me.uchRelAdr2.Location = New System.Drawing.Point(350, 25)
        Me.uchRelAdr2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelAdr2.Name = "uchRelAdr2"
        Me.uchRelAdr2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelAdr2.TabIndex = 15
        Me.uchRelAdr2.ValueCaption = "RelADR2$"
        Me.uchRelAdr2.valueDataTableSQL = Nothing
        Me.uchRelAdr2.ValueModel = Nothing
        '
        'uchRelAdr1
        '
        Me.uchRelAdr1.Location = New System.Drawing.Point(350, 5)
        Me.uchRelAdr1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelAdr1.Name = "uchRelAdr1"
        Me.uchRelAdr1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelAdr1.TabIndex = 14
        Me.uchRelAdr1.ValueCaption = "RelADR1$"
        Me.uchRelAdr1.valueDataTableSQL = Nothing
        Me.uchRelAdr1.ValueModel = Nothing
        '
        'uccFreiBit5
        '
        Me.uccFreiBit5.Location = New System.Drawing.Point(350, 285)
        Me.uccFreiBit5.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5.Name = "uccFreiBit5"
        Me.uccFreiBit5.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit5.TabIndex = 28
        Me.uccFreiBit5.ValueCaption = "Freibit5$"
        Me.uccFreiBit5.ValueLongVisible = False
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(5, 85)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 4
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(350, 265)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4.TabIndex = 27
        Me.uccFreiBit4.ValueCaption = "Freibit4$"
        Me.uccFreiBit4.ValueLongVisible = False
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(5, 65)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 3
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(350, 245)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 26
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(5, 45)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 2
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(350, 225)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 25
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(5, 25)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 1
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(350, 205)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 24
        Me.uccFreiBit1.ValueCaption = "Freihäkchen LAG1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(5, 5)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 0
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(350, 185)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum5.TabIndex = 23
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(5, 105)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum1.TabIndex = 5
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(350, 165)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum4.TabIndex = 22
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueMinus = True
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(5, 125)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum2.TabIndex = 6
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(350, 145)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum3.TabIndex = 21
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(5, 145)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum3.TabIndex = 7
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(350, 125)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum2.TabIndex = 20
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(5, 165)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum4.TabIndex = 8
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(350, 105)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum1.TabIndex = 19
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueMinus = True
        Me.ucnFreiNum1.ValueThousandSeparator = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(5, 185)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(340, 20)
        Me.ucdFreiDatum5.TabIndex = 9
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(5, 285)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 42
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(5, 205)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 10
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(5, 265)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 13
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(5, 225)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 11
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(5, 245)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 12
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'gcLager
        '
        Me.gcLager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLager.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcLager.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLager.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLager.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLager.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcLager.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcLager.Location = New System.Drawing.Point(5, 645)
        Me.gcLager.MainView = Me.gvLager
        Me.gcLager.Name = "gcLager"
        Me.gcLager.Size = New System.Drawing.Size(701, 155)
        Me.gcLager.TabIndex = 1417
        Me.gcLager.UseEmbeddedNavigator = True
        Me.gcLager.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLager})
        '
        'gvLager
        '
        Me.gvLager.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLager.GridControl = Me.gcLager
        Me.gvLager.Name = "gvLager"
        Me.gvLager.OptionsBehavior.Editable = False
        Me.gvLager.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLager.OptionsView.ColumnAutoWidth = False
        Me.gvLager.OptionsView.ShowGroupPanel = False
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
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
        'F_Lager_Kopf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 834)
        Me.Controls.Add(Me.sbAdd)
        Me.Controls.Add(Me.gcLagerKopf)
        Me.Controls.Add(Me.sbDel)
        Me.Controls.Add(Me.gcReltable)
        Me.Controls.Add(Me.gcLager)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.IconOptions.Image = My.Resources.Images.NG
        Me.MinimizeBox = False
        Me.Name = "F_Lager_Kopf"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Buchung$"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLagerKopf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLagerKopf.ResumeLayout(False)
        CType(Me.gcReltable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcReltable.ResumeLayout(False)
        CType(Me.gcLager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
