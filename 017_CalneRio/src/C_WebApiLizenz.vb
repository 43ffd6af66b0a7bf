Imports System.Net.Http
Imports Newtonsoft.Json
Imports LanviVo
Imports WfpLocCore
Imports CalneRio.Models.WebApi
Imports CalneRio.Models.WebApi.Lizenz
Imports CalneRio.Models.WebApi.Uni

''' <summary>
''' Client für die Lizenz-WebAPI
''' </summary>
Public Class C_WebApiLizenz

    ' Beispielimplementierung für einfachen Aufruf der WebApi
    ' url coming from options 

    ' service request - message send to service
    ReadOnly serviceUrl As String = ""
    ReadOnly serviceName As String = "WfpLizenz-Service WebApi"

    ' service response
    Dim jwtAuthToken As String = ""   ' json web token for web api authentication
    ''' <summary>
    ''' Only failures write this field and nothing clears it, so after a successful call it still
    ''' holds the previous error. Read it only after a call has returned False or an empty token.
    ''' </summary>
    Dim ErrorMsgText As String = ""   ' error message from service

    '-------------------------------------------------------------------------
    Sub New()
        ' Url from option
        serviceUrl = C_Optionen.GetText("WEB_API_LIZENZ_SERVICE")
    End Sub

    '-------------------------------------------------------------------------
    Public ReadOnly Property getErrorMessage As String
        Get
            Return ErrorMsgText
        End Get
    End Property

    '----------------------------------------------------------------------------
    '  Service-Check - Aufrufen um Verfügbarkeit zu prüfen
    '----------------------------------------------------------------------------
    Public Function CheckService() As Boolean
        ' Check if url for service is available
        If serviceUrl = "" Then
            ' Without a configured URL, this stops before any endpoint is built or request is
            ' sent.
            ErrorMsgText = C_Loc.MeldungText("FE-WS-02{" & serviceName & "}")
            Return False
        End If

        ' Each call creates its own HttpClient, so headers set for one request never carry over to
        ' another.
        Dim httpClient As New HttpClient()
        Try
            ' HttpGet
            Dim fServiceAvailable = httpClient.GetAsync(getUrlEndPoint("Service/Check")).Result.IsSuccessStatusCode
            ' Any status outside 2xx counts as unavailable, even though the host answered.
            If fServiceAvailable = False Then
                ErrorMsgText = C_Loc.MeldungText("FE-WS-01{" & serviceName & "}{Can't access service}")
            End If
            Return fServiceAvailable
        Catch ex As Exception
            ' Unreachable hosts and malformed URLs end up here and also give False.
            ErrorMsgText = C_Loc.MeldungText("FE-WS-01{" & serviceName & "}{Error: " & ex.Message & "}")
            Return False
        End Try
    End Function

    '----------------------------------------------------------------------------
    '  Service construct endpoint url
    '----------------------------------------------------------------------------
    Private Function getUrlEndPoint(ByVal pMethodApi As String)
        Return $"{serviceUrl}/api/{pMethodApi}"
    End Function

    '-------------------------------------------------------------------------
    Private Shared Function AddMetadata(client As HttpClient, actionName As String)
        Dim metadataName As String = "NgApi-Metadata"
        ' The whole metadata object travels as one JSON string in a single header value, so the
        ' service must parse the header as JSON.
        Dim metadataValue As String = JsonConvert.SerializeObject(
               New CalneRio.Models.WebApi.Uni.ServiceRequestMetaData With {
                .UserName = C_SharedData.User_Kurz,
                .DeviceID = Environment.MachineName,
                .AppName = "ObneZo",
                .AppVersion = C_Optionen.GetText("INSTALL_VERSION"),
                .Action = actionName
                })

        ' Add appends a second value to an existing custom header. Removing it first keeps exactly
        ' one metadata value if this is called twice on the same client.
        If client.DefaultRequestHeaders.Contains(metadataName) Then
            client.DefaultRequestHeaders.Remove(metadataName)
        End If
        client.DefaultRequestHeaders.Add(metadataName, metadataValue)
    End Function

    '----------------------------------------------------------------------------
    '  Login - jwt token bekommen
    '----------------------------------------------------------------------------
    Public Function LoginToken(pUserName As String, pPsw As String) As String
        ' This is cleared first so that a failed login leaves the client logged out, and
        ' LicenceKey and ModuleKey then refuse to send.
        jwtAuthToken = ""   'reset

        Dim httpURL As String = getUrlEndPoint("Service/Login")  ' url for service

        Dim jsonData As String = JsonConvert.SerializeObject(New LoginRequest With {.UserName = pUserName, .Password = pPsw, .AppName = "NG"})

        Dim content As New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        Dim httpClient As New HttpClient()
        ' This blocks the calling thread until the service answers. There is no Try here, so
        ' connection errors reach the caller, and ErrorMsgText is only set for a non-success
        ' status.
        Dim response = httpClient.PostAsync(httpURL, content).Result
        If response.IsSuccessStatusCode Then
            Dim resultContent As Dictionary(Of String, String) = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(response.Content.ReadAsStringAsync.Result)
            ' This throws KeyNotFoundException if the response body has no "token" entry.
            jwtAuthToken = resultContent("token")
        Else
            ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Login failed: " & response.StatusCode & "}")
        End If

        ' The result is an empty string when the status is not successful.
        Return jwtAuthToken
    End Function

    '----------------------------------------------------------------------------
    '  Check LicenceKey
    '----------------------------------------------------------------------------
    Public Function LicenceKey(produkt As LizenzProduktRequest) As Boolean

        ' Check is User logged in - prüfen ob eingeloggt
        If jwtAuthToken = "" Then
            ' We need to be sure that user is logged in.
            ErrorMsgText = "Authentication is required"
            ' No request is sent without a token, so LoginToken must have succeeded on this
            ' instance first.
            Return False
        End If

        Dim httpURL As String = getUrlEndPoint("Lizenz/LizenzKey")  ' url for service 

        ' creates a payload
        Dim jsonData As String = JsonConvert.SerializeObject(produkt)

        Dim content As New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        Dim httpClient As New HttpClient()
        AddMetadata(httpClient, "LizenzKey")
        ' The token goes out as a Bearer header. It is added after the metadata because both live
        ' in the same client's default headers.
        httpClient.DefaultRequestHeaders.Add("Authorization", $"Bearer {jwtAuthToken}")  ' Add jwt to http haeder

        ' HttpPost
        Dim success As Boolean = False
        Try
            Dim response = httpClient.PostAsync(httpURL, content).Result
            Dim serviceResponse As New ServiceResponse(Of String)
            If response.IsSuccessStatusCode Then
                ' Web Api was called successfully - Response is successful, get a content
                serviceResponse = JsonConvert.DeserializeObject(Of ServiceResponse(Of String))(response.Content.ReadAsStringAsync.Result)
                ' True is returned only when both the HTTP status and the body's Success flag are
                ' positive. An empty body deserializes to Nothing, and the resulting exception is
                ' caught below.
                success = serviceResponse.Success
                If Not success Then
                    ' service internal exception
                    ErrorMsgText = serviceResponse.GetErrorMessage
                End If
            Else
                ' Web Api failed - Response is not successful
                ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Web Api Error: " & response.StatusCode & "}")
            End If
        Catch ex As Exception
            ' Serialization, transport and parsing failures all end up here and leave success
            ' False.
            ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Error: " & ex.Message & "}")
        End Try

        Return success
    End Function

    '----------------------------------------------------------------------------
    '  Check ModuleKey
    '----------------------------------------------------------------------------
    Public Function ModuleKey(listModules As List(Of LizenzModulRequest)) As Boolean

        ' Check is User logged in - prüfen ob eingeloggt
        If jwtAuthToken = "" Then
            ' We need to be sure that user is logged in.
            ErrorMsgText = "Authentication is required"
            Return False
        End If

        Dim success As Boolean = False
        ' All modules go in one request, so a single Success flag covers the whole list. An empty
        ' list is still sent as "[]".
        Dim httpURL As String = getUrlEndPoint("Lizenz/ModulKeys")  ' url for service

        ' creates a payload
        Dim jsonData As String = JsonConvert.SerializeObject(listModules)

        Dim content As New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        Dim httpClient As New HttpClient()
        AddMetadata(httpClient, "ModulKeys")
        httpClient.DefaultRequestHeaders.Add("Authorization", $"Bearer {jwtAuthToken}")  ' Add jwt to http haeder

        ' HttpPost
        Try
            Dim response = httpClient.PostAsync(httpURL, content).Result
            Dim serviceResponse As New ServiceResponse(Of String)
            If response.IsSuccessStatusCode Then
                ' Web Api was called successfully - Response is successful, get a content
                serviceResponse = JsonConvert.DeserializeObject(Of ServiceResponse(Of String))(response.Content.ReadAsStringAsync.Result)
                success = serviceResponse.Success
                If Not success Then
                    ' service internal exception
                    ErrorMsgText = serviceResponse.GetErrorMessage
                End If
            Else
                ' Web Api failed - Response is not successful
                ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Web Api Error: " & response.StatusCode & "}")
            End If
        Catch ex As Exception
            ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Error: " & ex.Message & "}")
        End Try

        Return success
    End Function

    '----------------------------------------------------------------------------
    '  Log APP
    '----------------------------------------------------------------------------
    Public Function LogApp(appLog As Uni.LogAppRequest) As Boolean

        ' Unlike the licence checks, this needs no login and sends no Authorization header.
        Dim httpURL As String = getUrlEndPoint("Lizenz/LogApp")  ' url for service

        ' creates a payload
        Dim jsonData As String = JsonConvert.SerializeObject(appLog)

        Dim content As New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        Dim httpClient As New HttpClient()
        AddMetadata(httpClient, "LogApp")

        ' HttpPost
        Dim success As Boolean = False
        Try
            Dim response = httpClient.PostAsync(httpURL, content).Result
            Dim serviceResponse As New ServiceResponse(Of String)
            If response.IsSuccessStatusCode Then
                ' Web Api was called successfully - Response is successful, get a content
                serviceResponse = JsonConvert.DeserializeObject(Of ServiceResponse(Of String))(response.Content.ReadAsStringAsync.Result)
                success = serviceResponse.Success
                If Not success Then
                    ' service internal exception
                    ErrorMsgText = serviceResponse.GetErrorMessage
                End If
            Else
                ' Web Api failed - Response is not successful
                ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Web Api Error: " & response.StatusCode & "}")
            End If
        Catch ex As Exception
            ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Error: " & ex.Message & "}")
        End Try

        Return success
    End Function

    '----------------------------------------------------------------------------
    '  Log Geo Flaeche-Vermessung
    '  Call this function when "Vermessung" is done.
    '----------------------------------------------------------------------------
    Public Function LogGeoFlaecheVermessung(logData As Lizenz.LogWFSFlaecheRequest) As Boolean

        ' This call also needs no token, and it posts to the Log controller rather than Lizenz.
        Dim httpURL As String = getUrlEndPoint("Log/LogWFSFlaeche")  ' url for service

        ' creates a payload
        Dim jsonData As String = JsonConvert.SerializeObject(logData)

        Dim content As New StringContent(jsonData, System.Text.Encoding.UTF8, "application/json")

        Dim httpClient As New HttpClient()
        AddMetadata(httpClient, "LogWFSFlaeche")

        ' HttpPost
        Dim success As Boolean = False
        Try
            Dim response = httpClient.PostAsync(httpURL, content).Result
            Dim serviceResponse As New ServiceResponse(Of String)
            If response.IsSuccessStatusCode Then
                ' Web Api was called successfully - Response is successful, get a content
                serviceResponse = JsonConvert.DeserializeObject(Of ServiceResponse(Of String))(response.Content.ReadAsStringAsync.Result)
                success = serviceResponse.Success
                If Not success Then
                    ' service internal exception
                    ErrorMsgText = serviceResponse.GetErrorMessage
                End If
            Else
                ' Web Api failed - Response is not successful
                ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Web Api Error: " & response.StatusCode & "}")
            End If
        Catch ex As Exception
            ErrorMsgText = C_Loc.MeldungText("FE-WS-07{Error: " & ex.Message & "}")
        End Try

        Return success
    End Function


End Class
