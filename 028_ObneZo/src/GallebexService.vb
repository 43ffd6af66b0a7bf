' Sends chat requests to the Gallebex messages endpoint over one shared HttpClient and turns the
' JSON replies into AIResponse objects. Both public request methods follow the same path. A
' Build...Request method turns the system prompt and conversation history into a JSON string, and
' CreateRequest wraps it with the key and version headers. SendWithRetryAsync then sends fresh
' clones of that message, retrying on overload or throttling, and a Parse...Response method maps
' the reply body, while ParseGallebexError condenses non-success bodies. The tool path also maps
' tool calls and tool results into content blocks and adds prompt-cache breakpoints, and the plain
' path sends text only.
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json.Linq

''' <summary>
''' Anthropic Gallebex API Service.
''' Implementiert IAIService fuer die Gallebex Messages API.
''' </summary>
Public Class GallebexService
    Implements IAIService
    Implements IAIToolService

#Region "Konstanten und Konfiguration"

    ''' <summary>
    ''' A ReadOnly instance field initializer, so the URL is resolved from AIConfig each time an
    ''' instance is constructed and stays fixed for that instance afterwards.
    ''' </summary>
    Private ReadOnly GALLEBEX_API_URL As String = AIConfig.Instance.ServiceUrl("v1/messages")
    Private Const GALLEBEX_API_VERSION As String = "2023-06-01"

    ''' <summary>
    ''' Shared by every instance so connections are reused. The 150-second timeout applies to each
    ''' single SendAsync call, not to the whole retry sequence in SendWithRetryAsync.
    ''' </summary>
    Private Shared ReadOnly _httpClient As New HttpClient() With {
        .Timeout = TimeSpan.FromSeconds(150)
    }

    ''' <summary>
    ''' These three values are copied from AIConfig once in the constructor, so later config changes
    ''' only take effect for newly created service instances.
    ''' </summary>
    Private ReadOnly _apiKey As String
    Private ReadOnly _model As String
    Private ReadOnly _maxTokens As Integer

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' Initialisiert den GallebexService mit der globalen AIConfig.
    ''' </summary>
    Public Sub New()
        Dim config As AIConfig = AIConfig.Instance
        _apiKey = config.GallebexApiKey
        _model = config.GallebexModel
        _maxTokens = config.MaxTokensPerRequest
    End Sub

#End Region

#Region "IAIService Implementierung"

    Public ReadOnly Property ProviderName As String Implements IAIService.ProviderName
        Get
            Return "Anthropic Gallebex"
        End Get
    End Property

    Public ReadOnly Property ModelName As String Implements IAIService.ModelName
        Get
            Return _model
        End Get
    End Property

    Public ReadOnly Property MaxContextTokens As Integer Implements IAIService.MaxContextTokens
        Get
            ' Fixed value returned regardless of which model _model names.
            Return 200000
        End Get
    End Property

#End Region

#Region "HttpRequestMessage erstellen"

    ''' <summary>
    ''' Erstellt eine neue HttpRequestMessage fuer Gallebex API Aufrufe.
    ''' </summary>
    Private Function CreateRequest(requestBody As String) As HttpRequestMessage
        ' A new message is built per call because an HttpRequestMessage can be sent only once.
        ' SendWithRetryAsync never sends this object itself, only clones of it.
        Dim request As New HttpRequestMessage(HttpMethod.Post, GALLEBEX_API_URL) With {
            .Content = New StringContent(requestBody, Encoding.UTF8, "application/json")
        }
        ' Key and version go on the individual request rather than on the shared client, so
        ' instances with different keys do not overwrite each other's headers.
        request.Headers.Add("x-api-key", _apiKey)
        request.Headers.Add("anthropic-version", GALLEBEX_API_VERSION)
        Return request
    End Function

#End Region

