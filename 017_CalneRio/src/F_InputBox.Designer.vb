<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_InputBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_InputBox))
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.bCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtEdit = New DevExpress.XtraEditors.TextEdit()
        Me.lcText = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bOK.Location = New System.Drawing.Point(421, 10)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 23)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "OK$"
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(421, 40)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 23)
        Me.bCancel.TabIndex = 2
        Me.bCancel.Text = "Abbrechen$"
        '
        'txtEdit
        '
        Me.txtEdit.EditValue = ""
        Me.txtEdit.Location = New System.Drawing.Point(5, 70)
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.Size = New System.Drawing.Size(490, 20)
        Me.txtEdit.TabIndex = 0
        '
        'lcText
        '
        Me.lcText.Appearance.Options.UseTextOptions = True
        Me.lcText.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcText.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcText.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcText.Location = New System.Drawing.Point(5, 5)
        Me.lcText.Name = "lcText"
        Me.lcText.Size = New System.Drawing.Size(410, 60)
        Me.lcText.TabIndex = 3
        Me.lcText.Text = "LabelControl1  ngf gfh gfhgfh ghh gfhsdhsdf hsd sdhsdhsdhsdh sgh sghsdh aaa vvv d" &
    "dd fff fff" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5"
        '
        'F_InputBox
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(500, 95)
        Me.Controls.Add(Me.lcText)
        Me.Controls.Add(Me.txtEdit)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_InputBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F_InputBox"
        CType(Me.txtEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lcText As DevExpress.XtraEditors.LabelControl
End Class
