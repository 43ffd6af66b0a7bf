' Common contract for AI backends: it exposes provider, model and context-size metadata, produces
' asynchronous replies from a system prompt plus history, and tests connectivity.
Namespace MidetorAI_Service

    Public Interface IAIService
        ReadOnly Property ProviderName As String
        ReadOnly Property ModelName As String
        ReadOnly Property MaxContextTokens As Integer
        Function GetResponseAsync(systemPrompt As String, conversationHistory As List(Of ObneZo.MidetorAI_Entity.ConversationMessage), userMessage As String) As Task(Of AIResponse)
        ''' <summary>
        ''' On failure the tuple reports Success False and carries an ErrorMessage.
        ''' </summary>
        Function TestConnectionAsync() As Task(Of (Success As Boolean, ErrorMessage As String))
    End Interface

End Namespace
