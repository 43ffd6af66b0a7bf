' Sends an XRechnung XML file to an HTTP validation service and turns its reply into an
' XrechValidationResult. ValidateXrech drives the flow. It probes the service, then posts the file
' through CallValidationService, which first gets a bearer token from getLoginToken. It writes the
' Base64 zip from the reply next to the input file and extracts the XML and HTML report entries
' into that folder. It then deletes the zip and parses the XML report's message elements with
' ParseXmlOutput. Every endpoint address is built by getServiceUrl from the base URL given to the
' constructor, and most failures come back as a result that carries a system error text.
Imports System.IO
Imports System.IO.Compression
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json
Imports System.Xml.Linq
Imports Newtonsoft.Json
Imports LanviVo
Imports CalneRio.Models.WebApi.Uni

''' <summary>
''' Xrech Validation API
''' </summary>
''' <remarks></remarks>
Public Class C_XrechValidationService

    ' -- Properties --
#Region "Properties"
    ' URL für die Xrech-Schnittstelle
    Private ReadOnly serviceBaseUrl As String = ""     ' Url für die Xrech-Schnittstelle
    ''' <summary>
    ''' Joins the base URL and the action name with exactly one slash between them, because all
    ''' trailing slashes of the base and all leading slashes of the action are trimmed first. For
    ''' example, base "srv//" with action "/Service/Check" gives "srv/api/Service/Check", while
    ''' "api/XRechnung" is appended unchanged.
    ''' </summary>
    Private Function getServiceUrl(pActionName As String) As String
        ' Basis-URL
        Dim baseUrl = serviceBaseUrl.TrimEnd("/"c) & "/"

        ' Action-Name
        Dim action = pActionName.TrimStart("/"c)

        ' Falls der Name noch kein "api/" enthält, sicherheitshalber ergänzen
        If Not action.StartsWith("api/", StringComparison.OrdinalIgnoreCase) Then
            ' The prefix test ignores case, so an action already starting with "API/" is not
            ' prefixed a second time.
            action = "api/" & action
        End If

        ' Vollständige URL zusammensetzen
        Return baseUrl & action
    End Function
#End Region

    ' -- Constructor --
#Region "Constructor"

    ''' <summary>
    ''' The URL is stored as given. An empty value makes ValidateXrech return a system error before
    ''' any network call is made.
    ''' </summary>
    Public Sub New(pUrl As String)
        serviceBaseUrl = pUrl
    End Sub

#End Region

    ' -- Methods --
