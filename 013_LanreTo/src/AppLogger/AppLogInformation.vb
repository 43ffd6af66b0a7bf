' Carries application, machine and database details for logging. ToString joins most of them into
' one line, leaving out PcDomain and SQLDbName.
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
