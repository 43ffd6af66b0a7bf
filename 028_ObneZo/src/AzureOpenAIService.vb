' Wraps an Azure OpenAI chat deployment behind the project's AI service interfaces. The endpoint,
' key, deployment, token figures and API version are read once from the shared AIConfig singleton
' when the object is built. That constructor builds one AzureOpenAIClient, and each request method
' asks it for a chat client per call. GetResponseAsync sends only user and assistant text, while
' GetResponseWithToolsAsync uses BuildSdkMessages to replay earlier tool calls and results, and
' returns any new tool calls to its caller. Failures come back as error responses or failed tuples
' rather than exceptions, except cancellation in the tool path.
#Region "Imports"

Option Strict On
Option Explicit On

Imports System.ClientModel
Imports Azure
Imports Azure.AI.OpenAI
Imports OpenAI.Chat

#End Region

''' <summary>
''' Azure OpenAI Provider
''' Unterstützt Function Calling über die OpenAI SDK
''' Optional: AzureApiVersion (z.B. "2024-08-01-preview", "2025-04-01-preview")
''' </summary>
Public Class AzureOpenAIService
    Implements WfpAI_Service.IAIService
    Implements WfpAI_Service.IAIToolService

#Region "Private Fields"

    ''' <summary>
    ''' Created once in the constructor and reused by every request, so endpoint, key and API
    ''' version cannot change for the lifetime of this instance.
    ''' </summary>
    Private ReadOnly _client As AzureOpenAIClient
    Private ReadOnly _deploymentName As String
    Private ReadOnly _endpoint As String
    ''' <summary>
    ''' Only reported through MaxContextTokens; the request limits come from a fixed 4000 in
    ''' GetResponseAsync and from MaxTokensPerRequest in the tool path.
    ''' </summary>
    Private ReadOnly _maxTokens As Integer
    Private ReadOnly _apiVersion As String

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Nothing here is guarded, so a null or malformed endpoint makes New Uri throw out of the
    ''' constructor instead of yielding an error response later.
    ''' </summary>
    Public Sub New()
        Dim cfg = WfpAI_Service.AIConfig.Instance

        _endpoint = cfg.AzureOpenAIEndpoint
        _deploymentName = cfg.AzureDeploymentName
        _maxTokens = cfg.MaxContextTokens
        _apiVersion = cfg.AzureApiVersion

        Dim credential As New AzureKeyCredential(cfg.AzureOpenAIKey)
        Dim clientOptions As AzureOpenAIClientOptions = Nothing

        ' API-Version konfigurieren, falls gesetzt
        If Not String.IsNullOrEmpty(_apiVersion) Then
            ' An unrecognized version string gives Nothing and falls through to default options,
            ' so a typo silently selects the SDK's default API version rather than failing.
            Dim serviceVersion = ParseApiVersion(_apiVersion)
            If serviceVersion.HasValue Then
                clientOptions = New AzureOpenAIClientOptions(serviceVersion.Value)
            Else
                ' Fallback wenn Version nicht erkannt
                clientOptions = New AzureOpenAIClientOptions()
            End If
        Else
            ' Client-Optionen mit Timeout (Standard-API-Version)
            clientOptions = New AzureOpenAIClientOptions()
        End If

        ' Network-Timeout auf 150 Sekunden setzen (Standard: 100s)
        clientOptions.NetworkTimeout = TimeSpan.FromSeconds(150)

        ' The options object is always non-null at this point, because every branch above assigns
        ' one.
        _client = New AzureOpenAIClient(New Uri(_endpoint), credential, clientOptions)
    End Sub

    ''' <summary>
    ''' Parst einen API-Version-String in die entsprechende ServiceVersion
    ''' </summary>
    Private Function ParseApiVersion(apiVersionString As String) As AzureOpenAIClientOptions.ServiceVersion?
        ' Trimming and lower-casing let " 2024-08-01-Preview " match the "2024-08-01-preview"
        ' case, since every label below is written in lower case.
        Select Case apiVersionString.Trim().ToLowerInvariant()
            Case "2024-06-01"
                Return AzureOpenAIClientOptions.ServiceVersion.V2024_06_01
            Case "2024-08-01-preview"
                Return AzureOpenAIClientOptions.ServiceVersion.V2024_08_01_Preview
            Case "2024-09-01-preview"
                Return AzureOpenAIClientOptions.ServiceVersion.V2024_09_01_Preview
            Case "2024-10-01-preview"
                Return AzureOpenAIClientOptions.ServiceVersion.V2024_10_01_Preview
            Case "2024-10-21"
                Return AzureOpenAIClientOptions.ServiceVersion.V2024_10_21
            Case "2024-12-01-preview"
                Return AzureOpenAIClientOptions.ServiceVersion.V2024_12_01_Preview
            Case "2025-01-01-preview"
                Return AzureOpenAIClientOptions.ServiceVersion.V2025_01_01_Preview
            Case "2025-03-01-preview"
                Return AzureOpenAIClientOptions.ServiceVersion.V2025_03_01_Preview
            Case "2025-04-01-preview"
                Return AzureOpenAIClientOptions.ServiceVersion.V2025_04_01_Preview
            ' Nothing (an empty nullable) signals "unknown" to the constructor, which then keeps
            ' the SDK default.
            Case Else
                Return Nothing
        End Select
    End Function

