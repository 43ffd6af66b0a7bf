<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsgBoxFormGALBEVIK
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MsgBoxFormGALBEVIK))
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picInfomation = New System.Windows.Forms.PictureBox
        Me.bNotepad = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.UcRTF1 = New IxreTro.ucRTFRLP
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfomation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn3
        '
        Me.btn3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn3.Location = New System.Drawing.Point(324, 155)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(78, 22)
        Me.btn3.TabIndex = 23
        Me.btn3.Text = "###"
        Me.btn3.UseVisualStyleBackColor = True
        Me.btn3.Visible = False
        '
        'btn2
        '
        Me.btn2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn2.Location = New System.Drawing.Point(408, 155)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(78, 22)
        Me.btn2.TabIndex = 22
        Me.btn2.Text = "###"
        Me.btn2.UseVisualStyleBackColor = True
        Me.btn2.Visible = False
        '
        'btn1
        '
        Me.btn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn1.Location = New System.Drawing.Point(492, 155)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(78, 22)
        Me.btn1.TabIndex = 21
        Me.btn1.Text = "OK"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(172, 150)
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        '
        'picInfomation
        '
        Me.picInfomation.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.picInfomation.Image = CType(resources.GetObject("picInfomation.Image"), System.Drawing.Image)
        Me.picInfomation.Location = New System.Drawing.Point(10, 15)
        Me.picInfomation.Name = "picInfomation"
        Me.picInfomation.Size = New System.Drawing.Size(48, 48)
        Me.picInfomation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInfomation.TabIndex = 26
        Me.picInfomation.TabStop = False
        '
        'bNotepad
        '
        Me.bNotepad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bNotepad.Image = CType(resources.GetObject("bNotepad.Image"), System.Drawing.Image)
        Me.bNotepad.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bNotepad.Location = New System.Drawing.Point(10, 155)
        Me.bNotepad.Name = "bNotepad"
        Me.bNotepad.Size = New System.Drawing.Size(24, 22)
        Me.bNotepad.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.bNotepad, "Notepad mit diesem Meldung öffnen.")
        Me.bNotepad.UseVisualStyleBackColor = True
        '
        'UcRTF1
        '
        Me.UcRTF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UcRTF1.Location = New System.Drawing.Point(70, 0)
        Me.UcRTF1.Name = "UcRTF1"
        Me.UcRTF1.Size = New System.Drawing.Size(502, 150)
        Me.UcRTF1.TabIndex = 27
        Me.UcRTF1.ValueMaxLenght = 0
        '
        'MsgBoxForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.btn1
        Me.ClientSize = New System.Drawing.Size(571, 178)
        Me.Controls.Add(Me.bNotepad)
        Me.Controls.Add(Me.UcRTF1)
        Me.Controls.Add(Me.picInfomation)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MsgBoxForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MsgBoxForm"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfomation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picInfomation As System.Windows.Forms.PictureBox
    Friend WithEvents UcRTF1 As ucRTFRLP
    Friend WithEvents bNotepad As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
