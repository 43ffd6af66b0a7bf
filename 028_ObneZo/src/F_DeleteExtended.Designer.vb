<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DeleteExtended
    Inherits DevExpress.XtraEditors.XtraForm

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
        gcForm = New DevExpress.XtraEditors.GroupControl()
        sbNoAll = New DevExpress.XtraEditors.SimpleButton()
        sbYesAll = New DevExpress.XtraEditors.SimpleButton()
        lcMsgText = New DevExpress.XtraEditors.LabelControl()
        peImg = New DevExpress.XtraEditors.PictureEdit()
        sbNO = New DevExpress.XtraEditors.SimpleButton()
        sbYes = New DevExpress.XtraEditors.SimpleButton()
        CType(gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        gcForm.SuspendLayout()
        CType(peImg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' gcForm
        ' 
        gcForm.Controls.Add(sbNoAll)
        gcForm.Controls.Add(sbYesAll)
        gcForm.Controls.Add(lcMsgText)
        gcForm.Controls.Add(peImg)
        gcForm.Controls.Add(sbNO)
        gcForm.Controls.Add(sbYes)
        gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        gcForm.Location = New System.Drawing.Point(0, 0)
        gcForm.Name = "gcForm"
        gcForm.ShowCaption = False
        gcForm.Size = New System.Drawing.Size(393, 133)
        gcForm.TabIndex = 0
        gcForm.Text = "GroupControl1"
        ' 
        ' sbNoAll
        ' 
        sbNoAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
        sbNoAll.Location = New System.Drawing.Point(310, 100)
        sbNoAll.Name = "sbNoAll"
        sbNoAll.Size = New System.Drawing.Size(75, 23)
        sbNoAll.TabIndex = 4
        sbNoAll.Text = "Nein, alle$"
        ' 
        ' sbYesAll
        ' 
        sbYesAll.Location = New System.Drawing.Point(70, 100)
        sbYesAll.MaximumSize = New System.Drawing.Size(75, 25)
        sbYesAll.MinimumSize = New System.Drawing.Size(75, 25)
        sbYesAll.Name = "sbYesAll"
        sbYesAll.Size = New System.Drawing.Size(75, 25)
        sbYesAll.TabIndex = 1
        sbYesAll.Text = "Ja, alle$"
        ' 
        ' lcMsgText
        ' 
        lcMsgText.Appearance.Options.UseTextOptions = True
        lcMsgText.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        lcMsgText.AutoEllipsis = True
        lcMsgText.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        lcMsgText.Location = New System.Drawing.Point(75, 5)
        lcMsgText.Name = "lcMsgText"
        lcMsgText.Size = New System.Drawing.Size(315, 85)
        lcMsgText.TabIndex = 39
        lcMsgText.Text = "MESSAGEBOX" & vbCrLf & vbCrLf & "TEXT"
        ' 
        ' peImg
        ' 
        peImg.Location = New System.Drawing.Point(10, 10)
        peImg.Name = "peImg"
        peImg.Properties.Appearance.BackColor = Color.Transparent
        peImg.Properties.Appearance.Options.UseBackColor = True
        peImg.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        peImg.Size = New System.Drawing.Size(60, 60)
        peImg.TabIndex = 38
        ' 
        ' sbNO
        ' 
        sbNO.DialogResult = System.Windows.Forms.DialogResult.Cancel
        sbNO.Location = New System.Drawing.Point(230, 100)
        sbNO.Name = "sbNO"
        sbNO.Size = New System.Drawing.Size(75, 23)
        sbNO.TabIndex = 3
        sbNO.Text = "Nein$"
        ' 
        ' sbYes
        ' 
        sbYes.Location = New System.Drawing.Point(150, 100)
        sbYes.MaximumSize = New System.Drawing.Size(75, 25)
        sbYes.MinimumSize = New System.Drawing.Size(75, 25)
        sbYes.Name = "sbYes"
        sbYes.Size = New System.Drawing.Size(75, 25)
        sbYes.TabIndex = 2
        sbYes.Text = "Ja$"
        ' 
        ' F_DeleteExtended
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        CancelButton = sbNO
        ClientSize = New System.Drawing.Size(393, 133)
        Controls.Add(gcForm)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        IconOptions.Image = My.Resources.Images.NG_weiß
        MaximizeBox = False
        MaximumSize = New System.Drawing.Size(395, 165)
        MinimizeBox = False
        MinimumSize = New System.Drawing.Size(395, 165)
        Name = "F_DeleteExtended"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "F_DeleteExtended"
        CType(gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        gcForm.ResumeLayout(False)
        CType(peImg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbNO As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbYes As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents peImg As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lcMsgText As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sbNoAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbYesAll As DevExpress.XtraEditors.SimpleButton

End Class
