<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSignature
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

    Friend WithEvents ehSignature As System.Windows.Forms.Integration.ElementHost
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ehSignature = New System.Windows.Forms.Integration.ElementHost()
        Me.SuspendLayout()
        '
        'ehSignature
        '
        Me.ehSignature.BackColor = System.Drawing.Color.White
        Me.ehSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ehSignature.Location = New System.Drawing.Point(0, 0)
        Me.ehSignature.Name = "ehSignature"
        Me.ehSignature.Size = New System.Drawing.Size(329, 166)
        Me.ehSignature.TabIndex = 0
        Me.ehSignature.Text = "ElementHost1"
        Me.ehSignature.Child = Nothing
        '
        'ucSignature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ehSignature)
        Me.Name = "ucSignature"
        Me.Size = New System.Drawing.Size(329, 166)
        Me.ResumeLayout(False)

    End Sub

End Class
