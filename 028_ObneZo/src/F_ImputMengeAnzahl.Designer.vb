<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_ImputMengeAnzahl
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ImputMengeAnzahl))
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.bCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.lcText = New DevExpress.XtraEditors.LabelControl()
        Me.ucnMenge = New ObraBex.ucNumber()
        Me.ucnAnzahl = New ObraBex.ucNumber()
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(420, 10)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK"
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(420, 40)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 2
        Me.bCancel.Text = "Abbrechen"
        '
        'lcText
        '
        Me.lcText.Location = New System.Drawing.Point(10, 10)
        Me.lcText.MaximumSize = New System.Drawing.Size(400, 30)
        Me.lcText.Name = "lcText"
        Me.lcText.Size = New System.Drawing.Size(20, 13)
        Me.lcText.TabIndex = 3
        Me.lcText.Text = "text"
        '
        'ucnMenge
        '
        Me.ucnMenge.Location = New System.Drawing.Point(10, 45)
        Me.ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMenge.Name = "ucnMenge"
        Me.ucnMenge.Size = New System.Drawing.Size(340, 20)
        Me.ucnMenge.TabIndex = 4
        Me.ucnMenge.ValueCaption = "Menge"
        Me.ucnMenge.ValueDecimal = 2
        '
        'ucnAnzahl
        '
        Me.ucnAnzahl.Location = New System.Drawing.Point(245, 45)
        Me.ucnAnzahl.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnAnzahl.Name = "ucnAnzahl"
        Me.ucnAnzahl.Size = New System.Drawing.Size(170, 20)
        Me.ucnAnzahl.TabIndex = 5
        Me.ucnAnzahl.ValueCaption = "Anzahl"
        Me.ucnAnzahl.ValueLongVisible = False
        Me.ucnAnzahl.ValueSize = 3
        '
        'F_ImputMengeAnzahl
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(504, 73)
        Me.Controls.Add(Me.ucnAnzahl)
        Me.Controls.Add(Me.ucnMenge)
        Me.Controls.Add(Me.lcText)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("F_ImputMengeAnzahl.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ImputMengeAnzahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F_InputBox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents ucnAnzahl As ObraBex.ucNumber
End Class
