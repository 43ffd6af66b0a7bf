' Provider-independent shapes for tool calling. AIToolDefinition describes a tool offered to the
' model, AIToolCall is a call the model returns, and AIToolResult is the answer sent back. JSON is
' held as JObject for definitions but as plain strings for call input and result content.
Imports Newtonsoft.Json.Linq

Namespace MidetorAI_Entity


    ' ************************************************************************************************
    '     Phase 3 – Tool Calling
    ' ************************************************************************************************

    ''' <summary>
    ''' Popis MCP toolu pre AI (formát nezávislý od providera)
    ''' </summary>
    Public Class AIToolDefinition
        Public Property Name As String
        Public Property Description As String
        Public Property InputSchema As JObject
        ''' <summary>
        ''' No constructor sets RawDefinition, so it is Nothing unless assigned.
        ''' </summary>
        Public Property RawDefinition As JObject

        Public Sub New()
        End Sub

        Public Sub New(name As String, description As String, inputSchema As JObject)
            Me.Name = name
            Me.Description = description
            Me.InputSchema = inputSchema
        End Sub
    End Class

    ''' <summary>
    ''' Tool call vrátený AI providerom
    ''' </summary>
    Public Class AIToolCall
        Public Sub New()
        End Sub
        Public Property Id As String
        Public Property Name As String
        ''' <summary>
        ''' The arguments are kept as unparsed JSON text, and nothing here validates them against
        ''' the tool's InputSchema.
        ''' </summary>
        Public Property InputJson As String
    End Class

    ''' <summary>
    ''' Výsledok tool callu ktorý vraciame späť AI
    ''' </summary>
    Public Class AIToolResult
        ''' <summary>
        ''' Nothing here ties this to an AIToolCall.Id; the pairing is left to the code that builds
        ''' the result.
        ''' </summary>
        Public Property ToolCallId As String
        Public Property Content As String
        Public Property IsError As Boolean

        Public Sub New()
        End Sub

        ''' <summary>
        ''' isError defaults to False, so a two-argument call records a successful result.
        ''' </summary>
        Public Sub New(toolCallId As String, content As String, Optional isError As Boolean = False)
            Me.ToolCallId = toolCallId
            Me.Content = content
            Me.IsError = isError
        End Sub
    End Class

End Namespace
