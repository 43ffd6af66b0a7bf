' Runs a tool-calling loop against an AI service. Each iteration trims the caller's history,
' requests a response, and if the model asks for tools, appends the assistant message, executes
' every call through the registry and appends one combined tool message. The loop ends on a failed
' response or one without tool calls, and token counts of successful responses are summed across
' iterations. Once the iteration cap is reached, a last request is sent on a copy of the history
' with an added instruction to answer without tools. Tool progress is reported through the two
' events.
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service
Imports MidetorLocCore
Imports LanviVo

Public Class C_AI_Agent

  Public Event ToolCallStarted(pToolName As String)
  Public Event ToolCallCompleted(pToolName As String, pIsSuccess As Boolean, pDurationMs As Long)

  Private ReadOnly m_Service As IAIToolService

  ''' <summary>
  ''' Used only for the request after the loop, appended to a copy so the caller's history never
  ''' keeps it.
  ''' </summary>
  Private Const FINAL_TURN_INSTRUCTION As String = "Das Kontingent an Arbeitsschritten ist aufgebraucht. " &
    "Rufe KEIN weiteres Werkzeug mehr auf, sondern beantworte die Frage jetzt abschließend mit den Daten, " &
    "die du bereits hast. Wenn etwas fehlt oder unsicher ist, sage das kurz in einem Satz. " &
    "Wenn ein PDF gewünscht war, weise darauf hin, dass es beim nächsten Versuch erstellt werden kann."

  ''' <summary>
  ''' Shared by all instances; supplies the error text returned when the final request yields no
  ''' usable answer.
  ''' </summary>
  Private Shared ReadOnly ColString As Collection = C_Loc.LoadColString(0, "5344", "")

  Public Sub New(pService As IAIToolService)
    m_Service = pService
  End Sub

  ''' <summary>
  ''' Trimmt den History-Verlauf bei langen Konversationen, damit der Request nicht
  ''' das Kontextlimit überschreitet. Behält System-Prompt (nicht im History) und
  ''' entfernt die ältesten Nachrichten samt folgender Tool-Nachrichten, bis das Budget passt.
  ''' </summary>
  Private Sub TrimHistoryIfNeeded(pHistory As List(Of ConversationMessage), pMaxContextTokens As Integer)
    ' Histories of two or fewer messages are left alone, and both loops stop at two, so the last
    ' two messages always survive.
    If pHistory Is Nothing OrElse pHistory.Count <= 2 Then Exit Sub
    ' Assumes about 4 characters per token with a 0.8 margin, e.g. 8000 tokens gives 8000*4*8\10 =
    ' 25600 characters.
    Dim lBudgetChars As Long = (CLng(pMaxContextTokens) * 4 * 8) \ 10
    Dim lTotalChars As Long = pHistory.Sum(Function(m) CLng(EstimateChars(m)))

    While lTotalChars > lBudgetChars AndAlso pHistory.Count > 2
      lTotalChars -= EstimateChars(pHistory(0))
      pHistory.RemoveAt(0)
      ' Drops any tool messages left at the front, so the history does not begin with tool results
      ' unless only two messages remain.
      While pHistory.Count > 2 AndAlso pHistory(0).Role = "tool"
        lTotalChars -= EstimateChars(pHistory(0))
        pHistory.RemoveAt(0)
      End While
    End While
  End Sub

  ''' <summary>
  ''' Null strings count as zero; only content, structured content, tool call names, input JSON and
  ''' tool result content are summed.
  ''' </summary>
  Private Function EstimateChars(pMsg As ConversationMessage) As Integer
    Dim lChars As Integer = (If(pMsg.Content?.Length, 0)) + (If(pMsg.StructuredContent?.Length, 0))
    If pMsg.HasToolCalls Then
      For Each lCall As AIToolCall In pMsg.ToolCalls
        lChars += (If(lCall.InputJson?.Length, 0)) + (If(lCall.Name?.Length, 0))
      Next
    End If
    If pMsg.HasToolResults Then
      For Each lResult As AIToolResult In pMsg.ToolResults
        lChars += If(lResult.Content?.Length, 0)
      Next
    End If
    Return lChars
  End Function

  Public Async Function RunAsync(pSystemPrompt As String,
                                  pHistory As List(Of ConversationMessage),
                                  pTools As C_AI_ToolRegistry,
                                  pCt As Threading.CancellationToken) As Task(Of AIResponse)

    ' Values of zero or less fall back to 20, and larger ones are capped at 40.
    Dim lMaxIterations As Integer = C_Optionen.GetNumber("AI_TOOLS_MAX_ITERATIONS")
    If lMaxIterations <= 0 Then lMaxIterations = 20
    If lMaxIterations > 40 Then lMaxIterations = 40

    Dim lToolDefs As List(Of AIToolDefinition) = pTools.GetDefinitions()
    Dim lTotalPromptTokens As Integer = 0
    Dim lTotalCompletionTokens As Integer = 0

    For lIter As Integer = 1 To lMaxIterations

      pCt.ThrowIfCancellationRequested()

      ' Runs before every request because the previous iteration's tool results grow the history.
      TrimHistoryIfNeeded(pHistory, m_Service.MaxContextTokens)

      Dim lResponse As AIResponse = Await m_Service.GetResponseWithToolsAsync(pSystemPrompt, pHistory, lToolDefs, pCt)

      ' A failure is returned as the service produced it, without the summed token counts.
      If Not lResponse.IsSuccess Then Return lResponse

      lTotalPromptTokens += lResponse.PromptTokens
      lTotalCompletionTokens += lResponse.CompletionTokens

      If Not lResponse.HasToolCalls Then
        lResponse.PromptTokens = lTotalPromptTokens
        lResponse.CompletionTokens = lTotalCompletionTokens
        lResponse.TokensUsed = lTotalPromptTokens + lTotalCompletionTokens
        Return lResponse
      End If

      Dim lAssistantMsg As New ConversationMessage("assistant", If(lResponse.Content, ""))
      lAssistantMsg.ToolCalls = lResponse.ToolCalls
      pHistory.Add(lAssistantMsg)

      Dim lToolResults As New List(Of AIToolResult)()
      ' Calls run one after another in the model's order. Cancellation is checked before each, and
      ' success reported to listeners means the result is not flagged as an error.
      For Each lCall As AIToolCall In lResponse.ToolCalls
        pCt.ThrowIfCancellationRequested()
        RaiseEvent ToolCallStarted(lCall.Name)
        Dim lSw As Stopwatch = Stopwatch.StartNew()
        Dim lResult As AIToolResult = Await pTools.ExecuteAsync(lCall, pCt)
        lSw.Stop()
        RaiseEvent ToolCallCompleted(lCall.Name, Not lResult.IsError, lSw.ElapsedMilliseconds)
        lToolResults.Add(lResult)
      Next

      Dim lToolResultMsg As New ConversationMessage("tool", "")
      lToolResultMsg.ToolResults = lToolResults
      pHistory.Add(lToolResultMsg)
    Next

    Dim lFinalHistory As New List(Of ConversationMessage)(pHistory)
    lFinalHistory.Add(New ConversationMessage("user", FINAL_TURN_INSTRUCTION))

    ' Tool definitions are still sent, so the model may request tools, which is rejected below.
    Dim lFinal As AIResponse = Await m_Service.GetResponseWithToolsAsync(pSystemPrompt, lFinalHistory, lToolDefs, pCt)
    If lFinal.IsSuccess Then
      lTotalPromptTokens += lFinal.PromptTokens
      lTotalCompletionTokens += lFinal.CompletionTokens
    End If

    Dim lReturnFinal As AIResponse
    ' Anything but a successful, tool-free, non-blank reply becomes the localized error, which
    ' still carries the totals; a failed final request adds no tokens.
    If lFinal.IsSuccess AndAlso Not lFinal.HasToolCalls AndAlso Not String.IsNullOrWhiteSpace(lFinal.Content) Then
      lReturnFinal = lFinal
    Else
      lReturnFinal = AIResponse.Error(CStr(ColString.Item("5344")))
    End If

    lReturnFinal.PromptTokens = lTotalPromptTokens
    lReturnFinal.CompletionTokens = lTotalCompletionTokens
    lReturnFinal.TokensUsed = lTotalPromptTokens + lTotalCompletionTokens
    Return lReturnFinal
  End Function

End Class
