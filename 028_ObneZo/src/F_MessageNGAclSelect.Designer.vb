<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_MessageNGAclSelect
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MessageNGAclSelect))
        headerPane = New DevExpress.Utils.Layout.TablePanel()
        titleLabel = New DevExpress.XtraEditors.LabelControl()
        btnOk = New DevExpress.XtraEditors.SimpleButton()
        btnClose = New DevExpress.XtraEditors.SimpleButton()
        ucAcl = New ucMessageNGAclTree()
        CType(headerPane, ComponentModel.ISupportInitialize).BeginInit()
        headerPane.SuspendLayout()
        SuspendLayout()
        ' 
        ' headerPane
        ' 
        headerPane.AutoSize = True
        headerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 38F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 38F)})
        headerPane.Controls.Add(titleLabel)
        headerPane.Controls.Add(btnOk)
        headerPane.Controls.Add(btnClose)
        headerPane.Dock = DockStyle.Top
        headerPane.Location = New Point(24, 12)
        headerPane.Margin = New Padding(0)
        headerPane.Name = "headerPane"
        headerPane.Padding = New Padding(0, 0, 0, 8)
        headerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 38F)})
        headerPane.Size = New Size(412, 62)
        headerPane.TabIndex = 0
        ' 
        ' titleLabel
        ' 
        titleLabel.Appearance.FontSizeDelta = 4
        titleLabel.Appearance.Options.UseFont = True
        titleLabel.Appearance.Options.UseTextOptions = True
        titleLabel.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
        titleLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        titleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        headerPane.SetColumn(titleLabel, 0)
        titleLabel.Dock = DockStyle.Fill
        titleLabel.Location = New Point(0, 0)
        titleLabel.Margin = New Padding(0)
        titleLabel.Name = "titleLabel"
        headerPane.SetRow(titleLabel, 0)
        titleLabel.Size = New Size(336, 54)
        titleLabel.TabIndex = 0
        titleLabel.Text = "Aus ACL übernehmen$"
        ' 
        ' btnOk
        ' 
        btnOk.AllowFocus = False
        btnOk.AutoSize = True
        headerPane.SetColumn(btnOk, 1)
        btnOk.Dock = DockStyle.Fill
        btnOk.Enabled = False
        btnOk.ImageOptions.SvgImage = CType(resources.GetObject("btnOk.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        btnOk.ImageOptions.SvgImageSize = New Size(32, 32)
        btnOk.Location = New Point(336, 0)
        btnOk.Margin = New Padding(0)
        btnOk.Name = "btnOk"
        btnOk.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        headerPane.SetRow(btnOk, 0)
        btnOk.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        btnOk.Size = New Size(38, 54)
        btnOk.TabIndex = 1
        btnOk.ToolTip = "Übernehmen$"
        ' 
        ' btnClose
        ' 
        btnClose.AllowFocus = False
        btnClose.AutoSize = True
        headerPane.SetColumn(btnClose, 2)
        btnClose.Dock = DockStyle.Fill
        btnClose.ImageOptions.SvgImage = CType(resources.GetObject("btnClose.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        btnClose.ImageOptions.SvgImageSize = New Size(32, 32)
        btnClose.Location = New Point(374, 0)
        btnClose.Margin = New Padding(0)
        btnClose.Name = "btnClose"
        btnClose.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        headerPane.SetRow(btnClose, 0)
        btnClose.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        btnClose.Size = New Size(38, 54)
        btnClose.TabIndex = 2
        btnClose.ToolTip = "Schließen$"
        ' 
        ' ucAcl
        ' 
        ucAcl.Dock = DockStyle.Fill
        ucAcl.Location = New Point(24, 74)
        ucAcl.Margin = New Padding(0)
        ucAcl.Name = "ucAcl"
        ucAcl.Size = New Size(412, 462)
        ucAcl.TabIndex = 1
        ' 
        ' F_MessageNGAclSelect
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(460, 560)
        Controls.Add(ucAcl)
        Controls.Add(headerPane)
        IconOptions.Image = My.Resources.Images.NG
        IconOptions.ShowIcon = False
        MaximizeBox = False
        MinimizeBox = False
        MinimumSize = New Size(360, 360)
        Name = "F_MessageNGAclSelect"
        Padding = New Padding(24, 12, 24, 24)
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Aus ACL übernehmen$"
        CType(headerPane, ComponentModel.ISupportInitialize).EndInit()
        headerPane.ResumeLayout(False)
        headerPane.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents headerPane As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents titleLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ucAcl As ucMessageNGAclTree
End Class
