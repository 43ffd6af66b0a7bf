' Generic result wrapper holding a success flag, message, typed data and error code. The shared
' factories build success or error instances, and GetErrorMessage merges code and message.
Namespace Models.WebApi.Uni
Public Class ServiceResponse(Of T)
    Public Property Success As Boolean
    Public Property Message As String
    Public Property Data As T
    Public Property ErrorCode As String
    Public ReadOnly Property GetErrorMessage As String
        Get
            ' In VB, a Nothing string equals "", so a missing code returns only Message. Code "E1"
            ' with message "x" gives "E1", CRLF, "x".
            If ErrorCode = "" Then Return Message
            Return ErrorCode & vbCrLf & Message
        End Get
    End Property
    ' Utility-Methoden zum einfachen Erstellen von Responses
    Public Shared Function SuccessResult(data As T, Optional message As String = "") As ServiceResponse(Of T)
        Return New ServiceResponse(Of T) With {
            .Success = True,
            .Data = data,
            .Message = message
        }
    End Function

    ''' <summary>
    ''' errorCode defaults to Nothing, which GetErrorMessage treats as no code.
    ''' </summary>
    Public Shared Function ErrorResult(message As String, Optional errorCode As String = Nothing) As ServiceResponse(Of T)
        Return New ServiceResponse(Of T) With {
            .Success = False,
            .Message = message,
            .ErrorCode = errorCode
        }
    End Function
End Class
End Namespace
