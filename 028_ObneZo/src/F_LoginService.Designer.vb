<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LoginService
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LoginService))
        Me.uctUserName = New ObraBex.ucText()
        Me.txtPassword = New ObraBex.ucText()
        Me.bAbrechen = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.gcService = New DevExpress.XtraEditors.GroupControl()
        CType(Me.gcService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcService.SuspendLayout()
        Me.SuspendLayout()
        '
        'uctUserName
        '
        Me.uctUserName.Location = New System.Drawing.Point(5, 5)
        Me.uctUserName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUserName.Name = "uctUserName"
        Me.uctUserName.Size = New System.Drawing.Size(340, 20)
        Me.uctUserName.TabIndex = 0
        Me.uctUserName.ValueCaption = "Benutzername$"
        Me.uctUserName.ValueMaxLenght = 0
        Me.uctUserName.ValueRequired = True
        Me.uctUserName.ValueSizeLong = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(5, 25)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(340, 20)
        Me.txtPassword.TabIndex = 1
        Me.txtPassword.ValueCaption = "Passwort$"
        Me.txtPassword.ValueMaxLenght = 50
        Me.txtPassword.ValueRequired = True
        Me.txtPassword.ValueSizeLong = True
        '
        'bAbrechen
        '
        Me.bAbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAbrechen.Location = New System.Drawing.Point(265, 70)
        Me.bAbrechen.Name = "bAbrechen"
        Me.bAbrechen.Size = New System.Drawing.Size(80, 25)
        Me.bAbrechen.TabIndex = 3
        Me.bAbrechen.Text = "Abbrechen$"
        '
        'bOK
        '
        Me.bOK.Location = New System.Drawing.Point(180, 70)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(80, 25)
        Me.bOK.TabIndex = 2
        Me.bOK.Text = "OK$"
        '
        'gcService
        '
        Me.gcService.Controls.Add(Me.txtPassword)
        Me.gcService.Controls.Add(Me.uctUserName)
        Me.gcService.Location = New System.Drawing.Point(5, 5)
        Me.gcService.Name = "gcService"
        Me.gcService.ShowCaption = False
        Me.gcService.Size = New System.Drawing.Size(350, 50)
        Me.gcService.TabIndex = 4
        Me.gcService.Text = "GroupControl1"
        '
        'F_LoginService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAbrechen
        Me.ClientSize = New System.Drawing.Size(360, 105)
        Me.Controls.Add(Me.gcService)
        Me.Controls.Add(Me.bAbrechen)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(360, 135)
        Me.Name = "F_LoginService"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service$"
        CType(Me.gcService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcService.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents uctUserName As ObraBex.ucText
    Friend WithEvents txtPassword As ObraBex.ucText
    Friend WithEvents bAbrechen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcService As DevExpress.XtraEditors.GroupControl
End Class
