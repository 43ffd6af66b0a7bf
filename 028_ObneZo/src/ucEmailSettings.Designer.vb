<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEmailSettings
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEmailSettings))
        Me.gcMSettings = New DevExpress.XtraEditors.GroupControl
        Me.gcMailSendingType = New DevExpress.XtraEditors.GroupControl
        Me.uccUseMailEWS = New ObraBex.ucCheckbox
        Me.uccUseMailSmtp = New ObraBex.ucCheckbox
        Me.uccUseMailGraphApi = New ObraBex.ucCheckbox
        Me.uccUseMailSmtpNet = New ObraBex.ucCheckbox
        Me.uccMailOAuth = New ObraBex.ucCheckbox
        Me.uccMailSSL = New ObraBex.ucCheckbox
        Me.uctMailHost = New ObraBex.ucText
        Me.uctMailPort = New ObraBex.ucText
        Me.gcMailVersandSettings = New DevExpress.XtraEditors.GroupControl
        Me.uccMailCredentialSystem = New ObraBex.ucCheckbox
        Me.uccMailCredentialManual = New ObraBex.ucCheckbox
        Me.gcMailCredentialSystem = New DevExpress.XtraEditors.GroupControl
        Me.lcSystemErrorInfo = New DevExpress.XtraEditors.LabelControl
        Me.peSystemErrorInfo = New DevExpress.XtraEditors.PictureEdit
        Me.uctMailSystemUsername = New ObraBex.ucText
        Me.uctMailSystemFrom = New ObraBex.ucText
        Me.gcMailCredentialManuel = New DevExpress.XtraEditors.GroupControl
        Me.uctMailMailFrom = New ObraBex.ucText
        Me.uctMailPassword = New ObraBex.ucText
        Me.uctMailUsername = New ObraBex.ucText
        Me.uctMailDomain = New ObraBex.ucText
        CType(Me.gcMSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMSettings.SuspendLayout()
        CType(Me.gcMailSendingType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMailSendingType.SuspendLayout()
        CType(Me.gcMailVersandSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMailVersandSettings.SuspendLayout()
        CType(Me.gcMailCredentialSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMailCredentialSystem.SuspendLayout()
        CType(Me.peSystemErrorInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMailCredentialManuel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMailCredentialManuel.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcMSettings
        '
        Me.gcMSettings.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcMSettings.Controls.Add(Me.gcMailSendingType)
        Me.gcMSettings.Controls.Add(Me.uccMailOAuth)
        Me.gcMSettings.Controls.Add(Me.uccMailSSL)
        Me.gcMSettings.Controls.Add(Me.uctMailHost)
        Me.gcMSettings.Controls.Add(Me.uctMailPort)
        Me.gcMSettings.Controls.Add(Me.gcMailVersandSettings)
        Me.gcMSettings.Controls.Add(Me.gcMailCredentialSystem)
        Me.gcMSettings.Controls.Add(Me.gcMailCredentialManuel)
        Me.gcMSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMSettings.Location = New System.Drawing.Point(0, 0)
        Me.gcMSettings.Name = "gcMSettings"
        Me.gcMSettings.ShowCaption = False
        Me.gcMSettings.Size = New System.Drawing.Size(385, 400)
        Me.gcMSettings.TabIndex = 0
        Me.gcMSettings.Text = "GroupControl1"
        '
        'gcMailSendingType
        '
        Me.gcMailSendingType.Controls.Add(Me.uccUseMailEWS)
        Me.gcMailSendingType.Controls.Add(Me.uccUseMailSmtp)
        Me.gcMailSendingType.Controls.Add(Me.uccUseMailGraphApi)
        Me.gcMailSendingType.Controls.Add(Me.uccUseMailSmtpNet)
        Me.gcMailSendingType.Location = New System.Drawing.Point(5, 5)
        Me.gcMailSendingType.Name = "gcMailSendingType"
        Me.gcMailSendingType.ShowCaption = False
        Me.gcMailSendingType.Size = New System.Drawing.Size(375, 50)
        Me.gcMailSendingType.TabIndex = 0
        Me.gcMailSendingType.Text = "GroupControl3"
        '
        'uccUseMailEWS
        '
        Me.uccUseMailEWS.Location = New System.Drawing.Point(185, 25)
        Me.uccUseMailEWS.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUseMailEWS.Name = "uccUseMailEWS"
        Me.uccUseMailEWS.Size = New System.Drawing.Size(170, 20)
        Me.uccUseMailEWS.TabIndex = 3
        Me.uccUseMailEWS.ValueCaption = "EWS$"
        Me.uccUseMailEWS.ValueLongVisible = False
        Me.uccUseMailEWS.ValueRadioGroupIndex = 4
        '
        'uccUseMailSmtp
        '
        Me.uccUseMailSmtp.Location = New System.Drawing.Point(5, 5)
        Me.uccUseMailSmtp.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUseMailSmtp.Name = "uccUseMailSmtp"
        Me.uccUseMailSmtp.Size = New System.Drawing.Size(170, 20)
        Me.uccUseMailSmtp.TabIndex = 0
        Me.uccUseMailSmtp.ValueCaption = "SmtpClient (mailkit)$"
        Me.uccUseMailSmtp.ValueLongVisible = False
        Me.uccUseMailSmtp.ValueRadioGroupIndex = 4
        '
        'uccUseMailGraphApi
        '
        Me.uccUseMailGraphApi.Location = New System.Drawing.Point(5, 25)
        Me.uccUseMailGraphApi.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUseMailGraphApi.Name = "uccUseMailGraphApi"
        Me.uccUseMailGraphApi.Size = New System.Drawing.Size(170, 20)
        Me.uccUseMailGraphApi.TabIndex = 1
        Me.uccUseMailGraphApi.ValueCaption = "GraphApi$"
        Me.uccUseMailGraphApi.ValueLongVisible = False
        Me.uccUseMailGraphApi.ValueRadioGroupIndex = 4
        '
        'uccUseMailSmtpNet
        '
        Me.uccUseMailSmtpNet.Location = New System.Drawing.Point(185, 5)
        Me.uccUseMailSmtpNet.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUseMailSmtpNet.Name = "uccUseMailSmtpNet"
        Me.uccUseMailSmtpNet.Size = New System.Drawing.Size(170, 20)
        Me.uccUseMailSmtpNet.TabIndex = 2
        Me.uccUseMailSmtpNet.ValueCaption = ".Net SmtpClient$"
        Me.uccUseMailSmtpNet.ValueLongVisible = False
        Me.uccUseMailSmtpNet.ValueRadioGroupIndex = 4
        '
        'uccMailOAuth
        '
        Me.uccMailOAuth.Location = New System.Drawing.Point(185, 100)
        Me.uccMailOAuth.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMailOAuth.Name = "uccMailOAuth"
        Me.uccMailOAuth.Size = New System.Drawing.Size(170, 20)
        Me.uccMailOAuth.TabIndex = 4
        Me.uccMailOAuth.ValueCaption = "OAuth verwenden$"
        Me.uccMailOAuth.ValueLongVisible = False
        '
        'uccMailSSL
        '
        Me.uccMailSSL.Location = New System.Drawing.Point(10, 100)
        Me.uccMailSSL.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMailSSL.Name = "uccMailSSL"
        Me.uccMailSSL.Size = New System.Drawing.Size(170, 20)
        Me.uccMailSSL.TabIndex = 3
        Me.uccMailSSL.ValueCaption = "SSL/TLS$"
        Me.uccMailSSL.ValueLongVisible = False
        '
        'uctMailHost
        '
        Me.uctMailHost.Location = New System.Drawing.Point(10, 60)
        Me.uctMailHost.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailHost.Name = "uctMailHost"
        Me.uctMailHost.Size = New System.Drawing.Size(340, 20)
        Me.uctMailHost.TabIndex = 1
        Me.uctMailHost.ValueCaption = "Host$"
        Me.uctMailHost.ValueMaxLenght = 200
        Me.uctMailHost.ValueSizeLong = True
        '
        'uctMailPort
        '
        Me.uctMailPort.Location = New System.Drawing.Point(10, 80)
        Me.uctMailPort.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailPort.Name = "uctMailPort"
        Me.uctMailPort.Size = New System.Drawing.Size(340, 20)
        Me.uctMailPort.TabIndex = 2
        Me.uctMailPort.ValueCaption = "Port$"
        Me.uctMailPort.ValueMaxLenght = 200
        Me.uctMailPort.ValueSizeLong = True
        '
        'gcMailVersandSettings
        '
        Me.gcMailVersandSettings.Controls.Add(Me.uccMailCredentialSystem)
        Me.gcMailVersandSettings.Controls.Add(Me.uccMailCredentialManual)
        Me.gcMailVersandSettings.Location = New System.Drawing.Point(5, 125)
        Me.gcMailVersandSettings.Name = "gcMailVersandSettings"
        Me.gcMailVersandSettings.ShowCaption = False
        Me.gcMailVersandSettings.Size = New System.Drawing.Size(375, 35)
        Me.gcMailVersandSettings.TabIndex = 4
        Me.gcMailVersandSettings.Text = "GroupControl3"
        '
        'uccMailCredentialSystem
        '
        Me.uccMailCredentialSystem.Location = New System.Drawing.Point(10, 10)
        Me.uccMailCredentialSystem.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMailCredentialSystem.Name = "uccMailCredentialSystem"
        Me.uccMailCredentialSystem.Size = New System.Drawing.Size(170, 20)
        Me.uccMailCredentialSystem.TabIndex = 0
        Me.uccMailCredentialSystem.ValueCaption = "System$"
        Me.uccMailCredentialSystem.ValueLongVisible = False
        Me.uccMailCredentialSystem.ValueRadioGroupIndex = 3
        '
        'uccMailCredentialManual
        '
        Me.uccMailCredentialManual.Location = New System.Drawing.Point(185, 10)
        Me.uccMailCredentialManual.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMailCredentialManual.Name = "uccMailCredentialManual"
        Me.uccMailCredentialManual.Size = New System.Drawing.Size(170, 20)
        Me.uccMailCredentialManual.TabIndex = 1
        Me.uccMailCredentialManual.ValueAlignRight = True
        Me.uccMailCredentialManual.ValueCaption = "Manuelle$"
        Me.uccMailCredentialManual.ValueLongVisible = False
        Me.uccMailCredentialManual.ValueRadioGroupIndex = 3
        '
        'gcMailCredentialSystem
        '
        Me.gcMailCredentialSystem.Controls.Add(Me.lcSystemErrorInfo)
        Me.gcMailCredentialSystem.Controls.Add(Me.peSystemErrorInfo)
        Me.gcMailCredentialSystem.Controls.Add(Me.uctMailSystemUsername)
        Me.gcMailCredentialSystem.Controls.Add(Me.uctMailSystemFrom)
        Me.gcMailCredentialSystem.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.gcMailCredentialSystem.Location = New System.Drawing.Point(5, 165)
        Me.gcMailCredentialSystem.Name = "gcMailCredentialSystem"
        Me.gcMailCredentialSystem.Size = New System.Drawing.Size(375, 105)
        Me.gcMailCredentialSystem.TabIndex = 5
        Me.gcMailCredentialSystem.Text = "System Einstellungen$"
        '
        'lcSystemErrorInfo
        '
        Me.lcSystemErrorInfo.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Warning
        Me.lcSystemErrorInfo.Appearance.Options.UseForeColor = True
        Me.lcSystemErrorInfo.Appearance.Options.UseTextOptions = True
        Me.lcSystemErrorInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcSystemErrorInfo.Location = New System.Drawing.Point(50, 75)
        Me.lcSystemErrorInfo.Name = "lcSystemErrorInfo"
        Me.lcSystemErrorInfo.Size = New System.Drawing.Size(151, 26)
        Me.lcSystemErrorInfo.TabIndex = 36
        Me.lcSystemErrorInfo.Text = "Fehler" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verbindung zum System E-Mail$"
        Me.lcSystemErrorInfo.Visible = False
        '
        'peSystemErrorInfo
        '
        Me.peSystemErrorInfo.EditValue = CType(resources.GetObject("peSystemErrorInfo.EditValue"), Object)
        Me.peSystemErrorInfo.Location = New System.Drawing.Point(10, 75)
        Me.peSystemErrorInfo.Name = "peSystemErrorInfo"
        Me.peSystemErrorInfo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peSystemErrorInfo.Properties.Appearance.Options.UseBackColor = True
        Me.peSystemErrorInfo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peSystemErrorInfo.Properties.ShowMenu = False
        Me.peSystemErrorInfo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peSystemErrorInfo.Size = New System.Drawing.Size(30, 25)
        Me.peSystemErrorInfo.TabIndex = 35
        Me.peSystemErrorInfo.Visible = False
        '
        'uctMailSystemUsername
        '
        Me.uctMailSystemUsername.Location = New System.Drawing.Point(10, 50)
        Me.uctMailSystemUsername.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailSystemUsername.Name = "uctMailSystemUsername"
        Me.uctMailSystemUsername.Size = New System.Drawing.Size(340, 20)
        Me.uctMailSystemUsername.TabIndex = 1
        Me.uctMailSystemUsername.TabStop = False
        Me.uctMailSystemUsername.ValueCaption = "User Name$"
        Me.uctMailSystemUsername.ValueLock = True
        Me.uctMailSystemUsername.ValueMaxLenght = 200
        Me.uctMailSystemUsername.ValueSizeLong = True
        '
        'uctMailSystemFrom
        '
        Me.uctMailSystemFrom.Location = New System.Drawing.Point(10, 30)
        Me.uctMailSystemFrom.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailSystemFrom.Name = "uctMailSystemFrom"
        Me.uctMailSystemFrom.Size = New System.Drawing.Size(340, 20)
        Me.uctMailSystemFrom.TabIndex = 0
        Me.uctMailSystemFrom.TabStop = False
        Me.uctMailSystemFrom.ValueCaption = "From$"
        Me.uctMailSystemFrom.ValueLock = True
        Me.uctMailSystemFrom.ValueMaxLenght = 200
        Me.uctMailSystemFrom.ValueSizeLong = True
        '
        'gcMailCredentialManuel
        '
        Me.gcMailCredentialManuel.Controls.Add(Me.uctMailDomain)
        Me.gcMailCredentialManuel.Controls.Add(Me.uctMailMailFrom)
        Me.gcMailCredentialManuel.Controls.Add(Me.uctMailPassword)
        Me.gcMailCredentialManuel.Controls.Add(Me.uctMailUsername)
        Me.gcMailCredentialManuel.Location = New System.Drawing.Point(5, 275)
        Me.gcMailCredentialManuel.Name = "gcMailCredentialManuel"
        Me.gcMailCredentialManuel.Size = New System.Drawing.Size(375, 120)
        Me.gcMailCredentialManuel.TabIndex = 6
        Me.gcMailCredentialManuel.Text = "Manuelle Einstellungen$"
        '
        'uctMailMailFrom
        '
        Me.uctMailMailFrom.Location = New System.Drawing.Point(10, 30)
        Me.uctMailMailFrom.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailMailFrom.Name = "uctMailMailFrom"
        Me.uctMailMailFrom.Size = New System.Drawing.Size(340, 20)
        Me.uctMailMailFrom.TabIndex = 0
        Me.uctMailMailFrom.ValueCaption = "From$"
        Me.uctMailMailFrom.ValueMaxLenght = 200
        Me.uctMailMailFrom.ValueSizeLong = True
        '
        'uctMailPassword
        '
        Me.uctMailPassword.Location = New System.Drawing.Point(10, 70)
        Me.uctMailPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailPassword.Name = "uctMailPassword"
        Me.uctMailPassword.Size = New System.Drawing.Size(340, 20)
        Me.uctMailPassword.TabIndex = 2
        Me.uctMailPassword.ValueCaption = "Password$"
        Me.uctMailPassword.ValueMaxLenght = 200
        Me.uctMailPassword.ValueSizeLong = True
        '
        'uctMailUsername
        '
        Me.uctMailUsername.Location = New System.Drawing.Point(10, 50)
        Me.uctMailUsername.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailUsername.Name = "uctMailUsername"
        Me.uctMailUsername.Size = New System.Drawing.Size(340, 20)
        Me.uctMailUsername.TabIndex = 1
        Me.uctMailUsername.ValueCaption = "User Name$"
        Me.uctMailUsername.ValueMaxLenght = 200
        Me.uctMailUsername.ValueSizeLong = True
        '
        'uctMailDomain
        '
        Me.uctMailDomain.Location = New System.Drawing.Point(10, 90)
        Me.uctMailDomain.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMailDomain.Name = "uctMailDomain"
        Me.uctMailDomain.Size = New System.Drawing.Size(340, 20)
        Me.uctMailDomain.TabIndex = 3
        Me.uctMailDomain.ValueCaption = "Domain$"
        Me.uctMailDomain.ValueMaxLenght = 200
        Me.uctMailDomain.ValueSizeLong = True
        '
        'ucEmailSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcMSettings)
        Me.Name = "ucEmailSettings"
        Me.Size = New System.Drawing.Size(385, 400)
        CType(Me.gcMSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMSettings.ResumeLayout(False)
        CType(Me.gcMailSendingType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMailSendingType.ResumeLayout(False)
        CType(Me.gcMailVersandSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMailVersandSettings.ResumeLayout(False)
        CType(Me.gcMailCredentialSystem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMailCredentialSystem.ResumeLayout(False)
        Me.gcMailCredentialSystem.PerformLayout()
        CType(Me.peSystemErrorInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMailCredentialManuel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMailCredentialManuel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcMSettings As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccMailOAuth As ObraBex.ucCheckbox
    Friend WithEvents uccMailSSL As ObraBex.ucCheckbox
    Friend WithEvents uctMailHost As ObraBex.ucText
    Friend WithEvents uctMailPort As ObraBex.ucText
    Friend WithEvents gcMailVersandSettings As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccMailCredentialSystem As ObraBex.ucCheckbox
    Friend WithEvents uccMailCredentialManual As ObraBex.ucCheckbox
    Friend WithEvents gcMailCredentialSystem As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctMailSystemUsername As ObraBex.ucText
    Friend WithEvents uctMailSystemFrom As ObraBex.ucText
    Friend WithEvents gcMailCredentialManuel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctMailMailFrom As ObraBex.ucText
    Friend WithEvents uctMailPassword As ObraBex.ucText
    Friend WithEvents uctMailUsername As ObraBex.ucText
    Friend WithEvents uccUseMailSmtpNet As ObraBex.ucCheckbox
    Friend WithEvents gcMailSendingType As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccUseMailGraphApi As ObraBex.ucCheckbox
    Friend WithEvents uccUseMailSmtp As ObraBex.ucCheckbox
    Friend WithEvents lcSystemErrorInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents peSystemErrorInfo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents uccUseMailEWS As ObraBex.ucCheckbox
    Friend WithEvents uctMailDomain As ObraBex.ucText

End Class
