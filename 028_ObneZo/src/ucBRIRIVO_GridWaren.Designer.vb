<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBRIRIVO_GridWaren
	Inherits DevExpress.XtraEditors.XtraUserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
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
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim LevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
		Me.gcWaren = New DevExpress.XtraGrid.GridControl()
		Me.gvWaren = New DevExpress.XtraGrid.Views.Grid.GridView()
		CType(Me.gcWaren, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gvWaren, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'gcWaren
		'
		Me.gcWaren.AccessibleDescription = ""
		Me.gcWaren.AllowDrop = True
		Me.gcWaren.Dock = System.Windows.Forms.DockStyle.Fill
		Me.gcWaren.EmbeddedNavigator.Buttons.Append.Visible = False
		Me.gcWaren.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
		Me.gcWaren.EmbeddedNavigator.Buttons.Edit.Visible = False
		Me.gcWaren.EmbeddedNavigator.Buttons.EndEdit.Visible = False
		Me.gcWaren.EmbeddedNavigator.Buttons.Remove.Visible = False
		LevelNode1.RelationName = "Level1"
		Me.gcWaren.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {LevelNode1})
		Me.gcWaren.Location = New System.Drawing.Point(0, 0)
		Me.gcWaren.MainView = Me.gvWaren
		Me.gcWaren.Name = "gcWaren"
		Me.gcWaren.Size = New System.Drawing.Size(548, 291)
		Me.gcWaren.TabIndex = 46
		Me.gcWaren.UseEmbeddedNavigator = True
		Me.gcWaren.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvWaren})
		'
		'gvWaren
		'
		Me.gvWaren.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
		Me.gvWaren.FooterPanelHeight = 20
		Me.gvWaren.GridControl = Me.gcWaren
		Me.gvWaren.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
		Me.gvWaren.Name = "gvWaren"
		Me.gvWaren.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
		Me.gvWaren.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
		Me.gvWaren.OptionsBehavior.AllowIncrementalSearch = True
		Me.gvWaren.OptionsBehavior.Editable = False
		Me.gvWaren.OptionsCustomization.AllowColumnMoving = False
		Me.gvWaren.OptionsCustomization.AllowFilter = False
		Me.gvWaren.OptionsCustomization.AllowGroup = False
		Me.gvWaren.OptionsCustomization.AllowQuickHideColumns = False
		Me.gvWaren.OptionsCustomization.AllowSort = False
		Me.gvWaren.OptionsFilter.AllowFilterEditor = False
		Me.gvWaren.OptionsFind.AllowFindPanel = False
		Me.gvWaren.OptionsLayout.Columns.StoreAllOptions = True
		Me.gvWaren.OptionsLayout.StoreAllOptions = True
		Me.gvWaren.OptionsLayout.StoreAppearance = True
		Me.gvWaren.OptionsMenu.EnableColumnMenu = False
		Me.gvWaren.OptionsMenu.EnableGroupPanelMenu = False
		Me.gvWaren.OptionsMenu.ShowFooterItem = True
		Me.gvWaren.OptionsMenu.ShowGroupSummaryEditorItem = True
		Me.gvWaren.OptionsNavigation.EnterMoveNextColumn = True
		Me.gvWaren.OptionsPrint.AutoWidth = False
		Me.gvWaren.OptionsPrint.PrintDetails = True
		Me.gvWaren.OptionsPrint.PrintFilterInfo = True
		Me.gvWaren.OptionsPrint.PrintPreview = True
		Me.gvWaren.OptionsSelection.EnableAppearanceFocusedCell = False
		Me.gvWaren.OptionsSelection.MultiSelect = True
		Me.gvWaren.OptionsView.ColumnAutoWidth = False
		Me.gvWaren.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
		Me.gvWaren.OptionsView.ShowFooter = True
		Me.gvWaren.OptionsView.ShowGroupPanel = False
		'
		'ucBRIRIVO_GridWaren
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.gcWaren)
		Me.Name = "ucBRIRIVO_GridWaren"
		Me.Size = New System.Drawing.Size(548, 291)
		CType(Me.gcWaren, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gvWaren, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents gcWaren As DevExpress.XtraGrid.GridControl
	Friend WithEvents gvWaren As DevExpress.XtraGrid.Views.Grid.GridView

End Class
