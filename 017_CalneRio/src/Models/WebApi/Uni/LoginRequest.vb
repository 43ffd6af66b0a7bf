' Login credentials together with the calling app's name.
Namespace Models.WebApi.Uni
Public Class LoginRequest
    Public Property UserName As String
    Public Property Password As String
    Public Property AppName As String
End Class
End Namespace
