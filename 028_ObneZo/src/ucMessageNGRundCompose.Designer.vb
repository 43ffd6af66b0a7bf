<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucMessageNGRundCompose
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.toolbarPanel = New DevExpress.XtraEditors.HtmlContentControl()
        Me.gcRecipients = New DevExpress.XtraGrid.GridControl()
        Me.tvRecipients = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAvatar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.emptyPanel = New DevExpress.XtraEditors.HtmlContentControl()
        Me.ucTyping = New ObneZo.ucMessageNGTypingBox()
        CType(Me.toolbarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tvRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptyPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolbarPanel
        '
        Me.toolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.toolbarPanel.Location = New System.Drawing.Point(0, 0)
        Me.toolbarPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.toolbarPanel.Name = "toolbarPanel"
        Me.toolbarPanel.Size = New System.Drawing.Size(600, 49)
        Me.toolbarPanel.TabIndex = 0
        '
        'gcRecipients
        '
        Me.gcRecipients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcRecipients.Location = New System.Drawing.Point(0, 49)
        Me.gcRecipients.MainView = Me.tvRecipients
        Me.gcRecipients.Margin = New System.Windows.Forms.Padding(0)
        Me.gcRecipients.Name = "gcRecipients"
        Me.gcRecipients.Size = New System.Drawing.Size(600, 491)
        Me.gcRecipients.TabIndex = 1
        Me.gcRecipients.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.tvRecipients})
        '
        'tvRecipients
        '
        Me.tvRecipients.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tvRecipients.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colAvatar})
        Me.tvRecipients.GridControl = Me.gcRecipients
        Me.tvRecipients.Name = "tvRecipients"
        Me.tvRecipients.OptionsTiles.AllowPressAnimation = False
        Me.tvRecipients.OptionsTiles.HighlightFocusedTileStyle = DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle.None
        Me.tvRecipients.OptionsTiles.IndentBetweenGroups = 0
        Me.tvRecipients.OptionsTiles.IndentBetweenItems = 0
        Me.tvRecipients.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(0)
        Me.tvRecipients.OptionsTiles.ItemSize = New System.Drawing.Size(210, 40)
        Me.tvRecipients.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tvRecipients.OptionsTiles.Padding = New System.Windows.Forms.Padding(12)
        Me.tvRecipients.OptionsTiles.RowCount = 0
        '
        'colName
        '
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 0
        '
        'colAvatar
        '
        Me.colAvatar.FieldName = "Avatar"
        Me.colAvatar.Name = "colAvatar"
        Me.colAvatar.Visible = True
        Me.colAvatar.VisibleIndex = 1
        '
        'emptyPanel
        '
        Me.emptyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.emptyPanel.Location = New System.Drawing.Point(0, 49)
        Me.emptyPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.emptyPanel.Name = "emptyPanel"
        Me.emptyPanel.Size = New System.Drawing.Size(600, 491)
        Me.emptyPanel.TabIndex = 2
        '
        'ucTyping
        '
        Me.ucTyping.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ucTyping.Location = New System.Drawing.Point(0, 540)
        Me.ucTyping.Margin = New System.Windows.Forms.Padding(0)
        Me.ucTyping.Name = "ucTyping"
        Me.ucTyping.Size = New System.Drawing.Size(600, 60)
        Me.ucTyping.TabIndex = 3
        '
        'ucMessageNGRundCompose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcRecipients)
        Me.Controls.Add(Me.emptyPanel)
        Me.Controls.Add(Me.ucTyping)
        Me.Controls.Add(Me.toolbarPanel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucMessageNGRundCompose"
        Me.Size = New System.Drawing.Size(600, 600)
        CType(Me.toolbarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tvRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptyPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents toolbarPanel As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents gcRecipients As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvRecipients As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAvatar As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents emptyPanel As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents ucTyping As ucMessageNGTypingBox

End Class
