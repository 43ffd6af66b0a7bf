' Supplies the OpenAI-specific parts of the inherited AIFileServiceBase: HTTP requests for chat
' completions, file uploads and file deletion, the JSON block that refers to an uploaded file by
' its ID, and parsing of success and error responses. Uploaded documents are sent as files and
' later referenced by file ID instead of being embedded. Every request carries the API key as a
' Bearer token, and the key is read once in the constructor. TestConnectionAsync sends a minimal
' chat request through the inherited SendWithRetryAsync and reports the outcome as a flag and a
' message.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Threading.Tasks
Imports ObneZo.WfpAI_Service

''' <summary>
''' OpenAI-Implementierung der KI-Schnittstelle – nutzt die Files API
''' (/v1/files) für Uploads, keine Base64-Inline-Payloads.
''' </summary>
Public Class OpenAIServiceFile
    Inherits AIFileServiceBase

    ''' <summary>
    ''' Captured at construction, so a key changed later in AIConfig only takes effect for new
    ''' instances.
    ''' </summary>
    Private ReadOnly _apiKey As String

    ''' <summary>
    ''' Both endpoint URLs are built from the configured service URL when the instance is created.
    ''' </summary>
    Private ReadOnly OPENAI_API_URL As String = AIConfig.Instance.ServiceUrl("v1/chat/completions")
    Private ReadOnly OPENAI_FILES_URL As String = AIConfig.Instance.ServiceUrl("v1/files")

    Public Sub New()
        _apiKey = AIConfig.Instance.OpenAIApiKey
    End Sub

    Public Overrides ReadOnly Property ProviderName As String
        Get
            Return "OpenAI (Files API)"
        End Get
    End Property

    Public Overrides ReadOnly Property ModelName As String
        Get
            Return AIConfig.Instance.OpenAIModel
        End Get
    End Property

    Public Overrides ReadOnly Property MaxContextTokens As Integer
        Get
            ' Fixed value, independent of the configured model.
            Return 128000
        End Get
    End Property

#Region "Request-Erstellung"

    Protected Overrides Function CreateMessageRequest(jsonBody As String) As HttpRequestMessage
        Dim request As New HttpRequestMessage(HttpMethod.Post, OPENAI_API_URL)
        request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", _apiKey)
        request.Content = New StringContent(jsonBody, Encoding.UTF8, "application/json")
        Return request
    End Function

    Protected Overrides Function CreateUploadRequest(formContent As MultipartFormDataContent) As HttpRequestMessage
        ' Adds the "purpose" field to the caller's form content before it is sent. The form then
        ' belongs to the request and is disposed with it.
        formContent.Add(New StringContent("user_data"), "purpose")

        Dim request As New HttpRequestMessage(HttpMethod.Post, OPENAI_FILES_URL)
        request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", _apiKey)
        request.Content = formContent
        Return request
    End Function

    Protected Overrides Function CreateDeleteRequest(fileId As String) As HttpRequestMessage
        ' The file ID is appended as the last path segment of the files endpoint.
        Dim request As New HttpRequestMessage(HttpMethod.Delete, $"{OPENAI_FILES_URL}/{fileId}")
        request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", _apiKey)
        Return request
    End Function

    ''' <summary>
    ''' Produces {"type":"file","file":{"file_id":id}}, which refers to a file previously uploaded
    ''' through CreateUploadRequest.
    ''' </summary>
    Public Overrides Function CreateFileContentBlock(fileId As String) As JObject
        Return New JObject From {
            {"type", "file"},
            {"file", New JObject From {
                {"file_id", fileId}
            }}
        }
    End Function

#End Region

#Region "Request-Body bauen OPENAI"


    Protected Overrides Function BuildRequestBase(systemPrompt As String) As JObject
        ' Starts from the base class body and only adds to it.
        Dim requestBody As JObject = MyBase.BuildRequestBase(systemPrompt)
        If Not String.IsNullOrEmpty(systemPrompt) Then
            ' The extra "_systemPrompt" property is set only for a non-empty prompt.
            requestBody("_systemPrompt") = systemPrompt
        End If

        Return requestBody
    End Function

#End Region


#Region "Response-Parsing"

    Protected Overrides Function ParseResponse(responseContent As String) As AIResponse
        Try
            Dim jsonResponse As JObject = JObject.Parse(responseContent)
            ' A missing "choices" gives Nothing here. A non-array value throws and ends up in the
            ' parse-error result below.
            Dim choices As JArray = CType(jsonResponse("choices"), JArray)
            If choices Is Nothing OrElse choices.Count = 0 Then
                Return AIResponse.Error("Keine Antwort von OpenAI erhalten.")
            End If

            Dim messageContent As JToken = choices(0)("message")
            ' Only the first choice is read. The content is Nothing if the message or its content
            ' is missing.
            Dim content As String = messageContent?("content")?.ToString()

            Dim usage As JToken = jsonResponse("usage")
            ' Missing usage data or a missing count yields 0 instead of failing.
            Dim promptTokens As Integer = CInt(If(usage?("prompt_tokens"), 0))
            Dim completionTokens As Integer = CInt(If(usage?("completion_tokens"), 0))
            Dim totalTokens As Integer = CInt(If(usage?("total_tokens"), 0))

            Dim response As New AIResponse With {
                .Content = content,
                .TokensUsed = totalTokens,
                .PromptTokens = promptTokens,
                .CompletionTokens = completionTokens,
                .Model = jsonResponse("model")?.ToString(),
                .IsSuccess = True
            }
            Return response
        Catch ex As Exception
            Return AIResponse.Error($"Fehler beim Parsen der Antwort: {ex.Message}")
        End Try
    End Function

    Protected Overrides Function ParseError(errorContent As String) As String
        Try
            Dim errorJson As JObject = JObject.Parse(errorContent)
            Dim errorObj As JToken = errorJson("error")
            If errorObj IsNot Nothing Then
                Dim message As String = errorObj("message")?.ToString()
                Dim type As String = errorObj("type")?.ToString()
                Dim code As String = errorObj("code")?.ToString()

                ' For example, type T, message M and code C give "T: M (Code: C)". Without a type,
                ' only the message is used.
                Dim result As String = If(Not String.IsNullOrEmpty(type), $"{type}: {message}", message)
                If Not String.IsNullOrEmpty(code) Then
                    result &= $" (Code: {code})"
                End If
                Return result
            End If
            ' A body with no "error" object, or one that is not valid JSON, is returned unchanged.
            Return errorContent
        Catch ex As Exception
            Return errorContent
        End Try
    End Function

#End Region

#Region "Connection Test"

    Public Overrides Async Function TestConnectionAsync() As Task(Of (Boolean, String))
        Try
            ' The smallest useful chat request: the configured model, a 10-token limit and a
            ' single user message.
            Dim requestBody = New JObject From {
                {"model", ModelName},
                {"max_tokens", 10},
                {"messages", New JArray(
                    New JObject From {{"role", "user"}, {"content", "Hi"}}
                )}
            }

            Dim jsonStr As String = requestBody.ToString()
            Using request As HttpRequestMessage = CreateMessageRequest(jsonStr)
                ' The request and the response are both disposed when the block ends.
                Using response As HttpResponseMessage = Await SendWithRetryAsync(request)

                    If response.IsSuccessStatusCode Then
                        Return (True, "Verbindung zu OpenAI (Files API) erfolgreich.")
                    Else
                        Dim errorContent As String = Await response.Content.ReadAsStringAsync()
                        Return (False, $"Verbindung fehlgeschlagen: {ParseError(errorContent)}")
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Exceptions, including network failures, are reported as a failed test instead of
            ' being thrown.
            Return (False, $"Fehler: {ex.Message}")
        End Try
    End Function

#End Region

End Class
