Imports CalbeTra
Imports LanreTo

''' <summary>
''' New-mail dialog of c_eMail.ShowEmail (no file held it; written from that caller): shows the message's
''' addresses, subject, text and attachments for editing and sends it over the user's SMTP account.
''' </summary>
Public Class F_MailNew
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly _strModule As String
    Private _mailData As C_MailData
    Private ReadOnly txtFrom As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly txtTo As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly txtCc As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly txtSubject As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly lstAttachments As New ListBox With {.Dock = DockStyle.Bottom, .Height = 60}
    Private ReadOnly txtBody As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Private ReadOnly btnSend As New Button With {.Text = "Senden", .Dock = DockStyle.Right}
    Private ReadOnly btnCancel As New Button With {.Text = "Abbrechen", .Dock = DockStyle.Right, .DialogResult = DialogResult.Cancel}

    Public Sub New(strModule As String)
        _strModule = strModule
        Me.Text = "E-Mail"
        Me.Size = New Size(640, 480)
        Me.StartPosition = FormStartPosition.CenterParent
        Dim pnlButtons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        pnlButtons.Controls.AddRange({btnSend, btnCancel})
        Me.Controls.Add(txtBody)
        Me.Controls.Add(lstAttachments)
        Me.Controls.Add(pnlButtons)
        For Each t In {txtSubject, txtCc, txtTo, txtFrom}
            Me.Controls.Add(t)
        Next
        txtFrom.AccessibleName = "Von" : txtTo.AccessibleName = "An" : txtCc.AccessibleName = "Cc" : txtSubject.AccessibleName = "Betreff"
        Me.CancelButton = btnCancel
        AddHandler btnSend.Click, AddressOf btnSend_Click
    End Sub

    ''' <summary>Shows the message; True when it was sent (the edited values are then in mailData).</summary>
    Public Function Run(mailData As C_MailData) As Boolean
        _mailData = mailData
        txtFrom.Text = mailData.MailFrom
        txtTo.Text = mailData.MailTo
        txtCc.Text = mailData.MailCC
        txtSubject.Text = mailData.MailSubject
        txtBody.Text = mailData.MailBody
        lstAttachments.Items.AddRange(mailData.MailAttachment.ToArray())
        Return Me.ShowDialog() = DialogResult.OK
    End Function

    Private Sub btnSend_Click(sender As Object, e As EventArgs)
        _mailData.MailFrom = txtFrom.Text
        _mailData.MailTo = txtTo.Text
        _mailData.MailCC = txtCc.Text
        _mailData.MailSubject = txtSubject.Text
        _mailData.MailBody = txtBody.Text
        _mailData.Tag = _strModule
        Dim mailClient As New C_MailClient(C_AppSettings.SmtpConfigEmail, _mailData)
        If mailClient.SendEmail() Then
            Me.DialogResult = DialogResult.OK
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(mailClient.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
