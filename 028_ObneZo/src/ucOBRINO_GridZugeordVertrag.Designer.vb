<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridZugeordVertrag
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
        Me.gcZugeordVertrag = New DevExpress.XtraEditors.GroupControl()
        Me.gcData = New DevExpress.XtraGrid.GridControl()
        Me.gvData = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcZugeordVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcZugeordVertrag.SuspendLayout()
        CType(Me.gcData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcZugeordVertrag
        '
        Me.gcZugeordVertrag.Controls.Add(Me.gcData)
        Me.gcZugeordVertrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcZugeordVertrag.Location = New System.Drawing.Point(0, 0)
        Me.gcZugeordVertrag.Name = "gcZugeordVertrag"
        Me.gcZugeordVertrag.Size = New System.Drawing.Size(308, 166)
        Me.gcZugeordVertrag.TabIndex = 6
        Me.gcZugeordVertrag.Text = "ZugeordVertrag$"
        '
        'gcData
        '
        Me.gcData.AccessibleDescription = ""
        Me.gcData.AllowDrop = True
        Me.gcData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcData.Location = New System.Drawing.Point(2, 23)
        Me.gcData.MainView = Me.gvData
        Me.gcData.Name = "gcData"
        Me.gcData.Size = New System.Drawing.Size(304, 141)
        Me.gcData.TabIndex = 48
        Me.gcData.UseEmbeddedNavigator = True
        Me.gcData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvData})
        '
        'gvData
        '
        Me.gvData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvData.FooterPanelHeight = 20
        Me.gvData.GridControl = Me.gcData
        Me.gvData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvData.Name = "gvData"
        Me.gvData.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvData.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.True
        Me.gvData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvData.OptionsBehavior.Editable = False
        Me.gvData.OptionsCustomization.AllowColumnMoving = False
        Me.gvData.OptionsCustomization.AllowFilter = False
        Me.gvData.OptionsCustomization.AllowGroup = False
        Me.gvData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvData.OptionsCustomization.AllowSort = False
        Me.gvData.OptionsFilter.AllowFilterEditor = False
        Me.gvData.OptionsFind.AllowFindPanel = False
        Me.gvData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvData.OptionsLayout.StoreAllOptions = True
        Me.gvData.OptionsLayout.StoreAppearance = True
        Me.gvData.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvData.OptionsPrint.AutoWidth = False
        Me.gvData.OptionsPrint.PrintDetails = True
        Me.gvData.OptionsPrint.PrintFilterInfo = True
        Me.gvData.OptionsPrint.PrintPreview = True
        Me.gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvData.OptionsSelection.MultiSelect = True
        Me.gvData.OptionsView.ColumnAutoWidth = False
        Me.gvData.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvData.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridZugeordVertrag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcZugeordVertrag)
        Me.Name = "ucOBRINO_GridZugeordVertrag"
        Me.Size = New System.Drawing.Size(308, 166)
        CType(Me.gcZugeordVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcZugeordVertrag.ResumeLayout(False)
        CType(Me.gcData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcZugeordVertrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView

End Class
