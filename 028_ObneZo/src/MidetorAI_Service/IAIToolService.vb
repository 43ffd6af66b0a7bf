' Extends IAIService with a tool-aware reply call, so callers can check for this interface before
' offering tool definitions.
Imports System.Threading

Namespace MidetorAI_Service

    ''' <summary>
    ''' Opt-in Interface fuer Provider, die Function-Calling unterstuetzen.
    ''' </summary>
    Public Interface IAIToolService : Inherits IAIService

        ''' <summary>
        ''' Unlike GetResponseAsync, this takes no separate user-message argument, and it accepts a
        ''' CancellationToken to abort the call.
        ''' </summary>
        Function GetResponseWithToolsAsync(systemPrompt As String,
                                           conversationHistory As List(Of ObneZo.MidetorAI_Entity.ConversationMessage),
                                           tools As List(Of ObneZo.MidetorAI_Entity.AIToolDefinition),
                                           ct As CancellationToken) As Task(Of AIResponse)

    End Interface

End Namespace
