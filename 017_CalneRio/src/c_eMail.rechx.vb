Imports CalbeTra

Partial Public Class c_eMail

    ''' <summary>The mail the dialog sent last; its subject is what the user gave it.</summary>
    Private _mailSent As C_MailData

    ''' <summary>The subject of the mail sent last ("" before a send).</summary>
    Public ReadOnly Property FillRecId As String
        Get
            Return If(_mailSent Is Nothing, "", _mailSent.MailSubject)
        End Get
    End Property

    Private Sub c_eMail_EmailSendet(mailValues As C_MailData, sended As Boolean, ReturnErrorMsg As String) Handles Me.EmailSendet
        _mailSent = mailValues
    End Sub

End Class