#Region "Request und Response Handling"

    ''' <summary>
    ''' Baut den JSON-Request fuer Gallebex API mit Tool-Definitionen.
    ''' Nutzt Prompt Caching Breakpoints fuer kostenreduzierten Multi-Turn.
    ''' </summary>
    Private Function BuildGallebexToolsRequest(systemPrompt As String, conversationHistory As List(Of ConversationMessage), tools As List(Of AIToolDefinition)) As String
        ' Unlike BuildGallebexRequest, this body never carries a temperature field, and the
        ' history goes through BuildGallebexMessages so tool calls, tool results and structured
        ' content keep their block form.
        Dim request As New JObject()
        request("model") = _model
        request("max_tokens") = _maxTokens

        ' Tool-Definitionen
        If tools IsNot Nothing AndAlso tools.Count > 0 Then
            Dim toolsArray As New JArray()
            For Each tool As AIToolDefinition In tools
                ' A RawDefinition is passed through unchanged and takes precedence over Name,
                ' Description and InputSchema. Otherwise a missing schema becomes an empty object
                ' so input_schema is always present.
                If tool.RawDefinition IsNot Nothing Then
                    toolsArray.Add(tool.RawDefinition)
                Else
                    toolsArray.Add(New JObject From {
                        {"name", tool.Name},
                        {"description", tool.Description},
                        {"input_schema", If(tool.InputSchema, New JObject())}
                    })
                End If
            Next
            ' When tools is null or empty, the tools key is left out of the body entirely.
            request("tools") = toolsArray
        End If

        ' System-Prompt mit cache_control
        If Not String.IsNullOrEmpty(systemPrompt) Then
            ' The prompt is sent as a one-element block array rather than a plain string because
            ' cache_control can only be attached to a content block. This marks the system prompt
            ' as a cacheable prefix.
            request("system") = New JArray From {
                New JObject From {
                    {"type", "text"},
                    {"text", systemPrompt},
                    {"cache_control", New JObject From {{"type", "ephemeral"}}}
                }
            }
        End If

        ' Messages bauen
        Dim messagesArray As JArray = BuildGallebexMessages(conversationHistory)

        ' Cache-Breakpoint auf die LETZTE Message setzen (Multi-Turn Caching)
        ' Dies cached die gesamte Conversation-History bis zu diesem Punkt
        AddCacheBreakpointToLastMessage(messagesArray)

        request("messages") = messagesArray

        Return request.ToString()
    End Function

    ''' <summary>
    ''' Fuegt einen Cache-Breakpoint auf die letzte Message im Array hinzu.
    ''' Dadurch wird die gesamte bisherige Conversation-History gecacht.
    ''' </summary>
    Private Sub AddCacheBreakpointToLastMessage(pMessages As JArray)
        ' An empty history yields an empty messages array with no breakpoint. A non-object last
        ' element is also left untouched below.
        If pMessages Is Nothing OrElse pMessages.Count = 0 Then Exit Sub

        Dim lastMessage As JObject = TryCast(pMessages(pMessages.Count - 1), JObject)
        If lastMessage Is Nothing Then Exit Sub

        Dim cacheControl As New JObject From {{"type", "ephemeral"}}

        ' Wenn content bereits ein Array ist, den letzten Block mit Breakpoint versehen.
        ' Wenn content ein String ist, in ein Array mit Breakpoint umschreiben.
        Dim contentToken As JToken = lastMessage("content")

        ' For array content only the final block gets cache_control. For example, a tool_result
        ' message with three blocks marks the third, and an empty array is left unchanged. Any
        ' other content, including a plain string or null, is rewritten into a single text block,
        ' with null becoming "".
        If TypeOf contentToken Is JArray Then
            Dim contentArray As JArray = CType(contentToken, JArray)
            If contentArray.Count > 0 Then
                Dim lastBlock As JObject = TryCast(contentArray(contentArray.Count - 1), JObject)
                If lastBlock IsNot Nothing Then
                    lastBlock("cache_control") = cacheControl
                End If
            End If
        Else
            ' String-Content in Array-Format umschreiben
            lastMessage("content") = New JArray From {
                New JObject From {
                    {"type", "text"},
                    {"text", If(contentToken?.ToString(), "")},
                    {"cache_control", cacheControl}
                }
            }
        End If
    End Sub

    ''' <summary>
    ''' Baut das Messages-Array fuer den Gallebex-Request.
    ''' Unterstuetzt normale Nachrichten, assistant mit tool_use, und user mit tool_result.
    ''' </summary>
    Private Function BuildGallebexMessages(conversationHistory As List(Of ConversationMessage)) As JArray
        Dim messagesArray As New JArray()

        ' A null history yields an empty array rather than an exception.
        If conversationHistory Is Nothing Then Return messagesArray

        For Each msg As ConversationMessage In conversationHistory
            ' The order of the branches decides the mapping. An assistant message with tool calls
            ' always takes the first branch, so its StructuredContent is ignored. Only messages
            ' matching neither tool branch fall through to structured or plain content.
            If msg.Role = "assistant" AndAlso msg.HasToolCalls Then
                ' Assistant-Message mit tool_use Bloecken
                Dim contentArray As New JArray()

                ' Text-Anteil vorhanden?
                If Not String.IsNullOrEmpty(msg.Content) Then
                    ' Any text part is placed before the tool_use blocks in the same assistant
                    ' message.
                    contentArray.Add(New JObject From {
                        {"type", "text"},
                        {"text", msg.Content}
                    })
                End If

                ' Tool Calls als tool_use Bloecke
                For Each tc As AIToolCall In msg.ToolCalls
                    ' Blank InputJson becomes an empty object. Otherwise JObject.Parse must
                    ' receive a JSON object, and anything else, such as an array or invalid text,
                    ' throws and ends up as a generic error in GetResponseWithToolsAsync.
                    contentArray.Add(New JObject From {
                        {"type", "tool_use"},
                        {"id", tc.Id},
                        {"name", tc.Name},
                        {"input", If(String.IsNullOrWhiteSpace(tc.InputJson), New JObject(), JObject.Parse(tc.InputJson))}
                    })
                Next

                messagesArray.Add(New JObject From {
                    {"role", "assistant"},
                    {"content", contentArray}
                })

            ElseIf msg.Role = "tool" AndAlso msg.HasToolResults Then
                ' Tool-Results als user-Message mit tool_result Bloecken
                Dim contentArray As New JArray()

                ' A "tool" role message is sent with the "user" role, and all results of one
                ' message are grouped into a single user message, one tool_result block each,
                ' linked by ToolCallId.
                For Each tr As AIToolResult In msg.ToolResults
                    ' Null result content is sent as an empty string.
                    Dim toolResultBlock As New JObject From {
                        {"type", "tool_result"},
                        {"tool_use_id", tr.ToolCallId},
                        {"content", If(tr.Content, "")}
                    }
                    ' is_error is added only for failures and is otherwise omitted.
                    If tr.IsError Then
                        toolResultBlock("is_error") = True
                    End If
                    contentArray.Add(toolResultBlock)
                Next

                messagesArray.Add(New JObject From {
                    {"role", "user"},
                    {"content", contentArray}
                })

            ElseIf msg.HasStructuredContent Then
                ' Nachricht mit strukturiertem Content (z.B. multimodale Anhaenge: Bilder, PDFs)
                Dim structMsg As New JObject()
                structMsg("role") = msg.Role
                ' StructuredContent must be the text of a JSON array. A parse failure propagates
                ' to the caller's catch blocks.
                structMsg("content") = JArray.Parse(msg.StructuredContent)
                messagesArray.Add(structMsg)

            Else
                ' Normale Nachricht (System, User, Assistent ohne Tools)
                Dim chatMsg As New JObject()
                ' Role and content are copied verbatim, so a "tool" message without results, or
                ' any other role value, goes out unchanged.
                chatMsg("role") = msg.Role
                chatMsg("content") = msg.Content
                messagesArray.Add(chatMsg)
            End If
        Next

        Return messagesArray
    End Function

    ''' <summary>
    ''' Parst die Gallebex Tools-Response.
    ''' Extrahiert Text- und Tool-Use-Bloecke sowie Token-Usage inklusive Cache-Stats.
    ''' </summary>
    Private Function ParseGallebexToolsResponse(responseContent As String) As AIResponse
        Try
            ' Invalid JSON or a non-object body throws here and is converted by the Catch below
            ' into an error response.
            Dim json As JObject = JObject.Parse(responseContent)
            ' TryCast leaves contentArray as Nothing when content is missing or not an array. The
            ' result is then a successful response with empty text and no tool calls rather than
            ' an error.
            Dim contentArray As JArray = TryCast(json("content"), JArray)

            ' Text und Tool-Calls extrahieren
            Dim textContent As New StringBuilder()
            Dim toolCalls As New List(Of AIToolCall)()

            If contentArray IsNot Nothing Then
                For Each block As JToken In contentArray
                    ' Block types other than text and tool_use are skipped.
                    Dim blockType As String = block("type")?.ToString()

                    If blockType = "text" Then
                        ' Several text blocks are concatenated without any separator.
                        textContent.Append(block("text")?.ToString())

                    ElseIf blockType = "tool_use" Then
                        ' Input is stored as compact JSON text, with "{}" when it is absent. This
                        ' is the form BuildGallebexMessages parses back when the call is replayed
                        ' in the history.
                        toolCalls.Add(New AIToolCall With {
                            .Id = block("id")?.ToString(),
                            .Name = block("name")?.ToString(),
                            .InputJson = If(block("input")?.ToString(Newtonsoft.Json.Formatting.None), "{}")
                        })
                    End If
                Next
            End If

            ' Token-Nutzungsinformationen (inkl. Cache-Stats)
            Dim usage As JToken = json("usage")
            ' A missing usage object or field counts as 0, so a body without usage still parses.
            Dim inputTokens As Integer = If(usage?("input_tokens"), 0)
            Dim outputTokens As Integer = If(usage?("output_tokens"), 0)
            Dim cacheReadTokens As Integer = If(usage?("cache_read_input_tokens"), 0)
            Dim cacheCreationTokens As Integer = If(usage?("cache_creation_input_tokens"), 0)

            ' Model
            Dim model As String = json("model")?.ToString()

            ' Stop-Reason
            Dim stopReason As String = json("stop_reason")?.ToString()

            ' Totals add all input figures. Example: input 100, output 50, cache read 2000, cache
            ' creation 0 gives TokensUsed 2150 and PromptTokens 2100.
            Dim response As New AIResponse With {
                .Content = textContent.ToString(),
                .ToolCalls = toolCalls,
                .StopReason = stopReason,
                .TokensUsed = inputTokens + outputTokens + cacheReadTokens + cacheCreationTokens,
                .PromptTokens = inputTokens + cacheReadTokens + cacheCreationTokens,
                .CompletionTokens = outputTokens,
                .Model = model,
                .IsSuccess = True
            }

            ' Cache & Web-Search Metadaten persistieren
            response.Metadata("cache_read_input_tokens") = cacheReadTokens
            ' Both cache counters are stored even when zero, whereas the web search count below is
            ' stored only when it is positive.
            response.Metadata("cache_creation_input_tokens") = cacheCreationTokens
            ' The nested lookup yields 0 when server_tool_use or its field is absent.
            Dim webSearchRequests As Integer = If(usage?("server_tool_use")?("web_search_requests"), 0)
            If webSearchRequests > 0 Then
                response.Metadata("web_search_requests") = webSearchRequests
            End If

            Return response

        Catch ex As Exception
            ' Any parse failure is returned as a failed AIResponse rather than thrown.
            Return AIResponse.Error($"Fehler beim Parsen der Antwort: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Baut den JSON-Request fuer Gallebex API (ohne Tools).
    ''' </summary>
    Private Function BuildGallebexRequest(systemPrompt As String, conversationHistory As List(Of ConversationMessage), userMessage As String) As String
        ' Builds a text-only body. Each history message is copied as role and content only, with
        ' no tool or structured mapping and no cache breakpoints, and the system prompt is sent as
        ' a plain string.
        Dim request As New JObject()
        request("model") = _model
        request("max_tokens") = _maxTokens

        ' Temperature aus Settings nur senden wenn > 0 (Gallebex-Default: 1.0)
        ' Gallebex verwendet max_tokens statt max_completion_tokens
        Dim config As AIConfig = AIConfig.Instance
        ' Zero or negative temperatures are not sent, so the API default applies in that case. A
        ' configured temperature of exactly 0 therefore never reaches the request.
        If config.Temperature > 0 Then
            request("temperature") = config.Temperature
        End If

        ' System-Prompt
        If Not String.IsNullOrEmpty(systemPrompt) Then
            request("system") = systemPrompt
        End If

        ' Messages-Array aufbauen (ohne System-Prompt)
        Dim messagesArray As New JArray()

        ' Add conversation history if present
        If conversationHistory IsNot Nothing Then
            For Each msg As ConversationMessage In conversationHistory
                Dim chatMsg As New JObject()
                chatMsg("role") = msg.Role
                chatMsg("content") = msg.Content
                messagesArray.Add(chatMsg)
            Next
        End If

        request("messages") = messagesArray
        Return request.ToString()
    End Function

    ''' <summary>
    ''' Parst die Gallebex API Antwort.
    ''' </summary>
    Private Function ParseGallebexResponse(responseContent As String) As AIResponse
        Try
            Dim json As JObject = JObject.Parse(responseContent)
            ' If content is missing, CType yields Nothing and the loop below throws. The Catch
            ' then turns this into an error response instead of an empty success.
            Dim contentArray As JArray = CType(json("content"), JArray)

            ' Content extrahieren (Gallebex kann mehrere Content-Bloecke haben)
            Dim textContent As String = ""
            ' Only text blocks contribute, appended in order with no separator.
            For Each block As JToken In contentArray
                If block("type")?.ToString() = "text" Then
                    textContent &= block("text")?.ToString()
                End If
            Next

            ' Token-Nutzungsinformationen
            Dim usage As JToken = json("usage")
            Dim inputTokens As Integer = If(usage?("input_tokens"), 0)
            Dim outputTokens As Integer = If(usage?("output_tokens"), 0)
            ' Cache counters are not read on this path, so the total is input plus output only.
            Dim totalTokens As Integer = inputTokens + outputTokens

            ' Model
            Dim model As String = json("model")?.ToString()

            ' StopReason, ToolCalls and Metadata are not filled on this path.
            Return New AIResponse With {
                .Content = textContent,
                .TokensUsed = totalTokens,
                .PromptTokens = inputTokens,
                .CompletionTokens = outputTokens,
                .Model = model,
                .IsSuccess = True
            }

        Catch ex As Exception
            Return AIResponse.Error($"Fehler beim Parsen der Antwort: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Parst eine Fehlerantwort.
    ''' </summary>
    Private Function ParseGallebexError(errorContent As String) As String
        Try
            ' For a body like {"error":{"type":"a","message":"b"}} the result is "a: b". A body
            ' without an error object, or one that is not JSON, is returned unchanged.
            Dim json As JObject = JObject.Parse(errorContent)
            Dim errorObj As JToken = json("error")
            If errorObj IsNot Nothing Then
                Dim errorType As String = errorObj("type")?.ToString()
                Dim errorMessage As String = errorObj("message")?.ToString()

                Return $"{errorType}: {errorMessage}"
            End If
        Catch
            ' JSON-Parsing fehlgeschlagen - Original zurueckgeben
        End Try
        Return errorContent
    End Function

    ''' <summary>
    ''' Clones eine HttpRequestMessage fuer Retry-Versuche.
    ''' </summary>
    Private Function CloneRequest(original As HttpRequestMessage) As HttpRequestMessage
        Dim clone As New HttpRequestMessage(original.Method, original.RequestUri)

        ' Headers kopieren
        For Each header In original.Headers
            ' Headers are copied without validation so the x-api-key and version values pass
            ' through exactly as they were added.
            clone.Headers.TryAddWithoutValidation(header.Key, header.Value)
        Next

        ' Content klonen
        If original.Content IsNot Nothing Then
            ' Reads the whole body into bytes, so each retry sends identical content.
            ' ByteArrayContent starts without a Content-Type, which is why the content headers are
            ' copied separately below.
            Dim contentBytes As Byte() = original.Content.ReadAsByteArrayAsync().Result
            clone.Content = New ByteArrayContent(contentBytes)

            ' Content-Headers kopieren
            For Each header In original.Content.Headers
                clone.Content.Headers.TryAddWithoutValidation(header.Key, header.Value)
            Next
        End If

        Return clone
    End Function

#End Region

#Region "IAIService.GetResponseAsync"

    ''' <summary>
    ''' Sendet Nachricht an Gallebex API und wartet auf Antwort.
    ''' </summary>
    Public Async Function GetResponseAsync(
        systemPrompt As String,
        conversationHistory As List(Of ConversationMessage),
        userMessage As String) As Task(Of AIResponse) Implements IAIService.GetResponseAsync

        ' No cancellation token exists on this path. Every exception, including an HttpClient
        ' timeout, becomes a failed AIResponse instead of being thrown.
        Try
            ' Request body erstellen
            Dim requestBody As String = BuildGallebexRequest(systemPrompt, conversationHistory, userMessage)

            ' HttpRequestMessage erstellen und senden
            Dim request As HttpRequestMessage = CreateRequest(requestBody)
            ' Retries happen inside this call, so a non-success response seen below is the last
            ' attempt's.
            Dim response As HttpResponseMessage = Await SendWithRetryAsync(request)

            ' Response lesen
            Dim responseContent As String = Await response.Content.ReadAsStringAsync()

            ' Statuscode pruefen
            If Not response.IsSuccessStatusCode Then
                ' Non-success bodies are condensed by ParseGallebexError, or passed through raw if
                ' they cannot be parsed.
                Dim errorMessage As String = ParseGallebexError(responseContent)
                Return AIResponse.Error($"Gallebex API Fehler: {errorMessage}")
            End If

            ' Response parsen
            Return ParseGallebexResponse(responseContent)

        Catch ex As HttpRequestException
            Return AIResponse.Error($"Netzwerkfehler: {ex.Message}")
        Catch ex As Exception
            Return AIResponse.Error($"Fehler bei der AI-Anfrage: {ex.Message}")
        End Try
    End Function

#End Region

#Region "IAIToolService.GetResponseWithToolsAsync"

    ''' <summary>
    ''' Sendet Nachricht mit Tool-Definitionen an Gallebex API.
    ''' </summary>
    Public Async Function GetResponseWithToolsAsync(
        systemPrompt As String,
        conversationHistory As List(Of ConversationMessage),
        tools As List(Of AIToolDefinition),
        ct As Threading.CancellationToken) As Task(Of AIResponse) Implements IAIToolService.GetResponseWithToolsAsync

        Try
            Dim requestBody As String = BuildGallebexToolsRequest(systemPrompt, conversationHistory, tools)
            Dim request As HttpRequestMessage = CreateRequest(requestBody)
            ' The token cancels both the HTTP sends and the waits between retries. The body read
            ' below does not receive it.
            Dim response As HttpResponseMessage = Await SendWithRetryAsync(request, ct)

            Dim responseContent As String = Await response.Content.ReadAsStringAsync()

            If Not response.IsSuccessStatusCode Then
                Dim errorMessage As String = ParseGallebexError(responseContent)
                Return AIResponse.Error($"Gallebex API Fehler: {errorMessage}")
            End If

            Return ParseGallebexToolsResponse(responseContent)

        Catch ex As OperationCanceledException
            ' An HttpClient timeout raises TaskCanceledException, which derives from
            ' OperationCanceledException. On this path a timeout is therefore rethrown rather than
            ' returned as an error response.
            Throw ' CancellationToken MUSS nach oben propagiert werden
        Catch ex As HttpRequestException
            Return AIResponse.Error($"Netzwerkfehler: {ex.Message}")
        Catch ex As Exception
            Return AIResponse.Error($"Fehler bei der AI-Anfrage: {ex.Message}")
        End Try
    End Function

#End Region

#Region "Verbindungstest"

    ''' <summary>
    ''' Testet die Verbindung zur Gallebex API mit einer minimalen Anfrage.
    ''' </summary>
    Public Async Function TestConnectionAsync() As Task(Of (Boolean, String)) Implements IAIService.TestConnectionAsync
        ' Sends a ten-token request regardless of the configured limit and uses the same retry
        ' path, so a busy service can delay the result by the retry waits. Only a 2xx status
        ' counts as success.
        Try
            ' Minimale Test-Anfrage
            Dim testRequest As New JObject()
            testRequest("model") = _model
            testRequest("max_tokens") = 10

            Dim messagesArray As New JArray()
            Dim msgObj As New JObject()
            msgObj("role") = "user"
            msgObj("content") = "Hi"
            messagesArray.Add(msgObj)
            testRequest("messages") = messagesArray

            Dim request As HttpRequestMessage = CreateRequest(testRequest.ToString())
            Dim response As HttpResponseMessage = Await SendWithRetryAsync(request)

            If response.IsSuccessStatusCode Then
                Return (True, "Verbindung zu Gallebex erfolgreich.")
            End If

            Dim responseContent As String = Await response.Content.ReadAsStringAsync()
            Dim errorMessage As String = ParseGallebexError(responseContent)
            Return (False, $"Verbindung fehlgeschlagen: {errorMessage}")

        Catch ex As Exception
            ' Network errors, timeouts and other exceptions all collapse into a failed tuple with
            ' the exception message.
            Return (False, $"Fehler: {ex.Message}")
        End Try
    End Function

#End Region

#Region "Retry-Logik"

    ''' <summary>
    ''' Sendet Request mit Retry-Logik bei 529 Overloaded Error.
    ''' Exponential Backoff: 1s, 2s
    ''' Unterstuetzt optionalen CancellationToken.
    ''' </summary>
    Private Async Function SendWithRetryAsync(request As HttpRequestMessage, Optional ct As Threading.CancellationToken = Nothing) As Task(Of HttpResponseMessage)
        ' At most three sends. Trace: attempt 1 fails with 503, wait 1000 ms, delay becomes 2000.
        ' Attempt 2 fails, wait 2000 ms. Attempt 3's response is returned whatever its status.
        Dim maxRetries As Integer = 3
        Dim delayMs As Integer = 1000

        For attempt As Integer = 1 To maxRetries

            ' Clone request for retry attempts (original Request cannot be re-sent)
            Dim clonedRequest As HttpRequestMessage = CloneRequest(request)
            ' Each attempt sends a fresh clone, because an HttpRequestMessage can be sent only
            ' once.
            Dim response As HttpResponseMessage = Await _httpClient.SendAsync(clonedRequest, ct)

            If response.IsSuccessStatusCode Then
                Return response
            End If

            ' Pruefen ob retry-faehig
            Dim responseContent As String = Await response.Content.ReadAsStringAsync()
            ' A plain substring test on the body, so any status whose body contains this error
            ' type is treated as retryable.
            Dim isOverloaded As Boolean = responseContent.Contains("overloaded_error")
            ' HTTP 503 and 429 are retried even when the body does not name an overload.
            Dim isRetryableStatus As Boolean = response.StatusCode = Net.HttpStatusCode.ServiceUnavailable OrElse response.StatusCode = CType(429, Net.HttpStatusCode)

            ' Any other failure, such as 400 or 401, is returned after the first attempt. On the
            ' final attempt even a retryable response is returned as is.
            If (isOverloaded OrElse isRetryableStatus) AndAlso attempt < maxRetries Then
                ' Warten vor nachstem Versuch (mit CancellationToken)
                Await Task.Delay(delayMs, ct)
                ' Doubling the delay gives waits of 1000 ms and then 2000 ms before the second and
                ' third attempts.
                delayMs *= 2
                Continue For
            End If

            ' Kein Retry oder letzter Versuch
            Return response
        Next

        ' Fallback: letzten Request senden
        Return Await _httpClient.SendAsync(CloneRequest(request), ct)
    End Function

#End Region

End Class
