<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGridDCAssitent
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
        Me.gcDC = New DevExpress.XtraGrid.GridControl()
        Me.gvDC = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcDC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcDC
        '
        Me.gcDC.AccessibleDescription = ""
        Me.gcDC.AllowDrop = True
        Me.gcDC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDC.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcDC.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcDC.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcDC.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcDC.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcDC.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcDC.Location = New System.Drawing.Point(0, 0)
        Me.gcDC.MainView = Me.gvDC
        Me.gcDC.Name = "gcDC"
        Me.gcDC.Size = New System.Drawing.Size(356, 249)
        Me.gcDC.TabIndex = 22
        Me.gcDC.UseEmbeddedNavigator = True
        Me.gcDC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDC})
        '
        'gvDC
        '
        Me.gvDC.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvDC.FooterPanelHeight = 20
        Me.gvDC.GridControl = Me.gcDC
        Me.gvDC.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvDC.Name = "gvDC"
        Me.gvDC.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvDC.OptionsBehavior.Editable = False
        Me.gvDC.OptionsCustomization.AllowFilter = False
        Me.gvDC.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvDC.OptionsFilter.AllowFilterEditor = False
        Me.gvDC.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvDC.OptionsLayout.StoreAllOptions = True
        Me.gvDC.OptionsLayout.StoreAppearance = True
        Me.gvDC.OptionsMenu.ShowConditionalFormattingItem = True
        Me.gvDC.OptionsMenu.ShowFooterItem = True
        Me.gvDC.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvDC.OptionsPrint.AutoWidth = False
        Me.gvDC.OptionsPrint.PrintDetails = True
        Me.gvDC.OptionsPrint.PrintFilterInfo = True
        Me.gvDC.OptionsPrint.PrintPreview = True
        Me.gvDC.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvDC.OptionsSelection.MultiSelect = True
        Me.gvDC.OptionsView.ColumnAutoWidth = False
        Me.gvDC.OptionsView.ShowFooter = True
        Me.gvDC.OptionsView.ShowGroupPanel = False
        '
        'ucGridDCAssitent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcDC)
        Me.Name = "ucGridDCAssitent"
        Me.Size = New System.Drawing.Size(356, 249)
        CType(Me.gcDC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcDC As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDC As DevExpress.XtraGrid.Views.Grid.GridView
End Class
