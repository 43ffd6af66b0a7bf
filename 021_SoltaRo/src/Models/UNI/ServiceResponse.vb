' Generic result envelope that pairs a success flag and message with a typed payload and an error
' code.
Namespace Models.UNI
    Public Class ServiceResponse(Of T)
        Public Property Success As Boolean
        Public Property Message As String
        Public Property Data As T
        Public Property ErrorCode As String

    End Class
End Namespace
