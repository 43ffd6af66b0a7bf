<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridFreiText
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl1 überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.gcPlanFreiText = New DevExpress.XtraEditors.GroupControl()
        Me.gcFreiText = New DevExpress.XtraGrid.GridControl()
        Me.gvFreiText = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcPlanFreiText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPlanFreiText.SuspendLayout()
        CType(Me.gcFreiText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFreiText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcPlanFreiText
        '
        Me.gcPlanFreiText.Controls.Add(Me.gcFreiText)
        Me.gcPlanFreiText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPlanFreiText.Location = New System.Drawing.Point(0, 0)
        Me.gcPlanFreiText.Name = "gcPlanFreiText"
        Me.gcPlanFreiText.Size = New System.Drawing.Size(466, 163)
        Me.gcPlanFreiText.TabIndex = 7
        Me.gcPlanFreiText.Text = "Freie Mehrfachauswahl$"
        '
        'gcFreiText
        '
        Me.gcFreiText.AccessibleDescription = ""
        Me.gcFreiText.AllowDrop = True
        Me.gcFreiText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFreiText.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcFreiText.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcFreiText.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcFreiText.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcFreiText.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcFreiText.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcFreiText.Location = New System.Drawing.Point(2, 27)
        Me.gcFreiText.MainView = Me.gvFreiText
        Me.gcFreiText.Name = "gcFreiText"
        Me.gcFreiText.Size = New System.Drawing.Size(462, 134)
        Me.gcFreiText.TabIndex = 48
        Me.gcFreiText.UseEmbeddedNavigator = True
        Me.gcFreiText.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFreiText})
        '
        'gvFreiText
        '
        Me.gvFreiText.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFreiText.FooterPanelHeight = 20
        Me.gvFreiText.GridControl = Me.gcFreiText
        Me.gvFreiText.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvFreiText.Name = "gvFreiText"
        Me.gvFreiText.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvFreiText.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvFreiText.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvFreiText.OptionsBehavior.Editable = False
        Me.gvFreiText.OptionsCustomization.AllowColumnMoving = False
        Me.gvFreiText.OptionsCustomization.AllowFilter = False
        Me.gvFreiText.OptionsCustomization.AllowGroup = False
        Me.gvFreiText.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvFreiText.OptionsCustomization.AllowSort = False
        Me.gvFreiText.OptionsFilter.AllowFilterEditor = False
        Me.gvFreiText.OptionsFind.AllowFindPanel = False
        Me.gvFreiText.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvFreiText.OptionsLayout.StoreAllOptions = True
        Me.gvFreiText.OptionsLayout.StoreAppearance = True
        Me.gvFreiText.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvFreiText.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvFreiText.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvFreiText.OptionsPrint.AutoWidth = False
        Me.gvFreiText.OptionsPrint.PrintDetails = True
        Me.gvFreiText.OptionsPrint.PrintFilterInfo = True
        Me.gvFreiText.OptionsPrint.PrintPreview = True
        Me.gvFreiText.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvFreiText.OptionsSelection.MultiSelect = True
        Me.gvFreiText.OptionsView.ColumnAutoWidth = False
        Me.gvFreiText.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gvFreiText.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridFreiText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcPlanFreiText)
        Me.Name = "ucOBRINO_GridFreiText"
        Me.Size = New System.Drawing.Size(466, 163)
        CType(Me.gcPlanFreiText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPlanFreiText.ResumeLayout(False)
        CType(Me.gcFreiText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFreiText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcPlanFreiText As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcFreiText As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvFreiText As DevExpress.XtraGrid.Views.Grid.GridView

End Class
