<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LoginPassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LoginPassword))
        Me.gcLogin = New DevExpress.XtraEditors.GroupControl()
        Me.uctUserName = New ObraBex.ucText()
        Me.txtNew2Password = New ObraBex.ucText()
        Me.txtNewPassword = New ObraBex.ucText()
        Me.txtOldPassword = New ObraBex.ucText()
        Me.bAbrechen = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcLogin
        '
        Me.gcLogin.Controls.Add(Me.uctUserName)
        Me.gcLogin.Controls.Add(Me.txtNew2Password)
        Me.gcLogin.Controls.Add(Me.txtNewPassword)
        Me.gcLogin.Controls.Add(Me.txtOldPassword)
        Me.gcLogin.Location = New System.Drawing.Point(5, 5)
        Me.gcLogin.Name = "gcLogin"
        Me.gcLogin.ShowCaption = False
        Me.gcLogin.Size = New System.Drawing.Size(350, 90)
        Me.gcLogin.TabIndex = 13
        '
        'uctUserName
        '
        Me.uctUserName.Location = New System.Drawing.Point(5, 5)
        Me.uctUserName.Name = "uctUserName"
        Me.uctUserName.Size = New System.Drawing.Size(340, 20)
        Me.uctUserName.TabIndex = 4
        Me.uctUserName.TabStop = False
        Me.uctUserName.ValueCaption = "Benutzername$"
        Me.uctUserName.ValueLock = True
        Me.uctUserName.ValueMaxLenght = 0
        Me.uctUserName.ValueSizeLong = True
        '
        'txtNew2Password
        '
        Me.txtNew2Password.Location = New System.Drawing.Point(5, 65)
        Me.txtNew2Password.Name = "txtNew2Password"
        Me.txtNew2Password.Size = New System.Drawing.Size(340, 20)
        Me.txtNew2Password.TabIndex = 3
        Me.txtNew2Password.ValueCaption = "Bestätig.Pass.$"
        Me.txtNew2Password.ValueMaxLenght = 50
        Me.txtNew2Password.ValueRequired = True
        Me.txtNew2Password.ValueSizeLong = True
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(5, 45)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Size = New System.Drawing.Size(340, 20)
        Me.txtNewPassword.TabIndex = 2
        Me.txtNewPassword.ValueCaption = "Neues Passwort$"
        Me.txtNewPassword.ValueMaxLenght = 50
        Me.txtNewPassword.ValueRequired = True
        Me.txtNewPassword.ValueSizeLong = True
        '
        'txtOldPassword
        '
        Me.txtOldPassword.Location = New System.Drawing.Point(5, 25)
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.Size = New System.Drawing.Size(340, 20)
        Me.txtOldPassword.TabIndex = 1
        Me.txtOldPassword.ValueCaption = "Altes Passwort$"
        Me.txtOldPassword.ValueMaxLenght = 50
        Me.txtOldPassword.ValueRequired = True
        Me.txtOldPassword.ValueSizeLong = True
        '
        'bAbrechen
        '
        Me.bAbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAbrechen.Location = New System.Drawing.Point(275, 100)
        Me.bAbrechen.Name = "bAbrechen"
        Me.bAbrechen.Size = New System.Drawing.Size(80, 25)
        Me.bAbrechen.TabIndex = 15
        Me.bAbrechen.Text = "Abbrechen$"
        '
        'bOK
        '
        Me.bOK.Location = New System.Drawing.Point(190, 100)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(80, 25)
        Me.bOK.TabIndex = 14
        Me.bOK.Text = "OK$"
        '
        'F_LoginPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAbrechen
        Me.ClientSize = New System.Drawing.Size(361, 131)
        Me.Controls.Add(Me.gcLogin)
        Me.Controls.Add(Me.bAbrechen)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_LoginPassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Passwort ändern$"
        CType(Me.gcLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLogin.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcLogin As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtOldPassword As ObraBex.ucText
    Friend WithEvents bAbrechen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNew2Password As ObraBex.ucText
    Friend WithEvents txtNewPassword As ObraBex.ucText
    Friend WithEvents uctUserName As ObraBex.ucText
End Class
