' Wraps calls to a logistics web API over HTTP. The constructor sets the base address and fetches
' a bearer token through a separate, blocking login call. It then installs that token and a JSON
' metadata header as default headers on one shared HttpClient, which the later GET and POST calls
' reuse. So login must complete before those headers exist. UploadPolterAsync serializes pile
' records to JSON, posts them, and turns failure status codes or exceptions into error responses.
' Dispose releases the shared client.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports CalneRio.Models.WebApi.Poltererfassung
Imports CalneRio.Models.WebApi.Uni


Public Class C_WebApiNetLogistik

    Private ReadOnly _httpClient As HttpClient
    ''' <summary>
    ''' Field initializers run before the constructor body, and the constructor overwrites this
    ''' value before any endpoint is built.
    ''' </summary>
    Private ReadOnly _baseUrl As String = "http://localhost:5171/"

    Public Sub New()
        ' Every endpoint string below begins its path with a slash, so the trailing slash here is
        ' stripped to avoid a doubled separator.
        _baseUrl = "http://203.0.113.10:35795/WfpNetLogistikWebApi/"
        ' Ensure the base URL doesn't end with a slash
        _baseUrl = _baseUrl.TrimEnd("/"c)

        _httpClient = New HttpClient()
        ' The five-minute limit applies to every request on the shared client, including uploads
        ' that carry embedded photo data.
        _httpClient.Timeout = TimeSpan.FromMinutes(5)
        Dim pMetaDataKey As String = "NLApi-Metadata"
        ' The whole dictionary becomes one JSON string sent as a single header value, e.g.
        ' {"UserName":"user","DeviceID":"mydevID",...}.
        Dim pMetaDataValue As String = JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
            {"UserName", "user"},
            {"DeviceID", "mydevID"},
            {"AppName", "Poltererfassung"},
            {"Action", "actionName"}
        })

        ' Runs synchronously inside the constructor, after _baseUrl is final. If login fails, the
        ' token is empty and the header below becomes just "Bearer ".
        Dim pToken As String = getLoginToken("demo_user", "YOUR_PASSWORD")
        ' Add default headers if needed
        _httpClient.DefaultRequestHeaders.Add(pMetaDataKey, pMetaDataValue)
        _httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & pToken)

    End Sub

    ''' <summary>
    ''' Posts the credentials as JSON and returns the "token" field of the reply. A non-success
    ''' status, a network error, a parse failure or a missing "token" key all leave the empty
    ''' default.
    ''' </summary>
    Public Function getLoginToken(pUserName As String, pPsw As String, Optional pAppName As String = "POLTERERFASSUNG") As String

        ' Assigning to the function name sets the result returned on every failure path that
        ' follows.
        getLoginToken = ""
        Dim pEndPoint As String = _baseUrl & "/api/Service/Login"
        Dim pData = New With {.UserName = pUserName, .Password = pPsw, .AppName = pAppName}
        Try

            Dim jsonData As String = JsonConvert.SerializeObject(pData)
            Dim content As New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

            ' A separate local client is used because the shared client does not have its default
            ' headers yet when the constructor calls this.
            Using _httpClientLocal As New HttpClient()
            ' Sende POST-Anfrage
            Dim response As HttpResponseMessage = _httpClientLocal.PostAsync(pEndPoint, content).Result

            If response.IsSuccessStatusCode Then
                Dim responseBody As String = response.Content.ReadAsStringAsync().Result
                ' A missing "token" key throws KeyNotFoundException on the next line, which the
                ' Catch below absorbs.
                Dim responseObj As Dictionary(Of String, String) = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(responseBody)
                getLoginToken = responseObj("token")  ' Annahme: Antwort enthält {"token": "..."}
            Else
                Console.WriteLine("Login failed: " & CInt(response.StatusCode))
            End If
            End Using
        Catch ex As Exception
            Console.WriteLine("Error Login : " & ex.Message)
        End Try

    End Function
    ' Demo data for testing
    Private Shared Function CreateDemoData() As List(Of PolterItem)
        ' Builds two records. The first has a photo payload, and the second has coordinates and no
        ' photos. PolterNr uses month, seconds and ten-thousandths of a second, so month 07 at
        ' 42.1234 s gives "P1_07421234".
        Return New List(Of PolterItem) From {
            New PolterItem With {
            .Guid = Guid.NewGuid.ToString,
            .Firma = "1897",
            .PolterNr = "P1_" & Now.ToString("MMssffff"),
            .Kubatur = 45.5,
            .Einheit = "Fm",
            .Holzart = "Ta",
            .Holzsorte = "F",
            .Listenname = "WebApi",
            .GKL = "BC",
            .Stuck = 5,
            .Land = "D",
            .STKL = "2a",
            .AdrWald = "71004",
            .VertrSA = "AL6202108002",
            .Bemerkung = "Test Polter 1",
            .Photos = New List(Of PhotoItem) From {
                New PhotoItem With {
                    .Filename = "test1.jpg",
                    .Data = "iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAADUlEQVR42mP8/5+hHgAHggJ/PchI7wAAAABJRU5ErkJggg=="
                }
            }
        },
            New PolterItem With {
            .Guid = Guid.NewGuid.ToString,
            .Firma = "1897",
            .PolterNr = "P2_" & Now.ToString("MMssffff"),
            .Los = "losp2",
            .Auftrag = "123456",
            .Kubatur = 58.3,
            .Einheit = "Fm",
            .Holzart = "Ta",
            .STKL = "3b",
            .Lange = 4,
            .AdrWald = "71163",
            .AdrTrans = "4501",
            .KoordinateX = 11.5688,
            .KoordinateY = 51.78945,
            .KaferCQualitat = 1.6,
            .Lagerplatz = "Lagerplatz",
            .Land = "D",
            .Bemerkung = "Test Polter 2"
        }
}

    End Function

    Public Sub Dispose()
        ' The null-conditional call skips Dispose when the field is Nothing.
        _httpClient?.Dispose()
    End Sub

    ' Demo method to show usage
    Public Async Function GetStringsAsync() As Task

        Dim res = New ServiceResponse(Of LabelsConfiguration)
        Try
            Dim _endpoint = String.Format("{0}/api/poltererfassung/GetLabels", _baseUrl)
            ' The request carries the Authorization and metadata headers installed by the
            ' constructor.
            Dim response As HttpResponseMessage = Await _httpClient.GetAsync(_endpoint)
            Dim responseContent As String = Await response.Content.ReadAsStringAsync()
            Dim success = response.IsSuccessStatusCode
            Dim resultConfig = JsonConvert.DeserializeObject(Of ServiceResponse(Of LabelsConfiguration))(responseContent)

        Catch ex As Exception
            ServiceResponse(Of LabelsConfiguration).ErrorResult($"Client error: {ex.Message}", "CLIENT_ERROR")
        End Try
    End Function

    Public Async Function GetConfigurationAsync() As Task

        Dim resultEvent = New ServiceResponse(Of AppConfiguration)
        Try
            Dim _endpoint = String.Format("{0}/api/poltererfassung/GetConfiguration", _baseUrl)

            Dim response As HttpResponseMessage = Await _httpClient.GetAsync(_endpoint)

            Dim responseContent As String = Await response.Content.ReadAsStringAsync()
            Dim success = response.IsSuccessStatusCode
            Dim resultConfig = JsonConvert.DeserializeObject(Of ServiceResponse(Of AppConfiguration))(responseContent)

        Catch ex As Exception
            ServiceResponse(Of AppConfiguration).ErrorResult($"Client error: {ex.Message}", "CLIENT_ERROR")
        End Try
    End Function

    ' Demo method to show usage
    Public Async Function UploadPolterDemo() As Task

        Dim resultEvent = New ServiceResponse(Of PolterUploadResult)
        Try
            ' Demo Upload 
            Dim demoData = CreateDemoData()
            Dim uploadResponse = Await UploadPolterAsync(demoData)

        Catch ex As Exception
            ServiceResponse(Of PolterUploadResult).ErrorResult($"Client error: {ex.Message}", "CLIENT_ERROR")
        End Try

    End Function

    ''' <summary>
    ''' Always returns a ServiceResponse: the server's deserialized body on success, HTTP_ERROR on a
    ''' non-success status, and CLIENT_ERROR on any exception. For example, status 400 with body
    ''' "bad" yields the message "HTTP 400: bad".
    ''' </summary>
    Public Async Function UploadPolterAsync(records As List(Of PolterItem)) As Task(Of ServiceResponse(Of PolterUploadResult))
        Dim resultEvent = New ServiceResponse(Of PolterUploadResult)
        Try
            Dim _endpoint = String.Format("{0}/api/poltererfassung/UploadPolter", _baseUrl)
            ' Indented formatting only adds whitespace to the payload; the field content is
            ' unchanged.
            Dim jsonContent As String = JsonConvert.SerializeObject(records, Formatting.Indented)
            Dim stringContent As New StringContent(jsonContent, System.Text.Encoding.UTF8, "application/json")

            Dim response As HttpResponseMessage = Await _httpClient.PostAsync(_endpoint, stringContent)
            Dim responseContent As String = Await response.Content.ReadAsStringAsync()
            Dim success = response.IsSuccessStatusCode
            If Not success Then
                ' The raw response body is kept in the message so the server's error text reaches
                ' the caller.
                resultEvent = ServiceResponse(Of PolterUploadResult).ErrorResult($"HTTP {CInt(response.StatusCode)}: {responseContent}", "HTTP_ERROR")
            Else
                resultEvent = JsonConvert.DeserializeObject(Of ServiceResponse(Of PolterUploadResult))(responseContent)
            End If
        Catch ex As Exception
            ' This also catches timeouts from the five-minute client limit and JSON parse errors
            ' in the success branch.
            resultEvent = ServiceResponse(Of PolterUploadResult).ErrorResult($"Client error: {ex.Message}", "CLIENT_ERROR")
        End Try
        Return resultEvent
    End Function
End Class
