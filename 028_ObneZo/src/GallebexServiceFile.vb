' Builds the HTTP requests and parses the replies for the Gallebex provider, on top of
' AIFileServiceBase. Three request factories attach the same key, version and beta headers: chat
' messages are posted as JSON, uploads are posted as multipart form data, and deletions go as
' DELETE to the files URL followed by the file id. CreateFileContentBlock wraps a file id into a
' document block that can be placed in a message. Replies are reduced to the concatenated text
' plus token counts, and error bodies are flattened to "type: message".
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports Microsoft.VisualBasic.ApplicationServices
Imports Newtonsoft.Json.Linq

''' <summary>
''' Gallebex AI Provider Service mit Files API Support
''' </summary>
Public Class GallebexServiceFile
    Inherits MidetorAI_Service.AIFileServiceBase

    Private ReadOnly _apiKey As String
    ''' <summary>
    ''' Both URLs are resolved from the config once per instance by field initializers, before the
    ''' constructor body runs.
    ''' </summary>
    Private ReadOnly GALLEBEX_API_URL As String = AIConfig.Instance.ServiceUrl("v1/messages")
    Private ReadOnly GALLEBEX_FILES_URL As String = AIConfig.Instance.ServiceUrl("v1/files")
    Private Const GALLEBEX_API_VERSION As String = "2023-06-01"
    Private Const GALLEBEX_BETA_FILES As String = "files-api-2025-04-14"

    Public Sub New()
        Dim config = MidetorAI_Service.AIConfig.Instance
        ' The key is read only once, so later config changes do not reach an existing instance,
        ' whereas ModelName reads the config on every access.
        _apiKey = config.GallebexApiKey
    End Sub

    Public Overrides ReadOnly Property ProviderName As String
        Get
            Return "Anthropic Gallebex (Files API)"
        End Get
    End Property

    Public Overrides ReadOnly Property ModelName As String
        Get
            Return MidetorAI_Service.AIConfig.Instance.GallebexModel
        End Get
    End Property

    Public Overrides ReadOnly Property MaxContextTokens As Integer
        Get
            Return 200000
        End Get
    End Property

    Protected Overrides Function CreateMessageRequest(jsonBody As String) As HttpRequestMessage
        Dim request As New HttpRequestMessage(HttpMethod.Post, GALLEBEX_API_URL)
        ' All three request factories set the same three headers, so a change to one header must
        ' be made in each of them.
        request.Headers.Add("x-api-key", _apiKey)
        request.Headers.Add("anthropic-version", GALLEBEX_API_VERSION)
        request.Headers.Add("anthropic-beta", GALLEBEX_BETA_FILES)
        request.Content = New StringContent(jsonBody, Encoding.UTF8, "application/json")
        Return request
    End Function

    Protected Overrides Function CreateUploadRequest(formContent As MultipartFormDataContent) As HttpRequestMessage
        Dim request As New HttpRequestMessage(HttpMethod.Post, GALLEBEX_FILES_URL)
        request.Headers.Add("x-api-key", _apiKey)
        request.Headers.Add("anthropic-version", GALLEBEX_API_VERSION)
        request.Headers.Add("anthropic-beta", GALLEBEX_BETA_FILES)
        request.Content = formContent
        Return request
    End Function

    Protected Overrides Function CreateDeleteRequest(fileId As String) As HttpRequestMessage
        ' The id is appended as a path segment, so "file_abc" gives the files URL followed by
        ' "/file_abc".
        Dim request As New HttpRequestMessage(HttpMethod.Delete, $"{GALLEBEX_FILES_URL}/{fileId}")
        request.Headers.Add("x-api-key", _apiKey)
        request.Headers.Add("anthropic-version", GALLEBEX_API_VERSION)
        request.Headers.Add("anthropic-beta", GALLEBEX_BETA_FILES)
        ' The delete request carries no content, only the headers.
        Return request
    End Function

    Public Overrides Function CreateFileContentBlock(fileId As String) As Newtonsoft.Json.Linq.JObject
        ' Produces {"type":"document","source":{"type":"file","file_id":id}}.
        Return New Newtonsoft.Json.Linq.JObject From {
            {"type", "document"},
            {"source", New Newtonsoft.Json.Linq.JObject From {
                {"type", "file"},
                {"file_id", fileId}
            }}
        }
    End Function

    ' =====================================================
    ' CHAT REQUEST
    ' =====================================================

    Protected Overrides Function BuildRequestBase(systemPrompt As String) As Newtonsoft.Json.Linq.JObject
        Dim requestBase = MyBase.BuildRequestBase(systemPrompt)

        ' A null or empty prompt adds no "system" field; otherwise the prompt is sent as a
        ' top-level field, not as a message.
        If Not String.IsNullOrEmpty(systemPrompt) Then
            requestBase("system") = systemPrompt
        End If

        Return requestBase
    End Function

    Protected Overrides Function ParseResponse(responseContent As String) As MidetorAI_Service.AIResponse
        Try
            Dim jsonResponse As Newtonsoft.Json.Linq.JObject

            jsonResponse = Newtonsoft.Json.Linq.JObject.Parse(responseContent)
            ' If "content" is missing, the loop below throws on Nothing; if it is not an array,
            ' the cast throws. Both cases end in the Catch.
            Dim content = DirectCast(jsonResponse("content"), JArray)

            Dim textContent = ""
            For Each block As JToken In content
                ' Blocks of any other type are skipped, and text blocks are joined with no
                ' separator, so "Hel" and "lo" give "Hello".
                If block("type")?.ToString() = "text" Then
                    textContent += block("text")?.ToString()
                End If
            Next

            Dim usage = jsonResponse("usage")
            ' A missing usage object or field counts as 0; with 12 input and 5 output tokens,
            ' TokensUsed is 17.
            Dim inputTokens = CInt(If(usage?("input_tokens"), CType(0, JToken)))
            Dim outputTokens = CInt(If(usage?("output_tokens"), CType(0, JToken)))

            Return New MidetorAI_Service.AIResponse With {
                .Content = textContent,
                .TokensUsed = inputTokens + outputTokens,
                .PromptTokens = inputTokens,
                .CompletionTokens = outputTokens,
                .Model = jsonResponse("model")?.ToString(),
                .IsSuccess = True
            }

        Catch ex As Exception
            ' A malformed reply is returned as an error response instead of being thrown to the
            ' caller.
            Return MidetorAI_Service.AIResponse.Error($"Fehler beim Parsen der Antwort: {ex.Message}")
        End Try
    End Function

    Protected Overrides Function ParseError(errorContent As String) As String
        Try
            Dim errorObj = Newtonsoft.Json.Linq.JObject.Parse(errorContent)
            Dim errorData = errorObj("error")
            If errorData IsNot Nothing Then
                ' {"error":{"type":"x","message":"y"}} becomes "x: y"; a missing field renders as
                ' empty text.
                Return $"{errorData("type")}: {errorData("message")}"
            End If

            Return errorContent
        Catch
            ' A body that is not JSON, or that has no "error" object, is returned unchanged.
            Return errorContent
        End Try
    End Function

    Public Overrides Async Function TestConnectionAsync() As Task(Of (Boolean, String))
        Try
            ' The probe is a minimal one-message chat, and max_tokens 10 keeps the reply short.
            Dim request = New Newtonsoft.Json.Linq.JObject From {
                {"model", ModelName},
                {"max_tokens", 10},
                {"messages", New Newtonsoft.Json.Linq.JArray From {
                    New Newtonsoft.Json.Linq.JObject From {
                        {"role", "user"},
                        {"content", "Hi"}
                    }
                }}
            }

            ' The probe goes through the same header factory and retry path as a normal chat
            ' request.
            Dim response = Await SendWithRetryAsync(CreateMessageRequest(request.ToString()))

            If response.IsSuccessStatusCode Then
                Return (True, "Verbindung zu Gallebex (Files API) erfolgreich.")
            Else
                Dim errorContent = Await response.Content.ReadAsStringAsync()
                Return (False, $"Verbindung fehlgeschlagen: {ParseError(errorContent)}")
            End If
        Catch ex As Exception
            ' Any exception from sending or reading becomes a False result with its message, so
            ' the test never throws.
            Return (False, $"Fehler: {ex.Message}")
        End Try
    End Function
End Class