#End Region

#Region "IAIService Implementation"

    Public ReadOnly Property ProviderName As String Implements WfpAI_Service.IAIService.ProviderName
        Get
            Return "Azure OpenAI"
        End Get
    End Property

    Public ReadOnly Property ModelName As String Implements WfpAI_Service.IAIService.ModelName
        Get
            ' Reports the deployment name, which need not equal the model that answers; responses
            ' carry completion.Model separately.
            Return _deploymentName
        End Get
    End Property

    Public ReadOnly Property MaxContextTokens As Integer Implements WfpAI_Service.IAIService.MaxContextTokens
        Get
            Return _maxTokens
        End Get
    End Property

#End Region

#Region "SDK-Nachrichten konvertieren"

    ''' <summary>
    ''' Konvertiert ObneZo Conversation-Listen in SDK ChatMessage-Liste.
    ''' Unterstützt assistant-Nachrichten mit ToolCalls und tool-Nachrichten mit ToolResults.
    ''' </summary>
    Private Function BuildSdkMessages(systemPrompt As String,
                                       conversationHistory As List(Of WfpAI_Entity.ConversationMessage)) As List(Of ChatMessage)
        Dim messages As New List(Of ChatMessage)

        If Not String.IsNullOrEmpty(systemPrompt) Then
            messages.Add(ChatMessage.CreateSystemMessage(systemPrompt))
        End If

        If conversationHistory IsNot Nothing Then
            For Each msg In conversationHistory
                ' Tool calls are rebuilt with their original ids, because the tool result messages
                ' that follow refer to those ids and the API expects each tool message to answer a
                ' preceding assistant tool call.
                If msg.Role = "assistant" AndAlso msg.HasToolCalls Then
                    ' Assistant-Nachricht mit ToolCalls
                    Dim toolCalls As New List(Of ChatToolCall)
                    For Each tc In msg.ToolCalls
                        toolCalls.Add(ChatToolCall.CreateFunctionToolCall(
                            tc.Id, tc.Name, BinaryData.FromString(If(tc.InputJson, "{}"))))
                    Next
                    Dim assistantMsg As New AssistantChatMessage(toolCalls)
                    If Not String.IsNullOrEmpty(msg.Content) Then
                        ' Any accompanying text is added as an extra content part after the tool
                        ' calls are set.
                        assistantMsg.Content.Add(ChatMessageContentPart.CreateTextPart(msg.Content))
                    End If
                    messages.Add(assistantMsg)

                ElseIf msg.Role = "tool" AndAlso msg.HasToolResults Then
                    ' Tool-Result-Nachrichten (ein separater Eintrag pro Ergebnis)
                    For Each result In msg.ToolResults
                        ' One SDK message per result: a stored tool message holding two results
                        ' becomes two ToolChatMessage entries, each keyed by its ToolCallId, with
                        ' null content sent as an empty string.
                        messages.Add(New ToolChatMessage(result.ToolCallId, If(result.Content, "")))
                    Next

                ElseIf msg.Role = "user" Then
                    ' Role matching is exact and case-sensitive; any other role, and any tool
                    ' message without results, is dropped without notice.
                    messages.Add(ChatMessage.CreateUserMessage(msg.Content))
                ElseIf msg.Role = "assistant" Then
                    messages.Add(ChatMessage.CreateAssistantMessage(msg.Content))
                End If
            Next
        End If

        Return messages
    End Function

