<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucOBRINO_GridVerfahren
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
        Me.gcVerfahren = New DevExpress.XtraEditors.GroupControl()
        Me.gcVerfahrenData = New DevExpress.XtraGrid.GridControl()
        Me.gvVerfahrenData = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcVerfahren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcVerfahren.SuspendLayout()
        CType(Me.gcVerfahrenData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVerfahrenData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcVerfahren
        '
        Me.gcVerfahren.Controls.Add(Me.gcVerfahrenData)
        Me.gcVerfahren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcVerfahren.Location = New System.Drawing.Point(0, 0)
        Me.gcVerfahren.Name = "gcVerfahren"
        Me.gcVerfahren.Size = New System.Drawing.Size(359, 140)
        Me.gcVerfahren.TabIndex = 4
        Me.gcVerfahren.Text = "Verfahren$"
        '
        'gcVerfahrenData
        '
        Me.gcVerfahrenData.AccessibleDescription = ""
        Me.gcVerfahrenData.AllowDrop = True
        Me.gcVerfahrenData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcVerfahrenData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcVerfahrenData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcVerfahrenData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcVerfahrenData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcVerfahrenData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcVerfahrenData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcVerfahrenData.Location = New System.Drawing.Point(2, 27)
        Me.gcVerfahrenData.MainView = Me.gvVerfahrenData
        Me.gcVerfahrenData.Name = "gcVerfahrenData"
        Me.gcVerfahrenData.Size = New System.Drawing.Size(355, 111)
        Me.gcVerfahrenData.TabIndex = 48
        Me.gcVerfahrenData.UseEmbeddedNavigator = True
        Me.gcVerfahrenData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVerfahrenData})
        '
        'gvVerfahrenData
        '
        Me.gvVerfahrenData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvVerfahrenData.FooterPanelHeight = 20
        Me.gvVerfahrenData.GridControl = Me.gcVerfahrenData
        Me.gvVerfahrenData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvVerfahrenData.Name = "gvVerfahrenData"
        Me.gvVerfahrenData.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvVerfahrenData.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvVerfahrenData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvVerfahrenData.OptionsBehavior.Editable = False
        Me.gvVerfahrenData.OptionsCustomization.AllowColumnMoving = False
        Me.gvVerfahrenData.OptionsCustomization.AllowFilter = False
        Me.gvVerfahrenData.OptionsCustomization.AllowGroup = False
        Me.gvVerfahrenData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvVerfahrenData.OptionsCustomization.AllowSort = False
        Me.gvVerfahrenData.OptionsFilter.AllowFilterEditor = False
        Me.gvVerfahrenData.OptionsFind.AllowFindPanel = False
        Me.gvVerfahrenData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvVerfahrenData.OptionsLayout.StoreAllOptions = True
        Me.gvVerfahrenData.OptionsLayout.StoreAppearance = True
        Me.gvVerfahrenData.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvVerfahrenData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvVerfahrenData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvVerfahrenData.OptionsPrint.AutoWidth = False
        Me.gvVerfahrenData.OptionsPrint.PrintDetails = True
        Me.gvVerfahrenData.OptionsPrint.PrintFilterInfo = True
        Me.gvVerfahrenData.OptionsPrint.PrintPreview = True
        Me.gvVerfahrenData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvVerfahrenData.OptionsSelection.MultiSelect = True
        Me.gvVerfahrenData.OptionsView.ColumnAutoWidth = False
        Me.gvVerfahrenData.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvVerfahrenData.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridVerfahren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcVerfahren)
        Me.Name = "ucOBRINO_GridVerfahren"
        Me.Size = New System.Drawing.Size(359, 140)
        CType(Me.gcVerfahren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcVerfahren.ResumeLayout(False)
        CType(Me.gcVerfahrenData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVerfahrenData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcVerfahren As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcVerfahrenData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVerfahrenData As DevExpress.XtraGrid.Views.Grid.GridView

End Class
