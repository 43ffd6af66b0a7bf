' Carries the reference number and verification number pair used to look up a DDS statement.
Namespace Models.EUDR.API.DDS

    Public Class EUDRGetDdsByIdentifiersRequestDto
        Public Property referenceNumber As String
        Public Property verificationNumber As String
    End Class
End Namespace
