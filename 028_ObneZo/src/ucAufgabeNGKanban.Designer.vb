<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucAufgabeNGKanban
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim TileRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.colTitle = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.colOther = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.colModule = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.gcMain = New DevExpress.XtraGrid.GridControl()
        Me.tvMain = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.colGroup = New DevExpress.XtraGrid.Columns.TileViewColumn()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colTitle
        '
        Me.colTitle.Caption = "Titel"
        Me.colTitle.FieldName = "Title"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.Visible = True
        Me.colTitle.VisibleIndex = 1
        '
        'colDescription
        '
        Me.colDescription.Caption = "Beschreibung"
        Me.colDescription.FieldName = "colDescription"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.UnboundDataType = GetType(String)
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 2
        '
        'colOther
        '
        Me.colOther.Caption = "Status / Priorität"
        Me.colOther.FieldName = "colOther"
        Me.colOther.Name = "colOther"
        Me.colOther.UnboundDataType = GetType(String)
        Me.colOther.Visible = True
        Me.colOther.VisibleIndex = 3
        '
        'colModule
        '
        Me.colModule.Caption = "Datensatz"
        Me.colModule.FieldName = "ModuleCaption"
        Me.colModule.Name = "colModule"
        Me.colModule.Visible = True
        Me.colModule.VisibleIndex = 4
        '
        'gcMain
        '
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 0)
        Me.gcMain.MainView = Me.tvMain
        Me.gcMain.Name = "gcMain"
        Me.gcMain.Size = New System.Drawing.Size(800, 450)
        Me.gcMain.TabIndex = 0
        Me.gcMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.tvMain})
        '
        'tvMain
        '
        Me.tvMain.Appearance.Group.FontSizeDelta = 1
        Me.tvMain.Appearance.Group.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.tvMain.Appearance.Group.Options.UseFont = True
        Me.tvMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tvMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colGroup, Me.colTitle, Me.colDescription, Me.colOther, Me.colModule})
        Me.tvMain.ColumnSet.GroupColumn = Me.colGroup
        Me.tvMain.GridControl = Me.gcMain
        Me.tvMain.Name = "tvMain"
        Me.tvMain.OptionsBehavior.AllowSmoothScrolling = True
        Me.tvMain.OptionsDragDrop.AllowDrag = True
        Me.tvMain.OptionsFind.AllowFindPanel = False
        Me.tvMain.OptionsKanban.GroupFooterButton.Visible = DevExpress.Utils.DefaultBoolean.True
        Me.tvMain.OptionsKanban.ShowGroupBackground = DevExpress.Utils.DefaultBoolean.True
        Me.tvMain.OptionsTiles.AllowPressAnimation = False
        Me.tvMain.OptionsTiles.GroupTextPadding = New System.Windows.Forms.Padding(0, 8, 0, 8)
        Me.tvMain.OptionsTiles.HighlightFocusedTileStyle = CType(3, DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle)
        Me.tvMain.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.tvMain.OptionsTiles.IndentBetweenGroups = 16
        Me.tvMain.OptionsTiles.IndentBetweenItems = 6
        Me.tvMain.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(10, 8, 10, 10)
        Me.tvMain.OptionsTiles.ItemSize = New System.Drawing.Size(MIN_ITEM_WIDTH, 110)
        Me.tvMain.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.Kanban
        Me.tvMain.OptionsTiles.Padding = New System.Windows.Forms.Padding(12)
        Me.tvMain.OptionsTiles.VerticalContentAlignment = DevExpress.Utils.VertAlignment.Top
        Me.tvMain.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colGroup, DevExpress.Data.ColumnSortOrder.Ascending)})
        TileRowDefinition1.Length.Type = DevExpress.XtraEditors.TableLayout.TableDefinitionLengthType.Pixel
        TileRowDefinition1.Length.Value = 2.0R
        TileRowDefinition2.AutoHeight = True
        TileRowDefinition2.PaddingBottom = 4
        TileRowDefinition2.PaddingTop = 7
        TileRowDefinition3.AutoHeight = True
        TileRowDefinition3.PaddingBottom = 6
        TileRowDefinition4.AutoHeight = True
        TileRowDefinition4.PaddingBottom = 2
        TileRowDefinition5.AutoHeight = True
        Me.tvMain.TileRows.Add(TileRowDefinition1)
        Me.tvMain.TileRows.Add(TileRowDefinition2)
        Me.tvMain.TileRows.Add(TileRowDefinition3)
        Me.tvMain.TileRows.Add(TileRowDefinition4)
        Me.tvMain.TileRows.Add(TileRowDefinition5)
        TileViewItemElement1.Appearance.Normal.Options.UseBackColor = True
        TileViewItemElement1.Height = 2
        TileViewItemElement1.Name = "Stripe"
        TileViewItemElement1.Text = ""
        TileViewItemElement1.Width = 270
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement1.TextVisible = False
        TileViewItemElement2.Appearance.Normal.FontStyleDelta = System.Drawing.FontStyle.Bold
        TileViewItemElement2.Appearance.Normal.Options.UseFont = True
        TileViewItemElement2.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement2.Appearance.Normal.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
        TileViewItemElement2.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        TileViewItemElement2.Column = Me.colTitle
        TileViewItemElement2.MaxLineCount = 2
        TileViewItemElement2.Name = "Title"
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "colTitle"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement3.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement3.Appearance.Normal.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
        TileViewItemElement3.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        TileViewItemElement3.Column = Me.colDescription
        TileViewItemElement3.MaxLineCount = 3
        TileViewItemElement3.Name = "Description"
        TileViewItemElement3.RowIndex = 2
        TileViewItemElement3.Text = "colDescription"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement4.Column = Me.colOther
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.TileControlImageToTextAlignment.Top
        TileViewItemElement4.ImageOptions.ImageToTextIndent = 4
        TileViewItemElement4.ImageOptions.SvgImageSize = New System.Drawing.Size(16, 16)
        TileViewItemElement4.Name = "Other"
        TileViewItemElement4.RowIndex = 3
        TileViewItemElement4.Text = "colOther"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement5.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement5.Appearance.Normal.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
        TileViewItemElement5.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        TileViewItemElement5.Column = Me.colModule
        TileViewItemElement5.Name = "Module"
        TileViewItemElement5.RowIndex = 4
        TileViewItemElement5.Text = "colModule"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        Me.tvMain.TileTemplate.Add(TileViewItemElement1)
        Me.tvMain.TileTemplate.Add(TileViewItemElement2)
        Me.tvMain.TileTemplate.Add(TileViewItemElement3)
        Me.tvMain.TileTemplate.Add(TileViewItemElement4)
        Me.tvMain.TileTemplate.Add(TileViewItemElement5)
        '
        'colGroup
        '
        Me.colGroup.Caption = "Gruppe"
        Me.colGroup.FieldName = "colGroup"
        Me.colGroup.Name = "colGroup"
        Me.colGroup.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.colGroup.UnboundDataType = GetType(Integer)
        Me.colGroup.Visible = True
        Me.colGroup.VisibleIndex = 0
        '
        'ucAufgabeNGKanban
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcMain)
        Me.Name = "ucAufgabeNGKanban"
        Me.Size = New System.Drawing.Size(800, 450)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvMain As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents colGroup As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colTitle As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colOther As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colModule As DevExpress.XtraGrid.Columns.TileViewColumn

End Class
