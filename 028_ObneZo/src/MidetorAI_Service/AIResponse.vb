' Provider-neutral result of an AI call: text content, token counts, model, success flag with
' error message, free-form metadata, tool calls and stop reason. The Success and Error factories
' set only the basic fields, so ToolCalls stays Nothing unless a provider fills it.
Imports ObneZo.WfpAI_Entity

Namespace MidetorAI_Service

    ''' <summary>
    ''' Einheitliche Antwortstruktur aller KI-Provider.
    ''' </summary>
    Public Class AIResponse
        Public Property Content As String
        Public Property TokensUsed As Integer
        Public Property PromptTokens As Integer
        Public Property CompletionTokens As Integer
        Public Property Model As String
        Public Property IsSuccess As Boolean
        Public Property ErrorMessage As String
        Public Property Metadata As New Dictionary(Of String, Object)
        ''' <summary>Werkzeug-Aufrufe des Modells (leer, wenn keine vorliegen).</summary>
        Public Property ToolCalls As List(Of AIToolCall)
        ''' <summary>Grund des Nachrichten-Endes, z.B. Gallebex stop_reason ("end_turn", "tool_use").</summary>
        Public Property StopReason As String
        ''' <summary>True, wenn das Modell ein Werkzeug aufrufen möchte.</summary>
        Public ReadOnly Property HasToolCalls As Boolean
            Get
                ' Checking for Nothing first lets callers test for tool calls without a null check
                ' of their own.
                Return ToolCalls IsNot Nothing AndAlso ToolCalls.Count > 0
            End Get
        End Property

        Public Shared Function Success(content As String, tokensUsed As Integer, model As String) As AIResponse
            ' PromptTokens and CompletionTokens stay zero here; only the total is set.
            Return New AIResponse With {.Content = content, .TokensUsed = tokensUsed, .Model = model, .IsSuccess = True}
        End Function

        Public Shared Function [Error](errorMessage As String) As AIResponse
            Return New AIResponse With {.IsSuccess = False, .ErrorMessage = errorMessage}
        End Function
    End Class


End Namespace
