<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucKunde
    Inherits BaseWizzardPage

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
        Me.lcHtmlInfo = New DevExpress.XtraEditors.LabelControl()
        Me.lc = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lclabel = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.lc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lc.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lclabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcHtmlInfo
        '
        Me.lcHtmlInfo.AllowHtmlString = True
        Me.lcHtmlInfo.Appearance.Options.UseTextOptions = True
        Me.lcHtmlInfo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcHtmlInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcHtmlInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcHtmlInfo.Location = New System.Drawing.Point(12, 12)
        Me.lcHtmlInfo.Name = "lcHtmlInfo"
        Me.lcHtmlInfo.Padding = New System.Windows.Forms.Padding(10, 0, 0, 5)
        Me.lcHtmlInfo.Size = New System.Drawing.Size(378, 5)
        Me.lcHtmlInfo.StyleController = Me.lc
        Me.lcHtmlInfo.TabIndex = 0
        '
        'lc
        '
        Me.lc.AllowCustomization = False
        Me.lc.Controls.Add(Me.lcHtmlInfo)
        Me.lc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lc.Location = New System.Drawing.Point(0, 0)
        Me.lc.Name = "lc"
        Me.lc.Root = Me.Root
        Me.lc.Size = New System.Drawing.Size(402, 156)
        Me.lc.TabIndex = 1
        Me.lc.Text = "LayoutControl1"
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lclabel})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(402, 156)
        Me.Root.TextVisible = False
        '
        'lclabel
        '
        Me.lclabel.Control = Me.lcHtmlInfo
        Me.lclabel.Location = New System.Drawing.Point(0, 0)
        Me.lclabel.Name = "lclabel"
        Me.lclabel.Size = New System.Drawing.Size(382, 136)
        Me.lclabel.TextSize = New System.Drawing.Size(0, 0)
        Me.lclabel.TextVisible = False
        '
        'ucKunde
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lc)
        Me.Name = "ucKunde"
        Me.Size = New System.Drawing.Size(402, 156)
        CType(Me.lc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lc.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lclabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lcHtmlInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lc As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lclabel As DevExpress.XtraLayout.LayoutControlItem

End Class