#Region "Methods"

    ' **********************************************************************************************************
    ' Aufruf Xrech-Schnittstelle
    ''' <summary>
    ''' Validate Xrech XML using the validation web service.
    ''' </summary>
    ''' <param name="pPathXml"></param>
    ''' <returns>C_XrechValidationResult - Result Informationen</returns>
    ''' <remarks>https://github.com/itplr-kosit/validator</remarks>
    Public Function ValidateXrech(pPathXml As String) As XrechValidationResult
        ' URL ist nicht definiert
        If serviceBaseUrl = "" Then
            Return New XrechValidationResult("Xrech-Schnittstelle - URL ist nicht definiert")
        End If
        ' URL ist nicht verfügbar
        Dim isAvailable = Task.Run(Function() C_XrechValidation.CheckUrlAvailabilityAsync(getServiceUrl("api/Service/Check"))).Result
        ' The availability probe runs on a thread-pool task and is blocked on with Result, so this
        ' method stays synchronous. A false result stops the call before anything is uploaded.
        If Not isAvailable Then
            Return New XrechValidationResult("Xrech-Schnittstelle ist nicht verfügbar")
        End If
        ' When Success is true, Data holds the validation zip as Base64 text.
        Dim result As ServiceResponse(Of String) = CallValidationService(pPathXml)
        ' Error at Call Service
        If Not result.Success Then
            Return New XrechValidationResult(result.GetErrorMessage)
        End If
        ' succsess
        Dim pathOutput As String = Path.ChangeExtension(pPathXml, "zip")
        ' The zip goes beside the input with the same name and a .zip extension, so invoice.xml
        ' gives invoice.zip in the same folder, and an existing file there is overwritten. Invalid
        ' Base64 or a failed write becomes a system error.
        Try
            Dim byteArr() As Byte = Convert.FromBase64String(result.Data)
            File.WriteAllBytes(pathOutput, byteArr)
        Catch ex As Exception
            Return New XrechValidationResult("Xrech-Schnittstelle - Error read Output" & ex.Message)
        End Try
        ' Read Zip Result and extract to temp file
        Dim pathXmlOutput As String = ""
        Dim pathHtmlOutput As String = ""
        Dim archive As ZipArchive = ZipFile.OpenRead(pathOutput)
        Try
        ' Only entries whose extension is .xml or .html are extracted. If several entries share an
        ' extension, each one is extracted, and the last one becomes the report path.
        For y As Integer = 0 To archive.Entries.Count - 1
            ' Extract Xml Output
            If Path.GetExtension(archive.Entries(y).FullName) = ".xml" Then
                ' Entries are extracted into the zip's folder, overwriting existing files. An
                ' entry whose name resolves outside that folder gets "" back and is skipped.
                Dim entryPath As String = GetEntryExtractPath(Path.GetDirectoryName(pathOutput), archive.Entries(y).FullName)
                If entryPath <> "" Then
                    pathXmlOutput = entryPath
                    archive.Entries(y).ExtractToFile(pathXmlOutput, True)
                End If
            End If
            ' Extract Html Output
            If Path.GetExtension(archive.Entries(y).FullName) = ".html" Then
                Dim entryPath As String = GetEntryExtractPath(Path.GetDirectoryName(pathOutput), archive.Entries(y).FullName)
                If entryPath <> "" Then
                    pathHtmlOutput = entryPath
                    archive.Entries(y).ExtractToFile(pathHtmlOutput, True)
                End If
            End If
        Next
        Finally
        ' The archive is disposed before the zip is deleted, because its open handle would
        ' otherwise block File.Delete.
        archive.Dispose()
        File.Delete(pathOutput)
        End Try
        ' Parse Output and return result
        Dim valRes = New XrechValidationResult
        ' A missing HTML report is tolerated. A missing XML report is a system error, because the
        ' findings are read only from the XML.
        If File.Exists(pathHtmlOutput) Then
            valRes.HtmlReportPath = pathHtmlOutput
        End If
        If Not File.Exists(pathXmlOutput) Then
            Return New XrechValidationResult("Xrech-Schnittstelle - Error get Output XML")
        End If
        ' Each parsed message becomes one error or warning item. With no messages, the result
        ' reports IsValid as true.
        Dim errorList = ParseXmlOutput(pathXmlOutput)
        For Each vItem In errorList
            valRes.AddError(vItem.IsError, vItem.ID, vItem.FieldName, vItem.Text, vItem.Location)
        Next
        Return valRes
    End Function
    ' end Function     

    ' Xrech Validation Service Aufruf
    Private Function CallValidationService(pPathXml As String) As ServiceResponse(Of String)
        ' Posts the XML file as the multipart field xmlFile to the XRechnung endpoint's Validate
        ' action and maps every outcome into a ServiceResponse. On success it holds the
        ' deserialized body, and on an HTTP error the body's Message and ErrorCode. It holds CLI02
        ' to CLI05 when the error body is unreadable, the network fails, the request times out or
        ' anything else throws inside the Try.
        Dim result As New ServiceResponse(Of String)
        ' Prepare request
        Dim url As String = getServiceUrl("/api/XRechnung")
        ' Http Client
        Using httpClient As New HttpClient
        ' When this timeout elapses, HttpClient raises TaskCanceledException, which is mapped to
        ' CLI04 below.
        httpClient.Timeout = TimeSpan.FromMinutes(5)
        ' Header
        Dim ngHeaderName = "NgApi-Metadata"
        ' The metadata is sent as one JSON header value, e.g.
        ' {"UserName":"...","DeviceID":"...","AppName":"ObneZo","Action":"Xrech
        ' Validation"}.
        Dim ngHeaderData = JsonConvert.SerializeObject(New Dictionary(Of String, String)() From {
            {"UserName", C_SharedData.User_Kurz},
            {"DeviceID", Environment.MachineName},
            {"AppName", "ObneZo"},
            {"Action", "Xrech Validation"}
            })
        ' The login runs as its own request before every validation call and sits outside the Try
        ' below, so an exception from it reaches the caller. A failed login yields an empty token.
        Dim ngToken As String = getLoginToken("LAT", "<XRECH_PASSWORD>", "XRECH")
        httpClient.DefaultRequestHeaders.Add(ngHeaderName, ngHeaderData)
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & ngToken)
        ' Serializer options for camelCase response
        Dim options = New JsonSerializerOptions With {.PropertyNamingPolicy = JsonNamingPolicy.CamelCase, .PropertyNameCaseInsensitive = True}
        ' Send request
        Try
            Using content = New MultipartFormDataContent()
                Using fileStream = New FileStream(pPathXml, FileMode.Open, FileAccess.Read)
                    Using fileContent = New StreamContent(fileStream)
                        fileContent.Headers.ContentType = New MediaTypeHeaderValue("application/xml")
                        content.Add(fileContent, "xmlFile", Path.GetFileName(pPathXml))
                        ' GetAwaiter().GetResult() blocks while rethrowing the original exception
                        ' rather than an AggregateException, so the typed Catch clauses below can
                        ' match it.
                        Dim response = httpClient.PostAsync($"{url}/Validate", content).GetAwaiter().GetResult()
                        Dim respJson = response.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                        If response.IsSuccessStatusCode Then
                            ' The whole body is deserialized with case-insensitive property names.
                            ' Its Data then carries the Base64 zip that ValidateXrech writes to
                            ' disk.
                            result = System.Text.Json.JsonSerializer.Deserialize(Of ServiceResponse(Of String))(respJson, options)
                        Else
                            Try
                                ' A JSON error body keeps the server's Message and ErrorCode. A
                                ' body that is not JSON makes deserialization throw, which falls
                                ' through to CLI02 with the status code and the raw body.
                                Dim errRes = System.Text.Json.JsonSerializer.Deserialize(Of ServiceResponse(Of String))(respJson, options)
                                result.Success = False
                                result.Message = errRes.Message
                                result.ErrorCode = errRes.ErrorCode
                            Catch ex As Exception
                                result.Success = False
                                result.Message = $"HTTP {response.StatusCode}: {respJson}"
                                result.ErrorCode = "CLI02"
                            End Try
                        End If
                    End Using
                End Using
            End Using
        Catch carOrig As HttpRequestException
            result.Success = False
            result.Message = $"Network error: {carOrig.Message}"
            result.ErrorCode = "CLI03"
        Catch intCanOrig As TaskCanceledException
            result.Success = False
            result.Message = $"Request timeout"
            result.ErrorCode = "CLI04"
        Catch ex As Exception
            result.Success = False
            result.Message = $"Unexpected error: {ex.Message}"
            result.ErrorCode = "CLI05"
        End Try
        End Using
        Return result
    End Function

    ' Parse Xml Output and return List of Errors
    Private Shared Function ParseXmlOutput(xmlFilePath As String) As List(Of XrechValidationResult.XrechErrorItem)
        ' Reads every message element of the report namespace, at any depth, into one item each.
        ' Attribute code becomes ID, id becomes Location and xpathLocation becomes FieldName. Only
        ' the level "error", in any letter case, marks an error, and a missing attribute gives an
        ' empty string. Any failure while loading or reading is rethrown, wrapped with a German
        ' prefix.
        Dim errors As New List(Of XrechValidationResult.XrechErrorItem)
        Try
            ' XML-Datei laden
            Dim doc As XDocument = XDocument.Load(xmlFilePath)
            Dim ns As XNamespace = "http://www.xoev.de/de/validator/varl/1"
            ' Alle message-Elemente finden
            Dim messageElements As IEnumerable(Of XElement) = doc.Descendants(ns + "message")
            For Each element As XElement In messageElements
                Dim errorItem As New XrechValidationResult.XrechErrorItem
                ' Attribute aus X-Rechnung-Datein auslesen
                errorItem.ID = GetXmlAttributeValue(element, "code")
                errorItem.Location = GetXmlAttributeValue(element, "id")
                errorItem.FieldName = GetXmlAttributeValue(element, "xpathLocation")
                ' Attribute aus Schematron-Dateien auslesen
                Dim xLevel As String = GetXmlAttributeValue(element, "level").ToLower
                errorItem.IsError = (xLevel = "error")
                ' Nachricht aus Element nehmen
                errorItem.Text = element.Value.Trim().Replace(vbLf, " ").Replace(vbCr, "")
                Do While errorItem.Text.Contains("  ")
                    errorItem.Text = errorItem.Text.Replace("  ", " ")
                Loop
                ' Fehler in Liste übernehmen
                errors.Add(errorItem)
            Next
        Catch ex As Exception
            Throw New Exception($"Fehler Parsing XML: {ex.Message}", ex)
        End Try
        Return errors
    End Function

    ' Zielpfad eines Zip-Eintrags innerhalb des Ausgabeordners ermitteln ("" wenn außerhalb)
    Private Shared Function GetEntryExtractPath(pDirectory As String, pEntryName As String) As String
        ' GetFullPath resolves ".." segments before the prefix test. The trailing backslash on the
        ' base stops a sibling folder such as "out2" from matching "out". For example, folder
        ' C:\out with entry ../x.xml resolves to C:\x.xml and returns "", while entry r.xml
        ' returns C:\out\r.xml.
        Dim basePath As String = Path.GetFullPath(pDirectory & "\")
        Dim targetPath As String = Path.GetFullPath(pDirectory & "\" & pEntryName)
        ' The length test also rejects an entry that resolves to the folder itself, such as one
        ' with an empty name.
        If Not targetPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) OrElse targetPath.Length = basePath.Length Then
            Return ""
        End If
        Return targetPath
    End Function

    Private Shared Function GetXmlAttributeValue(element As XElement, attributeName As String) As String
        Dim attr As XAttribute = element.Attribute(attributeName)
        ' A missing attribute yields String.Empty rather than Nothing, so calls such as ToLower in
        ' ParseXmlOutput need no null check.
        Return If(attr Is Nothing, String.Empty, attr.Value)
    End Function

    ' Get Login Token für X-Recht Validation API
    Private Function getLoginToken(pUserName As String, pPsw As String, Optional pAppName As String = "NG") As String
        ' Posts the user name, password and app name as JSON to the login action and reads the
        ' "token" field of a flat JSON object reply. A non-success status is only written to the
        ' console and returns "". A reply without a "token" key throws KeyNotFoundException.
        Dim token As String = ""
        Dim apiUrl As String = getServiceUrl("/api/Service/Login")
        ' Profileinstellung
        Dim loginData = New With {
            .UserName = pUserName,
            .Password = pPsw,
            .AppName = pAppName
            }
        Dim jsonContent As String = JsonConvert.SerializeObject(loginData)
        Using jsonPayload = New StringContent(jsonContent, System.Text.Encoding.UTF8, "application/json")
        Using httpClient = New HttpClient()
        Using response = httpClient.PostAsync(apiUrl, jsonPayload).Result
        If response.IsSuccessStatusCode Then
            Dim responseJson = response.Content.ReadAsStringAsync().Result
            Dim responseObj = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(responseJson)
            token = responseObj("token")
        Else
            Console.WriteLine("Login failed: " & CInt(response.StatusCode))
        End If
        End Using
        End Using
        End Using
        Return token
    End Function

#End Region ' Methods


End Class
