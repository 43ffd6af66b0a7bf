' Request data describing a running app: licence key, name, version, the PC's IP, name, domain, OS
' version, and the SQL database and server.
Namespace Models.WebApi.Uni
Public Class LogAppRequest
    Public Property AppLicenceKey As String
    Public Property AppName As String
    Public Property AppVersion As String
    Public Property PcIP As String
    Public Property PcName As String
    Public Property PcDomain As String
    Public Property PcOsVersion As String
    Public Property SQLDbName As String
    Public Property SQLDbServer As String
End Class
End Namespace
