<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOBRINO_GridHolzlisten
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.gc_Holzlisten = New DevExpress.XtraEditors.GroupControl()
        Me.gcHolzlisten = New DevExpress.XtraGrid.GridControl()
        Me.gvHolzlisten = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gc_Holzlisten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gc_Holzlisten.SuspendLayout()
        CType(Me.gcHolzlisten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHolzlisten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gc_Holzlisten
        '
        Me.gc_Holzlisten.Controls.Add(Me.gcHolzlisten)
        Me.gc_Holzlisten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gc_Holzlisten.Location = New System.Drawing.Point(0, 0)
        Me.gc_Holzlisten.Name = "gc_Holzlisten"
        Me.gc_Holzlisten.Size = New System.Drawing.Size(440, 170)
        Me.gc_Holzlisten.TabIndex = 4
        Me.gc_Holzlisten.Text = "Übersicht aus Holzlisten$"
        '
        'gcHolzlisten
        '
        Me.gcHolzlisten.AccessibleDescription = ""
        Me.gcHolzlisten.AllowDrop = True
        Me.gcHolzlisten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcHolzlisten.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcHolzlisten.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcHolzlisten.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcHolzlisten.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcHolzlisten.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcHolzlisten.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcHolzlisten.Location = New System.Drawing.Point(2, 27)
        Me.gcHolzlisten.MainView = Me.gvHolzlisten
        Me.gcHolzlisten.Name = "gcHolzlisten"
        Me.gcHolzlisten.Size = New System.Drawing.Size(436, 141)
        Me.gcHolzlisten.TabIndex = 48
        Me.gcHolzlisten.UseEmbeddedNavigator = True
        Me.gcHolzlisten.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHolzlisten})
        '
        'gvHolzlisten
        '
        Me.gvHolzlisten.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvHolzlisten.FooterPanelHeight = 20
        Me.gvHolzlisten.GridControl = Me.gcHolzlisten
        Me.gvHolzlisten.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvHolzlisten.Name = "gvHolzlisten"
        Me.gvHolzlisten.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvHolzlisten.OptionsBehavior.Editable = False
        Me.gvHolzlisten.OptionsCustomization.AllowFilter = False
        Me.gvHolzlisten.OptionsCustomization.AllowGroup = False
        Me.gvHolzlisten.OptionsCustomization.AllowSort = False
        Me.gvHolzlisten.OptionsFilter.AllowFilterEditor = False
        Me.gvHolzlisten.OptionsFind.AllowFindPanel = False
        Me.gvHolzlisten.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvHolzlisten.OptionsLayout.StoreAllOptions = True
        Me.gvHolzlisten.OptionsLayout.StoreAppearance = True
        Me.gvHolzlisten.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvHolzlisten.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvHolzlisten.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvHolzlisten.OptionsPrint.AutoWidth = False
        Me.gvHolzlisten.OptionsPrint.PrintDetails = True
        Me.gvHolzlisten.OptionsPrint.PrintFilterInfo = True
        Me.gvHolzlisten.OptionsPrint.PrintPreview = True
        Me.gvHolzlisten.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvHolzlisten.OptionsView.ColumnAutoWidth = False
        Me.gvHolzlisten.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvHolzlisten.OptionsView.ShowFooter = True
        Me.gvHolzlisten.OptionsView.ShowGroupPanel = False
        '
        'ucOBRINO_GridHolzlisten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gc_Holzlisten)
        Me.Name = "ucOBRINO_GridHolzlisten"
        Me.Size = New System.Drawing.Size(440, 170)
        CType(Me.gc_Holzlisten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gc_Holzlisten.ResumeLayout(False)
        CType(Me.gcHolzlisten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHolzlisten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gc_Holzlisten As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcHolzlisten As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHolzlisten As DevExpress.XtraGrid.Views.Grid.GridView
End Class
