' Request data for validating XML content against a named schema, with a file name.
Namespace Models.WebApi.Xrech
Public Class XRechValidationRequest
    Public Property XmlContent As String
    Public Property SchemaName As String
    Public Property SchemaContent As String
    Public Property FileName As String
End Class
End Namespace
