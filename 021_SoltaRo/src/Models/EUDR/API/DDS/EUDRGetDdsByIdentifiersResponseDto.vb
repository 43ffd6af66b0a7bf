' Wraps the single DdsStatementDto returned for a reference and verification number lookup.
Namespace Models.EUDR.API.DDS

    Public Class EUDRGetDdsByIdentifiersResponseDto

        Public Property statement As DdsStatementDto
    End Class
End Namespace
