' Request data with an app key, an id, and one module's name, key and count.
Namespace Models.WebApi.Lizenz
Public Class LizenzModulRequest

    Public Property AppKey As String
    Public Property Id As Integer
    Public Property ModuleName As String
    Public Property ModuleKey As String
    Public Property ModuleAnzahl As Integer
End Class
End Namespace
