<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTerminWeekPlan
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
        Dim ContextButton1 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTerminWeekPlan))
        Dim SimpleContextButton1 As DevExpress.Utils.SimpleContextButton = New DevExpress.Utils.SimpleContextButton()
        Dim ItemTemplate1 As DevExpress.XtraGrid.Views.Tile.ItemTemplate = New DevExpress.XtraGrid.Views.Tile.ItemTemplate()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim ItemTemplate2 As DevExpress.XtraGrid.Views.Tile.ItemTemplate = New DevExpress.XtraGrid.Views.Tile.ItemTemplate()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition6 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement7 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement8 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.gcPlan = New DevExpress.XtraGrid.GridControl()
        Me.tileViewPlan = New DevExpress.XtraGrid.Views.Tile.TileView()
        CType(Me.gcPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tileViewPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcPlan
        '
        Me.gcPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcPlan.Location = New System.Drawing.Point(5, 5)
        Me.gcPlan.MainView = Me.tileViewPlan
        Me.gcPlan.Name = "gcPlan"
        Me.gcPlan.Size = New System.Drawing.Size(970, 317)
        Me.gcPlan.TabIndex = 1
        Me.gcPlan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.tileViewPlan})
        '
        'tileViewPlan
        '
        Me.tileViewPlan.Appearance.Group.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tileViewPlan.Appearance.Group.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.DisabledText
        Me.tileViewPlan.Appearance.Group.Options.UseFont = True
        Me.tileViewPlan.Appearance.Group.Options.UseForeColor = True
        ContextButton1.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextButton1.Id = New System.Guid("139e25ce-c0a1-499d-a3b4-cfb523b9a8de")
        ContextButton1.ImageOptionsCollection.ItemNormal.SvgImage = CType(resources.GetObject("resource.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        ContextButton1.ImageOptionsCollection.ItemNormal.SvgImageSize = New System.Drawing.Size(16, 16)
        ContextButton1.Name = "cbDEL"
        ContextButton1.Tag = "DEL"
        ContextButton1.ToolTip = "Löschen"
        ContextButton1.Visibility = DevExpress.Utils.ContextItemVisibility.Visible
        Me.tileViewPlan.ContextButtons.Add(ContextButton1)
        Me.tileViewPlan.GridControl = Me.gcPlan
        Me.tileViewPlan.Name = "tileViewPlan"
        Me.tileViewPlan.OptionsBehavior.AllowSmoothScrolling = True
        Me.tileViewPlan.OptionsDragDrop.AllowDrag = True
        SimpleContextButton1.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Center
        SimpleContextButton1.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        SimpleContextButton1.Id = New System.Guid("6cb93681-8d07-4bbb-bd58-7c698c6bb053")
        SimpleContextButton1.ImageOptionsCollection.ItemNormal.SvgImage = CType(resources.GetObject("resource.SvgImage1"), DevExpress.Utils.Svg.SvgImage)
        SimpleContextButton1.ImageOptionsCollection.ItemNormal.SvgImageSize = New System.Drawing.Size(16, 16)
        SimpleContextButton1.Name = "btnBemerkung"
        SimpleContextButton1.ToolTip = "Bemerkung"
        SimpleContextButton1.Visibility = DevExpress.Utils.ContextItemVisibility.Visible
        Me.tileViewPlan.OptionsKanban.GroupHeaderContextButtons.Add(SimpleContextButton1)
        Me.tileViewPlan.OptionsKanban.ShowGroupBackground = DevExpress.Utils.DefaultBoolean.[True]
        Me.tileViewPlan.OptionsTiles.GroupTextPadding = New System.Windows.Forms.Padding(0, 12, 0, 12)
        Me.tileViewPlan.OptionsTiles.HighlightFocusedTileStyle = DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle.Image
        Me.tileViewPlan.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.tileViewPlan.OptionsTiles.IndentBetweenGroups = 20
        Me.tileViewPlan.OptionsTiles.IndentBetweenItems = 5
        Me.tileViewPlan.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(10)
        Me.tileViewPlan.OptionsTiles.ItemSize = New System.Drawing.Size(210, 100)
        Me.tileViewPlan.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.Kanban
        Me.tileViewPlan.OptionsTiles.RowCount = 0
        Me.tileViewPlan.OptionsTiles.VerticalContentAlignment = DevExpress.Utils.VertAlignment.Top
        '
        'ItemTemplate1
        '
        TableColumnDefinition1.PaddingLeft = 10
        ItemTemplate1.Columns.Add(TableColumnDefinition1)
        TileViewItemElement4.Appearance.Hovered.FontSizeDelta = 1
        TileViewItemElement4.Appearance.Hovered.Options.UseFont = True
        TileViewItemElement4.Appearance.Normal.FontSizeDelta = 1
        TileViewItemElement4.Appearance.Normal.FontStyleDelta = System.Drawing.FontStyle.Bold
        TileViewItemElement4.Appearance.Normal.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Warning
        TileViewItemElement4.Appearance.Normal.Options.UseFont = True
        TileViewItemElement4.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement4.Name = "eCaption"
        TileViewItemElement4.Text = "Caption$"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement1.Name = "eData"
        TileViewItemElement1.RowIndex = 1
        TileViewItemElement1.Text = "Data$"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        ItemTemplate1.Elements.Add(TileViewItemElement4)
        ItemTemplate1.Elements.Add(TileViewItemElement1)
        ItemTemplate1.Name = "tempLiefer"
        TableRowDefinition1.AutoHeight = True
        TableRowDefinition2.AutoHeight = True
        ItemTemplate1.Rows.Add(TableRowDefinition1)
        ItemTemplate1.Rows.Add(TableRowDefinition2)
        '
        'ItemTemplate2
        '
        TableColumnDefinition2.PaddingLeft = 10
        ItemTemplate2.Columns.Add(TableColumnDefinition2)
        TileViewItemElement5.Appearance.Normal.FontSizeDelta = 1
        TileViewItemElement5.Appearance.Normal.FontStyleDelta = System.Drawing.FontStyle.Bold
        TileViewItemElement5.Appearance.Normal.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.DisabledText
        TileViewItemElement5.Appearance.Normal.Options.UseFont = True
        TileViewItemElement5.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.TileControlImageToTextAlignment.Left
        TileViewItemElement5.ImageOptions.SvgImage = CType(resources.GetObject("resource.SvgImage2"), DevExpress.Utils.Svg.SvgImage)
        TileViewItemElement5.ImageOptions.SvgImageSize = New System.Drawing.Size(16, 16)
        TileViewItemElement5.Name = "eCaption"
        TileViewItemElement5.Text = "Notice"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement2.Name = "eData"
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "Data$"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        ItemTemplate2.Elements.Add(TileViewItemElement5)
        ItemTemplate2.Elements.Add(TileViewItemElement2)
        ItemTemplate2.Name = "tempBem"
        TableRowDefinition3.AutoHeight = True
        TableRowDefinition4.AutoHeight = True
        ItemTemplate2.Rows.Add(TableRowDefinition3)
        ItemTemplate2.Rows.Add(TableRowDefinition4)
        Me.tileViewPlan.Templates.Add(ItemTemplate1)
        Me.tileViewPlan.Templates.Add(ItemTemplate2)
        TableColumnDefinition3.PaddingLeft = 10
        Me.tileViewPlan.TileColumns.Add(TableColumnDefinition3)
        TableRowDefinition5.AutoHeight = True
        TableRowDefinition6.AutoHeight = True
        Me.tileViewPlan.TileRows.Add(TableRowDefinition5)
        Me.tileViewPlan.TileRows.Add(TableRowDefinition6)
        TileViewItemElement7.Appearance.Hovered.FontSizeDelta = 1
        TileViewItemElement7.Appearance.Hovered.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Warning
        TileViewItemElement7.Appearance.Hovered.Options.UseFont = True
        TileViewItemElement7.Appearance.Hovered.Options.UseForeColor = True
        TileViewItemElement7.Appearance.Normal.FontSizeDelta = 1
        TileViewItemElement7.Appearance.Normal.FontStyleDelta = System.Drawing.FontStyle.Bold
        TileViewItemElement7.Appearance.Normal.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Information
        TileViewItemElement7.Appearance.Normal.Options.UseFont = True
        TileViewItemElement7.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement7.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement7.Name = "eCaption"
        TileViewItemElement7.Text = "Caption$"
        TileViewItemElement7.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement8.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement8.Name = "eData"
        TileViewItemElement8.RowIndex = 1
        TileViewItemElement8.Text = "Data$"
        TileViewItemElement8.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        Me.tileViewPlan.TileTemplate.Add(TileViewItemElement7)
        Me.tileViewPlan.TileTemplate.Add(TileViewItemElement8)
        '
        'ucTerminWeekPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcPlan)
        Me.Name = "ucTerminWeekPlan"
        Me.Size = New System.Drawing.Size(985, 330)
        CType(Me.gcPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tileViewPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcPlan As DevExpress.XtraGrid.GridControl
    Friend WithEvents tileViewPlan As DevExpress.XtraGrid.Views.Tile.TileView
End Class
