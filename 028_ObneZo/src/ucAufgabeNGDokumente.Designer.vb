<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAufgabeNGDokumente
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl-Überschreibungen löschen den Komponentenliste.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TablePanelColumn1 As DevExpress.Utils.Layout.TablePanelColumn = New DevExpress.Utils.Layout.TablePanelColumn()
        Dim TablePanelColumn2 As DevExpress.Utils.Layout.TablePanelColumn = New DevExpress.Utils.Layout.TablePanelColumn()
        Dim TablePanelRow1 As DevExpress.Utils.Layout.TablePanelRow = New DevExpress.Utils.Layout.TablePanelRow()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim ContextButton1 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Dim ContextButton2 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        colDatum = New DevExpress.XtraGrid.Columns.TileViewColumn()
        colName = New DevExpress.XtraGrid.Columns.TileViewColumn()
        headerPane = New DevExpress.Utils.Layout.TablePanel()
        lblCount = New DevExpress.XtraEditors.LabelControl()
        btnAdd = New DevExpress.XtraEditors.SimpleButton()
        sccDokumente = New DevExpress.XtraEditors.SplitContainerControl()
        gcMain = New DevExpress.XtraGrid.GridControl()
        tvMain = New DevExpress.XtraGrid.Views.Tile.TileView()
        peDoc = New DevExpress.XtraEditors.PictureEdit()
        CType(headerPane, ComponentModel.ISupportInitialize).BeginInit()
        headerPane.SuspendLayout()
        CType(sccDokumente, ComponentModel.ISupportInitialize).BeginInit()
        CType(sccDokumente.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        sccDokumente.Panel1.SuspendLayout()
        CType(sccDokumente.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        sccDokumente.Panel2.SuspendLayout()
        CType(gcMain, ComponentModel.ISupportInitialize).BeginInit()
        CType(tvMain, ComponentModel.ISupportInitialize).BeginInit()
        CType(peDoc.Properties, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        colDatum.Caption = "Datum$"
        colDatum.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        colDatum.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        colDatum.FieldName = "Datum"
        colDatum.Name = "colDatum"
        colDatum.Visible = True
        colDatum.VisibleIndex = 0
        colName.Caption = "Name$"
        colName.FieldName = "Name"
        colName.Name = "colName"
        colName.Visible = True
        colName.VisibleIndex = 1
        headerPane.AutoSize = True
        TablePanelColumn1.Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Relative
        TablePanelColumn1.Width = 1F
        TablePanelColumn2.Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute
        TablePanelColumn2.Width = 38F
        headerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {TablePanelColumn1, TablePanelColumn2})
        headerPane.Controls.Add(lblCount)
        headerPane.Controls.Add(btnAdd)
        headerPane.Dock = DockStyle.Top
        headerPane.Location = New Point(0, 0)
        headerPane.Margin = New Padding(0)
        headerPane.Name = "headerPane"
        headerPane.Padding = New Padding(0, 0, 0, 4)
        TablePanelRow1.Height = 38F
        TablePanelRow1.Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute
        headerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {TablePanelRow1})
        headerPane.Size = New Size(534, 42)
        headerPane.TabIndex = 0
        lblCount.Appearance.Options.UseTextOptions = True
        lblCount.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        lblCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        headerPane.SetColumn(lblCount, 0)
        lblCount.Dock = DockStyle.Fill
        lblCount.Location = New Point(0, 0)
        lblCount.Margin = New Padding(0)
        lblCount.Name = "lblCount"
        lblCount.Padding = New Padding(4, 0, 0, 0)
        headerPane.SetRow(lblCount, 0)
        lblCount.Size = New Size(496, 38)
        lblCount.TabIndex = 0
        lblCount.Text = "0"
        btnAdd.AllowFocus = False
        btnAdd.AutoSize = True
        headerPane.SetColumn(btnAdd, 1)
        btnAdd.Dock = DockStyle.Fill
        btnAdd.ImageOptions.SvgImageSize = New Size(24, 24)
        btnAdd.Location = New Point(496, 0)
        btnAdd.Margin = New Padding(0)
        btnAdd.Name = "btnAdd"
        btnAdd.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        headerPane.SetRow(btnAdd, 0)
        btnAdd.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        btnAdd.Size = New Size(38, 38)
        btnAdd.TabIndex = 1
        btnAdd.ToolTip = "Hinzufügen$"
        sccDokumente.Dock = DockStyle.Fill
        sccDokumente.Location = New Point(0, 42)
        sccDokumente.Name = "sccDokumente"
        sccDokumente.Panel1.Controls.Add(gcMain)
        sccDokumente.Panel1.Location = New Point(0, 0)
        sccDokumente.Panel1.Name = ""
        sccDokumente.Panel1.Size = New Size(240, 458)
        sccDokumente.Panel1.TabIndex = 0
        sccDokumente.Panel1.Text = "Panel1"
        sccDokumente.Panel2.Controls.Add(peDoc)
        sccDokumente.Panel2.Location = New Point(250, 0)
        sccDokumente.Panel2.Name = ""
        sccDokumente.Panel2.Size = New Size(284, 458)
        sccDokumente.Panel2.TabIndex = 1
        sccDokumente.Panel2.Text = "Panel2"
        sccDokumente.Size = New Size(534, 458)
        sccDokumente.SplitterPosition = 240
        sccDokumente.TabIndex = 1
        gcMain.AllowDrop = True
        gcMain.Dock = DockStyle.Fill
        gcMain.Location = New Point(0, 0)
        gcMain.MainView = tvMain
        gcMain.Name = "gcMain"
        gcMain.Size = New Size(240, 458)
        gcMain.TabIndex = 0
        gcMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {tvMain})
        tvMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        tvMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {colDatum, colName})
        tvMain.ContextButtonOptions.BottomPanelPadding = New Padding(0, 0, 4, 4)
        tvMain.ContextButtonOptions.Indent = 4
        ContextButton1.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Bottom
        ContextButton1.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextButton1.Id = New Guid("5b0f7a3e-2c4d-4f1a-9e6b-1d8c3a7f0b21")
        ContextButton1.ImageOptionsCollection.ItemNormal.SvgImageSize = New Size(16, 16)
        ContextButton1.Name = "cbDownload"
        ContextButton1.ToolTip = "Herunterladen$"
        ContextButton2.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Bottom
        ContextButton2.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextButton2.Id = New Guid("c2e4a9d1-7b3f-4e8a-a5c6-0f9d2b4e6a13")
        ContextButton2.ImageOptionsCollection.ItemNormal.SvgImageSize = New Size(16, 16)
        ContextButton2.Name = "cbDelete"
        ContextButton2.ToolTip = "Löschen$"
        tvMain.ContextButtons.Add(ContextButton1)
        tvMain.ContextButtons.Add(ContextButton2)
        tvMain.FocusBorderColor = Color.Transparent
        tvMain.GridControl = gcMain
        tvMain.Name = "tvMain"
        tvMain.OptionsBehavior.AllowSmoothScrolling = True
        tvMain.OptionsBehavior.Editable = False
        tvMain.OptionsTiles.AllowItemHover = True
        tvMain.OptionsTiles.AllowPressAnimation = False
        tvMain.OptionsTiles.IndentBetweenItems = 4
        tvMain.OptionsTiles.ItemPadding = New Padding(8, 6, 8, 6)
        tvMain.OptionsTiles.ItemSize = New Size(232, 50)
        tvMain.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.Kanban
        tvMain.OptionsTiles.Orientation = Orientation.Vertical
        tvMain.OptionsTiles.Padding = New Padding(0, 0, 4, 0)
        tvMain.OptionsTiles.StretchItems = True
        TableColumnDefinition1.Length.Value = 100.0R
        TableColumnDefinition2.Length.Type = DevExpress.XtraEditors.TableLayout.TableDefinitionLengthType.Pixel
        TableColumnDefinition2.Length.Value = 48.0R
        tvMain.TileColumns.Add(TableColumnDefinition1)
        tvMain.TileColumns.Add(TableColumnDefinition2)
        TableRowDefinition1.Length.Value = 50.0R
        TableRowDefinition2.Length.Value = 50.0R
        tvMain.TileRows.Add(TableRowDefinition1)
        tvMain.TileRows.Add(TableRowDefinition2)
        TableSpan1.ColumnSpan = 2
        tvMain.TileSpans.Add(TableSpan1)
        TileViewItemElement1.Appearance.Normal.FontSizeDelta = -1
        TileViewItemElement1.Appearance.Normal.Options.UseFont = True
        TileViewItemElement1.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement1.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        TileViewItemElement1.Column = colDatum
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.Text = "colDatum"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        TileViewItemElement2.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement2.Appearance.Normal.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
        TileViewItemElement2.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        TileViewItemElement2.Column = colName
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "colName"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        tvMain.TileTemplate.Add(TileViewItemElement1)
        tvMain.TileTemplate.Add(TileViewItemElement2)
        peDoc.Dock = DockStyle.Fill
        peDoc.Location = New Point(0, 0)
        peDoc.Name = "peDoc"
        peDoc.Properties.NullText = "Keine Vorschau$"
        peDoc.Properties.ReadOnly = True
        peDoc.Properties.ShowMenu = False
        peDoc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        peDoc.Size = New Size(284, 458)
        peDoc.TabIndex = 0
        peDoc.TabStop = False
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(sccDokumente)
        Controls.Add(headerPane)
        Name = "ucAufgabeNGDokumente"
        Size = New Size(534, 500)
        CType(headerPane, ComponentModel.ISupportInitialize).EndInit()
        headerPane.ResumeLayout(False)
        headerPane.PerformLayout()
        CType(sccDokumente.Panel1, ComponentModel.ISupportInitialize).EndInit()
        sccDokumente.Panel1.ResumeLayout(False)
        CType(sccDokumente.Panel2, ComponentModel.ISupportInitialize).EndInit()
        sccDokumente.Panel2.ResumeLayout(False)
        CType(sccDokumente, ComponentModel.ISupportInitialize).EndInit()
        CType(gcMain, ComponentModel.ISupportInitialize).EndInit()
        CType(tvMain, ComponentModel.ISupportInitialize).EndInit()
        CType(peDoc.Properties, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents headerPane As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents lblCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sccDokumente As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvMain As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents colDatum As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents peDoc As DevExpress.XtraEditors.PictureEdit

End Class
