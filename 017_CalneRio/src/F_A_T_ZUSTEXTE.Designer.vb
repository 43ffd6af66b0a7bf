' Designer of F_A_T_ZUSTEXTE (the additional texts' master table): the repo holds none, so it is written here from
' the fields that F_A_T_ZUSTEXTE.Run.vb declares and the items its handlers name, laid out plainly like F_A_T_KLST's.
Partial Class F_A_T_ZUSTEXTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcZusText As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbZusText As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.rcZusText = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiLoschen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLSX = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToText = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToXLS = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportToMHT = New DevExpress.XtraBars.BarButtonItem()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpExport = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rsbZusText = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.ucnID = New ObraBex.ucNumber()
        Me.uctNummer = New ObraBex.ucText()
        Me.uctKurz = New ObraBex.ucText()
        Me.uctLang = New ObraBex.ucText()
        Me.ucnLDNR = New ObraBex.ucNumber()
        Me.uchACL = New ObraBex.ucHelp()
        Me.uchModule = New ObraBex.ucHelp()
        Me.uccStandart = New ObraBex.ucCheckbox()
        Me.uccUnzulassig = New ObraBex.ucCheckbox()
        Me.uccFurZustext1 = New ObraBex.ucCheckbox()
        Me.uccFurZustext2 = New ObraBex.ucCheckbox()
        Me.uccGlobal = New ObraBex.ucCheckbox()
        Me.lcAdrKat = New DevExpress.XtraEditors.LabelControl()
        Me.clbc = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.gcZusText = New DevExpress.XtraGrid.GridControl()
        Me.gvZusText = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lbcTextbausteine = New DevExpress.XtraEditors.ListBoxControl()
        Me.recRich = New DevExpress.XtraRichEdit.RichEditControl()
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        CType(Me.rcZusText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clbc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcZusText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvZusText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbcTextbausteine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcZusText
        '
        Me.rcZusText.Images = Me.svgImageSmall
        Me.rcZusText.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcZusText.ExpandCollapseItem, Me.bbiNeu, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiLoschen, Me.bbiPrintPreview, Me.bbiExport, Me.bbiClose, Me.bbiExportToHTML, Me.bbiExportToXLSX, Me.bbiExportToPDF, Me.bbiExportToText, Me.bbiExportToXLS, Me.bbiExportToRTF, Me.bbiExportToMHT})
        Me.rcZusText.LargeImages = Me.svgImageLarge
        Me.rcZusText.Location = New System.Drawing.Point(0, 0)
        Me.rcZusText.Name = "rcZusText"
        Me.rcZusText.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu, Me.rpExport})
        Me.rcZusText.Size = New System.Drawing.Size(1000, 162)
        Me.rcZusText.StatusBar = Me.rsbZusText
        '
        'bbiNeu
        '
        Me.bbiNeu.Caption = "Neu$"
        Me.bbiNeu.Id = 1
        Me.bbiNeu.Name = "bbiNeu"
        Me.bbiNeu.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 2
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        Me.bbiBearbeiten.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.Id = 3
        Me.bbiSpeichern.Name = "bbiSpeichern"
        Me.bbiSpeichern.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 4
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        Me.bbiAbbrechen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiLoschen
        '
        Me.bbiLoschen.Caption = "Löschen$"
        Me.bbiLoschen.Id = 5
        Me.bbiLoschen.Name = "bbiLoschen"
        Me.bbiLoschen.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'bbiPrintPreview
        '
        Me.bbiPrintPreview.Caption = "Druckvorschau$"
        Me.bbiPrintPreview.Id = 6
        Me.bbiPrintPreview.Name = "bbiPrintPreview"
        '
        'bbiExport
        '
        Me.bbiExport.Caption = "Export$"
        Me.bbiExport.Id = 7
        Me.bbiExport.Name = "bbiExport"
        Me.bbiExport.ActAsDropDown = True
        Me.bbiExport.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiExport.DropDownControl = Me.pmExport
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 8
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiExportToHTML
        '
        Me.bbiExportToHTML.Caption = "HTML"
        Me.bbiExportToHTML.Id = 9
        Me.bbiExportToHTML.Name = "bbiExportToHTML"
        '
        'bbiExportToXLSX
        '
        Me.bbiExportToXLSX.Caption = "XLSX"
        Me.bbiExportToXLSX.Id = 10
        Me.bbiExportToXLSX.Name = "bbiExportToXLSX"
        '
        'bbiExportToPDF
        '
        Me.bbiExportToPDF.Caption = "PDF"
        Me.bbiExportToPDF.Id = 11
        Me.bbiExportToPDF.Name = "bbiExportToPDF"
        '
        'bbiExportToText
        '
        Me.bbiExportToText.Caption = "Text"
        Me.bbiExportToText.Id = 12
        Me.bbiExportToText.Name = "bbiExportToText"
        '
        'bbiExportToXLS
        '
        Me.bbiExportToXLS.Caption = "XLS"
        Me.bbiExportToXLS.Id = 13
        Me.bbiExportToXLS.Name = "bbiExportToXLS"
        '
        'bbiExportToRTF
        '
        Me.bbiExportToRTF.Caption = "RTF"
        Me.bbiExportToRTF.Id = 14
        Me.bbiExportToRTF.Name = "bbiExportToRTF"
        '
        'bbiExportToMHT
        '
        Me.bbiExportToMHT.Caption = "MHT"
        Me.bbiExportToMHT.Id = 15
        Me.bbiExportToMHT.Name = "bbiExportToMHT"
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
        Me.pmExport.Name = "pmExport"
        Me.pmExport.Ribbon = Me.rcZusText
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Stammdaten$"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Export$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Schließen$"
        '
        'rpgExport
        '
        Me.rpgExport.ItemLinks.Add(Me.bbiPrintPreview)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Export$"
        Me.rpgExport.ShowCaptionButton = True
        '
        'rsbZusText
        '
        Me.rsbZusText.Location = New System.Drawing.Point(0, 676)
        Me.rsbZusText.Name = "rsbZusText"
        Me.rsbZusText.Ribbon = Me.rcZusText
        Me.rsbZusText.Size = New System.Drawing.Size(1000, 24)
        '
        'gcMain
        '
        Me.gcMain.Controls.Add(Me.ucnID)
        Me.gcMain.Controls.Add(Me.uctNummer)
        Me.gcMain.Controls.Add(Me.uctKurz)
        Me.gcMain.Controls.Add(Me.uctLang)
        Me.gcMain.Controls.Add(Me.ucnLDNR)
        Me.gcMain.Controls.Add(Me.uchACL)
        Me.gcMain.Controls.Add(Me.uchModule)
        Me.gcMain.Controls.Add(Me.uccStandart)
        Me.gcMain.Controls.Add(Me.uccUnzulassig)
        Me.gcMain.Controls.Add(Me.uccFurZustext1)
        Me.gcMain.Controls.Add(Me.uccFurZustext2)
        Me.gcMain.Controls.Add(Me.uccGlobal)
        Me.gcMain.Controls.Add(Me.lcAdrKat)
        Me.gcMain.Controls.Add(Me.clbc)
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcMain.Location = New System.Drawing.Point(0, 162)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.Size = New System.Drawing.Size(1000, 175)
        Me.gcMain.TabIndex = 1
        Me.gcMain.Text = "Zusatztext$"
        '
        'ucnID
        '
        Me.ucnID.Location = New System.Drawing.Point(5, 25)
        Me.ucnID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnID.Name = "ucnID"
        Me.ucnID.Size = New System.Drawing.Size(340, 20)
        Me.ucnID.TabIndex = 0
        Me.ucnID.ValueCaption = "ID$"
        '
        'uctNummer
        '
        Me.uctNummer.Location = New System.Drawing.Point(5, 45)
        Me.uctNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummer.Name = "uctNummer"
        Me.uctNummer.Size = New System.Drawing.Size(340, 20)
        Me.uctNummer.TabIndex = 1
        Me.uctNummer.ValueCaption = "Nummer$"
        '
        'uctKurz
        '
        Me.uctKurz.Location = New System.Drawing.Point(5, 65)
        Me.uctKurz.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKurz.Name = "uctKurz"
        Me.uctKurz.Size = New System.Drawing.Size(340, 20)
        Me.uctKurz.TabIndex = 2
        Me.uctKurz.ValueCaption = "Kurz$"
        '
        'uctLang
        '
        Me.uctLang.Location = New System.Drawing.Point(5, 85)
        Me.uctLang.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLang.Name = "uctLang"
        Me.uctLang.Size = New System.Drawing.Size(340, 20)
        Me.uctLang.TabIndex = 3
        Me.uctLang.ValueCaption = "Lang$"
        '
        'ucnLDNR
        '
        Me.ucnLDNR.Location = New System.Drawing.Point(5, 105)
        Me.ucnLDNR.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLDNR.Name = "ucnLDNR"
        Me.ucnLDNR.Size = New System.Drawing.Size(340, 20)
        Me.ucnLDNR.TabIndex = 4
        Me.ucnLDNR.ValueCaption = "LDNR$"
        '
        'uchACL
        '
        Me.uchACL.Location = New System.Drawing.Point(5, 125)
        Me.uchACL.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACL.Name = "uchACL"
        Me.uchACL.Size = New System.Drawing.Size(340, 20)
        Me.uchACL.TabIndex = 5
        Me.uchACL.ValueCaption = "Organisation$"
        '
        'uchModule
        '
        Me.uchModule.Location = New System.Drawing.Point(5, 145)
        Me.uchModule.Margin = New System.Windows.Forms.Padding(0)
        Me.uchModule.Name = "uchModule"
        Me.uchModule.Size = New System.Drawing.Size(340, 20)
        Me.uchModule.TabIndex = 6
        Me.uchModule.ValueCaption = "Modul$"
        '
        'uccStandart
        '
        Me.uccStandart.Location = New System.Drawing.Point(345, 25)
        Me.uccStandart.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStandart.Name = "uccStandart"
        Me.uccStandart.Size = New System.Drawing.Size(340, 20)
        Me.uccStandart.TabIndex = 7
        Me.uccStandart.ValueCaption = "Standart$"
        '
        'uccUnzulassig
        '
        Me.uccUnzulassig.Location = New System.Drawing.Point(345, 45)
        Me.uccUnzulassig.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnzulassig.Name = "uccUnzulassig"
        Me.uccUnzulassig.Size = New System.Drawing.Size(340, 20)
        Me.uccUnzulassig.TabIndex = 8
        Me.uccUnzulassig.ValueCaption = "Unzulässig$"
        '
        'uccFurZustext1
        '
        Me.uccFurZustext1.Location = New System.Drawing.Point(345, 65)
        Me.uccFurZustext1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFurZustext1.Name = "uccFurZustext1"
        Me.uccFurZustext1.Size = New System.Drawing.Size(340, 20)
        Me.uccFurZustext1.TabIndex = 9
        Me.uccFurZustext1.ValueCaption = "Für Zusatztext 1$"
        '
        'uccFurZustext2
        '
        Me.uccFurZustext2.Location = New System.Drawing.Point(345, 85)
        Me.uccFurZustext2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFurZustext2.Name = "uccFurZustext2"
        Me.uccFurZustext2.Size = New System.Drawing.Size(340, 20)
        Me.uccFurZustext2.TabIndex = 10
        Me.uccFurZustext2.ValueCaption = "Für Zusatztext 2$"
        '
        'uccGlobal
        '
        Me.uccGlobal.Location = New System.Drawing.Point(345, 105)
        Me.uccGlobal.Margin = New System.Windows.Forms.Padding(0)
        Me.uccGlobal.Name = "uccGlobal"
        Me.uccGlobal.Size = New System.Drawing.Size(340, 20)
        Me.uccGlobal.TabIndex = 11
        Me.uccGlobal.ValueCaption = "Global$"
        '
        'lcAdrKat
        '
        Me.lcAdrKat.Location = New System.Drawing.Point(690, 25)
        Me.lcAdrKat.Name = "lcAdrKat"
        Me.lcAdrKat.Size = New System.Drawing.Size(300, 13)
        Me.lcAdrKat.Text = "Adresskategorien$"
        '
        'clbc
        '
        Me.clbc.Location = New System.Drawing.Point(690, 45)
        Me.clbc.Name = "clbc"
        Me.clbc.Size = New System.Drawing.Size(300, 120)
        Me.clbc.TabIndex = 12
        '
        'gcZusText
        '
        Me.gcZusText.Dock = System.Windows.Forms.DockStyle.Left
        Me.gcZusText.Location = New System.Drawing.Point(0, 337)
        Me.gcZusText.MainView = Me.gvZusText
        Me.gcZusText.Name = "gcZusText"
        Me.gcZusText.Size = New System.Drawing.Size(400, 339)
        Me.gcZusText.TabIndex = 2
        Me.gcZusText.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvZusText})
        '
        'gvZusText
        '
        Me.gvZusText.GridControl = Me.gcZusText
        Me.gvZusText.Name = "gvZusText"
        Me.gvZusText.OptionsBehavior.Editable = False
        '
        'lbcTextbausteine
        '
        Me.lbcTextbausteine.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbcTextbausteine.Location = New System.Drawing.Point(800, 337)
        Me.lbcTextbausteine.Name = "lbcTextbausteine"
        Me.lbcTextbausteine.Size = New System.Drawing.Size(200, 339)
        Me.lbcTextbausteine.TabIndex = 4
        '
        'recRich
        '
        Me.recRich.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recRich.Location = New System.Drawing.Point(400, 337)
        Me.recRich.Name = "recRich"
        Me.recRich.Size = New System.Drawing.Size(400, 339)
        Me.recRich.TabIndex = 3
        '
        'F_A_T_ZUSTEXTE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.recRich)
        Me.Controls.Add(Me.lbcTextbausteine)
        Me.Controls.Add(Me.gcZusText)
        Me.Controls.Add(Me.gcMain)
        Me.Controls.Add(Me.rsbZusText)
        Me.Controls.Add(Me.rcZusText)
        Me.Name = "F_A_T_ZUSTEXTE"
        Me.Ribbon = Me.rcZusText
        Me.StatusBar = Me.rsbZusText
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zusatztexte$"
        CType(Me.rcZusText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clbc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcZusText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvZusText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbcTextbausteine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
