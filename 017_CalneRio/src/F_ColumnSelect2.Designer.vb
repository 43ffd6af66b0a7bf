Imports DevExpress.XtraEditors
Imports ValvaLia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ColumnSelect2
    Inherits XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ColumnSelect2))
        bCancel = New DevExpress.XtraEditors.SimpleButton()
        bOk = New DevExpress.XtraEditors.SimpleButton()
        UcColumnSelect1 = New ucColumnSelect()
        SuspendLayout()
        ' 
        ' bCancel
        ' 
        bCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        bCancel.Location = New System.Drawing.Point(465, 505)
        bCancel.Name = "bCancel"
        bCancel.Size = New System.Drawing.Size(75, 23)
        bCancel.TabIndex = 13
        bCancel.Text = "Abbrechen$"
        ' 
        ' bOk
        ' 
        bOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        bOk.DialogResult = System.Windows.Forms.DialogResult.OK
        bOk.Location = New System.Drawing.Point(385, 505)
        bOk.Name = "bOk"
        bOk.Size = New System.Drawing.Size(75, 23)
        bOk.TabIndex = 12
        bOk.Text = "OK$"
        ' 
        ' UcColumnSelect1
        ' 
        UcColumnSelect1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        UcColumnSelect1.Location = New System.Drawing.Point(0, 0)
        UcColumnSelect1.Name = "UcColumnSelect1"
        UcColumnSelect1.Size = New System.Drawing.Size(546, 496)
        UcColumnSelect1.TabIndex = 14
        ' 
        ' F_ColumnSelect2
        ' 
        AllowDrop = True
        AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(546, 532)
        Controls.Add(UcColumnSelect1)
        Controls.Add(bCancel)
        Controls.Add(bOk)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        MinimizeBox = False
        MinimumSize = New System.Drawing.Size(535, 375)
        Name = "F_ColumnSelect2"
        StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Text = "Spalten einstellen$"
        ResumeLayout(False)

    End Sub
    Friend WithEvents bCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents UcColumnSelect1 As ucColumnSelect
End Class
