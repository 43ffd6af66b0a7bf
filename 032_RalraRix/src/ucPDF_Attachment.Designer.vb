<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPDF_Attachment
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
        Me.labelFileAttachments = New DevExpress.XtraEditors.LabelControl()
        Me.lbFileAttachments = New DevExpress.XtraEditors.ListBoxControl()
        CType(Me.lbFileAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labelFileAttachments
        '
        Me.labelFileAttachments.Location = New System.Drawing.Point(10, 2)
        Me.labelFileAttachments.Name = "labelFileAttachments"
        Me.labelFileAttachments.Size = New System.Drawing.Size(73, 13)
        Me.labelFileAttachments.TabIndex = 29
        Me.labelFileAttachments.Text = "Dateianlagen:$"
        '
        'lbFileAttachments
        '
        Me.lbFileAttachments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbFileAttachments.Location = New System.Drawing.Point(10, 20)
        Me.lbFileAttachments.Name = "lbFileAttachments"
        Me.lbFileAttachments.Size = New System.Drawing.Size(175, 155)
        Me.lbFileAttachments.TabIndex = 31
        '
        'ucPDF_Attachment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbFileAttachments)
        Me.Controls.Add(Me.labelFileAttachments)
        Me.Name = "ucPDF_Attachment"
        Me.Size = New System.Drawing.Size(200, 192)
        CType(Me.lbFileAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents labelFileAttachments As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbFileAttachments As DevExpress.XtraEditors.ListBoxControl

End Class
