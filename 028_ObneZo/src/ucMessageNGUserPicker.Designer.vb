<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMessageNGUserPicker
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        gcMain = New DevExpress.XtraGrid.GridControl()
        tvMain = New DevExpress.XtraGrid.Views.Tile.TileView()
        colName = New DevExpress.XtraGrid.Columns.GridColumn()
        colInitials = New DevExpress.XtraGrid.Columns.GridColumn()
        colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn()
        colAvatar = New DevExpress.XtraGrid.Columns.GridColumn()
        searchPanel = New DevExpress.XtraEditors.HtmlContentControl()
        searchControl = New DevExpress.XtraEditors.SearchControl()
        CType(gcMain, ComponentModel.ISupportInitialize).BeginInit()
        CType(tvMain, ComponentModel.ISupportInitialize).BeginInit()
        CType(searchPanel, ComponentModel.ISupportInitialize).BeginInit()
        searchPanel.SuspendLayout()
        CType(searchControl.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gcMain
        ' 
        gcMain.Dock = DockStyle.Fill
        gcMain.Location = New Point(0, 49)
        gcMain.MainView = tvMain
        gcMain.Margin = New Padding(0)
        gcMain.Name = "gcMain"
        gcMain.Size = New Size(300, 551)
        gcMain.TabIndex = 1
        gcMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {tvMain})
        ' 
        ' tvMain
        ' 
        tvMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        tvMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {colName, colInitials, colIsSelected, colAvatar})
        tvMain.GridControl = gcMain
        tvMain.Name = "tvMain"
        tvMain.OptionsList.DrawItemSeparators = DevExpress.XtraGrid.Views.Tile.DrawItemSeparatorsMode.Default
        tvMain.OptionsTiles.AllowPressAnimation = False
        tvMain.OptionsTiles.GroupTextPadding = New Padding(0)
        tvMain.OptionsTiles.HighlightFocusedTileStyle = DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle.SeparatorOnBottom
        tvMain.OptionsTiles.IndentBetweenGroups = 0
        tvMain.OptionsTiles.IndentBetweenItems = 0
        tvMain.OptionsTiles.ItemPadding = New Padding(0)
        tvMain.OptionsTiles.ItemSize = New Size(280, 44)
        tvMain.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.List
        tvMain.OptionsTiles.Orientation = Orientation.Vertical
        tvMain.OptionsTiles.Padding = New Padding(0)
        tvMain.OptionsTiles.RowCount = 0
        ' 
        ' colName
        ' 
        colName.FieldName = "Name"
        colName.Name = "colName"
        colName.Visible = True
        colName.VisibleIndex = 0
        ' 
        ' colInitials
        ' 
        colInitials.FieldName = "Initials"
        colInitials.Name = "colInitials"
        colInitials.Visible = True
        colInitials.VisibleIndex = 1
        ' 
        ' colIsSelected
        ' 
        colIsSelected.FieldName = "IsSelected"
        colIsSelected.Name = "colIsSelected"
        colIsSelected.Visible = True
        colIsSelected.VisibleIndex = 2
        ' 
        ' colAvatar
        ' 
        colAvatar.FieldName = "Avatar"
        colAvatar.Name = "colAvatar"
        colAvatar.Visible = True
        colAvatar.VisibleIndex = 3
        ' 
        ' searchPanel
        ' 
        searchPanel.Controls.Add(searchControl)
        searchPanel.Dock = DockStyle.Top
        searchPanel.Location = New Point(0, 0)
        searchPanel.Margin = New Padding(0)
        searchPanel.Name = "searchPanel"
        searchPanel.Size = New Size(300, 49)
        searchPanel.TabIndex = 0
        ' 
        ' searchControl
        ' 
        searchControl.Client = gcMain
        searchControl.Location = New Point(48, 15)
        searchControl.Margin = New Padding(0)
        searchControl.Name = "searchControl"
        searchControl.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        searchControl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Repository.ClearButton()})
        searchControl.Properties.Client = gcMain
        searchControl.Properties.NullValuePrompt = "Suchen$"
        searchControl.Properties.ShowSearchButton = False
        searchControl.Size = New Size(220, 18)
        searchControl.TabIndex = 0
        ' 
        ' ucMessageNGUserPicker
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcMain)
        Controls.Add(searchPanel)
        Margin = New Padding(0)
        Name = "ucMessageNGUserPicker"
        Size = New Size(300, 600)
        CType(gcMain, ComponentModel.ISupportInitialize).EndInit()
        CType(tvMain, ComponentModel.ISupportInitialize).EndInit()
        CType(searchPanel, ComponentModel.ISupportInitialize).EndInit()
        searchPanel.ResumeLayout(False)
        CType(searchControl.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvMain As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInitials As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAvatar As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents searchPanel As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents searchControl As DevExpress.XtraEditors.SearchControl

End Class
