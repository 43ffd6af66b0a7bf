Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MessageReplay
    Inherits DevExpress.XtraEditors.DirectXForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MessageReplay))
        Me.DirectXFormContainerControl1 = New DevExpress.XtraEditors.DirectXFormContainerControl()
        Me.meText = New DevExpress.XtraEditors.MemoEdit()
        Me.DirectXFormContainerControl1.SuspendLayout()
        CType(Me.meText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DirectXFormContainerControl1
        '
        Me.DirectXFormContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DirectXFormContainerControl1.Controls.Add(Me.meText)
        Me.DirectXFormContainerControl1.Location = New System.Drawing.Point(31, 61)
        Me.DirectXFormContainerControl1.Name = "DirectXFormContainerControl1"
        Me.DirectXFormContainerControl1.Size = New System.Drawing.Size(438, 206)
        Me.DirectXFormContainerControl1.TabIndex = 1
        '
        'meText
        '
        Me.meText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.meText.Location = New System.Drawing.Point(15, 100)
        Me.meText.Name = "meText"
        Me.meText.Properties.MaxLength = 1000
        Me.meText.Size = New System.Drawing.Size(412, 92)
        Me.meText.TabIndex = 0
        '
        'F_MessageReplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ChildControls.Add(Me.DirectXFormContainerControl1)
        Me.ClientSize = New System.Drawing.Size(500, 350)
        Me.HtmlTemplate.Styles = resources.GetString("F_MessageReplay.HtmlTemplate.Styles")
        Me.HtmlTemplate.Template = resources.GetString("F_MessageReplay.HtmlTemplate.Template")
        Me.IconOptions.Image = My.Resources.Images.NG
        Me.MinimumSize = New System.Drawing.Size(500, 350)
        Me.Name = "F_MessageReplay"
        Me.Text = "Message"
        Me.DirectXFormContainerControl1.ResumeLayout(False)
        CType(Me.meText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DirectXFormContainerControl1 As DevExpress.XtraEditors.DirectXFormContainerControl
    Friend WithEvents meText As MemoEdit
End Class
