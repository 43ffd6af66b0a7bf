' Talks to the OpenAI Chat Completions endpoint in two ways: plain text exchanges and exchanges
' with tool (function) definitions and prior tool calls and results. Each public call builds a
' JSON body from the system prompt and conversation history, wraps it in a fresh authorised POST
' through CreateRequest, sends it on one shared HttpClient, then turns the reply into an
' AIResponse. HTTP error statuses, network failures and unreadable replies come back as
' AIResponse.Error values rather than exceptions. The one exception that escapes is cancellation,
' and only in the tools path. The key, model and token limit are read from AIConfig once per
' instance; the endpoint URL comes from AIConfig through a field initializer.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports ObneZo.MidetorAI_Service
Imports ObneZo.MidetorAI_Entity

''' <summary>
''' OpenAI Service Implementation
'''
''' Unterstuetzt GPT-4o, GPT-4o-mini und zukuenftige Modelle.
''' Verwendet die OpenAI Chat Completions API.
''' </summary>
Public Class OpenAIService
    Implements IAIService
    Implements IAIToolService

    ' API Configuration
    Private ReadOnly OPENAI_API_URL As String = AIConfig.Instance.ServiceUrl("v1/chat/completions")

    ' HttpClient ist thread-safe und sollte als Singleton wiederverwendet werden
    Private Shared ReadOnly _httpClient As New HttpClient() With {
        .Timeout = TimeSpan.FromSeconds(150) ' 150s fuer lange Code-Analysen/Toolkit-Calls
    }

    ' Instance Configuration
    Private ReadOnly _apiKey As String
    ''' <summary>
    ''' Written into the "model" field of every request body built here, including the connection
    ''' test, and returned unchanged by ModelName.
    ''' </summary>
    Private ReadOnly _model As String
    ''' <summary>
    ''' Becomes "max_tokens" in both conversation builders; TestConnectionAsync ignores it and sends
    ''' a fixed 10.
    ''' </summary>
    Private ReadOnly _maxTokens As Integer

    ''' <summary>
    ''' Initialisiert den OpenAI Service mit Konfiguration aus AIConfig
    ''' </summary>
    Public Sub New()
        ' Key, model and token limit are copied once here, so later AIConfig changes to these
        ' reach only new instances. Temperature, by contrast, is read on every plain request.
        Dim config As AIConfig = AIConfig.Instance
        _apiKey = config.OpenAIApiKey
        _model = config.OpenAIModel
        _maxTokens = config.MaxTokensPerRequest
    End Sub

#Region "IAIService Implementation"

    ''' <summary>
    ''' Anbietername
    ''' </summary>
    Public ReadOnly Property ProviderName As String Implements IAIService.ProviderName
        Get
            ' Constant label, independent of the configured model.
            Return "OpenAI"
        End Get
    End Property

    ''' <summary>
    ''' Modellname
    ''' </summary>
    Public ReadOnly Property ModelName As String Implements IAIService.ModelName
        Get
            ' Reports whatever model string the configuration supplied, without checking it.
            Return _model
        End Get
    End Property

    ''' <summary>
    ''' Maximale Kontext-Groesse
    ''' GPT-4o: 128k, GPT-4: 8k/128k, GPT-3.5: 4k/16k
    ''' </summary>
    Public ReadOnly Property MaxContextTokens As Integer Implements IAIService.MaxContextTokens
        Get
            ' Fixed value that does not vary with _model.
            Return 128000
        End Get
    End Property

    ''' <summary>
    ''' Erstellt eine OpenAI-konforme Anfrage
    ''' </summary>
    Private Function CreateRequest(requestBody As String) As HttpRequestMessage
        ' A new HttpRequestMessage is built on every call because an HttpRequestMessage cannot be
        ' sent twice. Authorisation therefore goes on each message rather than on the shared
        ' client.
        Dim request As New HttpRequestMessage(HttpMethod.Post, OPENAI_API_URL)
        request.Content = New StringContent(requestBody, Encoding.UTF8, "application/json")
        ' The key travels as a standard Bearer token on every request, including the connection
        ' test.
        request.Headers.Authorization = New AuthenticationHeaderValue("Bearer", _apiKey)
        Return request
    End Function

