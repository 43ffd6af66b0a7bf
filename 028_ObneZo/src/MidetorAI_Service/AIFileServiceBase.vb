' Provides the shared base for AI providers that work with one uploaded file, leaving the HTTP
' requests and the JSON parsing to subclasses. GetResponseAsync builds a JSON body from
' BuildRequestBase plus the conversation history, sends it through SendWithRetryAsync, and turns
' the reply into an AIResponse using the subclass parsers. UploadDataAsync and
' DeleteCurrentFileAsync manage the single provider-side file id kept in _fileId. Any earlier file
' is deleted before a new one is uploaded. Every request goes through one shared static HttpClient
' with a 150-second timeout.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports ObneZo.MidetorAI_Entity

Namespace MidetorAI_Service
    ''' <summary>
    ''' Basis-Klasse für alle FILE-BASED AI-Services.
    ''' 
    ''' Lifecycle:
    '''   1. Service-Init: BuildRequestBase() definiert Grundstruktur
    '''   2. Upload: UploadDataAsync() hängt File einmal an (byte[] + mime type)
    '''   3. Request: BuildRequest() = RequestBase + History
    '''   4. Reset: DeleteCurrentFileAsync() + _fileId = Nothing
    ''' </summary>
    Public MustInherit Class AIFileServiceBase
        Implements IFileAIService


        ' === State ===
        Protected _fileId As String = Nothing
        ''' <summary>
        ''' These provider details come from each subclass. ModelName goes into every request body,
        ''' and ProviderName prefixes API error messages.
        ''' </summary>
        Public MustOverride ReadOnly Property ProviderName As String Implements IAIService.ProviderName
        Public MustOverride ReadOnly Property ModelName As String Implements IAIService.ModelName
        Public MustOverride ReadOnly Property MaxContextTokens As Integer Implements IAIService.MaxContextTokens

        ' === Capabilities ===
        Public ReadOnly Property HasUploadedFile As Boolean Implements IFileAIService.HasUploadedFile
            Get
                ' Both Nothing and an empty string count as no file, matching the checks in
                ' UploadDataAsync and DeleteCurrentFileAsync.
                Return Not String.IsNullOrEmpty(_fileId)
            End Get
        End Property

        Public ReadOnly Property CurrentFileId As String Implements IFileAIService.CurrentFileId
            Get
                Return _fileId
            End Get
        End Property


        ' === Public API ===
        Public MustOverride Function TestConnectionAsync() As Task(Of (Success As Boolean, ErrorMessage As String)) _
            Implements IAIService.TestConnectionAsync

        '''<inheritdoc/>
        Public Async Function GetResponseAsync(systemPrompt As String,
                                               conversationHistory As List(Of ConversationMessage),
                                               userMessage As String) _
            As Task(Of AIResponse) Implements IAIService.GetResponseAsync
            ' Every failure becomes an AIResponse.Error instead of an exception, including bad
            ' StructuredContent JSON from BuildRequest and exceptions from the subclass hooks.
            Try
                Dim requestBody As String = BuildRequest(systemPrompt, conversationHistory, userMessage)
                Dim request As HttpRequestMessage = CreateMessageRequest(requestBody)
                Dim response As HttpResponseMessage = Await SendWithRetryAsync(request)
                Dim responseContent As String = Await response.Content.ReadAsStringAsync()

                ' This status is the one left after SendWithRetryAsync has finished, so a
                ' retriable error such as 429 only arrives here once all three attempts have
                ' failed.
                If Not response.IsSuccessStatusCode Then
                    Dim errorMsg As String = ParseError(responseContent)
                    Return AIResponse.Error($"{ProviderName} Fehler: {errorMsg}")
                End If

                Return ParseResponse(responseContent)

            Catch ex As HttpRequestException
                ' Transport failures are caught before the general Exception handler so they get
                ' their own network message.
                Return AIResponse.Error($"Netzwerkfehler: {ex.Message}")
            Catch ex As Exception
                Return AIResponse.Error($"Fehler bei der AI-Anfrage: {ex.Message}")
            End Try
        End Function

        Public MustOverride Function CreateFileContentBlock(ByVal fileId As String) As JObject Implements IFileAIService.CreateFileContentBlock

        ''' <summary>
        ''' Upload aus rohen Bytes. Der Aufrufer (Bridge) liest die Datei vor dem Aufruf.
        ''' </summary>
        ''' <param name="fileBytes">Rohe Datei-Bytes</param>
        ''' <param name="fileName">Dateiname z.B. "telefonliste.pdf" (wichtig für Content-Type Erkennung)</param>
        ''' <param name="mimeType">MIME-Type z.B. "application/pdf"</param>
        Public Async Function UploadDataAsync(fileBytes() As Byte,
                                              fileName As String,
                                              mimeType As String) _
            As Task(Of (Success As Boolean, ErrorMessage As String)) Implements IFileAIService.UploadDataAsync

            ' Any failure in the block, including a failed JSON parse of the upload reply, ends up
            ' as a (False, message) result instead of a thrown exception.
            Try
                ' Altes File löschen falls vorhanden
                If Not String.IsNullOrEmpty(_fileId) Then
                    ' Delete errors are swallowed by DeleteFileInternalAsync, so the old id is
                    ' cleared even if the provider never removed the file.
                    Await DeleteFileInternalAsync(_fileId)
                    _fileId = Nothing
                End If

                Using formContent As New MultipartFormDataContent()
                    Dim fileContent As New ByteArrayContent(fileBytes)
                    ' The caller's MIME type is used as given. An invalid value makes the
                    ' constructor throw, which the outer Catch turns into an upload error.
                    fileContent.Headers.ContentType = New MediaTypeHeaderValue(mimeType)
                    ' The quotes in Name and FileName are written in by hand, so the header
                    ' carries name="file" and filename="x.pdf" in quoted form.
                    fileContent.Headers.ContentDisposition =
                        New ContentDispositionHeaderValue("form-data") With {
                            .Name = """file""",
                            .FileName = $"""{fileName}"""
                        }
                    formContent.Add(fileContent)

                    ' Provider-spezifischer Request
                    Dim request = CreateUploadRequest(formContent)
                    ' The upload is sent once on the shared client and does not go through
                    ' SendWithRetryAsync.
                    Dim response = Await _httpClient.SendAsync(request)
                    Dim responseContent = Await response.Content.ReadAsStringAsync()

                    If Not response.IsSuccessStatusCode Then
                        Return (False, $"Upload fehlgeschlagen: {ParseError(responseContent)}")
                    End If

                    Dim json = JObject.Parse(responseContent)
                    ' The reply must be a JSON object with a top-level "id". If "id" is missing,
                    ' _fileId becomes Nothing and the next check reports the failure.
                    _fileId = json("id")?.ToString()

                    If String.IsNullOrEmpty(_fileId) Then
                        Return (False, "Upload fehlgeschlagen: Keine file_id erhalten.")
                    End If

                    Return (True, Nothing)
                End Using

            Catch ex As Exception
                Return (False, $"Upload Fehler: {ex.Message}")
            End Try
        End Function

        '''<inheritdoc/>
        Public Async Function DeleteCurrentFileAsync() As Task Implements IFileAIService.DeleteCurrentFileAsync
            ' This does nothing when no file is tracked, so it is safe to call repeatedly.
            If String.IsNullOrEmpty(_fileId) Then Return
            Await DeleteFileInternalAsync(_fileId)
            _fileId = Nothing
        End Function

        ' === Protected Members (Subclass Implementation) ===
        Protected Shared ReadOnly _httpClient As New HttpClient With {
            .Timeout = TimeSpan.FromSeconds(150)
        }

        ''' <summary>
        ''' The request body is the subclass base object plus a "messages" array. An optional system
        ''' entry comes first, followed by the history in its given order.
        ''' </summary>
        Private Function BuildRequest(systemPrompt As String,
                                     conversationHistory As List(Of ConversationMessage),
                                     userMessage As String) _
            As String

            Dim requestBody As JObject = BuildRequestBase(systemPrompt)
            Dim messages As New JArray()

            ' Standard-Nachrichtenliste
            Dim sp As String
            ' "_systemPrompt" is an internal marker key that an overriding BuildRequestBase may
            ' set. It is removed from the body so it is never sent as a field, and its text
            ' becomes the first message with role "system".
            If requestBody.ContainsKey("_systemPrompt") Then
                sp = requestBody("_systemPrompt").ToString()
                requestBody.Remove("_systemPrompt")
                messages.Add(New JObject From {
                    {"role", "system"},
                    {"content", sp}
                })
            End If

            If conversationHistory IsNot Nothing Then
                For Each msg In conversationHistory
                    ' Structured content must be a JSON array string. JArray.Parse throws on
                    ' anything else, and GetResponseAsync reports that as a general error.
                    If msg.HasStructuredContent Then
                        ' Nachricht mit strukturiertem Content
                        messages.Add(New JObject From {
                            {"role", msg.Role},
                            {"content", JArray.Parse(msg.StructuredContent)}
                        })
                    Else
                        ' Normale Nachricht mit Text-Content
                        messages.Add(New JObject From {
                            {"role", msg.Role},
                            {"content", msg.Content}
                        })
                    End If
                Next
            End If

            ' This assignment replaces any "messages" value that BuildRequestBase may have set.
            requestBody("messages") = messages

            Return requestBody.ToString()
        End Function

        ''' <summary>
        ''' Baut das Base-JSON.
        ''' Hier kann jede Subclass Felder setzen, die ALLE Anfragen haben.
        ''' </summary>
        Protected Overridable Function BuildRequestBase(systemPrompt As String) As JObject
            ' The base body holds model, max_tokens and temperature, read from the AIConfig
            ' singleton at the time of each call. Overrides can extend or replace it.
            Dim requestBody As JObject = New JObject() From {
                {"model", ModelName},
                {"max_tokens", AIConfig.Instance.MaxTokensPerRequest},
                {"temperature", AIConfig.Instance.Temperature}
            }

            Return requestBody
        End Function


        ' Klont einen Request (nötig für Retry, da der Stream des Originals
        ' nach dem ersten Senden bereits verbraucht ist).
        Protected Function CloneRequest(original As HttpRequestMessage) As HttpRequestMessage
            ' The clone copies the method, URI, request headers and a buffered copy of the body.
            ' Properties and options of the request are not copied.
            Dim clone As New HttpRequestMessage(original.Method, original.RequestUri)

            For Each header In original.Headers
                clone.Headers.TryAddWithoutValidation(header.Key, header.Value)
            Next

            If original.Content IsNot Nothing Then
                ' The body is read synchronously into a byte array so each retry sends an
                ' identical, fresh copy of the content.
                Dim bytes = original.Content.ReadAsByteArrayAsync().Result
                clone.Content = New ByteArrayContent(bytes)

                For Each header In original.Content.Headers
                    clone.Content.Headers.TryAddWithoutValidation(header.Key, header.Value)
                Next
            End If

            Return clone
        End Function

        ''' <summary>
        ''' Subclasses supply the provider-specific endpoints, auth headers and response formats
        ''' through these hooks.
        ''' </summary>
        Protected MustOverride Function CreateMessageRequest(ByVal jsonBody As String) As HttpRequestMessage
        Protected MustOverride Function CreateUploadRequest(ByVal formContent As MultipartFormDataContent) As HttpRequestMessage
        Protected MustOverride Function CreateDeleteRequest(ByVal fileId As String) As HttpRequestMessage
        Protected MustOverride Function ParseResponse(ByVal responseContent As String) As AIResponse
        Protected MustOverride Function ParseError(ByVal errorContent As String) As String


        ''' <summary>
        ''' Delete failures are ignored entirely. Thrown exceptions are caught, and the HTTP status
        ''' of the delete reply is never checked.
        ''' </summary>
        Private Async Function DeleteFileInternalAsync(ByVal fileId As String) As Task
            Try
                Dim request = CreateDeleteRequest(fileId)
                Await _httpClient.SendAsync(request)
            Catch
                ' Cleanup-Fehler ignorieren
            End Try
        End Function

        ''' <summary>
        ''' The method makes up to three attempts, each sending a fresh clone, with the delay
        ''' doubling between them. For example, attempt 1 fails, it waits 1000 ms, attempt 2 fails,
        ''' it waits 2000 ms, and whatever attempt 3 returns is handed back.
        ''' </summary>
        Protected Async Function SendWithRetryAsync(request As HttpRequestMessage) As Task(Of HttpResponseMessage)
            Dim maxRetries As Integer = 3
            Dim delayMs As Integer = 1000

            For attempt As Integer = 1 To maxRetries
                Dim response = Await _httpClient.SendAsync(CloneRequest(request))

                If response.IsSuccessStatusCode Then
                    Return response
                End If

                ' The error body is read here to look for the overload marker. The caller reads
                ' the content again from the same response object.
                Dim body = Await response.Content.ReadAsStringAsync()

                ' A retry happens only on an "overloaded_error" text in the body, HTTP 503 or HTTP
                ' 429. Any other failure status is returned at once.
                Dim isRetriable As Boolean =
                    body.Contains("overloaded_error") OrElse
                    response.StatusCode = Net.HttpStatusCode.ServiceUnavailable OrElse
                    response.StatusCode = CType(429, Net.HttpStatusCode)

                ' On the last attempt the failed response is returned as is, so the caller can
                ' still parse its error body.
                If Not isRetriable OrElse attempt >= maxRetries Then
                    Return response
                End If

                Await Task.Delay(delayMs)
                delayMs *= 2
            Next

            Return Await _httpClient.SendAsync(CloneRequest(request))
        End Function

    End Class
End Namespace
