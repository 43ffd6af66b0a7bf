<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGridHelp
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl esetén felülbírálja a Dispose metódust a komponens lista tisztítására.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Szükséges a Windows Form Designer számára
    Private components As System.ComponentModel.IContainer

    'MEGJEGYZÉS: az alábbi eljárás szükséges a Windows Form-tervezőhöz
    'Windows Form-tervezővel módosítható. Ne módosítsa a kódszerkesztőben.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.nbcSettings = New DevExpress.XtraNavBar.NavBarControl()
        Me.nvgSettings = New DevExpress.XtraNavBar.NavBarGroup()
        Me.nbcContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.lcFilter = New DevExpress.XtraLayout.LayoutControl()
        Me.ceShowNavButtons = New DevExpress.XtraEditors.CheckEdit()
        Me.icbFindPanelBehavior = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ceSearchInPreview = New DevExpress.XtraEditors.CheckEdit()
        Me.ceShowFindButton = New DevExpress.XtraEditors.CheckEdit()
        Me.icbFindMode = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.seFindDelay = New DevExpress.XtraEditors.SpinEdit()
        Me.ceShowCloseButton = New DevExpress.XtraEditors.CheckEdit()
        Me.ceShowClearButton = New DevExpress.XtraEditors.CheckEdit()
        Me.ceHighlightFindResults = New DevExpress.XtraEditors.CheckEdit()
        Me.ceClearFind = New DevExpress.XtraEditors.CheckEdit()
        Me.ceAlwaysVisible = New DevExpress.XtraEditors.CheckEdit()
        Me.ceAllowFindFilter = New DevExpress.XtraEditors.CheckEdit()
        Me.cbFindFilterColumns = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.icbParserKind = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.icbFilterCondition = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.layoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.emptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lgOptions = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lgVisibility = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lgFind = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciFindDelay = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciFindMode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciFindFilterColumns = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciFindPanelBehavior = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciParserKind = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciFilterCondition = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcHelp = New DevExpress.XtraGrid.GridControl()
        Me.gvHelp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.repositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.repositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        CType(Me.nbcSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nbcSettings.SuspendLayout()
        Me.nbcContainer.SuspendLayout()
        CType(Me.lcFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcFilter.SuspendLayout()
        CType(Me.ceShowNavButtons.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icbFindPanelBehavior.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceSearchInPreview.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceShowFindButton.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icbFindMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seFindDelay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceShowCloseButton.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceShowClearButton.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceHighlightFindResults.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceClearFind.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAlwaysVisible.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAllowFindFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFindFilterColumns.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icbParserKind.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icbFilterCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lgOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lgVisibility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lgFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciFindDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciFindMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciFindFilterColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciFindPanelBehavior, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciParserKind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciFilterCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nbcSettings
        '
        Me.nbcSettings.ActiveGroup = Me.nvgSettings
        Me.nbcSettings.Controls.Add(Me.nbcContainer)
        Me.nbcSettings.Dock = System.Windows.Forms.DockStyle.Right
        Me.nbcSettings.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.nvgSettings})
        Me.nbcSettings.Location = New System.Drawing.Point(755, 0)
        Me.nbcSettings.Name = "nbcSettings"
        Me.nbcSettings.OptionsNavPane.ExpandedWidth = 282
        Me.nbcSettings.OptionsNavPane.ShowOverflowPanel = False
        Me.nbcSettings.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.nbcSettings.Size = New System.Drawing.Size(282, 521)
        Me.nbcSettings.TabIndex = 14
        Me.nbcSettings.Text = "NavBarControl1"
        '
        'nvgSettings
        '
        Me.nvgSettings.Caption = "Filter Einstellungen"
        Me.nvgSettings.ControlContainer = Me.nbcContainer
        Me.nvgSettings.Expanded = True
        Me.nvgSettings.GroupClientHeight = 485
        Me.nvgSettings.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.nvgSettings.Name = "nvgSettings"
        Me.nvgSettings.NavigationPaneVisible = False
        '
        'nbcContainer
        '
        Me.nbcContainer.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.nbcContainer.Appearance.Options.UseBackColor = True
        Me.nbcContainer.Controls.Add(Me.lcFilter)
        Me.nbcContainer.Name = "nbcContainer"
        Me.nbcContainer.Size = New System.Drawing.Size(282, 485)
        Me.nbcContainer.TabIndex = 0
        '
        'lcFilter
        '
        Me.lcFilter.AllowCustomization = False
        Me.lcFilter.Controls.Add(Me.ceShowNavButtons)
        Me.lcFilter.Controls.Add(Me.icbFindPanelBehavior)
        Me.lcFilter.Controls.Add(Me.ceSearchInPreview)
        Me.lcFilter.Controls.Add(Me.ceShowFindButton)
        Me.lcFilter.Controls.Add(Me.icbFindMode)
        Me.lcFilter.Controls.Add(Me.seFindDelay)
        Me.lcFilter.Controls.Add(Me.ceShowCloseButton)
        Me.lcFilter.Controls.Add(Me.ceShowClearButton)
        Me.lcFilter.Controls.Add(Me.ceHighlightFindResults)
        Me.lcFilter.Controls.Add(Me.ceClearFind)
        Me.lcFilter.Controls.Add(Me.ceAlwaysVisible)
        Me.lcFilter.Controls.Add(Me.ceAllowFindFilter)
        Me.lcFilter.Controls.Add(Me.cbFindFilterColumns)
        Me.lcFilter.Controls.Add(Me.icbParserKind)
        Me.lcFilter.Controls.Add(Me.icbFilterCondition)
        Me.lcFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcFilter.Location = New System.Drawing.Point(0, 0)
        Me.lcFilter.Name = "lcFilter"
        Me.lcFilter.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(616, 78, 650, 400)
        Me.lcFilter.OptionsView.UseParentAutoScaleFactor = True
        Me.lcFilter.Root = Me.layoutControlGroup1
        Me.lcFilter.Size = New System.Drawing.Size(282, 485)
        Me.lcFilter.TabIndex = 1
        Me.lcFilter.Text = "layoutControl1"
        '
        'ceShowNavButtons
        '
        Me.ceShowNavButtons.Location = New System.Drawing.Point(12, 388)
        Me.ceShowNavButtons.Name = "ceShowNavButtons"
        Me.ceShowNavButtons.Properties.Caption = "Show Prev/Next Buttons"
        Me.ceShowNavButtons.Size = New System.Drawing.Size(241, 20)
        Me.ceShowNavButtons.StyleController = Me.lcFilter
        Me.ceShowNavButtons.TabIndex = 16
        '
        'icbFindPanelBehavior
        '
        Me.icbFindPanelBehavior.Location = New System.Drawing.Point(10, 26)
        Me.icbFindPanelBehavior.Name = "icbFindPanelBehavior"
        Me.icbFindPanelBehavior.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.icbFindPanelBehavior.Size = New System.Drawing.Size(245, 20)
        Me.icbFindPanelBehavior.StyleController = Me.lcFilter
        Me.icbFindPanelBehavior.TabIndex = 15
        '
        'ceSearchInPreview
        '
        Me.ceSearchInPreview.Location = New System.Drawing.Point(12, 246)
        Me.ceSearchInPreview.Name = "ceSearchInPreview"
        Me.ceSearchInPreview.Properties.Caption = "Search in Preview"
        Me.ceSearchInPreview.Size = New System.Drawing.Size(241, 20)
        Me.ceSearchInPreview.StyleController = Me.lcFilter
        Me.ceSearchInPreview.TabIndex = 14
        '
        'ceShowFindButton
        '
        Me.ceShowFindButton.Location = New System.Drawing.Point(12, 364)
        Me.ceShowFindButton.Name = "ceShowFindButton"
        Me.ceShowFindButton.Properties.Caption = "Show Find Button"
        Me.ceShowFindButton.Size = New System.Drawing.Size(241, 20)
        Me.ceShowFindButton.StyleController = Me.lcFilter
        Me.ceShowFindButton.TabIndex = 13
        '
        'icbFindMode
        '
        Me.icbFindMode.Location = New System.Drawing.Point(91, 506)
        Me.icbFindMode.Name = "icbFindMode"
        Me.icbFindMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.icbFindMode.Size = New System.Drawing.Size(162, 20)
        Me.icbFindMode.StyleController = Me.lcFilter
        Me.icbFindMode.TabIndex = 11
        '
        'seFindDelay
        '
        Me.seFindDelay.EditValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.seFindDelay.Location = New System.Drawing.Point(91, 458)
        Me.seFindDelay.Name = "seFindDelay"
        Me.seFindDelay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.seFindDelay.Properties.IsFloatValue = False
        Me.seFindDelay.Properties.Mask.EditMask = "N00"
        Me.seFindDelay.Properties.MaxValue = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.seFindDelay.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.seFindDelay.Size = New System.Drawing.Size(162, 20)
        Me.seFindDelay.StyleController = Me.lcFilter
        Me.seFindDelay.TabIndex = 9
        '
        'ceShowCloseButton
        '
        Me.ceShowCloseButton.Location = New System.Drawing.Point(12, 316)
        Me.ceShowCloseButton.Name = "ceShowCloseButton"
        Me.ceShowCloseButton.Properties.Caption = "Show Close Button"
        Me.ceShowCloseButton.Size = New System.Drawing.Size(241, 20)
        Me.ceShowCloseButton.StyleController = Me.lcFilter
        Me.ceShowCloseButton.TabIndex = 8
        '
        'ceShowClearButton
        '
        Me.ceShowClearButton.Location = New System.Drawing.Point(12, 340)
        Me.ceShowClearButton.Name = "ceShowClearButton"
        Me.ceShowClearButton.Properties.Caption = "Show Clear Button"
        Me.ceShowClearButton.Size = New System.Drawing.Size(241, 20)
        Me.ceShowClearButton.StyleController = Me.lcFilter
        Me.ceShowClearButton.TabIndex = 12
        '
        'ceHighlightFindResults
        '
        Me.ceHighlightFindResults.Location = New System.Drawing.Point(12, 222)
        Me.ceHighlightFindResults.Name = "ceHighlightFindResults"
        Me.ceHighlightFindResults.Properties.Caption = "Highlight Find Results"
        Me.ceHighlightFindResults.Size = New System.Drawing.Size(241, 20)
        Me.ceHighlightFindResults.StyleController = Me.lcFilter
        Me.ceHighlightFindResults.TabIndex = 7
        '
        'ceClearFind
        '
        Me.ceClearFind.Location = New System.Drawing.Point(12, 198)
        Me.ceClearFind.Name = "ceClearFind"
        Me.ceClearFind.Properties.Caption = "Clear Find Panel on Close"
        Me.ceClearFind.Size = New System.Drawing.Size(241, 20)
        Me.ceClearFind.StyleController = Me.lcFilter
        Me.ceClearFind.TabIndex = 6
        '
        'ceAlwaysVisible
        '
        Me.ceAlwaysVisible.Location = New System.Drawing.Point(12, 174)
        Me.ceAlwaysVisible.Name = "ceAlwaysVisible"
        Me.ceAlwaysVisible.Properties.Caption = "Always Visible"
        Me.ceAlwaysVisible.Size = New System.Drawing.Size(241, 20)
        Me.ceAlwaysVisible.StyleController = Me.lcFilter
        Me.ceAlwaysVisible.TabIndex = 5
        '
        'ceAllowFindFilter
        '
        Me.ceAllowFindFilter.Location = New System.Drawing.Point(12, 150)
        Me.ceAllowFindFilter.Name = "ceAllowFindFilter"
        Me.ceAllowFindFilter.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.ceAllowFindFilter.Properties.Caption = "Allow Find Panel"
        Me.ceAllowFindFilter.Size = New System.Drawing.Size(241, 20)
        Me.ceAllowFindFilter.StyleController = Me.lcFilter
        Me.ceAllowFindFilter.TabIndex = 4
        '
        'cbFindFilterColumns
        '
        Me.cbFindFilterColumns.Location = New System.Drawing.Point(91, 482)
        Me.cbFindFilterColumns.Name = "cbFindFilterColumns"
        Me.cbFindFilterColumns.Properties.DropDownRows = 25
        Me.cbFindFilterColumns.Size = New System.Drawing.Size(162, 20)
        Me.cbFindFilterColumns.StyleController = Me.lcFilter
        Me.cbFindFilterColumns.TabIndex = 10
        '
        'icbParserKind
        '
        Me.icbParserKind.Location = New System.Drawing.Point(89, 58)
        Me.icbParserKind.Name = "icbParserKind"
        Me.icbParserKind.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.icbParserKind.Size = New System.Drawing.Size(166, 20)
        Me.icbParserKind.StyleController = Me.lcFilter
        Me.icbParserKind.TabIndex = 17
        '
        'icbFilterCondition
        '
        Me.icbFilterCondition.Location = New System.Drawing.Point(89, 82)
        Me.icbFilterCondition.Name = "icbFilterCondition"
        Me.icbFilterCondition.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.icbFilterCondition.Size = New System.Drawing.Size(166, 20)
        Me.icbFilterCondition.StyleController = Me.lcFilter
        Me.icbFilterCondition.TabIndex = 18
        '
        'layoutControlGroup1
        '
        Me.layoutControlGroup1.CustomizationFormText = "layoutControlGroup1"
        Me.layoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.layoutControlGroup1.GroupBordersVisible = False
        Me.layoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.emptySpaceItem1, Me.lgOptions, Me.lgVisibility, Me.lgFind, Me.lciFindPanelBehavior, Me.lciParserKind, Me.lciFilterCondition})
        Me.layoutControlGroup1.Name = "Root"
        Me.layoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.layoutControlGroup1.Size = New System.Drawing.Size(265, 548)
        Me.layoutControlGroup1.TextVisible = False
        '
        'emptySpaceItem1
        '
        Me.emptySpaceItem1.AllowHotTrack = False
        Me.emptySpaceItem1.Location = New System.Drawing.Point(0, 538)
        Me.emptySpaceItem1.Name = "emptySpaceItem1"
        Me.emptySpaceItem1.Size = New System.Drawing.Size(265, 10)
        Me.emptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lgOptions
        '
        Me.lgOptions.GroupStyle = DevExpress.Utils.GroupStyle.Title
        Me.lgOptions.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutControlItem1, Me.layoutControlItem2, Me.layoutControlItem3, Me.layoutControlItem4, Me.layoutControlItem11})
        Me.lgOptions.Location = New System.Drawing.Point(0, 112)
        Me.lgOptions.Name = "lgOptions"
        Me.lgOptions.Size = New System.Drawing.Size(265, 166)
        Me.lgOptions.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lgOptions.Text = "Options"
        '
        'layoutControlItem1
        '
        Me.layoutControlItem1.Control = Me.ceAllowFindFilter
        Me.layoutControlItem1.CustomizationFormText = "layoutControlItem1"
        Me.layoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.layoutControlItem1.Name = "layoutControlItem1"
        Me.layoutControlItem1.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem1.TextVisible = False
        '
        'layoutControlItem2
        '
        Me.layoutControlItem2.Control = Me.ceAlwaysVisible
        Me.layoutControlItem2.CustomizationFormText = "layoutControlItem2"
        Me.layoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.layoutControlItem2.Name = "layoutControlItem2"
        Me.layoutControlItem2.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem2.TextVisible = False
        '
        'layoutControlItem3
        '
        Me.layoutControlItem3.Control = Me.ceClearFind
        Me.layoutControlItem3.CustomizationFormText = "layoutControlItem3"
        Me.layoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.layoutControlItem3.Name = "layoutControlItem3"
        Me.layoutControlItem3.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem3.TextVisible = False
        '
        'layoutControlItem4
        '
        Me.layoutControlItem4.Control = Me.ceHighlightFindResults
        Me.layoutControlItem4.CustomizationFormText = "layoutControlItem4"
        Me.layoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.layoutControlItem4.Name = "layoutControlItem4"
        Me.layoutControlItem4.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem4.TextVisible = False
        '
        'layoutControlItem11
        '
        Me.layoutControlItem11.Control = Me.ceSearchInPreview
        Me.layoutControlItem11.CustomizationFormText = "layoutControlItem11"
        Me.layoutControlItem11.Location = New System.Drawing.Point(0, 96)
        Me.layoutControlItem11.Name = "layoutControlItem11"
        Me.layoutControlItem11.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem11.TextVisible = False
        '
        'lgVisibility
        '
        Me.lgVisibility.GroupStyle = DevExpress.Utils.GroupStyle.Title
        Me.lgVisibility.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutControlItem5, Me.layoutControlItem9, Me.layoutControlItem10, Me.layoutControlItem13})
        Me.lgVisibility.Location = New System.Drawing.Point(0, 278)
        Me.lgVisibility.Name = "lgVisibility"
        Me.lgVisibility.Size = New System.Drawing.Size(265, 142)
        Me.lgVisibility.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lgVisibility.Text = "Visibility"
        '
        'layoutControlItem5
        '
        Me.layoutControlItem5.Control = Me.ceShowCloseButton
        Me.layoutControlItem5.CustomizationFormText = "layoutControlItem5"
        Me.layoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.layoutControlItem5.Name = "layoutControlItem5"
        Me.layoutControlItem5.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem5.TextVisible = False
        '
        'layoutControlItem9
        '
        Me.layoutControlItem9.Control = Me.ceShowClearButton
        Me.layoutControlItem9.CustomizationFormText = "layoutControlItem9"
        Me.layoutControlItem9.Location = New System.Drawing.Point(0, 24)
        Me.layoutControlItem9.Name = "layoutControlItem9"
        Me.layoutControlItem9.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem9.TextVisible = False
        '
        'layoutControlItem10
        '
        Me.layoutControlItem10.Control = Me.ceShowFindButton
        Me.layoutControlItem10.CustomizationFormText = "layoutControlItem10"
        Me.layoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.layoutControlItem10.Name = "layoutControlItem10"
        Me.layoutControlItem10.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem10.TextVisible = False
        '
        'layoutControlItem13
        '
        Me.layoutControlItem13.Control = Me.ceShowNavButtons
        Me.layoutControlItem13.Location = New System.Drawing.Point(0, 72)
        Me.layoutControlItem13.Name = "layoutControlItem13"
        Me.layoutControlItem13.Size = New System.Drawing.Size(245, 24)
        Me.layoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem13.TextVisible = False
        '
        'lgFind
        '
        Me.lgFind.GroupStyle = DevExpress.Utils.GroupStyle.Title
        Me.lgFind.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciFindDelay, Me.lciFindMode, Me.lciFindFilterColumns})
        Me.lgFind.Location = New System.Drawing.Point(0, 420)
        Me.lgFind.Name = "lgFind"
        Me.lgFind.Size = New System.Drawing.Size(265, 118)
        Me.lgFind.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lgFind.Text = "Find"
        '
        'lciFindDelay
        '
        Me.lciFindDelay.Control = Me.seFindDelay
        Me.lciFindDelay.Location = New System.Drawing.Point(0, 0)
        Me.lciFindDelay.Name = "lciFindDelay"
        Me.lciFindDelay.Size = New System.Drawing.Size(245, 24)
        Me.lciFindDelay.Text = "Delay:"
        Me.lciFindDelay.TextSize = New System.Drawing.Size(76, 13)
        '
        'lciFindMode
        '
        Me.lciFindMode.Control = Me.icbFindMode
        Me.lciFindMode.CustomizationFormText = "Find Mode:"
        Me.lciFindMode.Location = New System.Drawing.Point(0, 48)
        Me.lciFindMode.Name = "lciFindMode"
        Me.lciFindMode.Size = New System.Drawing.Size(245, 24)
        Me.lciFindMode.Text = "Mode:"
        Me.lciFindMode.TextSize = New System.Drawing.Size(76, 13)
        '
        'lciFindFilterColumns
        '
        Me.lciFindFilterColumns.Control = Me.cbFindFilterColumns
        Me.lciFindFilterColumns.CustomizationFormText = "Find Filter Columns:"
        Me.lciFindFilterColumns.Location = New System.Drawing.Point(0, 24)
        Me.lciFindFilterColumns.Name = "lciFindFilterColumns"
        Me.lciFindFilterColumns.Size = New System.Drawing.Size(245, 24)
        Me.lciFindFilterColumns.Text = "Filter Columns:"
        Me.lciFindFilterColumns.TextSize = New System.Drawing.Size(76, 13)
        '
        'lciFindPanelBehavior
        '
        Me.lciFindPanelBehavior.Control = Me.icbFindPanelBehavior
        Me.lciFindPanelBehavior.Location = New System.Drawing.Point(0, 0)
        Me.lciFindPanelBehavior.Name = "lciFindPanelBehavior"
        Me.lciFindPanelBehavior.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 10, 10)
        Me.lciFindPanelBehavior.Size = New System.Drawing.Size(265, 56)
        Me.lciFindPanelBehavior.Text = "Behavior"
        Me.lciFindPanelBehavior.TextLocation = DevExpress.Utils.Locations.Top
        Me.lciFindPanelBehavior.TextSize = New System.Drawing.Size(76, 13)
        '
        'lciParserKind
        '
        Me.lciParserKind.Control = Me.icbParserKind
        Me.lciParserKind.Location = New System.Drawing.Point(0, 56)
        Me.lciParserKind.Name = "lciParserKind"
        Me.lciParserKind.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 2, 2)
        Me.lciParserKind.Size = New System.Drawing.Size(265, 24)
        Me.lciParserKind.Text = "Parser Kind:"
        Me.lciParserKind.TextSize = New System.Drawing.Size(76, 13)
        '
        'lciFilterCondition
        '
        Me.lciFilterCondition.Control = Me.icbFilterCondition
        Me.lciFilterCondition.Location = New System.Drawing.Point(0, 80)
        Me.lciFilterCondition.Name = "lciFilterCondition"
        Me.lciFilterCondition.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 2, 10)
        Me.lciFilterCondition.Size = New System.Drawing.Size(265, 32)
        Me.lciFilterCondition.Text = "Filter Condition:"
        Me.lciFilterCondition.TextSize = New System.Drawing.Size(76, 13)
        '
        'gcHelp
        '
        Me.gcHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcHelp.Location = New System.Drawing.Point(0, 0)
        Me.gcHelp.MainView = Me.gvHelp
        Me.gcHelp.Name = "gcHelp"
        Me.gcHelp.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repositoryItemComboBox1, Me.repositoryItemComboBox2})
        Me.gcHelp.ShowOnlyPredefinedDetails = True
        Me.gcHelp.Size = New System.Drawing.Size(755, 521)
        Me.gcHelp.TabIndex = 15
        Me.gcHelp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHelp})
        '
        'gvHelp
        '
        Me.gvHelp.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvHelp.GridControl = Me.gcHelp
        Me.gvHelp.HorzScrollStep = 30
        Me.gvHelp.Name = "gvHelp"
        Me.gvHelp.OptionsBehavior.Editable = False
        Me.gvHelp.OptionsCustomization.AllowColumnMoving = False
        Me.gvHelp.OptionsCustomization.AllowGroup = False
        Me.gvHelp.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvHelp.OptionsFind.AlwaysVisible = True
        Me.gvHelp.OptionsFind.Behavior = DevExpress.XtraEditors.FindPanelBehavior.Search
        Me.gvHelp.OptionsFind.Condition = DevExpress.Data.Filtering.FilterCondition.Contains
        Me.gvHelp.OptionsFind.ParserKind = CType(3, DevExpress.Data.Filtering.FindPanelParserKind)
        Me.gvHelp.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvHelp.OptionsView.ColumnAutoWidth = False
        Me.gvHelp.OptionsView.ShowAutoFilterRow = True
        Me.gvHelp.OptionsView.ShowFooter = True
        Me.gvHelp.OptionsView.ShowGroupPanel = False
        Me.gvHelp.PreviewFieldName = "Address"
        '
        'repositoryItemComboBox1
        '
        Me.repositoryItemComboBox1.AutoHeight = False
        Me.repositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemComboBox1.DropDownRows = 12
        Me.repositoryItemComboBox1.Items.AddRange(New Object() {"AK", "BC", "CA", "Co. Cork", "DF", "ID", "Isle of Wight", "Lara", "MT", "NM", "Nueva Esparta", "OR", "Quebec", "RJ", "SP", "Tachira", "WA", "WY"})
        Me.repositoryItemComboBox1.Name = "repositoryItemComboBox1"
        '
        'repositoryItemComboBox2
        '
        Me.repositoryItemComboBox2.AutoHeight = False
        Me.repositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemComboBox2.DropDownRows = 12
        Me.repositoryItemComboBox2.Items.AddRange(New Object() {"Argentina", "Austria", "Belgium", "Brazil", "Canada", "Denmark", "Finland", "France", "Germany", "Ireland", "Italy", "Mexico", "Norway", "Poland", "Portugal", "Spain", "Sweden", "Switzerland", "UK", "USA", "Venezuela"})
        Me.repositoryItemComboBox2.Name = "repositoryItemComboBox2"
        '
        'ucGridHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcHelp)
        Me.Controls.Add(Me.nbcSettings)
        Me.Name = "ucGridHelp"
        Me.Size = New System.Drawing.Size(1037, 521)
        CType(Me.nbcSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nbcSettings.ResumeLayout(False)
        Me.nbcContainer.ResumeLayout(False)
        CType(Me.lcFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcFilter.ResumeLayout(False)
        CType(Me.ceShowNavButtons.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icbFindPanelBehavior.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceSearchInPreview.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceShowFindButton.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icbFindMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seFindDelay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceShowCloseButton.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceShowClearButton.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceHighlightFindResults.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceClearFind.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAlwaysVisible.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAllowFindFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFindFilterColumns.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icbParserKind.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icbFilterCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lgOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lgVisibility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lgFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciFindDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciFindMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciFindFilterColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciFindPanelBehavior, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciParserKind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciFilterCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nbcSettings As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nvgSettings As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents nbcContainer As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Private WithEvents gcHelp As DevExpress.XtraGrid.GridControl
    Private WithEvents gvHelp As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents repositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents repositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents lcFilter As DevExpress.XtraLayout.LayoutControl
    Private WithEvents ceShowNavButtons As DevExpress.XtraEditors.CheckEdit
    Private WithEvents icbFindPanelBehavior As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents ceSearchInPreview As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceShowFindButton As DevExpress.XtraEditors.CheckEdit
    Private WithEvents icbFindMode As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents seFindDelay As DevExpress.XtraEditors.SpinEdit
    Private WithEvents ceShowCloseButton As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceShowClearButton As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceHighlightFindResults As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceClearFind As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceAlwaysVisible As DevExpress.XtraEditors.CheckEdit
    Private WithEvents ceAllowFindFilter As DevExpress.XtraEditors.CheckEdit
    Private WithEvents cbFindFilterColumns As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents icbParserKind As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents icbFilterCondition As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents layoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents emptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents lgOptions As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents layoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lgVisibility As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents layoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lgFind As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents lciFindDelay As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lciFindMode As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lciFindFilterColumns As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lciFindPanelBehavior As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lciParserKind As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents lciFilterCondition As DevExpress.XtraLayout.LayoutControlItem

End Class