#End Region

#Region "AI Tools support (Function Calling for real agents)"

    ''' <summary>
    ''' Baut Request mit Tool-Array (tools[] in OpenAI Format) + Tool-Results
    ''' as role="tool" with tool_call_id
    ''' </summary>
    Private Function BuildOpenAIToolsRequest(systemPrompt As String, conversationHistory As List(Of ConversationMessage), tools As List(Of AIToolDefinition)) As String
        ' Unlike BuildOpenAIRequest there is no userMessage parameter, so the newest user turn
        ' must already be the last entry of conversationHistory.
        Dim request As New JObject()
        request("model") = _model
        request("max_tokens") = _maxTokens

        ' Messages array (incl. function calls & tool results)
        Dim messagesArray As New JArray()

        ' Add system prompt (if exists)
        If Not String.IsNullOrEmpty(systemPrompt) Then
            ' The system prompt goes first in messages; an empty or Nothing prompt adds no system
            ' entry at all.
            messagesArray.Add(New JObject From {{"role", "system"}, {"content", systemPrompt}})
        End If

        ' add conversation history
        If conversationHistory IsNot Nothing Then
            For Each msg In conversationHistory
                ' Assistant Message mit Tool Calls
                If msg.Role = "assistant" AndAlso msg.HasToolCalls Then
                    Dim toolCallsArray As New JArray()
                    For Each tc In msg.ToolCalls
                        toolCallsArray.Add(New JObject From {
                            {"id", tc.Id},
                            {"type", "function"},
                            {"function", New JObject From {
                                {"name", tc.Name},
                                {"arguments", If(tc.InputJson, "{}")}
                            }}
                        })
                    Next
                    Dim assistantMsg As New JObject From {
                        {"role", "assistant"},
                        {"tool_calls", toolCallsArray}
                    }
                    ' The content key is added only when there is text, so an assistant turn that
                    ' only called tools sends tool_calls without content.
                    If Not String.IsNullOrEmpty(msg.Content) Then
                        assistantMsg("content") = msg.Content
                    End If
                    messagesArray.Add(assistantMsg)
                    ' tool result message (OpenAI uses role = "tool" with tool_call_id)
                ElseIf msg.Role = "tool" AndAlso msg.HasToolResults Then
                    ' One history entry with role "tool" can hold several results, and each
                    ' becomes its own message. Example: an assistant entry with calls "a" and "b"
                    ' followed by one tool entry with two results yields three messages:
                    ' assistant, tool(a), tool(b).
                    For Each tr In msg.ToolResults
                        messagesArray.Add(New JObject From {
                            {"role", "tool"},
                            {"tool_call_id", tr.ToolCallId},
                            {"content", If(tr.Content, "")}
                        })
                    Next
                Else
                    ' Standard message (normal text message)
                    Dim msgObj As New JObject()
                    ' Fallback for every other entry, including an assistant turn without tool
                    ' calls or a tool turn without results, which then goes out as plain
                    ' role/content.
                    msgObj("role") = msg.Role
                    msgObj("content") = msg.Content
                    messagesArray.Add(msgObj)
                End If
            Next
        End If

        request("messages") = messagesArray

        ' Tools array (OpenAI Format: {type: "function", function: {name, description, parameters}})
        If tools IsNot Nothing AndAlso tools.Count > 0 Then
            Dim toolsArray As New JArray()
            For Each tool In tools
                Dim toolObj As New JObject From {
                    {"type", "function"},
                    {"function", New JObject From {
                        {"name", tool.Name},
                        {"description", tool.Description},
                        {"parameters", If(CObj(tool.InputSchema), New JObject())}
                    }}
                }
                toolsArray.Add(toolObj)
            Next
            request("tools") = toolsArray
        End If

        ' The JObject is serialised as text here; CreateRequest wraps it as UTF-8
        ' application/json.
        Return request.ToString()
    End Function

    ''' <summary>
    ''' Parst OpenAI Response mit Tool-Calls
    ''' </summary>
    Private Function ParseOpenAIToolsResponse(responseContent As String) As AIResponse
        Try
            Dim jsonResponse As JObject = JObject.Parse(responseContent)

            ' TryCast yields Nothing for a missing or non-array "choices", which the next check
            ' turns into an error response.
            Dim choices As JArray = TryCast(jsonResponse("choices"), JArray)
            If choices Is Nothing OrElse choices.Count = 0 Then
                Return AIResponse.Error("Keine Antwort von OpenAI erhalten.")
            End If

            ' Only the first choice is read; any further choices are ignored.
            Dim firstChoice As JObject = CType(choices(0), JObject)
            Dim message As JToken = firstChoice("message")
            ' The null-conditional operators leave textContent as Nothing when "message" or its
            ' "content" key is absent.
            Dim textContent As String = message?("content")?.ToString()
            ' finish_reason is passed through unchanged as StopReason.
            Dim stopReason As String = firstChoice("finish_reason")?.ToString()

            ' Parse tool_calls (OpenAI Format)
            Dim toolCalls As New List(Of AIToolCall)()
            Dim tcArray As JArray = TryCast(message?("tool_calls"), JArray)
            If tcArray IsNot Nothing Then
                ' Each returned call keeps its id, which the caller needs to label the matching
                ' tool result in the next BuildOpenAIToolsRequest. Missing arguments again default
                ' to "{}".
                For Each tc In tcArray
                    toolCalls.Add(New AIToolCall With {
                        .Id = tc("id")?.ToString(),
                        .Name = tc("function")?("name")?.ToString(),
                        .InputJson = If(tc("function")?("arguments")?.ToString(), "{}")
                    })
                Next
            End If

            ' Parse usage (OpenAI Format)
            Dim usage As JToken = jsonResponse("usage")
            ' A missing usage block or counter gives 0. Example: usage
            ' {"prompt_tokens":120,"completion_tokens":30,"total_tokens":150} sets PromptTokens
            ' 120, CompletionTokens 30 and TokensUsed 150.
            Dim inputTokens As Integer = CInt(If(usage?("prompt_tokens"), 0))
            Dim outputTokens As Integer = CInt(If(usage?("completion_tokens"), 0))
            Dim totalTokens As Integer = CInt(If(usage?("total_tokens"), 0))

            ' ToolCalls is always a list here, empty when the reply asked for no tools.
            Return New AIResponse With {
                .Content = textContent,
                .ToolCalls = toolCalls,
                .StopReason = stopReason,
                .TokensUsed = totalTokens,
                .PromptTokens = inputTokens,
                .CompletionTokens = outputTokens,
                .Model = jsonResponse("model")?.ToString(),
                .IsSuccess = True
            }
        Catch ex As Exception
            ' Malformed JSON or an unexpected node type lands here and is returned as an error
            ' instead of propagating.
            Return AIResponse.Error($"Fehler beim Parsen der Antwort: {ex.Message}")
        End Try
    End Function

#End Region

#Region "Request Building"

    ''' <summary>
    ''' Baut den OpenAI Request (Chat Completions Format)
    ''' </summary>
    Private Function BuildOpenAIRequest(systemPrompt As String, conversationHistory As List(Of ConversationMessage), userMessage As String) As String
        Dim request As New JObject()
        request("model") = _model
        request("max_tokens") = _maxTokens
        ' Temperature is read from AIConfig at call time and is set only by this builder; the
        ' tools builder sends none.
        request("temperature") = ObneZo.MidetorAI_Service.AIConfig.Instance.Temperature

        ' Messages array
        Dim messagesArray As New JArray()

        ' Add system prompt as first message (OpenAI style)
        If Not String.IsNullOrEmpty(systemPrompt) Then
            Dim systemMsg As New JObject()
            systemMsg("role") = "system"
            systemMsg("content") = systemPrompt
            messagesArray.Add(systemMsg)
        End If

        ' Add conversation history
        If conversationHistory IsNot Nothing Then
            ' Only role and content are copied, so any tool calls or tool results stored on
            ' history entries are not sent on this path.
            For Each msg As ConversationMessage In conversationHistory
                Dim msgObj As New JObject()
                msgObj("role") = msg.Role
                msgObj("content") = msg.Content
                messagesArray.Add(msgObj)
            Next
        End If

        ' Add current user message as last message
        If Not String.IsNullOrEmpty(userMessage) Then
            ' The current user message goes last; when it is empty or Nothing the body ends with
            ' the last history entry.
            messagesArray.Add(New JObject From {{"role", "user"}, {"content", userMessage}})
        End If

        request("messages") = messagesArray

        Return request.ToString()
    End Function

    ''' <summary>
    ''' Parst die OpenAI Response (Chat Completions Format)
    ''' </summary>
    Private Function ParseOpenAIResponse(responseContent As String) As AIResponse
        Try
            Dim jsonResponse As JObject = JObject.Parse(responseContent)

            ' Chat Completions Format
            Dim choices As JArray = CType(jsonResponse("choices"), JArray)
            ' Guards the empty-array case; a non-array "choices" makes the CType above throw into
            ' the Catch below.
            If choices Is Nothing OrElse choices.Count = 0 Then
                Return AIResponse.Error("Keine Antwort von OpenAI erhalten.")
            End If

            ' As in the tools parser, only the first choice is read.
            Dim firstChoice As JObject = CType(choices(0), JObject)
            Dim message As JToken = firstChoice("message")
            Dim textContent As String = message?("content")?.ToString()

            ' Parse usage
            Dim usage As JToken = jsonResponse("usage")
            ' Missing usage counters default to 0.
            Dim inputTokens As Integer = If(usage?("prompt_tokens"), 0)
            Dim outputTokens As Integer = If(usage?("completion_tokens"), 0)
            Dim totalTokens As Integer = If(usage?("total_tokens"), 0)

            Return New AIResponse With {
                .Content = textContent,
                .TokensUsed = totalTokens,
                .PromptTokens = inputTokens,
                .CompletionTokens = outputTokens,
                .Model = jsonResponse("model")?.ToString(),
                .IsSuccess = True
            }

        Catch ex As Exception
            ' Any parsing or conversion failure becomes an error response.
            Return AIResponse.Error($"Fehler beim Parsen der Antwort: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Parst einen OpenAI Error Response
    ''' </summary>
    Private Function ParseOpenAIError(errorContent As String) As String
        ' Produces "type: message (Code: code)", omitting the parts that are empty. Example: type
        ' "t", message "m", code "c" gives "t: m (Code: c)"; with no type and no code it is just
        ' "m".
        Try
            Dim jsonResponse As JObject = JObject.Parse(errorContent)
            Dim errorNode As JToken = jsonResponse("error")

            If errorNode IsNot Nothing Then
                Dim message As String = errorNode("message")?.ToString()
                Dim errorType As String = errorNode("type")?.ToString()
                Dim code As String = errorNode("code")?.ToString()

                Dim result As String = message
                If Not String.IsNullOrEmpty(errorType) Then
                    result = $"{errorType}: {result}"
                End If

                If Not String.IsNullOrEmpty(code) Then
                    result &= $" (Code: {code})"
                End If

                Return result
            End If

            ' A JSON body without an "error" node is returned verbatim, and so is a non-JSON body
            ' via the Catch below.
            Return errorContent
        Catch
            Return errorContent
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Sendet eine Anfrage an OpenAI und gibt die Antwort zurück
    ''' </summary>
    Public Async Function GetResponseAsync(systemPrompt As String, conversationHistory As List(Of ConversationMessage), userMessage As String) As Task(Of AIResponse) Implements IAIService.GetResponseAsync

        Try
            ' Request erstellen
            Dim requestBody As String = BuildOpenAIRequest(systemPrompt, conversationHistory, userMessage)

            ' HttpRequestMessage erstellen
            Dim request As HttpRequestMessage = CreateRequest(requestBody)

            ' Request senden
            Dim response As HttpResponseMessage = Await _httpClient.SendAsync(request)

            ' The body is read before the status check because both the error path and the parse
            ' path need it.
            Dim responseContent As String = Await response.Content.ReadAsStringAsync()

            ' For a non-success status the body is treated as an error payload and never parsed as
            ' a completion.
            If Not response.IsSuccessStatusCode Then
                Dim errorMessage As String = ParseOpenAIError(responseContent)
                Return AIResponse.Error($"OpenAI API Fehler: {errorMessage}")
            End If

            Return ParseOpenAIResponse(responseContent)


        Catch ex As HttpRequestException
            ' Transport failures surface as HttpRequestException. A timeout after the shared
            ' client's 150 seconds raises TaskCanceledException instead, which falls to the
            ' general catch below.
            Return AIResponse.Error($"Netzwerkfehler: {ex.Message}")
        Catch ex As Exception
            Return AIResponse.Error($"Fehler bei der AI-Anfrage: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Sendet eine Anfrage mit Tool-Definitionen und gibt Text + Tool-Calls zurück (IAIToolService)
    ''' </summary>
    Public Async Function GetResponseWithToolsAsync(
        systemPrompt As String,
        conversationHistory As List(Of ConversationMessage),
        tools As List(Of AIToolDefinition),
        ct As Threading.CancellationToken
    ) As Task(Of AIResponse) Implements IAIToolService.GetResponseWithToolsAsync

        ' Same flow as GetResponseAsync, but with the tools builder and parser and with caller
        ' cancellation.
        Try
            Dim requestBody As String = BuildOpenAIToolsRequest(systemPrompt, conversationHistory, tools)
            Dim request As HttpRequestMessage = CreateRequest(requestBody)

            ' The token reaches SendAsync only; reading the body below is not bound to it.
            Dim response As HttpResponseMessage = Await _httpClient.SendAsync(request, ct)

            ' The body is read before the status check so ParseOpenAIError or
            ' ParseOpenAIToolsResponse can use it.
            Dim responseContent As String = Await response.Content.ReadAsStringAsync()

            If Not response.IsSuccessStatusCode Then
                Dim errorMessage As String = ParseOpenAIError(responseContent)
                Return AIResponse.Error($"OpenAI API Fehler: {errorMessage}")
            End If

            Return ParseOpenAIToolsResponse(responseContent)

        Catch ex As OperationCanceledException
            ' Cancellation is re-thrown, so it must stay before the general Exception catch.
            ' Because TaskCanceledException derives from OperationCanceledException, a client
            ' timeout is also re-thrown here rather than returned as an error.
            Throw
        Catch ex As HttpRequestException
            Return AIResponse.Error($"Netzwerkfehler: {ex.Message}")
        Catch ex As Exception
            Return AIResponse.Error($"Fehler bei der AI-Anfrage: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Testet die Verbindung zu OpenAI
    ''' </summary>
    Public Async Function TestConnectionAsync() As Task(Of (Boolean, String)) Implements IAIService.TestConnectionAsync
        ' Sends a minimal one-message request. Success is decided by the HTTP status alone, and
        ' the reply body is ignored when the status is positive.
        Try
            ' Einfacher Test-Request
            Dim testRequest As New JObject()
            testRequest("model") = _model
            ' A fixed 10-token limit keeps the probe reply short regardless of the configured
            ' limit.
            testRequest("max_tokens") = 10

            Dim messagesArray As New JArray()
            Dim testMsg As New JObject()
            testMsg("role") = "user"
            testMsg("content") = "Hi"
            messagesArray.Add(testMsg)
            testRequest("messages") = messagesArray

            Dim requestBody As String = testRequest.ToString()
            Dim request As HttpRequestMessage = CreateRequest(requestBody)

            ' No cancellation token is passed, so the wait is bounded only by the client's
            ' 150-second timeout.
            Dim response As HttpResponseMessage = Await _httpClient.SendAsync(request)

            If response.IsSuccessStatusCode Then
                Return (True, "Verbindung zu OpenAI erfolgreich.")
            Else
                ' The body is read only on failure, to build the message.
                Dim responseContent As String = Await response.Content.ReadAsStringAsync()
                Dim errorMessage As String = ParseOpenAIError(responseContent)
                Return (False, $"Verbindung fehlgeschlagen: {errorMessage}")
            End If

        Catch ex As Exception
            ' Any exception, including a timeout, becomes a (False, message) result rather than
            ' propagating.
            Return (False, $"Fehler: {ex.Message}")
        End Try
    End Function

End Class
