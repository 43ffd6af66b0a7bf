' Configures process-wide networking for outgoing web calls and talks to a licence service. Proxy
' settings are read either from the XML ini file or from the program options, then applied to both
' WebRequest and the GMap map provider. The licence functions pick one of two transports through
' the option WEB_API_LIZENZ_SERVICE_USE. When it is 1 they use C_WebApiLizenz, which must pass
' CheckService and, where needed, LoginToken before any request. Otherwise they write an XML
' request to a temporary file, reload it as text, send it through a SOAP ServiceClient and read an
' XML status reply. Failures are shown in a message box and many are also written to the LOG_APP
' table through WriteErrorLog.
Imports System.Net
Imports System.Windows.Forms
Imports GMap.NET.MapProviders
Imports System.ServiceModel
Imports System.ServiceModel.Security
Imports System.Xml.Serialization
Imports System.IO
Imports System.Xml
Imports System.Net.Mail
Imports CyvaTra.C_XML
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports DorlaVex.C_Data
Imports MidetorLocCore
Imports LanreTo.C_Password
Imports LanreTo.AppLogger
Imports System.Text.Json
Imports CalneRio.Models.WebApi
Imports CalneRio.Models.WebApi.Uni
Imports ObneZoLicenceService
Imports CalneRio.Models.WebApi.Lizenz

Public Class C_WebService

#Region "Certifikate"

    ''' <summary>
    ''' Does nothing unless the option ALLOW_NET_SECURITY_PROTOKOL is 1; each protocol is then
    ''' switched on by its own option, so an administrator picks protocols one by one.
    ''' </summary>
    <Obsolete>
    Public Shared Sub SetNetSecurityProtocol()
        Dim IsUseProtocol As Boolean
        If C_Optionen.GetNumber("ALLOW_NET_SECURITY_PROTOKOL") = 1 Then
            Try
                ' Every SecurityProtocolType value except SystemDefault becomes a candidate; the
                ' identity Select leaves the list unchanged.
                Dim protocolTypes As List(Of SecurityProtocolType) = [Enum].GetValues(GetType(SecurityProtocolType)) _
                          .Cast(Of SecurityProtocolType)() _
                          .Select(Function(p) p) _
                          .Where(Function(a) a <> SecurityProtocolType.SystemDefault) _
                          .ToList() 'https://en.wikipedia.org/wiki/Transport_Layer_Security
                ' Starting from SystemDefault (value 0) means the OR below builds the mask only
                ' from enabled protocols; if none is enabled, SystemDefault stays in effect.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.SystemDefault
                For T = 0 To protocolTypes.Count - 1
                    ' The option key uses the enum's numeric value, e.g. Tls12 (3072) is read from
                    ' NET_SECURITY_PROTOKOL_3072.
                    Dim protocolTypeKey As Integer = CType(protocolTypes(T), Integer)
                    IsUseProtocol = If(C_Optionen.GetNumber("NET_SECURITY_PROTOKOL_" & protocolTypeKey) = 1, True, False)
                    'https://learn.microsoft.com/en-us/dotnet/api/system.net.securityprotocoltype?view=netframework-4.8
                    'Gibt an, dass die .NET Framework-Standardeinstellungen gelten sollen.
                    'In .NET Framework 4.6 und .NET Framework 4.7 ist dies gleichbedeutend mit Tls12.
                    'In .NET Framework 4.7.2 entspricht dies SystemDefault.
                    'Ab Version .NET Framework 4.8 werden die Einstellungen von
                    'ServicePointManager.SecurityProtocol ignoriert, um dem Betriebssystem
                    'zu ermöglichen, die vom Framework verwendeten Protokolle zu steuern.
                    'Daher wird empfohlen, zur Auswahl des Sicherheitsprotokolls eine Anwendung zu verwenden.
                    If protocolTypes(T) <> SecurityProtocolType.Ssl3 AndAlso IsUseProtocol Then
                        ' Ssl3 is never added even when its option is set; the other enabled
                        ' values accumulate as bit flags.
                        ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or protocolTypes(T)
                    End If
                Next
            Catch ex As Exception
                ' Any failure while reading options or setting the mask only shows a critical
                ' message; the protocol mask keeps whatever value it had reached.
                C_MssgBox.ucMssgBox("Fehler - Eintellungen Verschlüsselungsprotokoll(SSL/TLS) " & vbCrLf & ex.Message, ucMssgBoxTyp.Kritisch)
            End Try
        End If
    End Sub

    Public Shared Sub RemoveCertificateCheck()
        ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(Function(s, certificate, chain, sslPolicyErrors)
                                                                                                              If sslPolicyErrors = SslPolicyErrors.None Then
                                                                                                                  Return True
                                                                                                              Else
                                                                                                                  If sslPolicyErrors <> SslPolicyErrors.RemoteCertificateChainErrors OrElse chain Is Nothing Then Return False
                                                                                                                  Dim isNotTimeValid As Boolean = False
                                                                                                                  If chain.ChainStatus.Length > 0 Then
                                                                                                                      For index As Integer = 0 To chain.ChainStatus.Length - 1
                                                                                                                          If chain.ChainStatus(index).Status = X509ChainStatusFlags.NotTimeValid Then
                                                                                                                              isNotTimeValid = True
                                                                                                                          ElseIf chain.ChainStatus(index).Status <> X509ChainStatusFlags.NoError Then
                                                                                                                              Return False
                                                                                                                          End If
                                                                                                                      Next
                                                                                                                  End If
                                                                                                                  Return isNotTimeValid
                                                                                                              End If

                                                                                                          End Function)
    End Sub

    ''' <summary>
    ''' Clearing the global callback returns certificate checks to the framework default for every
    ''' later HTTPS call in the process, undoing RemoveCertificateCheck.
    ''' </summary>
    Public Shared Sub ResetCertifikateCheck()
        ServicePointManager.ServerCertificateValidationCallback = Nothing
    End Sub

