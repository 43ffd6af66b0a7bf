' Holds application, machine and database details as plain text properties and joins them into one
' line. ToString uses name, version, IP, PC name, OS version and database server, but leaves out
' domain and database name.
Namespace AppLogger
Public Class AppLogInformation
    Public Property AppName As String
    Public Property AppVersion As String
    Public Property PcIP As String
    Public Property PcName As String
    Public Property PcDomain As String
    Public Property PcOsVersion As String
    Public Property SQLDbName As String
    Public Property SQLDbServer As String
    Public Overrides Function ToString() As String
        Return $"App Name: {AppName}, Version: {AppVersion}, IP Address: {PcIP}, PC Name: {PcName}, OS Version: {PcOsVersion}, SQL Server Version: {SQLDbServer}"
    End Function

End Class
End Namespace
