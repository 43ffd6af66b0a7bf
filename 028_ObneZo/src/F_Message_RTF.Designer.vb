<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Message_RTF
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Message_RTF))
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.gbKommentar = New System.Windows.Forms.GroupBox()
        Me.ucrKommentar = New ObraBex.ucRTF()
        Me.gbButtons = New System.Windows.Forms.GroupBox()
        Me.bSchliessen = New System.Windows.Forms.Button()
        Me.bOk = New System.Windows.Forms.Button()
        Me.gbKommentar.SuspendLayout()
        Me.gbButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(3, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(50, 13)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "Message"
        '
        'gbKommentar
        '
        Me.gbKommentar.Controls.Add(Me.ucrKommentar)
        Me.gbKommentar.Location = New System.Drawing.Point(0, 31)
        Me.gbKommentar.Name = "gbKommentar"
        Me.gbKommentar.Size = New System.Drawing.Size(459, 108)
        Me.gbKommentar.TabIndex = 10
        Me.gbKommentar.TabStop = False
        Me.gbKommentar.Text = "Kommentar$"
        '
        'ucrKommentar
        '
        Me.ucrKommentar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucrKommentar.Location = New System.Drawing.Point(3, 16)
        Me.ucrKommentar.Name = "ucrKommentar"
        Me.ucrKommentar.Size = New System.Drawing.Size(453, 89)
        Me.ucrKommentar.TabIndex = 0
        Me.ucrKommentar.ValueMaxLenght = CType(2000, Long)
        '
        'gbButtons
        '
        Me.gbButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbButtons.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.gbButtons.Controls.Add(Me.bSchliessen)
        Me.gbButtons.Controls.Add(Me.bOk)
        Me.gbButtons.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbButtons.Location = New System.Drawing.Point(247, 138)
        Me.gbButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.gbButtons.Name = "gbButtons"
        Me.gbButtons.Padding = New System.Windows.Forms.Padding(0)
        Me.gbButtons.Size = New System.Drawing.Size(212, 40)
        Me.gbButtons.TabIndex = 24
        Me.gbButtons.TabStop = False
        '
        'bSchliessen
        '
        Me.bSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bSchliessen.FlatAppearance.BorderSize = 0
        Me.bSchliessen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.bSchliessen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bSchliessen.Location = New System.Drawing.Point(126, 10)
        Me.bSchliessen.Name = "bSchliessen"
        Me.bSchliessen.Size = New System.Drawing.Size(80, 25)
        Me.bSchliessen.TabIndex = 17
        Me.bSchliessen.Text = "Schließen"
        Me.bSchliessen.UseVisualStyleBackColor = True
        '
        'bOk
        '
        Me.bOk.FlatAppearance.BorderSize = 0
        Me.bOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.bOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bOk.Location = New System.Drawing.Point(5, 10)
        Me.bOk.Margin = New System.Windows.Forms.Padding(0)
        Me.bOk.Name = "bOk"
        Me.bOk.Size = New System.Drawing.Size(80, 25)
        Me.bOk.TabIndex = 12
        Me.bOk.Text = "OK"
        Me.bOk.UseVisualStyleBackColor = True
        '
        'F_Message_RTF
        '
        Me.AcceptButton = Me.bOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bSchliessen
        Me.ClientSize = New System.Drawing.Size(462, 182)
        Me.Controls.Add(Me.gbButtons)
        Me.Controls.Add(Me.gbKommentar)
        Me.Controls.Add(Me.lblMessage)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Message_RTF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F_Message_RTF"
        Me.gbKommentar.ResumeLayout(False)
        Me.gbButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents gbKommentar As System.Windows.Forms.GroupBox
    Friend WithEvents ucrKommentar As ObraBex.ucRTF
    Friend WithEvents gbButtons As System.Windows.Forms.GroupBox
    Friend WithEvents bSchliessen As System.Windows.Forms.Button
    Friend WithEvents bOk As System.Windows.Forms.Button
End Class
