<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAngebotDocuments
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
        Me.ucDocAngebot = New ObneZo.ucPDF()
        Me.SuspendLayout()
        '
        'ucDocAngebot
        '
        Me.ucDocAngebot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocAngebot.Location = New System.Drawing.Point(0, 0)
        Me.ucDocAngebot.Name = "ucDocAngebot"
        Me.ucDocAngebot.Size = New System.Drawing.Size(488, 233)
        Me.ucDocAngebot.TabIndex = 0
        '
        'ucAngebotDocuments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ucDocAngebot)
        Me.Name = "ucAngebotDocuments"
        Me.Size = New System.Drawing.Size(488, 233)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ucDocAngebot As ucPDF
End Class
