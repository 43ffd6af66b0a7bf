<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPathChooserGALBEVIK
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.lbCatpion = New System.Windows.Forms.Label()
        Me.btnChoose = New System.Windows.Forms.Button()
        Me.dlgBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'txtValue
        '
        Me.txtValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue.Location = New System.Drawing.Point(135, 0)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(263, 20)
        Me.txtValue.TabIndex = 6
        '
        'lbCatpion
        '
        Me.lbCatpion.Location = New System.Drawing.Point(3, 4)
        Me.lbCatpion.Name = "lbCatpion"
        Me.lbCatpion.Size = New System.Drawing.Size(132, 15)
        Me.lbCatpion.TabIndex = 5
        Me.lbCatpion.Text = "<caption>"
        '
        'btnChoose
        '
        Me.btnChoose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChoose.Location = New System.Drawing.Point(402, 0)
        Me.btnChoose.Name = "btnChoose"
        Me.btnChoose.Size = New System.Drawing.Size(29, 20)
        Me.btnChoose.TabIndex = 7
        Me.btnChoose.Text = "..."
        Me.btnChoose.UseVisualStyleBackColor = True
        '
        'dlgBrowse
        '
        Me.dlgBrowse.ShowNewFolderButton = False
        '
        'ucPathChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnChoose)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lbCatpion)
        Me.Name = "ucPathChooser"
        Me.Size = New System.Drawing.Size(431, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtValue As TextBox
    Private WithEvents lbCatpion As Label
    Friend WithEvents btnChoose As Button
    Friend WithEvents dlgBrowse As FolderBrowserDialog
End Class
