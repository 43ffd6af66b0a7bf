Namespace Models.WebApi.Uni
''' <summary>
''' ErrorMessage starts as an empty string, not Nothing, so callers can test it without a null
''' check.
''' </summary>
Public Class DataItemResult
    ''' <summary>
    ''' ID des Elements
    ''' </summary>
    Public Property Id As Integer

    ''' <summary>
    ''' GUID des Elements
    ''' </summary>
    Public Property Guid As String

    ''' <summary>
    ''' Name des Elements
    ''' </summary>
    Public Property Name As String

    ''' <summary>
    ''' Fehlermeldung, wenn kein Element gefunden wurde.
    ''' </summary>
    Public Property ErrorMessage As String = String.Empty
End Class
End Namespace
