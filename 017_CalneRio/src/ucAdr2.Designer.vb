<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucAdr2
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.gcAdresse2 = New DevExpress.XtraEditors.GroupControl()
        Me.uccMSPO = New ObraBex.ucCheckbox()
        Me.gcKartendarstellung = New DevExpress.XtraEditors.GroupControl()
        Me.lcFarbeBackground = New DevExpress.XtraEditors.LabelControl()
        Me.cpeFarbeBackground = New DevExpress.XtraEditors.ColorPickEdit()
        Me.lcFarbeText = New DevExpress.XtraEditors.LabelControl()
        Me.cpeFarbeText = New DevExpress.XtraEditors.ColorPickEdit()
        Me.uctSymbol = New ObraBex.ucText()
        Me.gcFiskalvertretung = New DevExpress.XtraEditors.GroupControl()
        Me.gcFiskalvertretungData = New DevExpress.XtraGrid.GridControl()
        Me.gvFiskalvertretungData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.uchLanguage = New ObraBex.ucHelp()
        Me.gcKreditor = New DevExpress.XtraEditors.GroupControl()
        Me.uchLieferart_EK = New ObraBex.ucHelp()
        Me.ucnNettoTageKreditorLong = New DevExpress.XtraEditors.LabelControl()
        Me.ucnSkontoTage1Kreditor = New ObraBex.ucNumber()
        Me.ucnSkonto1Kreditor = New ObraBex.ucNumber()
        Me.ucnSkontoTage2Kreditor = New ObraBex.ucNumber()
        Me.ucnSkonto2Kreditor = New ObraBex.ucNumber()
        Me.ucnNettoTageKreditor = New ObraBex.ucNumber()
        Me.uctFibuKreditorKonto = New ObraBex.ucText()
        Me.uchKontoKreditor = New ObraBex.ucHelp()
        Me.uchZahlartEingang = New ObraBex.ucHelp()
        Me.gcDebitor = New DevExpress.XtraEditors.GroupControl()
        Me.uchLieferart_VK = New ObraBex.ucHelp()
        Me.ucnNettoTageLong = New DevExpress.XtraEditors.LabelControl()
        Me.uctFibuDebitorKonto = New ObraBex.ucText()
        Me.ucnSkontoTage1 = New ObraBex.ucNumber()
        Me.ucnSkonto1 = New ObraBex.ucNumber()
        Me.ucnSkontoTage2 = New ObraBex.ucNumber()
        Me.ucnSkonto2 = New ObraBex.ucNumber()
        Me.ucnNettoTage = New ObraBex.ucNumber()
        Me.uchKontoDebitor = New ObraBex.ucHelp()
        Me.uchZahlartAusgang = New ObraBex.ucHelp()
        Me.uctDUNS_Nr = New ObraBex.ucText()
        Me.uchWahrung = New ObraBex.ucHelp()
        Me.xtcRftInfo = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpRtfKopf = New DevExpress.XtraTab.XtraTabPage()
        Me.recBerichtInfoKopf = New DevExpress.XtraRichEdit.RichEditControl()
        Me.xtpRtfDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.recBerichtInfo = New DevExpress.XtraRichEdit.RichEditControl()
        Me.xtpRtfFuss = New DevExpress.XtraTab.XtraTabPage()
        Me.recBerichtInfoFuss = New DevExpress.XtraRichEdit.RichEditControl()
        Me.ucnNL_Id_Webfirma = New ObraBex.ucNumber()
        Me.uchKatPreise = New ObraBex.ucHelp()
        Me.uchMWST = New ObraBex.ucHelp()
        Me.uctUID_Nr = New ObraBex.ucText()
        Me.uctSteuerNr = New ObraBex.ucText()
        Me.uctNL_Guid_Webfirma = New ObraBex.ucText()
        Me.uccIst_KleinMengen = New ObraBex.ucCheckbox()
        Me.ucdGeburtsDatum = New ObraBex.ucDate()
        Me.uctVOIP = New ObraBex.ucText()
        Me.uctSocialMedia = New ObraBex.ucText()
        Me.uctInternet = New ObraBex.ucText()
        Me.uchNationen_LI = New ObraBex.ucHelp()
        Me.uctORT_LI = New ObraBex.ucText()
        Me.uctPLZ_LI = New ObraBex.ucText()
        Me.uctStrasse_LI = New ObraBex.ucText()
        Me.uctBetriebsnummer = New ObraBex.ucText()
        CType(Me.gcAdresse2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAdresse2.SuspendLayout()
        CType(Me.gcKartendarstellung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKartendarstellung.SuspendLayout()
        CType(Me.cpeFarbeBackground.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpeFarbeText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFiskalvertretung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFiskalvertretung.SuspendLayout()
        CType(Me.gcFiskalvertretungData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFiskalvertretungData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcKreditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcKreditor.SuspendLayout()
        CType(Me.gcDebitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDebitor.SuspendLayout()
        CType(Me.xtcRftInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcRftInfo.SuspendLayout()
        Me.xtpRtfKopf.SuspendLayout()
        Me.xtpRtfDetail.SuspendLayout()
        Me.xtpRtfFuss.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcAdresse2
        '
        Me.gcAdresse2.Controls.Add(Me.uctBetriebsnummer)
        Me.gcAdresse2.Controls.Add(Me.uccMSPO)
        Me.gcAdresse2.Controls.Add(Me.gcKartendarstellung)
        Me.gcAdresse2.Controls.Add(Me.gcFiskalvertretung)
        Me.gcAdresse2.Controls.Add(Me.uchLanguage)
        Me.gcAdresse2.Controls.Add(Me.gcKreditor)
        Me.gcAdresse2.Controls.Add(Me.gcDebitor)
        Me.gcAdresse2.Controls.Add(Me.uctDUNS_Nr)
        Me.gcAdresse2.Controls.Add(Me.uchWahrung)
        Me.gcAdresse2.Controls.Add(Me.xtcRftInfo)
        Me.gcAdresse2.Controls.Add(Me.ucnNL_Id_Webfirma)
        Me.gcAdresse2.Controls.Add(Me.uchKatPreise)
        Me.gcAdresse2.Controls.Add(Me.uchMWST)
        Me.gcAdresse2.Controls.Add(Me.uctUID_Nr)
        Me.gcAdresse2.Controls.Add(Me.uctSteuerNr)
        Me.gcAdresse2.Controls.Add(Me.uctNL_Guid_Webfirma)
        Me.gcAdresse2.Controls.Add(Me.uccIst_KleinMengen)
        Me.gcAdresse2.Controls.Add(Me.ucdGeburtsDatum)
        Me.gcAdresse2.Controls.Add(Me.uctVOIP)
        Me.gcAdresse2.Controls.Add(Me.uctSocialMedia)
        Me.gcAdresse2.Controls.Add(Me.uctInternet)
        Me.gcAdresse2.Controls.Add(Me.uchNationen_LI)
        Me.gcAdresse2.Controls.Add(Me.uctORT_LI)
        Me.gcAdresse2.Controls.Add(Me.uctPLZ_LI)
        Me.gcAdresse2.Controls.Add(Me.uctStrasse_LI)
        Me.gcAdresse2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAdresse2.Location = New System.Drawing.Point(0, 0)
        Me.gcAdresse2.Name = "gcAdresse2"
        Me.gcAdresse2.ShowCaption = False
        Me.gcAdresse2.Size = New System.Drawing.Size(728, 736)
        Me.gcAdresse2.TabIndex = 0
        Me.gcAdresse2.Text = "GroupControl1"
        '
        'uccMSPO
        '
        Me.uccMSPO.Location = New System.Drawing.Point(15, 390)
        Me.uccMSPO.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMSPO.Name = "uccMSPO"
        Me.uccMSPO.Size = New System.Drawing.Size(340, 20)
        Me.uccMSPO.TabIndex = 19
        Me.uccMSPO.ValueCaption = "MSPO$"
        Me.uccMSPO.ValueEnabled = False
        '
        'gcKartendarstellung
        '
        Me.gcKartendarstellung.Controls.Add(Me.lcFarbeBackground)
        Me.gcKartendarstellung.Controls.Add(Me.cpeFarbeBackground)
        Me.gcKartendarstellung.Controls.Add(Me.lcFarbeText)
        Me.gcKartendarstellung.Controls.Add(Me.cpeFarbeText)
        Me.gcKartendarstellung.Controls.Add(Me.uctSymbol)
        Me.gcKartendarstellung.Location = New System.Drawing.Point(5, 415)
        Me.gcKartendarstellung.Name = "gcKartendarstellung"
        Me.gcKartendarstellung.Size = New System.Drawing.Size(355, 90)
        Me.gcKartendarstellung.TabIndex = 19
        Me.gcKartendarstellung.Text = "Kartendarstellung$"
        '
        'lcFarbeBackground
        '
        Me.lcFarbeBackground.Location = New System.Drawing.Point(10, 70)
        Me.lcFarbeBackground.Name = "lcFarbeBackground"
        Me.lcFarbeBackground.Size = New System.Drawing.Size(89, 13)
        Me.lcFarbeBackground.TabIndex = 45
        Me.lcFarbeBackground.Text = "Hintergrundfarbe$"
        '
        'cpeFarbeBackground
        '
        Me.cpeFarbeBackground.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeBackground.Location = New System.Drawing.Point(110, 65)
        Me.cpeFarbeBackground.Name = "cpeFarbeBackground"
        Me.cpeFarbeBackground.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeBackground.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cpeFarbeBackground.Properties.ColorDialogType = DevExpress.XtraEditors.Popup.ColorDialogType.Advanced
        Me.cpeFarbeBackground.Size = New System.Drawing.Size(235, 20)
        Me.cpeFarbeBackground.TabIndex = 2
        '
        'lcFarbeText
        '
        Me.lcFarbeText.Location = New System.Drawing.Point(10, 50)
        Me.lcFarbeText.Name = "lcFarbeText"
        Me.lcFarbeText.Size = New System.Drawing.Size(54, 13)
        Me.lcFarbeText.TabIndex = 43
        Me.lcFarbeText.Text = "Textfarbe$"
        '
        'cpeFarbeText
        '
        Me.cpeFarbeText.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeText.Location = New System.Drawing.Point(110, 45)
        Me.cpeFarbeText.Name = "cpeFarbeText"
        Me.cpeFarbeText.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cpeFarbeText.Properties.ColorDialogType = DevExpress.XtraEditors.Popup.ColorDialogType.Advanced
        Me.cpeFarbeText.Size = New System.Drawing.Size(235, 20)
        Me.cpeFarbeText.TabIndex = 1
        '
        'uctSymbol
        '
        Me.uctSymbol.Location = New System.Drawing.Point(10, 25)
        Me.uctSymbol.Margin = New System.Windows.Forms.Padding(0)
        Me.uctSymbol.Name = "uctSymbol"
        Me.uctSymbol.Size = New System.Drawing.Size(340, 20)
        Me.uctSymbol.TabIndex = 0
        Me.uctSymbol.ValueCaption = "Symbol$"
        Me.uctSymbol.ValueMaxLenght = 0
        Me.uctSymbol.ValueSizeLong = True
        '
        'gcFiskalvertretung
        '
        Me.gcFiskalvertretung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcFiskalvertretung.Controls.Add(Me.gcFiskalvertretungData)
        Me.gcFiskalvertretung.Location = New System.Drawing.Point(5, 515)
        Me.gcFiskalvertretung.Name = "gcFiskalvertretung"
        Me.gcFiskalvertretung.Size = New System.Drawing.Size(718, 90)
        Me.gcFiskalvertretung.TabIndex = 22
        Me.gcFiskalvertretung.Text = "Fiskalvertretung$"
        '
        'gcFiskalvertretungData
        '
        Me.gcFiskalvertretungData.AccessibleDescription = ""
        Me.gcFiskalvertretungData.AllowDrop = True
        Me.gcFiskalvertretungData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFiskalvertretungData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcFiskalvertretungData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcFiskalvertretungData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcFiskalvertretungData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcFiskalvertretungData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcFiskalvertretungData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcFiskalvertretungData.Location = New System.Drawing.Point(2, 23)
        Me.gcFiskalvertretungData.MainView = Me.gvFiskalvertretungData
        Me.gcFiskalvertretungData.Name = "gcFiskalvertretungData"
        Me.gcFiskalvertretungData.Size = New System.Drawing.Size(714, 65)
        Me.gcFiskalvertretungData.TabIndex = 0
        Me.gcFiskalvertretungData.UseEmbeddedNavigator = True
        Me.gcFiskalvertretungData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFiskalvertretungData})
        '
        'gvFiskalvertretungData
        '
        Me.gvFiskalvertretungData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFiskalvertretungData.FooterPanelHeight = 20
        Me.gvFiskalvertretungData.GridControl = Me.gcFiskalvertretungData
        Me.gvFiskalvertretungData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvFiskalvertretungData.Name = "gvFiskalvertretungData"
        Me.gvFiskalvertretungData.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvFiskalvertretungData.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvFiskalvertretungData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvFiskalvertretungData.OptionsBehavior.Editable = False
        Me.gvFiskalvertretungData.OptionsCustomization.AllowColumnMoving = False
        Me.gvFiskalvertretungData.OptionsCustomization.AllowFilter = False
        Me.gvFiskalvertretungData.OptionsCustomization.AllowGroup = False
        Me.gvFiskalvertretungData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvFiskalvertretungData.OptionsCustomization.AllowSort = False
        Me.gvFiskalvertretungData.OptionsFilter.AllowFilterEditor = False
        Me.gvFiskalvertretungData.OptionsFind.AllowFindPanel = False
        Me.gvFiskalvertretungData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvFiskalvertretungData.OptionsLayout.StoreAllOptions = True
        Me.gvFiskalvertretungData.OptionsLayout.StoreAppearance = True
        Me.gvFiskalvertretungData.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvFiskalvertretungData.OptionsMenu.ShowFooterItem = True
        Me.gvFiskalvertretungData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvFiskalvertretungData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvFiskalvertretungData.OptionsPrint.AutoWidth = False
        Me.gvFiskalvertretungData.OptionsPrint.PrintDetails = True
        Me.gvFiskalvertretungData.OptionsPrint.PrintFilterInfo = True
        Me.gvFiskalvertretungData.OptionsPrint.PrintPreview = True
        Me.gvFiskalvertretungData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvFiskalvertretungData.OptionsSelection.MultiSelect = True
        Me.gvFiskalvertretungData.OptionsView.ColumnAutoWidth = False
        Me.gvFiskalvertretungData.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvFiskalvertretungData.OptionsView.ShowGroupPanel = False
        '
        'uchLanguage
        '
        Me.uchLanguage.Location = New System.Drawing.Point(15, 370)
        Me.uchLanguage.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLanguage.Name = "uchLanguage"
        Me.uchLanguage.Size = New System.Drawing.Size(340, 20)
        Me.uchLanguage.TabIndex = 18
        Me.uchLanguage.ValueCaption = "Sprache$"
        Me.uchLanguage.valueDataTableSQL = Nothing
        Me.uchLanguage.ValueModel = Nothing
        '
        'gcKreditor
        '
        Me.gcKreditor.Controls.Add(Me.uchLieferart_EK)
        Me.gcKreditor.Controls.Add(Me.ucnNettoTageKreditorLong)
        Me.gcKreditor.Controls.Add(Me.ucnSkontoTage1Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnSkonto1Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnSkontoTage2Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnSkonto2Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnNettoTageKreditor)
        Me.gcKreditor.Controls.Add(Me.uctFibuKreditorKonto)
        Me.gcKreditor.Controls.Add(Me.uchKontoKreditor)
        Me.gcKreditor.Controls.Add(Me.uchZahlartEingang)
        Me.gcKreditor.Location = New System.Drawing.Point(365, 230)
        Me.gcKreditor.Name = "gcKreditor"
        Me.gcKreditor.Size = New System.Drawing.Size(355, 215)
        Me.gcKreditor.TabIndex = 21
        Me.gcKreditor.Text = "Kreditor$"
        '
        'uchLieferart_EK
        '
        Me.uchLieferart_EK.Location = New System.Drawing.Point(10, 190)
        Me.uchLieferart_EK.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferart_EK.Name = "uchLieferart_EK"
        Me.uchLieferart_EK.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferart_EK.TabIndex = 8
        Me.uchLieferart_EK.ValueCaption = "Lieferart_EK$"
        Me.uchLieferart_EK.valueDataTableSQL = Nothing
        Me.uchLieferart_EK.ValueModel = Nothing
        '
        'ucnNettoTageKreditorLong
        '
        Me.ucnNettoTageKreditorLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.ucnNettoTageKreditorLong.Location = New System.Drawing.Point(180, 150)
        Me.ucnNettoTageKreditorLong.Name = "ucnNettoTageKreditorLong"
        Me.ucnNettoTageKreditorLong.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ucnNettoTageKreditorLong.Size = New System.Drawing.Size(165, 20)
        Me.ucnNettoTageKreditorLong.TabIndex = 40
        '
        'ucnSkontoTage1Kreditor
        '
        Me.ucnSkontoTage1Kreditor.Location = New System.Drawing.Point(10, 70)
        Me.ucnSkontoTage1Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage1Kreditor.Name = "ucnSkontoTage1Kreditor"
        Me.ucnSkontoTage1Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage1Kreditor.TabIndex = 2
        Me.ucnSkontoTage1Kreditor.ValueCaption = "Skontotage 1$"
        Me.ucnSkontoTage1Kreditor.ValueLongVisible = False
        Me.ucnSkontoTage1Kreditor.ValueSize = 3
        '
        'ucnSkonto1Kreditor
        '
        Me.ucnSkonto1Kreditor.Location = New System.Drawing.Point(10, 90)
        Me.ucnSkonto1Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto1Kreditor.Name = "ucnSkonto1Kreditor"
        Me.ucnSkonto1Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto1Kreditor.TabIndex = 3
        Me.ucnSkonto1Kreditor.ValueCaption = "Skonto % 1$"
        Me.ucnSkonto1Kreditor.ValueDecimal = 1
        Me.ucnSkonto1Kreditor.ValueLongVisible = False
        Me.ucnSkonto1Kreditor.ValueSize = 3
        '
        'ucnSkontoTage2Kreditor
        '
        Me.ucnSkontoTage2Kreditor.Location = New System.Drawing.Point(10, 110)
        Me.ucnSkontoTage2Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage2Kreditor.Name = "ucnSkontoTage2Kreditor"
        Me.ucnSkontoTage2Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage2Kreditor.TabIndex = 4
        Me.ucnSkontoTage2Kreditor.ValueCaption = "Skontotage 2$"
        Me.ucnSkontoTage2Kreditor.ValueLongVisible = False
        Me.ucnSkontoTage2Kreditor.ValueSize = 3
        '
        'ucnSkonto2Kreditor
        '
        Me.ucnSkonto2Kreditor.Location = New System.Drawing.Point(10, 130)
        Me.ucnSkonto2Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto2Kreditor.Name = "ucnSkonto2Kreditor"
        Me.ucnSkonto2Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto2Kreditor.TabIndex = 5
        Me.ucnSkonto2Kreditor.ValueCaption = "Skonto % 2$"
        Me.ucnSkonto2Kreditor.ValueDecimal = 1
        Me.ucnSkonto2Kreditor.ValueLongVisible = False
        Me.ucnSkonto2Kreditor.ValueSize = 3
        '
        'ucnNettoTageKreditor
        '
        Me.ucnNettoTageKreditor.Location = New System.Drawing.Point(10, 150)
        Me.ucnNettoTageKreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNettoTageKreditor.Name = "ucnNettoTageKreditor"
        Me.ucnNettoTageKreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnNettoTageKreditor.TabIndex = 6
        Me.ucnNettoTageKreditor.ValueCaption = "Nettotage$"
        Me.ucnNettoTageKreditor.ValueLongVisible = False
        Me.ucnNettoTageKreditor.ValueSize = 3
        '
        'uctFibuKreditorKonto
        '
        Me.uctFibuKreditorKonto.Location = New System.Drawing.Point(10, 30)
        Me.uctFibuKreditorKonto.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFibuKreditorKonto.Name = "uctFibuKreditorKonto"
        Me.uctFibuKreditorKonto.Size = New System.Drawing.Size(340, 20)
        Me.uctFibuKreditorKonto.TabIndex = 0
        Me.uctFibuKreditorKonto.ValueCaption = "FIBU Kreditorkonto$"
        Me.uctFibuKreditorKonto.ValueMaxLenght = 25
        Me.uctFibuKreditorKonto.ValueSizeLong = True
        '
        'uchKontoKreditor
        '
        Me.uchKontoKreditor.Location = New System.Drawing.Point(10, 50)
        Me.uchKontoKreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoKreditor.Name = "uchKontoKreditor"
        Me.uchKontoKreditor.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoKreditor.TabIndex = 1
        Me.uchKontoKreditor.ValueCaption = "Konto Kreditor$"
        Me.uchKontoKreditor.valueDataTableSQL = Nothing
        Me.uchKontoKreditor.ValueModel = Nothing
        '
        'uchZahlartEingang
        '
        Me.uchZahlartEingang.Location = New System.Drawing.Point(10, 170)
        Me.uchZahlartEingang.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZahlartEingang.Name = "uchZahlartEingang"
        Me.uchZahlartEingang.Size = New System.Drawing.Size(340, 20)
        Me.uchZahlartEingang.TabIndex = 7
        Me.uchZahlartEingang.ValueCaption = "Zahlart Gutschrift$"
        Me.uchZahlartEingang.valueDataTableSQL = Nothing
        Me.uchZahlartEingang.ValueModel = Nothing
        '
        'gcDebitor
        '
        Me.gcDebitor.Controls.Add(Me.uchLieferart_VK)
        Me.gcDebitor.Controls.Add(Me.ucnNettoTageLong)
        Me.gcDebitor.Controls.Add(Me.uctFibuDebitorKonto)
        Me.gcDebitor.Controls.Add(Me.ucnSkontoTage1)
        Me.gcDebitor.Controls.Add(Me.ucnSkonto1)
        Me.gcDebitor.Controls.Add(Me.ucnSkontoTage2)
        Me.gcDebitor.Controls.Add(Me.ucnSkonto2)
        Me.gcDebitor.Controls.Add(Me.ucnNettoTage)
        Me.gcDebitor.Controls.Add(Me.uchKontoDebitor)
        Me.gcDebitor.Controls.Add(Me.uchZahlartAusgang)
        Me.gcDebitor.Location = New System.Drawing.Point(365, 10)
        Me.gcDebitor.Name = "gcDebitor"
        Me.gcDebitor.Size = New System.Drawing.Size(355, 215)
        Me.gcDebitor.TabIndex = 20
        Me.gcDebitor.Text = "Debitor$"
        '
        'uchLieferart_VK
        '
        Me.uchLieferart_VK.Location = New System.Drawing.Point(10, 190)
        Me.uchLieferart_VK.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferart_VK.Name = "uchLieferart_VK"
        Me.uchLieferart_VK.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferart_VK.TabIndex = 8
        Me.uchLieferart_VK.ValueCaption = "Lieferart_VK$"
        Me.uchLieferart_VK.valueDataTableSQL = Nothing
        Me.uchLieferart_VK.ValueModel = Nothing
        '
        'ucnNettoTageLong
        '
        Me.ucnNettoTageLong.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.ucnNettoTageLong.Location = New System.Drawing.Point(180, 150)
        Me.ucnNettoTageLong.Name = "ucnNettoTageLong"
        Me.ucnNettoTageLong.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ucnNettoTageLong.Size = New System.Drawing.Size(165, 20)
        Me.ucnNettoTageLong.TabIndex = 39
        '
        'uctFibuDebitorKonto
        '
        Me.uctFibuDebitorKonto.Location = New System.Drawing.Point(10, 30)
        Me.uctFibuDebitorKonto.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFibuDebitorKonto.Name = "uctFibuDebitorKonto"
        Me.uctFibuDebitorKonto.Size = New System.Drawing.Size(340, 20)
        Me.uctFibuDebitorKonto.TabIndex = 0
        Me.uctFibuDebitorKonto.ValueCaption = "FIBU Debitorkonto$"
        Me.uctFibuDebitorKonto.ValueMaxLenght = 25
        Me.uctFibuDebitorKonto.ValueSizeLong = True
        '
        'ucnSkontoTage1
        '
        Me.ucnSkontoTage1.Location = New System.Drawing.Point(10, 70)
        Me.ucnSkontoTage1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage1.Name = "ucnSkontoTage1"
        Me.ucnSkontoTage1.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage1.TabIndex = 2
        Me.ucnSkontoTage1.ValueCaption = "Skontotage 1$"
        Me.ucnSkontoTage1.ValueLongVisible = False
        Me.ucnSkontoTage1.ValueSize = 3
        '
        'ucnSkonto1
        '
        Me.ucnSkonto1.Location = New System.Drawing.Point(10, 90)
        Me.ucnSkonto1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto1.Name = "ucnSkonto1"
        Me.ucnSkonto1.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto1.TabIndex = 3
        Me.ucnSkonto1.ValueCaption = "Skonto % 1$"
        Me.ucnSkonto1.ValueDecimal = 1
        Me.ucnSkonto1.ValueLongVisible = False
        Me.ucnSkonto1.ValueSize = 3
        '
        'ucnSkontoTage2
        '
        Me.ucnSkontoTage2.Location = New System.Drawing.Point(10, 110)
        Me.ucnSkontoTage2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage2.Name = "ucnSkontoTage2"
        Me.ucnSkontoTage2.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage2.TabIndex = 4
        Me.ucnSkontoTage2.ValueCaption = "Skontotage 2$"
        Me.ucnSkontoTage2.ValueLongVisible = False
        Me.ucnSkontoTage2.ValueSize = 3
        '
        'ucnSkonto2
        '
        Me.ucnSkonto2.Location = New System.Drawing.Point(10, 130)
        Me.ucnSkonto2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto2.Name = "ucnSkonto2"
        Me.ucnSkonto2.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto2.TabIndex = 5
        Me.ucnSkonto2.ValueCaption = "Skonto % 2$"
        Me.ucnSkonto2.ValueDecimal = 1
        Me.ucnSkonto2.ValueLongVisible = False
        Me.ucnSkonto2.ValueSize = 3
        '
        'ucnNettoTage
        '
        Me.ucnNettoTage.Location = New System.Drawing.Point(10, 150)
        Me.ucnNettoTage.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNettoTage.Name = "ucnNettoTage"
        Me.ucnNettoTage.Size = New System.Drawing.Size(170, 20)
        Me.ucnNettoTage.TabIndex = 6
        Me.ucnNettoTage.ValueCaption = "Nettotage$"
        Me.ucnNettoTage.ValueLongVisible = False
        Me.ucnNettoTage.ValueSize = 3
        '
        'uchKontoDebitor
        '
        Me.uchKontoDebitor.Location = New System.Drawing.Point(10, 50)
        Me.uchKontoDebitor.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoDebitor.Name = "uchKontoDebitor"
        Me.uchKontoDebitor.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoDebitor.TabIndex = 1
        Me.uchKontoDebitor.ValueCaption = "Konto Debitor$"
        Me.uchKontoDebitor.valueDataTableSQL = Nothing
        Me.uchKontoDebitor.ValueModel = Nothing
        '
        'uchZahlartAusgang
        '
        Me.uchZahlartAusgang.Location = New System.Drawing.Point(10, 170)
        Me.uchZahlartAusgang.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZahlartAusgang.Name = "uchZahlartAusgang"
        Me.uchZahlartAusgang.Size = New System.Drawing.Size(340, 20)
        Me.uchZahlartAusgang.TabIndex = 7
        Me.uchZahlartAusgang.ValueCaption = "Zahlart Rechnung$"
        Me.uchZahlartAusgang.valueDataTableSQL = Nothing
        Me.uchZahlartAusgang.ValueModel = Nothing
        '
        'uctDUNS_Nr
        '
        Me.uctDUNS_Nr.Location = New System.Drawing.Point(15, 270)
        Me.uctDUNS_Nr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDUNS_Nr.Name = "uctDUNS_Nr"
        Me.uctDUNS_Nr.Size = New System.Drawing.Size(340, 20)
        Me.uctDUNS_Nr.TabIndex = 13
        Me.uctDUNS_Nr.ValueCaption = "DUNS-Nummer$"
        Me.uctDUNS_Nr.ValueMaxLenght = 9
        '
        'uchWahrung
        '
        Me.uchWahrung.Location = New System.Drawing.Point(15, 350)
        Me.uchWahrung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWahrung.Name = "uchWahrung"
        Me.uchWahrung.Size = New System.Drawing.Size(340, 20)
        Me.uchWahrung.TabIndex = 17
        Me.uchWahrung.ValueCaption = "Wahrung$"
        Me.uchWahrung.valueDataTableSQL = Nothing
        Me.uchWahrung.ValueModel = Nothing
        '
        'xtcRftInfo
        '
        Me.xtcRftInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtcRftInfo.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
        Me.xtcRftInfo.Location = New System.Drawing.Point(5, 610)
        Me.xtcRftInfo.Name = "xtcRftInfo"
        Me.xtcRftInfo.SelectedTabPage = Me.xtpRtfKopf
        Me.xtcRftInfo.Size = New System.Drawing.Size(720, 121)
        Me.xtcRftInfo.TabIndex = 23
        Me.xtcRftInfo.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpRtfKopf, Me.xtpRtfDetail, Me.xtpRtfFuss})
        '
        'xtpRtfKopf
        '
        Me.xtpRtfKopf.Controls.Add(Me.recBerichtInfoKopf)
        Me.xtpRtfKopf.Name = "xtpRtfKopf"
        Me.xtpRtfKopf.Size = New System.Drawing.Size(718, 96)
        Me.xtpRtfKopf.Text = "Kopf Berichte$"
        '
        'recBerichtInfoKopf
        '
        Me.recBerichtInfoKopf.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.recBerichtInfoKopf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recBerichtInfoKopf.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.recBerichtInfoKopf.Location = New System.Drawing.Point(0, 0)
        Me.recBerichtInfoKopf.Name = "recBerichtInfoKopf"
        Me.recBerichtInfoKopf.ReadOnly = True
        Me.recBerichtInfoKopf.Size = New System.Drawing.Size(718, 96)
        Me.recBerichtInfoKopf.TabIndex = 0
        '
        'xtpRtfDetail
        '
        Me.xtpRtfDetail.Controls.Add(Me.recBerichtInfo)
        Me.xtpRtfDetail.Name = "xtpRtfDetail"
        Me.xtpRtfDetail.Size = New System.Drawing.Size(718, 96)
        Me.xtpRtfDetail.Text = "Detail Berichte$"
        '
        'recBerichtInfo
        '
        Me.recBerichtInfo.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.recBerichtInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recBerichtInfo.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.recBerichtInfo.Location = New System.Drawing.Point(0, 0)
        Me.recBerichtInfo.Name = "recBerichtInfo"
        Me.recBerichtInfo.ReadOnly = True
        Me.recBerichtInfo.Size = New System.Drawing.Size(718, 96)
        Me.recBerichtInfo.TabIndex = 42
        '
        'xtpRtfFuss
        '
        Me.xtpRtfFuss.Controls.Add(Me.recBerichtInfoFuss)
        Me.xtpRtfFuss.Name = "xtpRtfFuss"
        Me.xtpRtfFuss.Size = New System.Drawing.Size(718, 96)
        Me.xtpRtfFuss.Text = "Fuß Berichte$"
        '
        'recBerichtInfoFuss
        '
        Me.recBerichtInfoFuss.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.recBerichtInfoFuss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recBerichtInfoFuss.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.recBerichtInfoFuss.Location = New System.Drawing.Point(0, 0)
        Me.recBerichtInfoFuss.Name = "recBerichtInfoFuss"
        Me.recBerichtInfoFuss.ReadOnly = True
        Me.recBerichtInfoFuss.Size = New System.Drawing.Size(718, 96)
        Me.recBerichtInfoFuss.TabIndex = 44
        '
        'ucnNL_Id_Webfirma
        '
        Me.ucnNL_Id_Webfirma.Location = New System.Drawing.Point(15, 210)
        Me.ucnNL_Id_Webfirma.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNL_Id_Webfirma.Name = "ucnNL_Id_Webfirma"
        Me.ucnNL_Id_Webfirma.Size = New System.Drawing.Size(170, 20)
        Me.ucnNL_Id_Webfirma.TabIndex = 10
        Me.ucnNL_Id_Webfirma.ValueCaption = "net.logistik FirmaId$"
        Me.ucnNL_Id_Webfirma.ValueLongVisible = False
        '
        'uchKatPreise
        '
        Me.uchKatPreise.Location = New System.Drawing.Point(15, 330)
        Me.uchKatPreise.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKatPreise.Name = "uchKatPreise"
        Me.uchKatPreise.Size = New System.Drawing.Size(340, 20)
        Me.uchKatPreise.TabIndex = 16
        Me.uchKatPreise.ValueCaption = "Kat.Preise$"
        Me.uchKatPreise.valueDataTableSQL = Nothing
        Me.uchKatPreise.ValueModel = Nothing
        '
        'uchMWST
        '
        Me.uchMWST.Location = New System.Drawing.Point(15, 310)
        Me.uchMWST.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMWST.Name = "uchMWST"
        Me.uchMWST.Size = New System.Drawing.Size(340, 20)
        Me.uchMWST.TabIndex = 15
        Me.uchMWST.ValueCaption = "Mehrwertsteuer$"
        Me.uchMWST.valueDataTableSQL = Nothing
        Me.uchMWST.ValueModel = Nothing
        '
        'uctUID_Nr
        '
        Me.uctUID_Nr.Location = New System.Drawing.Point(15, 250)
        Me.uctUID_Nr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUID_Nr.Name = "uctUID_Nr"
        Me.uctUID_Nr.Size = New System.Drawing.Size(340, 20)
        Me.uctUID_Nr.TabIndex = 12
        Me.uctUID_Nr.ValueCaption = "UID-Nummer$"
        Me.uctUID_Nr.ValueMaxLenght = 25
        Me.uctUID_Nr.ValueSizeLong = True
        '
        'uctSteuerNr
        '
        Me.uctSteuerNr.Location = New System.Drawing.Point(15, 230)
        Me.uctSteuerNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctSteuerNr.Name = "uctSteuerNr"
        Me.uctSteuerNr.Size = New System.Drawing.Size(340, 20)
        Me.uctSteuerNr.TabIndex = 11
        Me.uctSteuerNr.ValueCaption = "Steuernummer$"
        Me.uctSteuerNr.ValueMaxLenght = 25
        Me.uctSteuerNr.ValueSizeLong = True
        '
        'uctNL_Guid_Webfirma
        '
        Me.uctNL_Guid_Webfirma.Location = New System.Drawing.Point(15, 190)
        Me.uctNL_Guid_Webfirma.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNL_Guid_Webfirma.Name = "uctNL_Guid_Webfirma"
        Me.uctNL_Guid_Webfirma.Size = New System.Drawing.Size(340, 20)
        Me.uctNL_Guid_Webfirma.TabIndex = 9
        Me.uctNL_Guid_Webfirma.TabStop = False
        Me.uctNL_Guid_Webfirma.ValueCaption = "net.logistik GUID$"
        Me.uctNL_Guid_Webfirma.ValueLock = True
        Me.uctNL_Guid_Webfirma.ValueMaxLenght = 36
        Me.uctNL_Guid_Webfirma.ValueSizeLong = True
        '
        'uccIst_KleinMengen
        '
        Me.uccIst_KleinMengen.Location = New System.Drawing.Point(15, 170)
        Me.uccIst_KleinMengen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIst_KleinMengen.Name = "uccIst_KleinMengen"
        Me.uccIst_KleinMengen.Size = New System.Drawing.Size(340, 20)
        Me.uccIst_KleinMengen.TabIndex = 8
        Me.uccIst_KleinMengen.ValueCaption = "Kleinmengenabnehmer$"
        Me.uccIst_KleinMengen.ValueEnabled = False
        '
        'ucdGeburtsDatum
        '
        Me.ucdGeburtsDatum.Location = New System.Drawing.Point(15, 150)
        Me.ucdGeburtsDatum.Name = "ucdGeburtsDatum"
        Me.ucdGeburtsDatum.Size = New System.Drawing.Size(340, 20)
        Me.ucdGeburtsDatum.TabIndex = 7
        Me.ucdGeburtsDatum.ValueCaption = "Geburtsdatum$"
        '
        'uctVOIP
        '
        Me.uctVOIP.Location = New System.Drawing.Point(15, 130)
        Me.uctVOIP.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVOIP.Name = "uctVOIP"
        Me.uctVOIP.Size = New System.Drawing.Size(340, 20)
        Me.uctVOIP.TabIndex = 6
        Me.uctVOIP.ValueCaption = "Internet-Telefon$"
        Me.uctVOIP.ValueMaxLenght = 150
        Me.uctVOIP.ValueSizeLong = True
        '
        'uctSocialMedia
        '
        Me.uctSocialMedia.Location = New System.Drawing.Point(15, 110)
        Me.uctSocialMedia.Margin = New System.Windows.Forms.Padding(0)
        Me.uctSocialMedia.Name = "uctSocialMedia"
        Me.uctSocialMedia.Size = New System.Drawing.Size(340, 20)
        Me.uctSocialMedia.TabIndex = 5
        Me.uctSocialMedia.ValueCaption = "Socialmedia$"
        Me.uctSocialMedia.ValueMaxLenght = 150
        Me.uctSocialMedia.ValueSizeLong = True
        '
        'uctInternet
        '
        Me.uctInternet.Location = New System.Drawing.Point(15, 90)
        Me.uctInternet.Margin = New System.Windows.Forms.Padding(0)
        Me.uctInternet.Name = "uctInternet"
        Me.uctInternet.Size = New System.Drawing.Size(340, 20)
        Me.uctInternet.TabIndex = 4
        Me.uctInternet.ValueCaption = "Homepage$"
        Me.uctInternet.ValueMaxLenght = 150
        Me.uctInternet.ValueSizeLong = True
        '
        'uchNationen_LI
        '
        Me.uchNationen_LI.Location = New System.Drawing.Point(15, 70)
        Me.uchNationen_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNationen_LI.Name = "uchNationen_LI"
        Me.uchNationen_LI.Size = New System.Drawing.Size(340, 20)
        Me.uchNationen_LI.TabIndex = 3
        Me.uchNationen_LI.ValueCaption = "Liefer-Nation$"
        Me.uchNationen_LI.valueDataTableSQL = Nothing
        Me.uchNationen_LI.ValueModel = Nothing
        '
        'uctORT_LI
        '
        Me.uctORT_LI.Location = New System.Drawing.Point(15, 50)
        Me.uctORT_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uctORT_LI.Name = "uctORT_LI"
        Me.uctORT_LI.Size = New System.Drawing.Size(340, 20)
        Me.uctORT_LI.TabIndex = 2
        Me.uctORT_LI.ValueCaption = "Liefer-Ort$"
        Me.uctORT_LI.ValueMaxLenght = 70
        Me.uctORT_LI.ValueSizeLong = True
        '
        'uctPLZ_LI
        '
        Me.uctPLZ_LI.Location = New System.Drawing.Point(15, 30)
        Me.uctPLZ_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPLZ_LI.Name = "uctPLZ_LI"
        Me.uctPLZ_LI.Size = New System.Drawing.Size(340, 20)
        Me.uctPLZ_LI.TabIndex = 1
        Me.uctPLZ_LI.ValueCaption = "Liefer-PLZ$"
        Me.uctPLZ_LI.ValueMaxLenght = 10
        Me.uctPLZ_LI.ValueSizeLong = True
        '
        'uctStrasse_LI
        '
        Me.uctStrasse_LI.Location = New System.Drawing.Point(15, 10)
        Me.uctStrasse_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uctStrasse_LI.Name = "uctStrasse_LI"
        Me.uctStrasse_LI.Size = New System.Drawing.Size(340, 20)
        Me.uctStrasse_LI.TabIndex = 0
        Me.uctStrasse_LI.ValueCaption = "Liefer-Strasse-Postfach$"
        Me.uctStrasse_LI.ValueMaxLenght = 70
        Me.uctStrasse_LI.ValueSizeLong = True
        '
        'uctBetriebsnummer
        '
        Me.uctBetriebsnummer.Location = New System.Drawing.Point(15, 290)
        Me.uctBetriebsnummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBetriebsnummer.Name = "uctBetriebsnummer"
        Me.uctBetriebsnummer.Size = New System.Drawing.Size(340, 20)
        Me.uctBetriebsnummer.TabIndex = 14
        Me.uctBetriebsnummer.ValueCaption = "Betriebsnummer$"
        Me.uctBetriebsnummer.ValueMaxLenght = 9
        '
        'ucAdr2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcAdresse2)
        Me.MinimumSize = New System.Drawing.Size(710, 520)
        Me.Name = "ucAdr2"
        Me.Size = New System.Drawing.Size(728, 736)
        CType(Me.gcAdresse2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAdresse2.ResumeLayout(False)
        CType(Me.gcKartendarstellung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKartendarstellung.ResumeLayout(False)
        Me.gcKartendarstellung.PerformLayout()
        CType(Me.cpeFarbeBackground.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpeFarbeText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFiskalvertretung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFiskalvertretung.ResumeLayout(False)
        CType(Me.gcFiskalvertretungData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFiskalvertretungData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcKreditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcKreditor.ResumeLayout(False)
        CType(Me.gcDebitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDebitor.ResumeLayout(False)
        CType(Me.xtcRftInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcRftInfo.ResumeLayout(False)
        Me.xtpRtfKopf.ResumeLayout(False)
        Me.xtpRtfDetail.ResumeLayout(False)
        Me.xtpRtfFuss.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcAdresse2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctDUNS_Nr As ObraBex.ucText
    Friend WithEvents uchWahrung As ObraBex.ucHelp
    Friend WithEvents xtcRftInfo As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpRtfKopf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents recBerichtInfoKopf As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents xtpRtfDetail As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents recBerichtInfo As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents xtpRtfFuss As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents recBerichtInfoFuss As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents ucnNL_Id_Webfirma As ObraBex.ucNumber
    Friend WithEvents uchZahlartEingang As ObraBex.ucHelp
    Friend WithEvents uchZahlartAusgang As ObraBex.ucHelp
    Friend WithEvents uchKatPreise As ObraBex.ucHelp
    Friend WithEvents uchMWST As ObraBex.ucHelp
    Friend WithEvents uctUID_Nr As ObraBex.ucText
    Friend WithEvents uctSteuerNr As ObraBex.ucText
    Friend WithEvents uchKontoDebitor As ObraBex.ucHelp
    Friend WithEvents ucnNettoTage As ObraBex.ucNumber
    Friend WithEvents ucnSkonto2 As ObraBex.ucNumber
    Friend WithEvents ucnSkontoTage2 As ObraBex.ucNumber
    Friend WithEvents ucnSkonto1 As ObraBex.ucNumber
    Friend WithEvents ucnSkontoTage1 As ObraBex.ucNumber
    Friend WithEvents uctFibuKreditorKonto As ObraBex.ucText
    Friend WithEvents uctFibuDebitorKonto As ObraBex.ucText
    Friend WithEvents uchKontoKreditor As ObraBex.ucHelp
    Friend WithEvents uctNL_Guid_Webfirma As ObraBex.ucText
    Friend WithEvents uccIst_KleinMengen As ObraBex.ucCheckbox
    Friend WithEvents ucdGeburtsDatum As ObraBex.ucDate
    Friend WithEvents uctVOIP As ObraBex.ucText
    Friend WithEvents uctSocialMedia As ObraBex.ucText
    Friend WithEvents uctInternet As ObraBex.ucText
    Friend WithEvents uchNationen_LI As ObraBex.ucHelp
    Friend WithEvents uctORT_LI As ObraBex.ucText
    Friend WithEvents uctPLZ_LI As ObraBex.ucText
    Friend WithEvents uctStrasse_LI As ObraBex.ucText
    Friend WithEvents gcKreditor As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcDebitor As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnSkontoTage1Kreditor As ObraBex.ucNumber
    Friend WithEvents ucnSkonto1Kreditor As ObraBex.ucNumber
    Friend WithEvents ucnSkontoTage2Kreditor As ObraBex.ucNumber
    Friend WithEvents ucnSkonto2Kreditor As ObraBex.ucNumber
    Friend WithEvents ucnNettoTageKreditor As ObraBex.ucNumber
    Friend WithEvents uchLanguage As ObraBex.ucHelp
    Friend WithEvents gcFiskalvertretung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcFiskalvertretungData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFiskalvertretungData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcKartendarstellung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctSymbol As ObraBex.ucText
    Friend WithEvents lcFarbeText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cpeFarbeText As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lcFarbeBackground As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cpeFarbeBackground As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents ucnNettoTageLong As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnNettoTageKreditorLong As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccMSPO As ObraBex.ucCheckbox
    Friend WithEvents uchLieferart_VK As ObraBex.ucHelp
    Friend WithEvents uchLieferart_EK As ObraBex.ucHelp
    Friend WithEvents uctBetriebsnummer As ObraBex.ucText
End Class
