' Collects application, machine and SQL Server details and sends them through
' WriteLog_AppInformation, normally in the background. LogInformationAsync checks the
' LOG_APP_LIZENZE number, then runs LogInformation on a thread-pool task. That task builds an
' AppLogInformation from assembly data, the environment, the first IPv4 address and a SQL Server
' description. Only when the ini Debug key is "1" does the caller wait for the result and show any
' error text.
Imports LanreTo.AppLogger
Imports CalneRio.C_WebService
Imports CyvaTra.C_XML
Imports DorlaVex
Imports LanviVo.C_SharedData
Imports LanviVo.C_Optionen

Public Class C_AppLogger

    ''' <summary>
    ''' Asynchroner Logging Wrapper
    ''' </summary>
    ''' <remarks>Logging von evtl. Exceptions nur im Debug Modus</remarks>
    Public Shared Sub LogInformationAsync()
        ' When the number is 0, nothing is sent and no task is started.
        If GetNumber("LOG_APP_LIZENZE") = 0 Then Exit Sub
        Dim bolDebug As Boolean = (IniXmlConfigKey("Debug", IniFilePath) = "1")
        Dim logTask As Threading.Tasks.Task(Of String) = Threading.Tasks.Task.Run(Function() LogInformation())
        If bolDebug Then
            ' Reading Result blocks the calling thread until the web call finishes, so only debug
            ' runs wait. Otherwise the task's result is never read.
            Dim result As String = logTask.Result
            If result <> "" Then LanviVo.C_MssgBox.ucMssgBox("Fehler App Logging" & vbNewLine & result, LanviVo.ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Sendet Informationen zur Anwendung an die LogWebApi
    ''' </summary>
    ''' <returns>Leer = ok; sonst Fehlermeldung</returns>
    Public Shared Function LogInformation() As String
        ' GetLocalIPAddress and GetSQLServerInfo run inside this call, so when it is started from
        ' LogInformationAsync their DNS and SQL round trips happen on the worker thread.
        LogInformation = WriteLog_AppInformation(New AppLogInformation With {.AppName = My.Application.Info.AssemblyName,
                                                                             .AppVersion = My.Application.Info.Version.ToString,
                                                                             .PcIP = GetLocalIPAddress(),
                                                                             .PcName = Environment.MachineName,
                                                                             .PcDomain = Environment.UserDomainName,
                                                                             .PcOsVersion = Environment.OSVersion.ToString(),
                                                                             .SQLDbServer = GetSQLServerInfo(),
                                                                             .SQLDbName = C_ConnStr.GetDBName})
    End Function

    ''' <summary>
    ''' Liefert die lokale IP-Adresse
    ''' </summary>
    Private Shared Function GetLocalIPAddress() As String
        ' Returns the first IPv4 address the host name resolves to. IPv6 addresses are skipped,
        ' and a host with only IPv6 addresses yields an empty string.
        For Each ip As System.Net.IPAddress In System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName)
            If ip.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                Return ip.ToString()
            End If
        Next ip
        Return ""
    End Function

    ''' <summary>
    ''' Liefert die Version des aktuell verbundenen SQL-Servers
    ''' </summary>
    ''' <returns>SQL-Versions-String oder Default-String</returns>
    Private Shared Function GetSQLServerInfo() As String
        Try
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT SUBSTRING(@@VERSION, 1, CHARINDEX('Copyright', @@VERSION) -1 ) +
                isnull( CONVERT(NVARCHAR(200) ,SERVERPROPERTY('edition')),'') + ';' +
                ' collation:' + isnull( CONVERT(NVARCHAR(200) ,SERVERPROPERTY('collation')),'') SQLINFO")
            If dt.Rows.Count > 0 AndAlso dt.Rows(0)(0).ToString <> "" Then
                Return dt.Rows(0)(0).ToString
            End If
            dt = Nothing
        Catch ex As Exception
        End Try
        ' Reached on an empty result or any error, so the caller always gets a string.
        Return DorlaVex.C_Data.GetSqlServer
    End Function

End Class
