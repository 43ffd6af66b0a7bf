Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Auftrag))
        '
        'uccAnsprSend
        '
        Me.uccAnsprSend.Size = New System.Drawing.Size(20, 20)
        Me.uccAnsprSend.TabIndex = 3
        Me.uccAnsprSend.ValueAlignRight = True
        Me.uccAnsprSend.ValueCaption = ""
        Me.uccAnsprSend.ValueNoCaption = True
        '
        'gcAnfrage
        '
        Me.gcAnfrage.Controls.Add(Me.uctAuftragsname)
        Me.gcAnfrage.Controls.Add(Me.uctAufragsNummer)
        Me.gcAnfrage.Location = New System.Drawing.Point(5, 5)
        Me.gcAnfrage.Name = "gcAnfrage"
        Me.gcAnfrage.ShowCaption = False
        Me.gcAnfrage.Size = New System.Drawing.Size(365, 50)
        Me.gcAnfrage.TabIndex = 0
        '
        'uctAuftragsname
        '
        Me.uctAuftragsname.Location = New System.Drawing.Point(5, 25)
        Me.uctAuftragsname.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAuftragsname.Name = "uctAuftragsname"
        Me.uctAuftragsname.Size = New System.Drawing.Size(340, 20)
        Me.uctAuftragsname.TabIndex = 1
        Me.uctAuftragsname.ValueCaption = "Auftragsname$"
        Me.uctAuftragsname.ValueMaxLenght = 50
        Me.uctAuftragsname.ValueRequired = True
        Me.uctAuftragsname.ValueSizeLong = True
        '
        'uctAufragsNummer
        '
        Me.uctAufragsNummer.Location = New System.Drawing.Point(5, 5)
        Me.uctAufragsNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAufragsNummer.Name = "uctAufragsNummer"
        Me.uctAufragsNummer.Size = New System.Drawing.Size(340, 20)
        Me.uctAufragsNummer.TabIndex = 0
        Me.uctAufragsNummer.ValueCaption = "AufragsNummer$"
        Me.uctAufragsNummer.ValueMaxLenght = 15
        Me.uctAufragsNummer.ValueRequired = True
        Me.uctAufragsNummer.ValueSizeLong = True
        '
        'xtpAngegote
        '
        Me.xtpAngegote.Controls.Add(Me.SplitContainerControl2)
        Me.xtpAngegote.Name = "xtpAngegote"
        Me.xtpAngegote.Size = New System.Drawing.Size(759, 625)
        Me.xtpAngegote.Text = "Angegote$"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.gcAngebote)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ucPDFAngKopf)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(759, 625)
        Me.SplitContainerControl2.SplitterPosition = 376
        Me.SplitContainerControl2.TabIndex = 5
        '
        'gcAngebote
        '
        Me.gcAngebote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAngebote.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcAngebote.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAngebote.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAngebote.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAngebote.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcAngebote.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcAngebote.Location = New System.Drawing.Point(0, 0)
        Me.gcAngebote.MainView = Me.gvAngebote
        Me.gcAngebote.Name = "gcAngebote"
        Me.gcAngebote.Size = New System.Drawing.Size(376, 625)
        Me.gcAngebote.TabIndex = 3
        Me.gcAngebote.UseEmbeddedNavigator = True
        Me.gcAngebote.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAngebote})
        '
        'gvAngebote
        '
        Me.gvAngebote.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAngebote.GridControl = Me.gcAngebote
        Me.gvAngebote.Name = "gvAngebote"
        Me.gvAngebote.OptionsBehavior.Editable = False
        Me.gvAngebote.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvAngebote.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAngebote.OptionsView.ShowGroupPanel = False
        '
        'ucPDFAngKopf
        '
        Me.ucPDFAngKopf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucPDFAngKopf.Location = New System.Drawing.Point(0, 0)
        Me.ucPDFAngKopf.Name = "ucPDFAngKopf"
        Me.ucPDFAngKopf.Size = New System.Drawing.Size(373, 625)
        Me.ucPDFAngKopf.TabIndex = 4
        '
        'xtpKalkulation
        '
        Me.xtpKalkulation.Name = "xtpKalkulation"
        Me.xtpKalkulation.Size = New System.Drawing.Size(759, 625)
        Me.xtpKalkulation.Text = "Kalkulation$"
        '
        'xtpAngebot
        '
        Me.xtpAngebot.Name = "xtpAngebot"
        Me.xtpAngebot.Size = New System.Drawing.Size(759, 625)
        Me.xtpAngebot.Text = "Angebot$"
        '
        'xtpBestatigung
        '
        Me.xtpBestatigung.Name = "xtpBestatigung"
        Me.xtpBestatigung.Size = New System.Drawing.Size(759, 625)
        Me.xtpBestatigung.Text = "Bestätigung$"
        '
        'xtpAbwicklung
        '
        Me.xtpAbwicklung.Controls.Add(Me.rgAbwicklung)
        Me.xtpAbwicklung.Controls.Add(Me.gcAbwicklungData)
        Me.xtpAbwicklung.Controls.Add(Me.gcAbwicklung)
        Me.xtpAbwicklung.Name = "xtpAbwicklung"
        Me.xtpAbwicklung.Size = New System.Drawing.Size(759, 625)
        Me.xtpAbwicklung.Text = "Abwicklung$"
        '
        'rgAbwicklung
        '
        Me.rgAbwicklung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
            Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.rgAbwicklung.Location = New System.Drawing.Point(5, 205)
        Me.rgAbwicklung.MenuManager = Me.RibbonControl
        Me.rgAbwicklung.Name = "rgAbwicklung"
        Me.rgAbwicklung.Size = New System.Drawing.Size(150, 415)
        Me.rgAbwicklung.TabIndex = 13
        '
        'gcAbwicklungData
        '
        Me.gcAbwicklungData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAbwicklungData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcAbwicklungData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAbwicklungData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAbwicklungData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAbwicklungData.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcAbwicklungData.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        GridLevelNode1.RelationName = "Level1"
        Me.gcAbwicklungData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcAbwicklungData.Location = New System.Drawing.Point(160, 205)
        Me.gcAbwicklungData.MainView = Me.gvAbwicklungData
        Me.gcAbwicklungData.Name = "gcAbwicklungData"
        Me.gcAbwicklungData.Size = New System.Drawing.Size(595, 415)
        Me.gcAbwicklungData.TabIndex = 12
        Me.gcAbwicklungData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAbwicklungData, Me.GridView3})
        '
        'gvAbwicklungData
        '
        Me.gvAbwicklungData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAbwicklungData.GridControl = Me.gcAbwicklungData
        Me.gvAbwicklungData.GroupFormat = "{0}: {1} {2}"
        Me.gvAbwicklungData.Name = "gvAbwicklungData"
        Me.gvAbwicklungData.OptionsFind.AlwaysVisible = True
        Me.gvAbwicklungData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAbwicklungData.OptionsSelection.MultiSelect = True
        Me.gvAbwicklungData.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gvAbwicklungData.OptionsSelection.ShowCheckBoxSelectorInGroupRow = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvAbwicklungData.OptionsView.ColumnAutoWidth = False
        Me.gvAbwicklungData.OptionsView.ShowColumnHeaders = False
        Me.gvAbwicklungData.OptionsView.ShowGroupPanel = False
        Me.gvAbwicklungData.OptionsView.ShowIndicator = False
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.gcAbwicklungData
        Me.GridView3.Name = "GridView3"
        '
        'gcAbwicklung
        '
        Me.gcAbwicklung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAbwicklung.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcAbwicklung.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcAbwicklung.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcAbwicklung.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcAbwicklung.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcAbwicklung.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcAbwicklung.Location = New System.Drawing.Point(5, 5)
        Me.gcAbwicklung.MainView = Me.gvAbwicklung
        Me.gcAbwicklung.Name = "gcAbwicklung"
        Me.gcAbwicklung.Size = New System.Drawing.Size(750, 195)
        Me.gcAbwicklung.TabIndex = 3
        Me.gcAbwicklung.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAbwicklung, Me.GridView1})
        '
        'gvAbwicklung
        '
        Me.gvAbwicklung.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvAbwicklung.GridControl = Me.gcAbwicklung
        Me.gvAbwicklung.GroupFormat = "{1} {2}  "
        Me.gvAbwicklung.Name = "gvAbwicklung"
        Me.gvAbwicklung.OptionsBehavior.Editable = False
        Me.gvAbwicklung.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAbwicklung.OptionsView.ColumnAutoWidth = False
        Me.gvAbwicklung.OptionsView.ShowColumnHeaders = False
        Me.gvAbwicklung.OptionsView.ShowGroupPanel = False
        Me.gvAbwicklung.OptionsView.ShowIndicator = False
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.gcAbwicklung
        Me.GridView1.Name = "GridView1"
        '
        'xtpHab
        '
        Me.xtpHab.Controls.Add(Me.gcDef_Stamm)
        Me.xtpHab.Controls.Add(Me.gcHabdaten)
        Me.xtpHab.Name = "xtpHab"
        Me.xtpHab.Size = New System.Drawing.Size(759, 625)
        Me.xtpHab.Text = "Hab Verwaltung$"
        '
        'gcDef_Stamm
        '
        Me.gcDef_Stamm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcDef_Stamm.Location = New System.Drawing.Point(5, 300)
        Me.gcDef_Stamm.MainView = Me.gvDef_Stamm
        Me.gcDef_Stamm.Name = "gcDef_Stamm"
        Me.gcDef_Stamm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riceKunde, Me.riceVertrag})
        Me.gcDef_Stamm.Size = New System.Drawing.Size(750, 320)
        Me.gcDef_Stamm.TabIndex = 1403
        Me.gcDef_Stamm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDef_Stamm})
        '
        'gvDef_Stamm
        '
        Me.gvDef_Stamm.GridControl = Me.gcDef_Stamm
        Me.gvDef_Stamm.Name = "gvDef_Stamm"
        Me.gvDef_Stamm.OptionsCustomization.AllowColumnMoving = False
        Me.gvDef_Stamm.OptionsCustomization.AllowFilter = False
        Me.gvDef_Stamm.OptionsCustomization.AllowGroup = False
        Me.gvDef_Stamm.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvDef_Stamm.OptionsCustomization.AllowSort = False
        Me.gvDef_Stamm.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvDef_Stamm.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvDef_Stamm.OptionsView.ColumnAutoWidth = False
        Me.gvDef_Stamm.OptionsView.ShowGroupPanel = False
        '
        'riceKunde
        '
        Me.riceKunde.AutoHeight = False
        Me.riceKunde.DisplayFormat.FormatString = "#####0"
        Me.riceKunde.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.riceKunde.Mask.EditMask = "#####0;"
        Me.riceKunde.Name = "riceKunde"
        '
        'riceVertrag
        '
        Me.riceVertrag.AutoHeight = False
        Me.riceVertrag.MaxLength = 20
        Me.riceVertrag.Name = "riceVertrag"
        '
        'gcHabdaten
        '
        Me.gcHabdaten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcHabdaten.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        GridLevelNode2.RelationName = "Level1"
        Me.gcHabdaten.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.gcHabdaten.Location = New System.Drawing.Point(5, 5)
        Me.gcHabdaten.MainView = Me.gvHabdaten
        Me.gcHabdaten.Name = "gcHabdaten"
        Me.gcHabdaten.Size = New System.Drawing.Size(750, 290)
        Me.gcHabdaten.TabIndex = 3
        Me.gcHabdaten.UseEmbeddedNavigator = True
        Me.gcHabdaten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHabdaten, Me.GridView2})
        '
        'gvHabdaten
        '
        Me.gvHabdaten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHabdaten.GridControl = Me.gcHabdaten
        Me.gvHabdaten.Name = "gvHabdaten"
        Me.gvHabdaten.OptionsBehavior.Editable = False
        Me.gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHabdaten.OptionsView.ColumnAutoWidth = False
        Me.gvHabdaten.OptionsView.ShowFooter = True
        Me.gvHabdaten.OptionsView.ShowGroupPanel = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.gcHabdaten
        Me.GridView2.Name = "GridView2"
        '
        'xtpAbnahme
        '
        Me.xtpAbnahme.Name = "xtpAbnahme"
        Me.xtpAbnahme.Size = New System.Drawing.Size(759, 625)
        Me.xtpAbnahme.Text = "Abnahme$"
        '
        'xtpAbrechnung
        '
        Me.xtpAbrechnung.Controls.Add(Me.SplitContainerControl1)
        Me.xtpAbrechnung.Name = "xtpAbrechnung"
        Me.xtpAbrechnung.Size = New System.Drawing.Size(759, 625)
        Me.xtpAbrechnung.Text = "Abrechnung$"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.gcAbrechnung)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ucPDFAbrechnung)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(759, 625)
        Me.SplitContainerControl1.SplitterPosition = 326
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'gcAbrechnung
        '
        Me.gcAbrechnung.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode3.RelationName = "Level1"
        Me.gcAbrechnung.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode3})
        Me.gcAbrechnung.Location = New System.Drawing.Point(0, 0)
        Me.gcAbrechnung.MainView = Me.gvAbrechnung
        Me.gcAbrechnung.Name = "gcAbrechnung"
        Me.gcAbrechnung.Size = New System.Drawing.Size(326, 625)
        Me.gcAbrechnung.TabIndex = 1
        Me.gcAbrechnung.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAbrechnung})
        '
        'gvAbrechnung
        '
        Me.gvAbrechnung.GridControl = Me.gcAbrechnung
        Me.gvAbrechnung.Name = "gvAbrechnung"
        Me.gvAbrechnung.OptionsBehavior.Editable = False
        Me.gvAbrechnung.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAbrechnung.OptionsView.ColumnAutoWidth = False
        Me.gvAbrechnung.OptionsView.ShowGroupPanel = False
        '
        'ucPDFAbrechnung
        '
        Me.ucPDFAbrechnung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucPDFAbrechnung.Location = New System.Drawing.Point(0, 0)
        Me.ucPDFAbrechnung.Name = "ucPDFAbrechnung"
        Me.ucPDFAbrechnung.Size = New System.Drawing.Size(423, 625)
        Me.ucPDFAbrechnung.TabIndex = 0
        '
        'xtpJournale
        '
        Me.xtpJournale.Controls.Add(Me.gcJournals)
        Me.xtpJournale.Controls.Add(Me.gcJournal)
        Me.xtpJournale.Name = "xtpJournale"
        Me.xtpJournale.Size = New System.Drawing.Size(759, 625)
        Me.xtpJournale.Text = "Journale$"
        '
        'gcJournals
        '
        Me.gcJournals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcJournals.Controls.Add(Me.teErinnTermin)
        Me.gcJournals.Controls.Add(Me.lcErinnTermin)
        Me.gcJournals.Controls.Add(Me.deErinnTermin)
        Me.gcJournals.Controls.Add(Me.deTimeRemember)
        Me.gcJournals.Controls.Add(Me.deTo)
        Me.gcJournals.Controls.Add(Me.teTimeRemember)
        Me.gcJournals.Controls.Add(Me.lcTimeRemember)
        Me.gcJournals.Controls.Add(Me.teTimeTo)
        Me.gcJournals.Controls.Add(Me.lcTimeTo)
        Me.gcJournals.Controls.Add(Me.lcTimeFrom)
        Me.gcJournals.Controls.Add(Me.teTimeFrom)
        Me.gcJournals.Controls.Add(Me.uchKatJournal)
        Me.gcJournals.Controls.Add(Me.ucrNotiz)
        Me.gcJournals.Controls.Add(Me.uctBetreff)
        Me.gcJournals.Controls.Add(Me.deFrom)
        Me.gcJournals.Location = New System.Drawing.Point(5, 465)
        Me.gcJournals.Name = "gcJournals"
        Me.gcJournals.ShowCaption = False
        Me.gcJournals.Size = New System.Drawing.Size(750, 156)
        Me.gcJournals.TabIndex = 46
        '
        'teErinnTermin
        '
        Me.teErinnTermin.EditValue = New Date(CType(0, Long))
        Me.teErinnTermin.Location = New System.Drawing.Point(187, 109)
        Me.teErinnTermin.Name = "teErinnTermin"
        Me.teErinnTermin.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teErinnTermin.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teErinnTermin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teErinnTermin.Properties.EditFormat.FormatString = "HH:mm"
        Me.teErinnTermin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teErinnTermin.Properties.Mask.EditMask = "HH:mm"
        Me.teErinnTermin.Properties.ReadOnly = True
        Me.teErinnTermin.Size = New System.Drawing.Size(50, 20)
        Me.teErinnTermin.TabIndex = 13
        Me.teErinnTermin.TabStop = False
        '
        'lcErinnTermin
        '
        Me.lcErinnTermin.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcErinnTermin.Location = New System.Drawing.Point(6, 115)
        Me.lcErinnTermin.Name = "lcErinnTermin"
        Me.lcErinnTermin.Size = New System.Drawing.Size(100, 15)
        Me.lcErinnTermin.TabIndex = 12
        Me.lcErinnTermin.Text = "Wiedervorlage$"
        '
        'deErinnTermin
        '
        Me.deErinnTermin.EditValue = New Date(CType(0, Long))
        Me.deErinnTermin.Location = New System.Drawing.Point(106, 109)
        Me.deErinnTermin.Name = "deErinnTermin"
        Me.deErinnTermin.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deErinnTermin.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deErinnTermin.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deErinnTermin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deErinnTermin.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deErinnTermin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deErinnTermin.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deErinnTermin.Properties.ReadOnly = True
        Me.deErinnTermin.Size = New System.Drawing.Size(78, 20)
        Me.deErinnTermin.TabIndex = 10
        Me.deErinnTermin.TabStop = False
        '
        'deTimeRemember
        '
        Me.deTimeRemember.EditValue = New Date(CType(0, Long))
        Me.deTimeRemember.Location = New System.Drawing.Point(106, 90)
        Me.deTimeRemember.Name = "deTimeRemember"
        Me.deTimeRemember.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deTimeRemember.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.deTimeRemember.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deTimeRemember.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deTimeRemember.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTimeRemember.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deTimeRemember.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTimeRemember.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deTimeRemember.Size = New System.Drawing.Size(78, 20)
        Me.deTimeRemember.TabIndex = 6
        Me.deTimeRemember.Visible = False
        '
        'deTo
        '
        Me.deTo.EditValue = New Date(CType(0, Long))
        Me.deTo.Location = New System.Drawing.Point(106, 30)
        Me.deTo.Name = "deTo"
        Me.deTo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.deTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deTo.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTo.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deTo.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deTo.Size = New System.Drawing.Size(78, 20)
        Me.deTo.TabIndex = 2
        '
        'teTimeRemember
        '
        Me.teTimeRemember.EditValue = New Date(2012, 10, 17, 0, 0, 0, 0)
        Me.teTimeRemember.Location = New System.Drawing.Point(187, 90)
        Me.teTimeRemember.Name = "teTimeRemember"
        Me.teTimeRemember.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeRemember.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeRemember.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeRemember.Properties.EditFormat.FormatString = "d"
        Me.teTimeRemember.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teTimeRemember.Properties.Mask.EditMask = "HH:mm"
        Me.teTimeRemember.Size = New System.Drawing.Size(50, 20)
        Me.teTimeRemember.TabIndex = 7
        Me.teTimeRemember.Visible = False
        '
        'lcTimeRemember
        '
        Me.lcTimeRemember.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcTimeRemember.Location = New System.Drawing.Point(6, 95)
        Me.lcTimeRemember.Name = "lcTimeRemember"
        Me.lcTimeRemember.Size = New System.Drawing.Size(100, 15)
        Me.lcTimeRemember.TabIndex = 9
        Me.lcTimeRemember.Text = "Zeit erinnern$"
        Me.lcTimeRemember.Visible = False
        '
        'teTimeTo
        '
        Me.teTimeTo.EditValue = New Date(2012, 10, 17, 0, 0, 0, 0)
        Me.teTimeTo.Location = New System.Drawing.Point(190, 30)
        Me.teTimeTo.Name = "teTimeTo"
        Me.teTimeTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeTo.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teTimeTo.Properties.EditFormat.FormatString = "HH:mm"
        Me.teTimeTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.teTimeTo.Properties.Mask.EditMask = "HH:mm"
        Me.teTimeTo.Size = New System.Drawing.Size(51, 20)
        Me.teTimeTo.TabIndex = 3
        '
        'lcTimeTo
        '
        Me.lcTimeTo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcTimeTo.Location = New System.Drawing.Point(6, 35)
        Me.lcTimeTo.Name = "lcTimeTo"
        Me.lcTimeTo.Size = New System.Drawing.Size(100, 15)
        Me.lcTimeTo.TabIndex = 8
        Me.lcTimeTo.Text = "Zeit bis$"
        '
        'lcTimeFrom
        '
        Me.lcTimeFrom.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcTimeFrom.Location = New System.Drawing.Point(6, 15)
        Me.lcTimeFrom.Name = "lcTimeFrom"
        Me.lcTimeFrom.Size = New System.Drawing.Size(100, 15)
        Me.lcTimeFrom.TabIndex = 7
        Me.lcTimeFrom.Text = "Zeit von$"
        '
        'teTimeFrom
        '
        Me.teTimeFrom.EditValue = New Date(CType(0, Long))
        Me.teTimeFrom.Location = New System.Drawing.Point(190, 10)
        Me.teTimeFrom.Name = "teTimeFrom"
        Me.teTimeFrom.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.teTimeFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.teTimeFrom.Properties.DisplayFormat.FormatString = "HH:mm"
        Me.teTimeFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeFrom.Properties.EditFormat.FormatString = "HH:mm"
        Me.teTimeFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.teTimeFrom.Properties.Mask.EditMask = "HH:mm"
        Me.teTimeFrom.Size = New System.Drawing.Size(51, 20)
        Me.teTimeFrom.TabIndex = 1
        '
        'uchKatJournal
        '
        Me.uchKatJournal.Location = New System.Drawing.Point(6, 70)
        Me.uchKatJournal.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKatJournal.Name = "uchKatJournal"
        Me.uchKatJournal.Size = New System.Drawing.Size(340, 20)
        Me.uchKatJournal.TabIndex = 5
        Me.uchKatJournal.ValueCaption = "Kategorie$"
        Me.uchKatJournal.valueDataTableSQL = Nothing
        Me.uchKatJournal.ValueModel = Nothing
        '
        'ucrNotiz
        '
        Me.ucrNotiz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucrNotiz.Location = New System.Drawing.Point(355, 10)
        Me.ucrNotiz.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrNotiz.Name = "ucrNotiz"
        Me.ucrNotiz.Size = New System.Drawing.Size(390, 140)
        Me.ucrNotiz.TabIndex = 8
        Me.ucrNotiz.ValueCaption = "Notiz$"
        Me.ucrNotiz.ValueMaxLenght = 2000
        '
        'uctBetreff
        '
        Me.uctBetreff.Location = New System.Drawing.Point(6, 50)
        Me.uctBetreff.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBetreff.Name = "uctBetreff"
        Me.uctBetreff.Size = New System.Drawing.Size(340, 20)
        Me.uctBetreff.TabIndex = 4
        Me.uctBetreff.ValueCaption = "Betreff$"
        Me.uctBetreff.ValueMaxLenght = 100
        Me.uctBetreff.ValueSizeLong = True
        '
        'deFrom
        '
        Me.deFrom.EditValue = New Date(CType(0, Long))
        Me.deFrom.Location = New System.Drawing.Point(106, 9)
        Me.deFrom.Name = "deFrom"
        Me.deFrom.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.deFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.deFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.deFrom.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.deFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deFrom.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        Me.deFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.deFrom.Properties.Mask.EditMask = "dd.MM.yyyy"
        Me.deFrom.Size = New System.Drawing.Size(78, 20)
        Me.deFrom.TabIndex = 0
        '
        'xtpDokumente
        '
        Me.xtpDokumente.Controls.Add(Me.gcDokumente)
        Me.xtpDokumente.Name = "xtpDokumente"
        Me.xtpDokumente.Size = New System.Drawing.Size(759, 625)
        Me.xtpDokumente.Text = "Dokumente$"
        '
        'gcDokumente
        '
        Me.gcDokumente.AllowDrop = True
        Me.gcDokumente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDokumente.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcDokumente.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcDokumente.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcDokumente.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcDokumente.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcDokumente.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcDokumente.Location = New System.Drawing.Point(0, 0)
        Me.gcDokumente.MainView = Me.gvDokumente
        Me.gcDokumente.Name = "gcDokumente"
        Me.gcDokumente.Size = New System.Drawing.Size(759, 625)
        Me.gcDokumente.TabIndex = 2
        Me.gcDokumente.UseEmbeddedNavigator = True
        Me.gcDokumente.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDokumente})
        '
        'gvDokumente
        '
        Me.gvDokumente.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvDokumente.GridControl = Me.gcDokumente
        Me.gvDokumente.Name = "gvDokumente"
        Me.gvDokumente.OptionsBehavior.Editable = False
        Me.gvDokumente.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.gvDokumente.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvDokumente.OptionsView.ShowGroupPanel = False
        '
        'xtpGarantie
        '
        Me.xtpGarantie.Name = "xtpGarantie"
        Me.xtpGarantie.Size = New System.Drawing.Size(759, 625)
        Me.xtpGarantie.Text = "Garantie$"
        '
        'xtpEUDR
        '
        Me.xtpEUDR.Controls.Add(Me.ucEudrData)
        Me.xtpEUDR.Name = "xtpEUDR"
        Me.xtpEUDR.Size = New System.Drawing.Size(759, 625)
        Me.xtpEUDR.Text = "EUDR$"
        '
        'ucEudrData
        '
        Me.ucEudrData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucEudrData.Location = New System.Drawing.Point(0, 0)
        Me.ucEudrData.Name = "ucEudrData"
        Me.ucEudrData.Size = New System.Drawing.Size(759, 625)
        Me.ucEudrData.TabIndex = 14
        '
        'xtpInfo
        '
        Me.xtpInfo.Controls.Add(Me.gcInfo)
        Me.xtpInfo.Name = "xtpInfo"
        Me.xtpInfo.Size = New System.Drawing.Size(759, 625)
        Me.xtpInfo.Text = "Info$"
        '
        'gcInfo
        '
        Me.gcInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcInfo.Location = New System.Drawing.Point(0, 0)
        Me.gcInfo.MainView = Me.gvInfo
        Me.gcInfo.Name = "gcInfo"
        Me.gcInfo.Size = New System.Drawing.Size(759, 625)
        Me.gcInfo.TabIndex = 2
        Me.gcInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvInfo})
        '
        'gvInfo
        '
        Me.gvInfo.GridControl = Me.gcInfo
        Me.gvInfo.Name = "gvInfo"
        Me.gvInfo.OptionsBehavior.Editable = False
        Me.gvInfo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvInfo.OptionsView.ColumnAutoWidth = False
        Me.gvInfo.OptionsView.ShowFooter = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(125, 75)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(214, 13)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Rechnung auch an Ansprechperson senden$"
        '
        'F_Auftrag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(858, 809)
        Me.Controls.Add(Me.xtcAuftrag)
        Me.Controls.Add(Me.RibbonControl)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.IconOptions.Icon = CType(resources.GetObject("F_Auftrag.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(860, 810)
        Me.Name = "F_Auftrag"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Auftrag$"
        CType(Me.gvJournalDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcJournal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvJournal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ricbKatPreise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcAuftrag.ResumeLayout(False)
        Me.xtpAnfrage.ResumeLayout(False)
        Me.xscFreiFields.ResumeLayout(False)
        CType(Me.gcAuftragFrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAuftragFrei.ResumeLayout(False)
        CType(Me.gcBemerkung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBemerkung.ResumeLayout(False)
        CType(Me.gcWGS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWGS.ResumeLayout(False)
        CType(Me.gcObjekte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcObjekte.ResumeLayout(False)
        CType(Me.gcDatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDatum.ResumeLayout(False)
        Me.gcDatum.PerformLayout()
        CType(Me.tbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAdr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAdr.ResumeLayout(False)
        Me.gcAdr.PerformLayout()
        CType(Me.gcAnfrage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAnfrage.ResumeLayout(False)
        Me.xtpAngegote.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl2.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.gcAngebote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAngebote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpAbwicklung.ResumeLayout(False)
        CType(Me.rgAbwicklung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAbwicklungData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAbwicklungData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAbwicklung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAbwicklung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpHab.ResumeLayout(False)
        CType(Me.gcDef_Stamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDef_Stamm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceKunde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riceVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHabdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpAbrechnung.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.gcAbrechnung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAbrechnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpJournale.ResumeLayout(False)
        CType(Me.gcJournals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcJournals.ResumeLayout(False)
        CType(Me.teErinnTermin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deErinnTermin.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deErinnTermin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTimeRemember.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTimeRemember.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTimeRemember.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTimeTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTimeFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpDokumente.ResumeLayout(False)
        CType(Me.gcDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpEUDR.ResumeLayout(False)
        Me.xtpInfo.ResumeLayout(False)
        CType(Me.gcInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