#End Region

#Region "GetResponseAsync"

    Public Async Function GetResponseAsync(systemPrompt As String,
                                            conversationHistory As List(Of WfpAI_Entity.ConversationMessage),
                                            userMessage As String) As Task(Of WfpAI_Service.AIResponse) Implements WfpAI_Service.IAIService.GetResponseAsync
        Try
            Dim chatClient = _client.GetChatClient(_deploymentName)

            Dim messages As New List(Of ChatMessage)

            If Not String.IsNullOrEmpty(systemPrompt) Then
                messages.Add(ChatMessage.CreateSystemMessage(systemPrompt))
            End If

            ' Only plain user and assistant text is forwarded here; tool calls and tool results in
            ' the history are skipped, unlike in BuildSdkMessages.
            If conversationHistory IsNot Nothing Then
                For Each msg In conversationHistory
                    If msg.Role = "user" Then
                        messages.Add(ChatMessage.CreateUserMessage(msg.Content))
                    ElseIf msg.Role = "assistant" Then
                        messages.Add(ChatMessage.CreateAssistantMessage(msg.Content))
                    End If
                Next
            End If

            ' Chat-Optionen mit max_completion_tokens (neuer Standard, ersetzt max_tokens)
            Dim chatOptions As New ChatCompletionOptions()
            ' The property is looked up by reflection, so if the referenced SDK lacks
            ' MaxCompletionTokenCount no limit is set and the call still proceeds.
            Dim maxTokensProp = chatOptions.GetType().GetProperty("MaxCompletionTokenCount")
            If maxTokensProp IsNot Nothing Then
                maxTokensProp.SetValue(chatOptions, 4000)
            End If

            Dim result As ClientResult(Of ChatCompletion) =
                Await chatClient.CompleteChatAsync(messages, chatOptions)

            Dim completion As ChatCompletion = result.Value
            ' Assumes at least one content part; an empty Content list makes this index throw,
            ' which the general handler below turns into an error response.
            Dim responseText As String = completion.Content(0).Text

            Return New WfpAI_Service.AIResponse() With {
                .Content = responseText,
                .TokensUsed = completion.Usage.TotalTokenCount,
                .PromptTokens = completion.Usage.InputTokenCount,
                .CompletionTokens = completion.Usage.OutputTokenCount,
                .Model = completion.Model,
                .IsSuccess = True
            }

        Catch ex As Azure.RequestFailedException
            ' The more specific Azure exception is caught first so its message gets the
            ' provider-specific prefix.
            Return WfpAI_Service.AIResponse.Error($"Azure OpenAI Fehler: {ex.Message}")
        Catch ex As Exception
            Return WfpAI_Service.AIResponse.Error($"Fehler bei der AI-Anfrage: {ex.Message}")
        End Try
    End Function

#End Region

