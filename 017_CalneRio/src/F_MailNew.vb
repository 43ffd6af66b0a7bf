' Written from its callers (c_eMail.ShowEmail in C_Delete.EMail.vb, 028's C_VersandMail.Mail_Show_NG): no file of the
' repository held F_MailNew. The mail to send, shown for editing (recipients, subject, text, attachments);
' Send sends it by SMTP with the given settings (default: the mail settings of C_AppSettings).
Imports System.Windows.Forms
Imports CalbeTra
Imports LanreTo
Imports LanviVo

Public Class F_MailNew
    Inherits Form

    Private ReadOnly _strModule As String
    Private _mailData As C_MailData
    Private _smtpConfig As C_MailConfigaration
    ''' <summary>
    ''' Reset to False at each Run and set True only after a successful send, so closing by Cancel,
    ''' Escape or the window box makes Run return False.
    ''' </summary>
    Private _sent As Boolean
    Private ReadOnly txtTo As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly txtCc As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly txtSubject As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly lstAttachments As New ListBox With {.Dock = DockStyle.Bottom, .Height = 60}
    Private ReadOnly txtBody As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Both}
    Private WithEvents bSend As New Button With {.Text = "Senden", .Dock = DockStyle.Right}
    Private WithEvents bCancel As New Button With {.Text = "Abbrechen", .Dock = DockStyle.Right}

    Public Property ErrorMsg As String = ""

    Public Sub New(pModule As String)
        _strModule = pModule
        Me.Text = "E-Mail"
        Me.Size = New Drawing.Size(640, 480)
        Me.StartPosition = FormStartPosition.CenterParent
        Dim pnlButtons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        pnlButtons.Controls.AddRange({bCancel, bSend})
        Controls.Add(txtBody)
        Controls.Add(lstAttachments)
        Controls.Add(pnlButtons)
        ' Docking is laid out from the last-added control backwards, so this list reads bottom to
        ' top: the "An" label and field end up topmost, and txtBody, added first, fills the space
        ' left over.
        Controls.AddRange({txtSubject, NewLabel("Betreff"), txtCc, NewLabel("Cc"), txtTo, NewLabel("An")})
        Me.AcceptButton = bSend
        Me.CancelButton = bCancel
    End Sub

    Private Shared Function NewLabel(pText As String) As Label
        Return New Label With {.Text = pText, .Dock = DockStyle.Top, .Height = 16}
    End Function

    ''' <summary>
    ''' Uses the application's default mail settings.
    ''' </summary>
    Public Function Run(pMailData As C_MailData) As Boolean
        Return Run(pMailData, C_AppSettings.SmtpConfigEmail)
    End Function

    Public Function Run(pMailData As C_MailData, pSmtpConfig As C_MailConfigaration) As Boolean
        _mailData = pMailData
        _smtpConfig = pSmtpConfig
        _sent = False
        txtTo.Text = pMailData.MailTo
        txtCc.Text = pMailData.MailCC
        txtSubject.Text = pMailData.MailSubject
        txtBody.Text = pMailData.MailBody
        lstAttachments.Items.Clear()
        ' A missing attachment list leaves the box empty; the list is shown only and cannot be
        ' edited here.
        If pMailData.MailAttachment IsNot Nothing Then lstAttachments.Items.AddRange(pMailData.MailAttachment.ToArray())
        ' Blocks until the form closes; _sent is read only after that.
        Me.ShowDialog()
        Return _sent
    End Function

    Private Sub bSend_Click(sender As Object, e As EventArgs) Handles bSend.Click
        ' The on-screen fields are copied into the mail data before any check, so the client sends
        ' exactly what the user sees.
        _mailData.MailTo = txtTo.Text
        _mailData.MailCC = txtCc.Text
        _mailData.MailSubject = txtSubject.Text
        _mailData.MailBody = txtBody.Text
        _mailData.MailBodyView = Nothing
        _mailData.CleaErrors()
        ' Without settings, or with settings that fail their own check, the reason goes to
        ' ErrorMsg, a message is shown and the form stays open unsent.
        If _smtpConfig Is Nothing OrElse Not _smtpConfig.ValidData() Then
            ErrorMsg = If(_smtpConfig Is Nothing, "Keine E-Mail-Einstellungen.", _smtpConfig.ErrorMessage)
            C_MssgBox.ucMssgBox(ErrorMsg, ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If
        Dim client As New C_MailClient(_smtpConfig, _mailData)
        If client.SendEmail() Then
            _sent = True
            Me.Close()
        Else
            ErrorMsg = client.ErrorMessage
            C_MssgBox.ucMssgBox(ErrorMsg, ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

    Private Sub bCancel_Click(sender As Object, e As EventArgs) Handles bCancel.Click
        Me.Close()
    End Sub

End Class