#End Region

#Region "Proxy"

    ''' <summary>
    ''' Prozy Einstellungen entfernen
    ''' </summary>
    ''' <remarks>29.01.2023 FIN-14757</remarks>
    Public Shared Sub RemoveProxy()
        ' The end state is that both WebRequest.DefaultWebProxy and GMapProvider.WebProxy are
        ' Nothing, so any proxy set earlier by SetProxy is cleared.
        WebRequest.DefaultWebProxy = WebRequest.GetSystemWebProxy()
        GMapProvider.WebProxy = WebRequest.GetSystemWebProxy()
        WebRequest.DefaultWebProxy = Nothing
        GMapProvider.WebProxy = Nothing
    End Sub


    ''' <summary>
    ''' Proxy setzen
    ''' </summary>
    ''' <remarks>29.01.2023 FIN-14757
    ''' 01.02.2023 FIN-14807</remarks>
    Public Shared Function SetProxy() As Boolean
        ' When the ini flag ProxyActive is "1", the ini file supplies all proxy values and the
        ' program options are not read at all.
        Dim IsProxyActiveFromIni As Boolean = IniXmlConfigKey("ProxyActive", C_SharedData.IniFilePath) = "1"

        Dim activitedProxyUrl As String = ""
        Dim activitedProxyUsername As String = ""
        Dim activitedProxyPassword As String = ""
        Dim activitedProxyPort As String = ""
        If IsProxyActiveFromIni Then
            activitedProxyUrl = IniXmlConfigKey("ProxyUrl", C_SharedData.IniFilePath)
            activitedProxyUsername = IniXmlConfigKey("ProxyUsername", C_SharedData.IniFilePath)
            activitedProxyPassword = IniXmlConfigKey("ProxyPassword", C_SharedData.IniFilePath)
            ' Prefixing "0" lets an empty port still convert: "" becomes "0" (then rejected by the
            ' overload), "8080" becomes "08080", which CInt reads as 8080.
            activitedProxyPort = "0" & IniXmlConfigKey("ProxyPort", C_SharedData.IniFilePath)
        Else
            ' When no proxy is configured in the options, this counts as success and any proxy
            ' already set stays as it is.
            If C_Optionen.GetNumber("PROXY_USE") <= 0 Then Return True
            activitedProxyUrl = C_Optionen.GetText("PROXY_URL")
            activitedProxyUsername = C_Optionen.GetText("PROXY_USERNAME")
            ' The password is stored encrypted in the options and decrypted here; the ini path
            ' reads it as plain text.
            activitedProxyPassword = PasswordDecryptGet(C_Optionen.GetText("PROXY_PASSWORD"), "<PASSWORD_KEY>", "<PASSWORD_VECTOR>")
            activitedProxyPort = "0" & C_Optionen.GetText("PROXY_PORT")
        End If

        ' CInt throws on a non-numeric port text; that happens outside any Try here.
        Return SetProxy(activitedProxyUrl, CInt(activitedProxyPort), activitedProxyUsername, activitedProxyPassword)
    End Function

    ''' <summary>
    ''' Proxy setzen
    ''' </summary>
    ''' <remarks>29.01.2023 FIN-14757
    ''' 01.02.2023 FIN-14807</remarks>
    Public Shared Function SetProxy(strProxyUrl As String, intProxyPort As Integer, strProxyUser As String, proxyPsw As String) As Boolean
        SetProxy = False
        ' Both URL and port are required; the user is told which settings are missing and nothing
        ' is changed.
        If strProxyUrl = "" OrElse intProxyPort = 0 Then
            C_MssgBox.ucMssgBox(C_Loc.MeldungText("FE-GL-10") & vbNewLine & "Proxy Eintellungen: Url , Port", ucMssgBoxTyp.Kritisch)
            Return False
        End If
        Try
            ' The URL is trimmed before use; a malformed URL throws and ends in the Catch below,
            ' leaving the previous proxies in place.
            Dim proxyBasis As New WebProxy(Trim(strProxyUrl), intProxyPort)
            proxyBasis.Credentials = New NetworkCredential(strProxyUser, proxyPsw)

            ' The same proxy object with the same credentials is used for map tile downloads and
            ' for all WebRequest-based calls.
            GMapProvider.WebProxy = proxyBasis
            WebRequest.DefaultWebProxy = proxyBasis
            Return True
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler - Proxy Einstellungen" & vbCrLf & ex.Message, ucMssgBoxTyp.Kritisch)
            Return False
        End Try
    End Function


