<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBRIRIVO_ControlsZert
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
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcZert = New DevExpress.XtraGrid.GridControl()
        Me.gvZert = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcZert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvZert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcZert)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(640, 370)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'gcZert
        '
        Me.gcZert.AccessibleDescription = ""
        Me.gcZert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcZert.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcZert.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcZert.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcZert.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcZert.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcZert.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcZert.Location = New System.Drawing.Point(5, 5)
        Me.gcZert.MainView = Me.gvZert
        Me.gcZert.Name = "gcZert"
        Me.gcZert.Size = New System.Drawing.Size(630, 360)
        Me.gcZert.TabIndex = 47
        Me.gcZert.UseEmbeddedNavigator = True
        Me.gcZert.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvZert})
        '
        'gvZert
        '
        Me.gvZert.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvZert.FooterPanelHeight = 20
        Me.gvZert.GridControl = Me.gcZert
        Me.gvZert.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvZert.Name = "gvZert"
        Me.gvZert.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvZert.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvZert.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvZert.OptionsBehavior.Editable = False
        Me.gvZert.OptionsCustomization.AllowColumnMoving = False
        Me.gvZert.OptionsCustomization.AllowFilter = False
        Me.gvZert.OptionsCustomization.AllowGroup = False
        Me.gvZert.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvZert.OptionsCustomization.AllowSort = False
        Me.gvZert.OptionsFilter.AllowFilterEditor = False
        Me.gvZert.OptionsFind.AllowFindPanel = False
        Me.gvZert.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvZert.OptionsLayout.StoreAllOptions = True
        Me.gvZert.OptionsLayout.StoreAppearance = True
        Me.gvZert.OptionsMenu.EnableColumnMenu = False
        Me.gvZert.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvZert.OptionsMenu.ShowFooterItem = True
        Me.gvZert.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvZert.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvZert.OptionsPrint.AutoWidth = False
        Me.gvZert.OptionsPrint.PrintDetails = True
        Me.gvZert.OptionsPrint.PrintFilterInfo = True
        Me.gvZert.OptionsPrint.PrintPreview = True
        Me.gvZert.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvZert.OptionsSelection.MultiSelect = True
        Me.gvZert.OptionsView.ColumnAutoWidth = False
        Me.gvZert.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvZert.OptionsView.ShowFooter = True
        Me.gvZert.OptionsView.ShowGroupPanel = False
        '
        'ucBRIRIVO_ControlsZert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.Name = "ucBRIRIVO_ControlsZert"
        Me.Size = New System.Drawing.Size(640, 370)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcZert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvZert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcZert As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZert As DevExpress.XtraGrid.Views.Grid.GridView
End Class
