<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VermStornogrund
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.lcMsgText = New DevExpress.XtraEditors.LabelControl()
        Me.peImg = New DevExpress.XtraEditors.PictureEdit()
        Me.sbNO = New DevExpress.XtraEditors.SimpleButton()
        Me.sbYes = New DevExpress.XtraEditors.SimpleButton()
        Me.ucrBemerkungStorno = New ObraBex.ucRTF()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.peImg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.lcMsgText)
        Me.gcForm.Controls.Add(Me.peImg)
        Me.gcForm.Controls.Add(Me.sbNO)
        Me.gcForm.Controls.Add(Me.sbYes)
        Me.gcForm.Controls.Add(Me.ucrBemerkungStorno)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(494, 262)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'lcMsgText
        '
        Me.lcMsgText.Appearance.Options.UseTextOptions = True
        Me.lcMsgText.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcMsgText.AutoEllipsis = True
        Me.lcMsgText.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcMsgText.Location = New System.Drawing.Point(75, 5)
        Me.lcMsgText.Name = "lcMsgText"
        Me.lcMsgText.Size = New System.Drawing.Size(410, 85)
        Me.lcMsgText.TabIndex = 39
        Me.lcMsgText.Text = "MESSAGEBOX" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TEXT"
        '
        'peImg
        '
        Me.peImg.Cursor = System.Windows.Forms.Cursors.Default
        Me.peImg.Location = New System.Drawing.Point(10, 10)
        Me.peImg.Name = "peImg"
        Me.peImg.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peImg.Properties.Appearance.Options.UseBackColor = True
        Me.peImg.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peImg.Size = New System.Drawing.Size(60, 60)
        Me.peImg.TabIndex = 38
        '
        'sbNO
        '
        Me.sbNO.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.sbNO.Location = New System.Drawing.Point(260, 225)
        Me.sbNO.Name = "sbNO"
        Me.sbNO.Size = New System.Drawing.Size(75, 23)
        Me.sbNO.TabIndex = 3
        Me.sbNO.Text = "Nein$"
        '
        'sbYes
        '
        Me.sbYes.Location = New System.Drawing.Point(145, 225)
        Me.sbYes.Name = "sbYes"
        Me.sbYes.Size = New System.Drawing.Size(75, 23)
        Me.sbYes.TabIndex = 2
        Me.sbYes.Text = "Ja$"
        '
        'ucrBemerkungStorno
        '
        Me.ucrBemerkungStorno.Location = New System.Drawing.Point(10, 95)
        Me.ucrBemerkungStorno.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungStorno.Name = "ucrBemerkungStorno"
        Me.ucrBemerkungStorno.Size = New System.Drawing.Size(475, 115)
        Me.ucrBemerkungStorno.TabIndex = 0
        Me.ucrBemerkungStorno.ValueCaption = "Stornogrund$"
        Me.ucrBemerkungStorno.ValueMaxLenght = 2000
        '
        'F_VermStornogrund
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.sbNO
        Me.ClientSize = New System.Drawing.Size(494, 262)
        Me.Controls.Add(Me.gcForm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Image = My.Resources.Images.NG_weiß
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_VermStornogrund"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F_VermStornogrund"
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.peImg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbNO As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbYes As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ucrBemerkungStorno As ObraBex.ucRTF
    Friend WithEvents peImg As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lcMsgText As DevExpress.XtraEditors.LabelControl
End Class
