<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridWerkzeug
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.gcWerkzeug = New DevExpress.XtraEditors.GroupControl()
        Me.gcWerkzeugData = New DevExpress.XtraGrid.GridControl()
        Me.gvWerkzeugData = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcWerkzeug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcWerkzeug.SuspendLayout()
        CType(Me.gcWerkzeugData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvWerkzeugData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcWerkzeug
        '
        Me.gcWerkzeug.Controls.Add(Me.gcWerkzeugData)
        Me.gcWerkzeug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcWerkzeug.Location = New System.Drawing.Point(0, 0)
        Me.gcWerkzeug.Name = "gcWerkzeug"
        Me.gcWerkzeug.Size = New System.Drawing.Size(268, 135)
        Me.gcWerkzeug.TabIndex = 5
        Me.gcWerkzeug.Text = "Werkzeug$"
        '
        'gcWerkzeugData
        '
        Me.gcWerkzeugData.AccessibleDescription = ""
        Me.gcWerkzeugData.AllowDrop = True
        Me.gcWerkzeugData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcWerkzeugData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcWerkzeugData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcWerkzeugData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcWerkzeugData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcWerkzeugData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcWerkzeugData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcWerkzeugData.Location = New System.Drawing.Point(2, 27)
        Me.gcWerkzeugData.MainView = Me.gvWerkzeugData
        Me.gcWerkzeugData.Name = "gcWerkzeugData"
        Me.gcWerkzeugData.Size = New System.Drawing.Size(264, 106)
        Me.gcWerkzeugData.TabIndex = 48
        Me.gcWerkzeugData.UseEmbeddedNavigator = True
        Me.gcWerkzeugData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvWerkzeugData})
        '
        'gvWerkzeugData
        '
        Me.gvWerkzeugData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvWerkzeugData.FooterPanelHeight = 20
        Me.gvWerkzeugData.GridControl = Me.gcWerkzeugData
        Me.gvWerkzeugData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvWerkzeugData.Name = "gvWerkzeugData"
        Me.gvWerkzeugData.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvWerkzeugData.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvWerkzeugData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvWerkzeugData.OptionsBehavior.Editable = False
        Me.gvWerkzeugData.OptionsCustomization.AllowColumnMoving = False
        Me.gvWerkzeugData.OptionsCustomization.AllowFilter = False
        Me.gvWerkzeugData.OptionsCustomization.AllowGroup = False
        Me.gvWerkzeugData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvWerkzeugData.OptionsCustomization.AllowSort = False
        Me.gvWerkzeugData.OptionsFilter.AllowFilterEditor = False
        Me.gvWerkzeugData.OptionsFind.AllowFindPanel = False
        Me.gvWerkzeugData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvWerkzeugData.OptionsLayout.StoreAllOptions = True
        Me.gvWerkzeugData.OptionsLayout.StoreAppearance = True
        Me.gvWerkzeugData.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvWerkzeugData.OptionsMenu.ShowFooterItem = True
        Me.gvWerkzeugData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvWerkzeugData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvWerkzeugData.OptionsPrint.AutoWidth = False
        Me.gvWerkzeugData.OptionsPrint.PrintDetails = True
        Me.gvWerkzeugData.OptionsPrint.PrintFilterInfo = True
        Me.gvWerkzeugData.OptionsPrint.PrintPreview = True
        Me.gvWerkzeugData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvWerkzeugData.OptionsSelection.MultiSelect = True
        Me.gvWerkzeugData.OptionsView.ColumnAutoWidth = False
        Me.gvWerkzeugData.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvWerkzeugData.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridWerkzeug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcWerkzeug)
        Me.Name = "ucOBRINO_GridWerkzeug"
        Me.Size = New System.Drawing.Size(268, 135)
        CType(Me.gcWerkzeug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWerkzeug.ResumeLayout(False)
        CType(Me.gcWerkzeugData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvWerkzeugData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcWerkzeug As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcWerkzeugData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvWerkzeugData As DevExpress.XtraGrid.Views.Grid.GridView


End Class
