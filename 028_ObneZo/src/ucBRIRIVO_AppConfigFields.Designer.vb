<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBRIRIVO_AppConfigFields
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBRIRIVO_AppConfigFields))
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.gcField = New DevExpress.XtraGrid.GridControl()
        Me.gvField = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcGrid = New DevExpress.XtraEditors.GroupControl()
        CType(Me.gcField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcGrid.SuspendLayout
        Me.SuspendLayout
        '
        'gcField
        '
        Me.gcField.AccessibleDescription = ""
        Me.gcField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcField.EmbeddedNavigator.Buttons.Append.Visible = false
        Me.gcField.EmbeddedNavigator.Buttons.CancelEdit.Visible = false
        Me.gcField.EmbeddedNavigator.Buttons.Edit.Visible = false
        Me.gcField.EmbeddedNavigator.Buttons.EndEdit.Visible = false
        Me.gcField.EmbeddedNavigator.Buttons.Remove.Visible = false
        GridLevelNode1.RelationName = "Level1"
        Me.gcField.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcField.Location = New System.Drawing.Point(2, 27)
        Me.gcField.MainView = Me.gvField
        Me.gcField.Name = "gcField"
        Me.gcField.Size = New System.Drawing.Size(370, 304)
        Me.gcField.TabIndex = 50
        Me.gcField.UseEmbeddedNavigator = true
        Me.gcField.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvField})
        '
        'gvField
        '
        Me.gvField.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvField.FooterPanelHeight = 20
        Me.gvField.GridControl = Me.gcField
        Me.gvField.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvField.Name = "gvField"
        Me.gvField.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvField.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvField.OptionsBehavior.AllowIncrementalSearch = true
        Me.gvField.OptionsBehavior.Editable = false
        Me.gvField.OptionsCustomization.AllowColumnMoving = false
        Me.gvField.OptionsCustomization.AllowFilter = false
        Me.gvField.OptionsCustomization.AllowGroup = false
        Me.gvField.OptionsCustomization.AllowQuickHideColumns = false
        Me.gvField.OptionsCustomization.AllowSort = false
        Me.gvField.OptionsFilter.AllowFilterEditor = false
        Me.gvField.OptionsFind.AllowFindPanel = false
        Me.gvField.OptionsLayout.Columns.StoreAllOptions = true
        Me.gvField.OptionsLayout.StoreAllOptions = true
        Me.gvField.OptionsLayout.StoreAppearance = true
        Me.gvField.OptionsMenu.EnableColumnMenu = false
        Me.gvField.OptionsMenu.EnableGroupPanelMenu = false
        Me.gvField.OptionsMenu.ShowFooterItem = true
        Me.gvField.OptionsMenu.ShowGroupSummaryEditorItem = true
        Me.gvField.OptionsNavigation.EnterMoveNextColumn = true
        Me.gvField.OptionsPrint.AutoWidth = false
        Me.gvField.OptionsPrint.PrintDetails = true
        Me.gvField.OptionsPrint.PrintFilterInfo = true
        Me.gvField.OptionsPrint.PrintPreview = true
        Me.gvField.OptionsSelection.EnableAppearanceFocusedCell = false
        Me.gvField.OptionsSelection.MultiSelect = true
        Me.gvField.OptionsView.ColumnAutoWidth = false
        Me.gvField.OptionsView.ShowGroupPanel = false
        '
        'gcGrid
        '
        Me.gcGrid.Controls.Add(Me.gcField)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"),System.Drawing.Image)
        ButtonImageOptions2.Image = CType(resources.GetObject("ButtonImageOptions2.Image"),System.Drawing.Image)
        Me.gcGrid.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Up$", true, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, true, Nothing, true, false, true, "UP", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Down$", true, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, true, Nothing, true, false, true, "DOWN", -1)})
        Me.gcGrid.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.gcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGrid.Location = New System.Drawing.Point(0, 0)
        Me.gcGrid.Name = "gcGrid"
        Me.gcGrid.Size = New System.Drawing.Size(374, 333)
        Me.gcGrid.TabIndex = 51
        Me.gcGrid.Text = "Caption$"
        '
        'ucBRIRIVO_AppConfigFields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcGrid)
        Me.Name = "ucBRIRIVO_AppConfigFields"
        Me.Size = New System.Drawing.Size(374, 333)
        CType(Me.gcField, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gvField, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gcGrid, System.ComponentModel.ISupportInitialize).EndInit
        Me.gcGrid.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents gcField As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvField As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcGrid As DevExpress.XtraEditors.GroupControl

End Class