#End Region

#Region "Lizenz "

    ''' <summary>
    ''' App-Informationen Logging in Web Api
    ''' </summary>
    ''' <returns></returns>
    Private Shared Function WriteLog_AppInformationWebApi(appLog As AppLogInformation) As String
        ' Returns "" on success or when there is no licence key, and the error text otherwise, so
        ' callers test for an empty string.
        Dim strAppKey As String = "" 'App Key Lizenz
        Dim lLicence As New C_Licence
        Dim strVerantwortlicher As String = ""
        Dim strFirmaName As String = ""
        Dim strFirmaStrasse As String = ""
        Dim strFirmaOrt As String = ""
        lLicence.Lizenz(strAppKey, strVerantwortlicher, strFirmaName, strFirmaStrasse, strFirmaOrt)
        ' Without a licence key there is nothing to log, so this is treated as success and the
        ' service is not contacted.
        If strAppKey = "" Then
            Return ""
        End If

        Dim api =
            New C_WebApiLizenz
        ' An unreachable service returns its message without writing to LOG_APP, unlike the LogApp
        ' failure below.
        If Not api.CheckService() Then
            Return api.getErrorMessage
        End If

        ' The licence key comes from C_Licence; every other field is copied unchanged from the
        ' caller's AppLogInformation.
        Dim request = New LogAppRequest() With {
            .AppLicenceKey = strAppKey,
            .AppName = appLog.AppName,
            .AppVersion = appLog.AppVersion,
            .PcName = appLog.PcName,
            .PcDomain = appLog.PcDomain,
            .PcIP = appLog.PcIP,
            .PcOsVersion = appLog.PcOsVersion,
            .SQLDbServer = appLog.SQLDbServer,
            .SQLDbName = appLog.SQLDbName
        }

        ' Prüfen
        If Not api.LogApp(request) Then
            ' The failure is recorded in LOG_APP before the message is returned, so it stays even
            ' if the caller ignores the result.
            WriteErrorLog("LicenceLogging", api.getErrorMessage)
            Return api.getErrorMessage
        End If


        Return ""
    End Function

    ''' <summary>
    ''' App-Informationen Logging
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>29.01.2023 FIN-14757
    ''' 01.02.2023 FIN-14807</remarks>
    Public Shared Function WriteLog_AppInformation(appLog As AppLogInformation) As String
        ' Option value 1 routes the whole call to the Web API variant; any other value uses the
        ' SOAP service below.
        If C_Optionen.GetNumber("WEB_API_LIZENZ_SERVICE_USE") = 1 Then Return WriteLog_AppInformationWebApi(appLog)

        Dim strAppKey As String = "" 'App Key Lizenz
        Dim lLicence As New C_Licence
        Dim strVerantwortlicher As String = ""
        Dim strFirmaName As String = ""
        Dim strFirmaStrasse As String = ""
        Dim strFirmaOrt As String = ""
        lLicence.Lizenz(strAppKey, strVerantwortlicher, strFirmaName, strFirmaStrasse, strFirmaOrt)
        If strAppKey = "" Then
            Return True
        End If

        Dim result As String = ""
        ' The SOAP endpoint address comes from the options; an empty value returns a localized
        ' error instead of contacting anything.
        Dim endPoint As String = C_Optionen.GetText("OBNEZO_APP_SERVICE_STRING")
        If endPoint = "" Then
            Return C_Loc.MeldungText("FE-WS-02{ObneZoWeb}")
        End If
        Try
            Dim baseAddress As New Uri(endPoint)
            Dim endpointAddress As EndpointAddress = New EndpointAddress(baseAddress)
            Dim binding As New BasicHttpBinding
            ' A new client with a default BasicHttpBinding is built for each call and closed right
            ' after it.
            Dim serviceClient As New ObneZoLicenceService.ServiceClient(binding, endpointAddress)
            Dim request As New Log_AppInformationRequest(New LogInformation() With {
                .AppLicenceKey = strAppKey,
                .AppName = appLog.AppName,
                .AppVersion = appLog.AppVersion,
                .PcName = appLog.PcName,
                .PcDomain = appLog.PcDomain,
                .PcIP = appLog.PcIP,
                .PcOsVersion = appLog.PcOsVersion,
                .SQLDbServer = appLog.SQLDbServer,
                .SQLDbName = appLog.SQLDbName})
            ' The service answers with an empty string on success; any text is its error, which is
            ' logged and returned inside message FE-WS-07.
            result = serviceClient.Log_AppInformation(request).Log_AppInformationResult
            serviceClient.Close()
            If result <> "" Then
                WriteErrorLog("LicenceLogging", result)
                Return C_Loc.MeldungText("FE-WS-07{" & result & "}")
            End If
        Catch ex As Exception
            ' Transport or parse errors are logged with the full exception text, stack included,
            ' and that same text goes into the returned message.
            WriteErrorLog("LicenceLogging", ex.ToString)
            Return C_Loc.MeldungText("FE-WS-07{" & ex.ToString & "}")
        End Try

        Return ""
    End Function
    Private Shared Sub WriteErrorLog(strErrKurz As String, strErrorLang As String)
        ' Text values are placed in single-quoted SQL literals with each quote doubled; the
        ' version is cut to 15 characters and the short error to 1000, while the long error is not
        ' cut. A user or ACL id of 0 is stored as NULL.
        ExecuteSQL("INSERT INTO LOG_APP (ID_USERS, ID_ACL, APP_VERSION, DB_NAME, ERROR_KURZ, ERROR_LANG) VALUES (" &
                             IIf(C_SharedData.ID_User = 0, "NULL", C_SharedData.ID_User) & "," &
                             IIf(C_SharedData.ID_ACL = 0, "NULL", C_SharedData.ID_ACL) & "," &
                             "'" & Replace(Left(Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString(), 15), "'", "''") & "'," &
                             "NULL," &
                             "'" & Replace(Left(strErrKurz, 1000), "'", "''") & "'," &
                             "'" & Replace(strErrorLang, "'", "''") & "'" & ")")
    End Sub

    ''' <summary>
    ''' Erfragt individuellen Kontingentbezeichnerkey Schlüssel für einzelne Module in Web Api
    ''' </summary>
    ''' <remarks>29.01.2023 FIN-14757</remarks>
    Private Shared Function ModuleAnfordernWebApi(User As String, psw As String, Lizenz As String, al As ArrayList) As Boolean
        ' Requests module keys through the Web API: service check, then login, then one request
        ' holding all modules. Each step that fails shows its error and returns False.
        Dim api As New C_WebApiLizenz
        If Not api.CheckService() Then
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
            Return False
        End If

        ' An empty token means the login failed; the token value itself is not passed on, and the
        ' same api instance sends the module request.
        Dim lt As String = api.LoginToken(User, psw)
        If lt = "" Then
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
            Return False
        End If


        Dim req As New List(Of LizenzModulRequest)
        Dim i As Integer = 0
        ' Entries are read from last to first while Ids count up, so with three entries al(2),
        ' al(1) and al(0) get Ids 1, 2 and 3. Items 1 to 3 of each entry are module name, count
        ' and key; item 0 is not used.
        For k = al.Count - 1 To 0 Step -1
            i += 1
            req.Add(New LizenzModulRequest() With {
                .Id = i,
                .AppKey = Lizenz,
                .ModuleName = al(k)(1),
                .ModuleAnzahl = al(k)(2),
                .ModuleKey = al(k)(3)
            })
        Next

        ' Only a failed request is written to LOG_APP; success shows the info message IN-GL-32.
        Dim bLizenzAnfordern As Boolean = api.ModuleKey(req)
        If Not bLizenzAnfordern Then
            WriteErrorLog("LicenceModuleAnfordern", api.getErrorMessage)
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
        Else
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Info)
        End If

        Return bLizenzAnfordern
    End Function


    ''' <summary>
    ''' Erfragt individuellen Kontingentbezeichnerkey Schlüssel für einzelne Module
    ''' </summary>
    ''' <remarks>29.01.2023 FIN-14757</remarks>
    Public Shared Function ModuleAnfordern(User As String, psw As String, Lizenz As String, al As ArrayList) As Boolean
        'In Web API ist ab Juli 2024
        If C_Optionen.GetNumber("WEB_API_LIZENZ_SERVICE_USE") = 1 Then Return ModuleAnfordernWebApi(User, psw, Lizenz, al)

        Dim blnReturn = True
        ' The Windows temp path is normalised to end with "\" and must exist, because the XML
        ' request is built in a file there.
        Dim strTempFile As String = C_SharedData.WindowsTempPath
        If strTempFile <> "" AndAlso Right(strTempFile, 1) <> "\" Then strTempFile += "\"
        If strTempFile = "" Or Directory.Exists(strTempFile) = False Then
            blnReturn = False
            C_MssgBox.Meldung("FE-GL-47{" & strTempFile & "}", ucMssgBoxTyp.Kritisch)

            ' Exit Function returns the function's own unassigned value, False; the local
            ' blnReturn is not what is returned here.
            Exit Function
        End If
        strTempFile += "\ModuleAnfordern_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".xml"

        Dim xDoc As New System.Xml.Linq.XDocument

        ' The helpers write the header and then one module element per entry into strTempFile, in
        ' the same reverse order as the Web API variant.
        CreateXMLHead(xDoc, strTempFile, "ObneZo", "MODULE_KEY", "Module_Anfordern", C_SharedData.User_Kurz, String.Empty)

        For k = al.Count - 1 To 0 Step -1
            CreateXMLModule_KEY(xDoc, strTempFile, Lizenz, al(k)(1), al(k)(2), al(k)(3))
        Next

        ' The document is reloaded from the file the helpers wrote, so FeldText is exactly the XML
        ' sent to the service.
        xDoc = System.Xml.Linq.XDocument.Load(strTempFile)
        Dim FeldText As String = xDoc.ToString


        Dim xDocStatus As String = ""
        Dim endPoint As String = C_Optionen.GetText("OBNEZO_APP_SERVICE_STRING")
        If endPoint = "" Then
            blnReturn = False
            C_MssgBox.Meldung("FE-WS-02{ObneZoWeb}", ucMssgBoxTyp.Kritisch)
            Exit Function
        End If
        Try
            Dim baseAddress As New Uri(endPoint)
            Dim endpointAddress As EndpointAddress = New EndpointAddress(baseAddress)
            Dim binding As New BasicHttpBinding
            Dim serviceClient As New ObneZoLicenceService.ServiceClient(binding, endpointAddress)
            ' User and password travel with the XML text; the reply carries a separate status XML
            ' in x_status.
            Dim Result_2 = serviceClient.ModulKeysAnfordern(New ObneZoLicenceService.ModulKeysAnfordernRequest(User, psw, FeldText, xDocStatus))
            xDocStatus = Result_2.x_status
            serviceClient.Close()
            ' A non-empty result marks failure, and the status check below cannot set blnReturn
            ' back to True.
            If Result_2.ModulKeysAnfordernResult <> "" Then
                blnReturn = False
            End If
        Catch ex As Exception
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.Kritisch)
            blnReturn = False
            Exit Function
        End Try

        ' The status reply is expected as STATUS/DATA/STAT; the checks below read the first STAT's
        ' child elements.
        Dim statList = From STAT In XDocument.Parse(xDocStatus).Elements("STATUS").Elements("DATA").Elements("STAT") Select STAT

        ' Value returns the first matching element's text, or Nothing when there is none; Nothing
        ' compares as an empty string, so a missing ERR_TEXT also counts as failure.
        If statList.Elements("ERR_TEXT").Value <> "OK" Then
            C_MssgBox.Meldung("FE-WS-07{" & statList.Elements("ERR_INFO").Value & vbCrLf & statList.Elements("ERR_TEXT").Value & "}", ucMssgBoxTyp.Kritisch)
            blnReturn = False
        Else
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Info)

            ' The temp file is deleted only when the status is OK, so files of failed requests
            ' remain in the temp folder.
            File.Delete(strTempFile)


        End If

        Return blnReturn
    End Function

    ''' <summary>
    ''' Erfragt Kontingentbezeichnerkey Schlüssel für Vollversion in Web Api
    ''' </summary>
    Private Shared Function LizenzAnfordernWebApi(User As String, Psw As String, arr() As String, ByRef strError As String) As Boolean
        ' Same sequence as ModuleAnfordernWebApi: service check and login must both succeed before
        ' the licence request is sent.
        Dim api As New C_WebApiLizenz
        If Not api.CheckService() Then
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
            Return False
        End If

        Dim lt As String = api.LoginToken(User, Psw)
        If lt = "" Then
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
            Return False
        End If

        ' arr must hold at least six items: app key, company name, street, postal code, town and
        ' remark, in that order.
        Dim request = New LizenzProduktRequest() With {
            .Produkt = "ObneZo",
            .AppKey = arr(0),
            .FirmaName = arr(1),
            .FirmaStrasse = arr(2),
            .FirmaPLZ = arr(3),
            .FirmaOrt = arr(4),
            .Bemerkung = arr(5)
        }

        Dim bLizenzAnfordern As Boolean = api.LicenceKey(request)
        ' strError receives the api's message whether or not the request succeeded.
        strError = api.getErrorMessage
        If Not bLizenzAnfordern Then
            WriteErrorLog("LicenceLizenzAnfordern", api.getErrorMessage)
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
        Else
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Info)
        End If

        Return bLizenzAnfordern
    End Function

    ''' <summary>
    ''' Erfragt Kontingentbezeichnerkey Schlüssel für Vollversion
    ''' </summary>
    ''' <param name="arr">wie APP_KEY, FIRMA_NAME, FIRMA_STRASSE, FIRMA_PLZ, FIRMA_ORT, Bemerkung</param>
    ''' <remarks>29.01.2023 FIN-14757
    ''' 15.02.23  FIN-14839</remarks>
    Public Shared Function LizenzAnfordern(User As String, Psw As String, arr() As String, ByRef strError As String) As Boolean
        ' strError is cleared first, so on the SOAP path it is non-empty only when the status
        ' reply reports an error.
        strError = ""
        If C_Optionen.GetNumber("WEB_API_LIZENZ_SERVICE_USE") = 1 Then Return LizenzAnfordernWebApi(User, Psw, arr, strError)

        Dim blnReturn As Boolean = True
        Dim strTempFile As String = C_SharedData.WindowsTempPath
        ' Same temp-folder rule as ModuleAnfordern: a trailing "\" is ensured and the folder must
        ' exist, otherwise the function returns False.
        If strTempFile <> "" AndAlso Right(strTempFile, 1) <> "\" Then strTempFile += "\"
        If strTempFile = "" Or Directory.Exists(strTempFile) = False Then
            blnReturn = False
            C_MssgBox.Meldung("FE-GL-47{" & strTempFile & "}", ucMssgBoxTyp.Kritisch)

            Exit Function
        End If
        strTempFile += "\LizenzAnfordern_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".xml"

        Dim xDoc As New System.Xml.Linq.XDocument
        CreateXMLHead(xDoc, strTempFile, "ObneZo", "LIZENZ_KEY", "Lizenz_Anfordern", C_SharedData.User_Kurz, String.Empty)

        ' Writes the licence request element with the product name and the six arr values into the
        ' temp file.
        CreateXMLLizenz_KEY(xDoc, strTempFile, "ObneZo", arr(0), arr(1), arr(2), arr(3), arr(4), arr(5))

        xDoc = System.Xml.Linq.XDocument.Load(strTempFile)
        Dim FeldText As String = xDoc.ToString
        ' Unlike ModuleAnfordern, the temp file is deleted right after reading, before the service
        ' is called.
        File.Delete(strTempFile)

        Dim xDocStatus As String = ""
        Dim endPoint As String = C_Optionen.GetText("OBNEZO_APP_SERVICE_STRING")
        If endPoint = "" Then
            blnReturn = False
            C_MssgBox.Meldung("FE-WS-02{ObneZoWeb}", ucMssgBoxTyp.Kritisch)
            Exit Function
        End If
        Try
            Dim baseAddress As New Uri(endPoint)
            Dim endpointAddress As EndpointAddress = New EndpointAddress(baseAddress)
            Dim binding As New BasicHttpBinding
            Dim serviceClient As New ObneZoLicenceService.ServiceClient(binding, endpointAddress)
            ' The request sends user, password and XML text; only the x_status reply is kept, and
            ' the call's own result value is not checked.
            xDocStatus = serviceClient.LizenzKeyAnfordern(New ObneZoLicenceService.LizenzKeyAnfordernRequest(User, Psw, FeldText, xDocStatus)).x_status
            serviceClient.Close()
        Catch ex As Exception
            C_MssgBox.Meldung("FE-WS-07{" & ex.ToString & "}", ucMssgBoxTyp.Kritisch)
            blnReturn = False
            Exit Function
        End Try

        Dim statList = From STAT In XDocument.Parse(xDocStatus).Elements("STATUS").Elements("DATA").Elements("STAT") Select STAT

        If statList.Elements("ERR_TEXT").Value <> "OK" Then
            C_MssgBox.Meldung("FE-WS-07{" & statList.Elements("ERR_INFO").Value & vbCrLf & statList.Elements("ERR_TEXT").Value & "}", ucMssgBoxTyp.Kritisch)
            ' On an error status the caller gets the service's error number (ERR_NR), while the
            ' user sees ERR_INFO and ERR_TEXT.
            strError = statList.Elements("ERR_NR").Value
            blnReturn = False
        Else
            C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Info)
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' GeoFlaeche_Vermessung Logging in Web Api
    ''' </summary>
    Private Shared Function GeoFlaeche_VermessungWebApi(GUID As String, Action As String, ID_T_Gem As String, Result As String, ID_GisGeo As String) As Boolean
        ' Sends one area-measurement log entry through the Web API, filled from the licence data,
        ' the current user and ACL, and the T_GEMARKUNG row whose ID is ID_T_Gem.
        Dim api = New C_WebApiLizenz
        If Not api.CheckService() Then
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
            Return False
        End If

        Dim dtLizenz As DataTable
        Dim lLicence As New C_Licence

        Dim strFirmaName As String = ""
        Dim strFirmaStrasse As String = ""
        Dim strFirmaOrt As String = ""
        Dim firmaLand As String = ""

        Dim lizenz = New LogWFSFlaecheRequest
        Dim strAppKey As String = "" 'App Key Lizenz
        ' Only the key, company name, street, town and country are read; the key itself is not
        ' used in this request.
        lLicence.Lizenz(strAppKey, strFirmaName, strFirmaStrasse, strFirmaOrt, firmaLand)

        Dim idTGem As Long = 0
        ' Non-numeric input leaves idTGem at 0, so the query only ever gets a number; "abc"
        ' becomes a lookup of ID 0.
        Long.TryParse(ID_T_Gem, idTGem)
        dtLizenz = Table("SELECT GEMEINDESCHLUESSEL,GEMEINDE,GEMARKUNGSKENNZAHL,GEMARKUNG,  ZAEHLER, NENNER FROM T_GEMARKUNG WHERE T_GEMARKUNG.ID = " & idTGem)

        With lizenz
            .GUID_AKTION = GUID
            .BENUTZER = C_SharedData.User_Kurz
            ' The leading "0" keeps the SQL valid even when the id text is empty; an ACL id of 5
            ' yields "05", which the database reads as 5.
            .ACL = Table("SELECT ACL.LANG FROM ACL WHERE ACL.ID =0" & C_SharedData.ID_ACL).Rows(0)(0).ToString
            .AKTION = Action
            .INFO = Result
            .PROGRAMMNAME = "ObneZo"
            .DB_NAME = C_ConnStr.GetDBName()
            .NG_VERSION = C_Optionen.GetText("INSTALL_VERSION")
            .FIRMA_NAME = strFirmaName
            .FIRMA_STRASSE = strFirmaStrasse
            ' Town and country are joined with a space, e.g. "X" and "Y" give "X Y"; an empty town
            ' gives just "Y".
            .FRIMA_PLZ_ORT = If(strFirmaOrt = "", "", strFirmaOrt & " ") & firmaLand
            .GEMEINDESCHLUESSEL = dtLizenz.Rows(0)("GEMEINDESCHLUESSEL")
            .GEMEINDE = dtLizenz.Rows(0)("GEMEINDE").ToString
            .GEMARKUNGSKENNZAHL = dtLizenz.Rows(0)("GEMARKUNGSKENNZAHL").ToString
            .GEMARKUNG = dtLizenz.Rows(0)("GEMARKUNG").ToString
            .ZAEHLER = c_format.to_decimal(dtLizenz.Rows(0)("ZAEHLER").ToString)
            .NENNER = c_format.to_decimal(dtLizenz.Rows(0)("NENNER").ToString)
            ' The GIS and Gemarkung ids are sent only when Action is "STORED" and the id is not
            ' empty; in every other case they are Nothing.
            .ID_GIS_GEO = If(Action = "STORED", If(String.IsNullOrEmpty(ID_GisGeo), Nothing, ID_GisGeo), Nothing)
            .ID_GEMARKUNG = If(Action = "STORED", If(String.IsNullOrEmpty(ID_T_Gem), Nothing, ID_T_Gem), Nothing)
        End With

        ' A failed log is recorded in LOG_APP and shown to the user; success shows no message.
        Dim log As Boolean = api.LogGeoFlaecheVermessung(lizenz)
        If Not log Then
            WriteErrorLog("GeoFlaecheVermessung", api.getErrorMessage)
            C_MssgBox.ucMssgBox(api.getErrorMessage, ucMssgBoxTyp.Kritisch)
        End If
        Return log
    End Function

    ''' <summary>
    ''' GeoFlaeche_Vermessung Logging
    ''' </summary>
    Public Shared Function GeoFlaeche_Vermessung(GUID As String, Action As String, ID_T_Gem As String, Result As String, ID_GisGeo As String) As Boolean
        ' SOAP counterpart of GeoFlaeche_VermessungWebApi: it builds the same data as XML in a
        ' temp file and returns True only when the reply status is OK.
        Dim blnReturn As Boolean = False

        Dim strTempFile As String = C_SharedData.WindowsTempPath
        If strTempFile <> "" AndAlso Right(strTempFile, 1) <> "\" Then strTempFile += "\"
        If strTempFile = "" Or Directory.Exists(strTempFile) = False Then
            blnReturn = False
            C_MssgBox.Meldung("FE-GL-47{" & strTempFile & "}", ucMssgBoxTyp.Kritisch)

            Return blnReturn
        End If
        ' Action is part of the file name, so requests with different actions in the same second
        ' get different files.
        strTempFile += "\GeoFlaeche_Vermessung_" & Action & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".xml"

        Dim xDoc As New System.Xml.Linq.XDocument
        CreateXMLHead(xDoc, strTempFile, "ObneZo", "GEO_WFS", "Flaeche_Vermessung", C_SharedData.User_Kurz, String.Empty)

        Dim strFirmaName As String = ""
        Dim strFirmaStrasse As String = ""
        Dim strFirmaOrt As String = ""
        Dim firmaLand As String = ""
        Dim lLicence As New C_Licence
        Dim strLizenzKey As String = ""

        ' The licence key read here is not used further; only the company data reaches the XML.
        lLicence.Lizenz(strLizenzKey, strFirmaName, strFirmaStrasse, strFirmaOrt, firmaLand)

        Dim idTGem As Long = 0
        Long.TryParse(ID_T_Gem, idTGem)
        Dim dtLizenz As DataTable = Table("SELECT GEMEINDESCHLUESSEL,GEMEINDE,GEMARKUNGSKENNZAHL,GEMARKUNG,  ZAEHLER, NENNER FROM T_GEMARKUNG WHERE T_GEMARKUNG.ID = " & idTGem)

        ' Here the ids for non-STORED actions are empty strings rather than Nothing, and ZAEHLER
        ' and NENNER are passed as text without decimal conversion.
        MidetorNGxml.C_XML.CreateXMLGEO_WFS(xDoc, strTempFile, GUID, C_SharedData.User_Kurz, Table("SELECT ACL.LANG FROM ACL WHERE ACL.ID =0" & C_SharedData.ID_ACL).Rows(0)(0).ToString,
                        Action, Result, "ObneZo", C_ConnStr.GetDBName(), C_Optionen.GetText("INSTALL_VERSION"), strFirmaName, strFirmaStrasse,
                        IIf(strFirmaOrt = "", "", strFirmaOrt & " ") & firmaLand,
                        dtLizenz.Rows(0)("GEMEINDESCHLUESSEL").ToString, dtLizenz.Rows(0)("GEMEINDE").ToString,
                        dtLizenz.Rows(0)("GEMARKUNGSKENNZAHL").ToString, dtLizenz.Rows(0)("GEMARKUNG").ToString, dtLizenz.Rows(0)("ZAEHLER").ToString, dtLizenz.Rows(0)("NENNER").ToString,
                        IIf(Action = "STORED", ID_GisGeo, String.Empty), IIf(Action = "STORED", ID_T_Gem, String.Empty))

        xDoc = System.Xml.Linq.XDocument.Load(strTempFile)
        Dim FeldText As String = xDoc.ToString
        Dim xDocStatus As String = ""
        ' The file is only an intermediate for building the XML text and is deleted before
        ' sending.
        File.Delete(strTempFile)

        Dim endPoint As String = C_Optionen.GetText("OBNEZO_APP_SERVICE_STRING")
        If endPoint = "" Then
            blnReturn = False
            C_MssgBox.Meldung("FE-WS-02{ObneZoWeb}", ucMssgBoxTyp.Kritisch)
            Exit Function
        End If
        Try
            Dim baseAddress As New Uri(endPoint)
            Dim endpointAddress As EndpointAddress = New EndpointAddress(baseAddress)
            Dim binding As New BasicHttpBinding
            Dim serviceClient As New ObneZoLicenceService.ServiceClient(binding, endpointAddress)

            ' No credentials are sent with this request, only the XML text; the status reply is
            ' read from x_status.
            xDocStatus = serviceClient.Log_WFS_Flaeche(New ObneZoLicenceService.Log_WFS_FlaecheRequest(FeldText, xDocStatus)).x_status
            serviceClient.Close()

        Catch ex As Exception
            C_MssgBox.Meldung("FE-WS-07{Unbehandelte Ausnahme in der Anwendung:$" & vbCrLf & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.Kritisch)
            Return False
        End Try


        Dim statList = From STAT In XDocument.Parse(xDocStatus).Elements("STATUS").Elements("DATA").Elements("STAT") Select STAT

        ' As in the other SOAP calls, a missing or non-OK ERR_TEXT shows ERR_INFO and ERR_TEXT and
        ' returns False.
        If statList.Elements("ERR_TEXT").Value <> "OK" Then
            C_MssgBox.Meldung("FE-WS-07{" & statList.Elements("ERR_INFO").Value & vbCrLf & statList.Elements("ERR_TEXT").Value & "}", ucMssgBoxTyp.Kritisch)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

End Class
