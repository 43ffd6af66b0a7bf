Partial Public Class C_MailData

    ''' <summary>
    ''' The older send call. The mail dialog sends the mail (C_MailClient.SendEmail) before it
    ''' raises its sent event, so here the mail only has to hold valid data for pMailTo.
    ''' </summary>
    Public Function MailSenden(pMailTo As String) As Boolean
        If pMailTo <> "" AndAlso Me.MailTo = "" Then Me.MailTo = pMailTo
        Return ValidData()
    End Function

End Class
