<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridMaterial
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
        Me.gcPlanMaterial = New DevExpress.XtraEditors.GroupControl()
        Me.gcMaterial = New DevExpress.XtraGrid.GridControl()
        Me.gvMaterial = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcPlanMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPlanMaterial.SuspendLayout()
        CType(Me.gcMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcPlanMaterial
        '
        Me.gcPlanMaterial.Controls.Add(Me.gcMaterial)
        Me.gcPlanMaterial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPlanMaterial.Location = New System.Drawing.Point(0, 0)
        Me.gcPlanMaterial.Name = "gcPlanMaterial"
        Me.gcPlanMaterial.Size = New System.Drawing.Size(440, 169)
        Me.gcPlanMaterial.TabIndex = 8
        Me.gcPlanMaterial.Text = "Material$"
        '
        'gcMaterial
        '
        Me.gcMaterial.AccessibleDescription = ""
        Me.gcMaterial.AllowDrop = True
        Me.gcMaterial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMaterial.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcMaterial.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcMaterial.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcMaterial.Location = New System.Drawing.Point(2, 27)
        Me.gcMaterial.MainView = Me.gvMaterial
        Me.gcMaterial.Name = "gcMaterial"
        Me.gcMaterial.Size = New System.Drawing.Size(436, 140)
        Me.gcMaterial.TabIndex = 48
        Me.gcMaterial.UseEmbeddedNavigator = True
        Me.gcMaterial.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMaterial})
        '
        'gvMaterial
        '
        Me.gvMaterial.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvMaterial.FooterPanelHeight = 20
        Me.gvMaterial.GridControl = Me.gcMaterial
        Me.gvMaterial.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvMaterial.Name = "gvMaterial"
        Me.gvMaterial.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvMaterial.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvMaterial.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvMaterial.OptionsBehavior.Editable = False
        Me.gvMaterial.OptionsCustomization.AllowColumnMoving = False
        Me.gvMaterial.OptionsCustomization.AllowFilter = False
        Me.gvMaterial.OptionsCustomization.AllowGroup = False
        Me.gvMaterial.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvMaterial.OptionsCustomization.AllowSort = False
        Me.gvMaterial.OptionsFilter.AllowFilterEditor = False
        Me.gvMaterial.OptionsFind.AllowFindPanel = False
        Me.gvMaterial.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvMaterial.OptionsLayout.StoreAllOptions = True
        Me.gvMaterial.OptionsLayout.StoreAppearance = True
        Me.gvMaterial.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvMaterial.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvMaterial.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvMaterial.OptionsPrint.AutoWidth = False
        Me.gvMaterial.OptionsPrint.PrintDetails = True
        Me.gvMaterial.OptionsPrint.PrintFilterInfo = True
        Me.gvMaterial.OptionsPrint.PrintPreview = True
        Me.gvMaterial.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvMaterial.OptionsSelection.MultiSelect = True
        Me.gvMaterial.OptionsView.ColumnAutoWidth = False
        Me.gvMaterial.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvMaterial.OptionsView.ShowFooter = True
        Me.gvMaterial.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridMaterial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcPlanMaterial)
        Me.Name = "ucOBRINO_GridMaterial"
        Me.Size = New System.Drawing.Size(440, 169)
        CType(Me.gcPlanMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPlanMaterial.ResumeLayout(False)
        CType(Me.gcMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcPlanMaterial As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMaterial As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMaterial As DevExpress.XtraGrid.Views.Grid.GridView
End Class
