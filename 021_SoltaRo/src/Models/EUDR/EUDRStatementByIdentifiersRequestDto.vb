' Carries the reference and verification numbers that pick out one statement.
Namespace Models.EUDR

    Public Class EUDRStatementByIdentifiersRequestDto

        Public Property referencenumber As String
        Public Property verificationnumber As String

    End Class

End Namespace
