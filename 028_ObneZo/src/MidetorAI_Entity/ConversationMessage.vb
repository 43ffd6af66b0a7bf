' Models one conversation-history entry, with optional structured text, tool calls and tool
' results, plus two small EventArgs types that carry a token count or an action string.
Namespace MidetorAI_Entity

    ''' <summary>
    ''' Reprezentuje jeden message v conversation history
    ''' </summary>
    Public Class ConversationMessage
        ''' <summary>
        ''' Rola: "user" alebo "assistant"
        ''' </summary>
        Public Property Role As String

        ''' <summary>
        ''' Obsah message
        ''' </summary>
        Public Property Content As String
        ''' <summary>
        ''' HasStructuredContent treats both Nothing and "" as having no structured content.
        ''' </summary>
        Public Property StructuredContent As String

        ''' <summary>
        ''' Timestamp kedy message bol vytvorený (pre debugging)
        ''' </summary>
        Public Property Timestamp As Date

        ''' <summary>
        ''' Počet tokens použitých (nullable, vyplní sa z response.Usage, len pre assistant messages)
        ''' </summary>
        Public Property TokensUsed As Integer?


        ' ===== Phase 3 – Tool Calling =====
        Public Property ToolCalls As List(Of AIToolCall)
        ''' <summary>
        ''' Neither constructor creates these lists, so they stay Nothing until assigned; the Has…
        ''' properties below guard against that.
        ''' </summary>
        Public Property ToolResults As List(Of AIToolResult)

        ' ************************************************************************************************
        ' Conversation 
        ' ************************************************************************************************
        Public Sub New()
            ' Role and Content stay Nothing here; only Timestamp is set, from local time.
            Timestamp = Date.Now
        End Sub

        ''' <summary>
        ''' Role is stored as given; nothing here checks it against "user" or "assistant".
        ''' </summary>
        Public Sub New(role As String, content As String)
            Me.Role = role
            Me.Content = content
            Me.Timestamp = Date.Now
        End Sub

        Public ReadOnly Property HasStructuredContent As Boolean
            Get
                Return Not String.IsNullOrEmpty(StructuredContent)
            End Get
        End Property

        Public ReadOnly Property HasToolCalls As Boolean
            Get
                ' Both a missing list and an empty list count as having no tool calls.
                Return ToolCalls IsNot Nothing AndAlso ToolCalls.Count > 0
            End Get
        End Property

        Public ReadOnly Property HasToolResults As Boolean
            Get
                ' Same rule for results: Nothing or zero entries gives False.
                Return ToolResults IsNot Nothing AndAlso ToolResults.Count > 0
            End Get
        End Property

    End Class


    Public Class TokenUsageEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Settable after construction, so a handler can change the value seen by later handlers of
        ''' the same event.
        ''' </summary>
        Public Property TokensUsed As Integer

        Public Sub New(tokens As Integer)
            Me.TokensUsed = tokens
        End Sub
    End Class

    Public Class PromptProcessingEventArgs
        Inherits EventArgs

        Public Property Action As String

        Public Sub New(actionType As String)

            ' The action string is passed through unchanged, with no check on its value.
            Me.Action = actionType
        End Sub
    End Class


End Namespace
