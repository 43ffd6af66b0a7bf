<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridRettungspunkte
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
        Me.gcRettungspunkt = New DevExpress.XtraEditors.GroupControl()
        Me.gcRettungspunktData = New DevExpress.XtraGrid.GridControl()
        Me.gvRettungspunktData = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcRettungspunkt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcRettungspunkt.SuspendLayout()
        CType(Me.gcRettungspunktData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvRettungspunktData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcRettungspunkt
        '
        Me.gcRettungspunkt.Controls.Add(Me.gcRettungspunktData)
        Me.gcRettungspunkt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcRettungspunkt.Location = New System.Drawing.Point(0, 0)
        Me.gcRettungspunkt.Name = "gcRettungspunkt"
        Me.gcRettungspunkt.Size = New System.Drawing.Size(308, 166)
        Me.gcRettungspunkt.TabIndex = 6
        Me.gcRettungspunkt.Text = "Rettungspunkt$"
        '
        'gcRettungspunktData
        '
        Me.gcRettungspunktData.AccessibleDescription = ""
        Me.gcRettungspunktData.AllowDrop = True
        Me.gcRettungspunktData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcRettungspunktData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcRettungspunktData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcRettungspunktData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcRettungspunktData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcRettungspunktData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcRettungspunktData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcRettungspunktData.Location = New System.Drawing.Point(2, 27)
        Me.gcRettungspunktData.MainView = Me.gvRettungspunktData
        Me.gcRettungspunktData.Name = "gcRettungspunktData"
        Me.gcRettungspunktData.Size = New System.Drawing.Size(304, 137)
        Me.gcRettungspunktData.TabIndex = 48
        Me.gcRettungspunktData.UseEmbeddedNavigator = True
        Me.gcRettungspunktData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvRettungspunktData})
        '
        'gvRettungspunktData
        '
        Me.gvRettungspunktData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvRettungspunktData.FooterPanelHeight = 20
        Me.gvRettungspunktData.GridControl = Me.gcRettungspunktData
        Me.gvRettungspunktData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvRettungspunktData.Name = "gvRettungspunktData"
        Me.gvRettungspunktData.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvRettungspunktData.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvRettungspunktData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvRettungspunktData.OptionsBehavior.Editable = False
        Me.gvRettungspunktData.OptionsCustomization.AllowColumnMoving = False
        Me.gvRettungspunktData.OptionsCustomization.AllowFilter = False
        Me.gvRettungspunktData.OptionsCustomization.AllowGroup = False
        Me.gvRettungspunktData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvRettungspunktData.OptionsCustomization.AllowSort = False
        Me.gvRettungspunktData.OptionsFilter.AllowFilterEditor = False
        Me.gvRettungspunktData.OptionsFind.AllowFindPanel = False
        Me.gvRettungspunktData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvRettungspunktData.OptionsLayout.StoreAllOptions = True
        Me.gvRettungspunktData.OptionsLayout.StoreAppearance = True
        Me.gvRettungspunktData.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvRettungspunktData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvRettungspunktData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvRettungspunktData.OptionsPrint.AutoWidth = False
        Me.gvRettungspunktData.OptionsPrint.PrintDetails = True
        Me.gvRettungspunktData.OptionsPrint.PrintFilterInfo = True
        Me.gvRettungspunktData.OptionsPrint.PrintPreview = True
        Me.gvRettungspunktData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvRettungspunktData.OptionsSelection.MultiSelect = True
        Me.gvRettungspunktData.OptionsView.ColumnAutoWidth = False
        Me.gvRettungspunktData.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvRettungspunktData.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridRettungspunkte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcRettungspunkt)
        Me.Name = "ucOBRINO_GridRettungspunkte"
        Me.Size = New System.Drawing.Size(308, 166)
        CType(Me.gcRettungspunkt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcRettungspunkt.ResumeLayout(False)
        CType(Me.gcRettungspunktData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvRettungspunktData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcRettungspunkt As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcRettungspunktData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvRettungspunktData As DevExpress.XtraGrid.Views.Grid.GridView

End Class
