Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAufgabeNGLogo
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAufgabeNGLogo))
        Me.lcInfo = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        '
        'lcInfo
        '
        Me.lcInfo.AllowHtmlString = True
        Me.lcInfo.Appearance.Options.UseTextOptions = True
        Me.lcInfo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcInfo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lcInfo.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.BottomCenter
        Me.lcInfo.ImageOptions.SvgImage = CType(resources.GetObject("lcInfo.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.lcInfo.ImageOptions.SvgImageSize = New System.Drawing.Size(128, 128)
        Me.lcInfo.IndentBetweenImageAndText = 24
        Me.lcInfo.Location = New System.Drawing.Point(0, 0)
        Me.lcInfo.Name = "lcInfo"
        Me.lcInfo.Padding = New System.Windows.Forms.Padding(24)
        Me.lcInfo.Size = New System.Drawing.Size(357, 449)
        Me.lcInfo.TabIndex = 0
        Me.lcInfo.Text = "{Greeting}"
        '
        'ucAufgabeNGLogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lcInfo)
        Me.Name = "ucAufgabeNGLogo"
        Me.Size = New System.Drawing.Size(357, 449)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lcInfo As LabelControl
End Class
