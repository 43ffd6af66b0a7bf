<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridGefahrdung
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
        Me.gcGefahrdung = New DevExpress.XtraEditors.GroupControl()
        Me.gcGefahrdungData = New DevExpress.XtraGrid.GridControl()
        Me.gvGefahrdungData = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcGefahrdung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcGefahrdung.SuspendLayout()
        CType(Me.gcGefahrdungData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvGefahrdungData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcGefahrdung
        '
        Me.gcGefahrdung.Controls.Add(Me.gcGefahrdungData)
        Me.gcGefahrdung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGefahrdung.Location = New System.Drawing.Point(0, 0)
        Me.gcGefahrdung.Name = "gcGefahrdung"
        Me.gcGefahrdung.Size = New System.Drawing.Size(308, 166)
        Me.gcGefahrdung.TabIndex = 6
        Me.gcGefahrdung.Text = "Gefährdung$"
        '
        'gcGefahrdungData
        '
        Me.gcGefahrdungData.AccessibleDescription = ""
        Me.gcGefahrdungData.AllowDrop = True
        Me.gcGefahrdungData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGefahrdungData.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcGefahrdungData.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcGefahrdungData.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcGefahrdungData.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcGefahrdungData.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcGefahrdungData.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcGefahrdungData.Location = New System.Drawing.Point(2, 27)
        Me.gcGefahrdungData.MainView = Me.gvGefahrdungData
        Me.gcGefahrdungData.Name = "gcGefahrdungData"
        Me.gcGefahrdungData.Size = New System.Drawing.Size(304, 137)
        Me.gcGefahrdungData.TabIndex = 48
        Me.gcGefahrdungData.UseEmbeddedNavigator = True
        Me.gcGefahrdungData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvGefahrdungData})
        '
        'gvGefahrdungData
        '
        Me.gvGefahrdungData.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvGefahrdungData.FooterPanelHeight = 20
        Me.gvGefahrdungData.GridControl = Me.gcGefahrdungData
        Me.gvGefahrdungData.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvGefahrdungData.Name = "gvGefahrdungData"
        Me.gvGefahrdungData.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvGefahrdungData.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvGefahrdungData.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvGefahrdungData.OptionsBehavior.Editable = False
        Me.gvGefahrdungData.OptionsCustomization.AllowColumnMoving = False
        Me.gvGefahrdungData.OptionsCustomization.AllowFilter = False
        Me.gvGefahrdungData.OptionsCustomization.AllowGroup = False
        Me.gvGefahrdungData.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvGefahrdungData.OptionsCustomization.AllowSort = False
        Me.gvGefahrdungData.OptionsFilter.AllowFilterEditor = False
        Me.gvGefahrdungData.OptionsFind.AllowFindPanel = False
        Me.gvGefahrdungData.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvGefahrdungData.OptionsLayout.StoreAllOptions = True
        Me.gvGefahrdungData.OptionsLayout.StoreAppearance = True
        Me.gvGefahrdungData.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvGefahrdungData.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvGefahrdungData.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvGefahrdungData.OptionsPrint.AutoWidth = False
        Me.gvGefahrdungData.OptionsPrint.PrintDetails = True
        Me.gvGefahrdungData.OptionsPrint.PrintFilterInfo = True
        Me.gvGefahrdungData.OptionsPrint.PrintPreview = True
        Me.gvGefahrdungData.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvGefahrdungData.OptionsSelection.MultiSelect = True
        Me.gvGefahrdungData.OptionsView.ColumnAutoWidth = False
        Me.gvGefahrdungData.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvGefahrdungData.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridGefahrdung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcGefahrdung)
        Me.Name = "ucOBRINO_GridGefahrdung"
        Me.Size = New System.Drawing.Size(308, 166)
        CType(Me.gcGefahrdung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGefahrdung.ResumeLayout(False)
        CType(Me.gcGefahrdungData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvGefahrdungData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcGefahrdung As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcGefahrdungData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvGefahrdungData As DevExpress.XtraGrid.Views.Grid.GridView


End Class
