<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridSortiment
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
        Me.gcPlanSorte = New DevExpress.XtraEditors.GroupControl()
        Me.gcSortiment = New DevExpress.XtraGrid.GridControl()
        Me.gvSortiment = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcPlanSorte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPlanSorte.SuspendLayout()
        CType(Me.gcSortiment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSortiment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcPlanSorte
        '
        Me.gcPlanSorte.Controls.Add(Me.gcSortiment)
        Me.gcPlanSorte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPlanSorte.Location = New System.Drawing.Point(0, 0)
        Me.gcPlanSorte.Name = "gcPlanSorte"
        Me.gcPlanSorte.Size = New System.Drawing.Size(440, 170)
        Me.gcPlanSorte.TabIndex = 4
        Me.gcPlanSorte.Text = "Sortiment$"
        '
        'gcSortiment
        '
        Me.gcSortiment.AccessibleDescription = ""
        Me.gcSortiment.AllowDrop = True
        Me.gcSortiment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSortiment.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcSortiment.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcSortiment.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcSortiment.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcSortiment.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcSortiment.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcSortiment.Location = New System.Drawing.Point(2, 27)
        Me.gcSortiment.MainView = Me.gvSortiment
        Me.gcSortiment.Name = "gcSortiment"
        Me.gcSortiment.Size = New System.Drawing.Size(436, 141)
        Me.gcSortiment.TabIndex = 48
        Me.gcSortiment.UseEmbeddedNavigator = True
        Me.gcSortiment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSortiment})
        '
        'gvSortiment
        '
        Me.gvSortiment.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvSortiment.FooterPanelHeight = 20
        Me.gvSortiment.GridControl = Me.gcSortiment
        Me.gvSortiment.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvSortiment.Name = "gvSortiment"
        Me.gvSortiment.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvSortiment.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvSortiment.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvSortiment.OptionsBehavior.Editable = False
        Me.gvSortiment.OptionsCustomization.AllowFilter = False
        Me.gvSortiment.OptionsCustomization.AllowGroup = False
        Me.gvSortiment.OptionsCustomization.AllowSort = False
        Me.gvSortiment.OptionsFilter.AllowFilterEditor = False
        Me.gvSortiment.OptionsFind.AllowFindPanel = False
        Me.gvSortiment.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvSortiment.OptionsLayout.StoreAllOptions = True
        Me.gvSortiment.OptionsLayout.StoreAppearance = True
        Me.gvSortiment.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvSortiment.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvSortiment.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvSortiment.OptionsPrint.AutoWidth = False
        Me.gvSortiment.OptionsPrint.PrintDetails = True
        Me.gvSortiment.OptionsPrint.PrintFilterInfo = True
        Me.gvSortiment.OptionsPrint.PrintPreview = True
        Me.gvSortiment.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvSortiment.OptionsSelection.MultiSelect = True
        Me.gvSortiment.OptionsView.ColumnAutoWidth = False
        Me.gvSortiment.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvSortiment.OptionsView.ShowFooter = True
        Me.gvSortiment.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridSortiment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcPlanSorte)
        Me.Name = "ucOBRINO_GridSortiment"
        Me.Size = New System.Drawing.Size(440, 170)
        CType(Me.gcPlanSorte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPlanSorte.ResumeLayout(False)
        CType(Me.gcSortiment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSortiment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcPlanSorte As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSortiment As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvSortiment As DevExpress.XtraGrid.Views.Grid.GridView

End Class
