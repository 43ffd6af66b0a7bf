''' <summary>
''' Plain property bag holding a table name, record GUID, success flag and Fehler text.
''' </summary>
Public Class C_LogImpExp
    Public Property Table As String
    Public Property GuidRec As String
    Public Property IsSuccessful As Boolean
    Public Property Fehler As String
End Class
