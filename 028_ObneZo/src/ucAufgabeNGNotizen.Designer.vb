<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAufgabeNGNotizen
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
        Dim TablePanelColumn1 As DevExpress.Utils.Layout.TablePanelColumn = New DevExpress.Utils.Layout.TablePanelColumn()
        Dim TablePanelColumn2 As DevExpress.Utils.Layout.TablePanelColumn = New DevExpress.Utils.Layout.TablePanelColumn()
        Dim TablePanelRow1 As DevExpress.Utils.Layout.TablePanelRow = New DevExpress.Utils.Layout.TablePanelRow()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim ContextItem1 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Dim ContextItem2 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Me.colHeader = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.colNotiz = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.headerPane = New DevExpress.Utils.Layout.TablePanel()
        Me.lblCount = New DevExpress.XtraEditors.LabelControl()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.gcMain = New DevExpress.XtraGrid.GridControl()
        Me.tvMain = New DevExpress.XtraGrid.Views.Tile.TileView()
        CType(Me.headerPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.headerPane.SuspendLayout()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colHeader
        '
        Me.colHeader.Caption = "Header"
        Me.colHeader.FieldName = "Header"
        Me.colHeader.Name = "colHeader"
        Me.colHeader.Visible = True
        Me.colHeader.VisibleIndex = 0
        '
        'colNotiz
        '
        Me.colNotiz.Caption = "Notiz$"
        Me.colNotiz.FieldName = "Notiz"
        Me.colNotiz.Name = "colNotiz"
        Me.colNotiz.Visible = True
        Me.colNotiz.VisibleIndex = 1
        '
        'headerPane
        '
        Me.headerPane.AutoSize = True
        TablePanelColumn1.Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Relative
        TablePanelColumn1.Width = 1.0!
        TablePanelColumn2.Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute
        TablePanelColumn2.Width = 38.0!
        Me.headerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {TablePanelColumn1, TablePanelColumn2})
        Me.headerPane.Controls.Add(Me.lblCount)
        Me.headerPane.Controls.Add(Me.btnAdd)
        Me.headerPane.Dock = System.Windows.Forms.DockStyle.Top
        Me.headerPane.Location = New System.Drawing.Point(0, 0)
        Me.headerPane.Margin = New System.Windows.Forms.Padding(0)
        Me.headerPane.Name = "headerPane"
        Me.headerPane.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        TablePanelRow1.Height = 38.0!
        TablePanelRow1.Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute
        Me.headerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {TablePanelRow1})
        Me.headerPane.Size = New System.Drawing.Size(534, 42)
        Me.headerPane.TabIndex = 0
        '
        'lblCount
        '
        Me.lblCount.Appearance.Options.UseTextOptions = True
        Me.lblCount.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.headerPane.SetColumn(Me.lblCount, 0)
        Me.lblCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCount.Location = New System.Drawing.Point(0, 0)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.headerPane.SetRow(Me.lblCount, 0)
        Me.lblCount.Size = New System.Drawing.Size(496, 38)
        Me.lblCount.TabIndex = 0
        Me.lblCount.Text = "0"
        '
        'btnAdd
        '
        Me.btnAdd.AllowFocus = False
        Me.btnAdd.AutoSize = True
        Me.headerPane.SetColumn(Me.btnAdd, 1)
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.ImageOptions.SvgImageSize = New System.Drawing.Size(24, 24)
        Me.btnAdd.Location = New System.Drawing.Point(496, 0)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        Me.headerPane.SetRow(Me.btnAdd, 0)
        Me.btnAdd.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnAdd.Size = New System.Drawing.Size(38, 38)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.ToolTip = "Hinzufügen$"
        '
        'gcMain
        '
        Me.gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMain.Location = New System.Drawing.Point(0, 42)
        Me.gcMain.MainView = Me.tvMain
        Me.gcMain.Name = "gcMain"
        Me.gcMain.Size = New System.Drawing.Size(534, 458)
        Me.gcMain.TabIndex = 1
        Me.gcMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.tvMain})
        '
        'tvMain
        '
        Me.tvMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tvMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colHeader, Me.colNotiz})
        Me.tvMain.ContextButtonOptions.Indent = 4
        Me.tvMain.ContextButtonOptions.TopPanelPadding = New System.Windows.Forms.Padding(0, 4, 4, 0)
        ContextItem1.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Center
        ContextItem1.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextItem1.Id = New System.Guid("8d3c1f5a-6e2b-4a9d-b7c4-2e5f8a1d3b64")
        ContextItem1.ImageOptionsCollection.ItemNormal.SvgImageSize = New System.Drawing.Size(16, 16)
        ContextItem1.Name = "cbEdit"
        ContextItem1.ToolTip = "Bearbeiten$"
        ContextItem2.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Center
        ContextItem2.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextItem2.Id = New System.Guid("f4a7b2c9-1d6e-4b3a-8c5f-7a9e0d2b4c85")
        ContextItem2.ImageOptionsCollection.ItemNormal.SvgImageSize = New System.Drawing.Size(16, 16)
        ContextItem2.Name = "cbDelete"
        ContextItem2.ToolTip = "Löschen$"
        Me.tvMain.ContextButtons.Add(ContextItem1)
        Me.tvMain.ContextButtons.Add(ContextItem2)
        Me.tvMain.FocusBorderColor = System.Drawing.Color.Transparent
        Me.tvMain.GridControl = Me.gcMain
        Me.tvMain.Name = "tvMain"
        Me.tvMain.OptionsBehavior.AllowSmoothScrolling = True
        Me.tvMain.OptionsBehavior.Editable = False
        Me.tvMain.OptionsTiles.AllowItemHover = True
        Me.tvMain.OptionsTiles.AllowPressAnimation = False
        Me.tvMain.OptionsTiles.IndentBetweenItems = 4
        Me.tvMain.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(8, 6, 8, 8)
        Me.tvMain.OptionsTiles.ItemSize = New System.Drawing.Size(520, 56)
        Me.tvMain.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.List
        Me.tvMain.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tvMain.OptionsTiles.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.tvMain.OptionsTiles.StretchItems = True
        TableColumnDefinition1.Length.Value = 100.0R
        Me.tvMain.TileColumns.Add(TableColumnDefinition1)
        TableRowDefinition1.AutoHeight = True
        TableRowDefinition1.Length.Value = 20.0R
        TableRowDefinition2.AutoHeight = True
        TableRowDefinition2.Length.Value = 20.0R
        Me.tvMain.TileRows.Add(TableRowDefinition1)
        Me.tvMain.TileRows.Add(TableRowDefinition2)
        TileViewItemElement1.Appearance.Normal.FontSizeDelta = -1
        TileViewItemElement1.Appearance.Normal.Options.UseFont = True
        TileViewItemElement1.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement1.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        TileViewItemElement1.Column = Me.colHeader
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.Text = "colHeader"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement2.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement2.Appearance.Normal.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
        TileViewItemElement2.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        TileViewItemElement2.Column = Me.colNotiz
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "colNotiz"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        Me.tvMain.TileTemplate.Add(TileViewItemElement1)
        Me.tvMain.TileTemplate.Add(TileViewItemElement2)
        '
        'ucAufgabeNGNotizen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcMain)
        Me.Controls.Add(Me.headerPane)
        Me.Name = "ucAufgabeNGNotizen"
        Me.Size = New System.Drawing.Size(534, 500)
        CType(Me.headerPane, System.ComponentModel.ISupportInitialize).EndInit()
        Me.headerPane.ResumeLayout(False)
        Me.headerPane.PerformLayout()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents headerPane As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents lblCount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvMain As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents colHeader As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colNotiz As DevExpress.XtraGrid.Columns.TileViewColumn
End Class