#Region "IAIToolService - GetResponseWithToolsAsync"

    Public Async Function GetResponseWithToolsAsync(
        systemPrompt As String,
        conversationHistory As List(Of WfpAI_Entity.ConversationMessage),
        tools As List(Of WfpAI_Entity.AIToolDefinition),
        ct As Threading.CancellationToken) As Task(Of WfpAI_Service.AIResponse) Implements WfpAI_Service.IAIToolService.GetResponseWithToolsAsync

        Try
            Dim chatClient = _client.GetChatClient(_deploymentName)

            ' Nachrichten konvertieren
            Dim messages = BuildSdkMessages(systemPrompt, conversationHistory)

            ' Optionen mit max_completion_tokens und Tool-Definitionen
            Dim chatOptions As New ChatCompletionOptions()

            ' max_completion_tokens setzen (ersetzt max_tokens für neuere API-Versionen)
            Dim maxTokensProp = chatOptions.GetType().GetProperty("MaxCompletionTokenCount")
            If maxTokensProp IsNot Nothing Then
                ' Unlike GetResponseAsync, the limit here comes from configuration rather than a
                ' fixed 4000.
                maxTokensProp.SetValue(chatOptions, WfpAI_Service.AIConfig.Instance.MaxTokensPerRequest)
            End If

            ' Tool-Definitionen hinzufügen
            If tools IsNot Nothing Then
                For Each t In tools
                    ' A tool without an input schema is declared with "{}" as its parameter
                    ' schema.
                    chatOptions.Tools.Add(ChatTool.CreateFunctionTool(
                        t.Name, t.Description, BinaryData.FromString(If(t.InputSchema?.ToString(), "{}"))))
                Next
            End If

            Dim result As ClientResult(Of ChatCompletion) =
                Await chatClient.CompleteChatAsync(messages, chatOptions, ct)

            Dim completion As ChatCompletion = result.Value

            ' ToolCalls extrahieren
            Dim toolCalls As New List(Of WfpAI_Entity.AIToolCall)
            ' Every returned tool call is mapped to the project's own type, with null arguments
            ' replaced by "{}" as when sending.
            If completion.ToolCalls IsNot Nothing Then
                For Each tc In completion.ToolCalls
                    toolCalls.Add(New WfpAI_Entity.AIToolCall With {
                        .Id = tc.Id,
                        .Name = tc.FunctionName,
                        .InputJson = If(tc.FunctionArguments?.ToString(), "{}")
                    })
                Next
            End If

            ' Text-Inhalt extrahieren (kann bei ToolCall-Antwort leer sein)
            Dim textContent As String = ""
            ' A response that only requests tools may carry no text parts, so the index is guarded
            ' here, unlike in GetResponseAsync.
            If completion.Content IsNot Nothing AndAlso completion.Content.Count > 0 Then
                textContent = completion.Content(0).Text
            End If

            Return New WfpAI_Service.AIResponse() With {
                .Content = textContent,
                .ToolCalls = toolCalls,
                .StopReason = completion.FinishReason.ToString(),
                .TokensUsed = completion.Usage.TotalTokenCount,
                .PromptTokens = completion.Usage.InputTokenCount,
                .CompletionTokens = completion.Usage.OutputTokenCount,
                .Model = completion.Model,
                .IsSuccess = True
            }

        Catch ex As OperationCanceledException
            ' Rethrown before the general Exception handler can catch it, so cancellation reaches
            ' the caller instead of becoming an error response.
            Throw
        Catch ex As Azure.RequestFailedException
            Return WfpAI_Service.AIResponse.Error($"Azure OpenAI Fehler: {ex.Message}")
        Catch ex As Exception
            Return WfpAI_Service.AIResponse.Error($"Fehler bei der AI-Anfrage: {ex.Message}")
        End Try
    End Function

#End Region

#Region "TestConnectionAsync"

    Public Async Function TestConnectionAsync() As Task(Of (Success As Boolean, ErrorMessage As String)) _
        Implements WfpAI_Service.IAIService.TestConnectionAsync
        Try
            Dim chatClient = _client.GetChatClient(_deploymentName)

            ' Einfache Test-Anfrage
            Dim messages As New List(Of ChatMessage) From {
                ChatMessage.CreateUserMessage("Test")
            }

            ' Uses default options with no token limit; the reply is not inspected, so any
            ' completion that does not throw counts as a working connection.
            Dim result As ClientResult(Of ChatCompletion) =
                Await chatClient.CompleteChatAsync(messages)

            Return (True, "Verbindung erfolgreich.")

        Catch ex As Azure.RequestFailedException
            ' Failures are reported through the tuple rather than thrown, so callers only need to
            ' check Success and show ErrorMessage.
            Return (False, $"Verbindung fehlgeschlagen: {ex.Message}")
        Catch ex As Exception
            Return (False, $"Fehler: {ex.Message}")
        End Try
    End Function

#End Region

End Class
