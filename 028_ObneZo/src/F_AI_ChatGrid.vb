' Shows a modal dialog with an AI chat that changes a caller-supplied grid view through tool
' calls, and reports whether any response carried a tool call. Run stores the grid, localizes and
' positions the form, starts the chat host, calls Init, then blocks in ShowDialog until the form
' closes. Init loads the system prompt, temperature and prompt suggestions, hooks the response
' handler and registers a tools context that targets the grid. The response handler sets
' bolChange, which Run returns, and FormClosing unregisters and disposes the context.
Imports DevExpress.AIIntegration
Imports DevExpress.AIIntegration.Blazor.Chat
Imports DevExpress.AIIntegration.Blazor.Chat.WebView
Imports DevExpress.AIIntegration.Tools
Imports DevExpress.AIIntegration.WinForms.Chat
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Extensions.AI
Imports LanviVo
Imports ValvaLia
Imports MidetorLocCore
Imports CalneRio
Imports MidetorAI

Public Class F_AI_ChatGrid
    ' Hauptform
    Dim bolChange As Boolean

    'Lokale Variablen
    Dim gvData As GridView

    'Localization
    Dim ColString As Collection = C_Loc.LoadColString(0, "205,311,5155,5156,5158,5159,5160,5161,5162,5163", "")

    ''' <summary>
    ''' Rule 2 makes the model call GetToolTargets first; the response handler later drops those
    ''' calls and the identifier arguments from the message.
    ''' </summary>
    Const SystemMessage As String = "You are an assistant integrated into an application. Your role is to perform all user-requested UI operations exclusively through the provided tools." & vbCrLf &
        "Rules:" & vbCrLf &
        "1. Always use tools to interact with the UI. Do not simulate actions or produce imagined results." & vbCrLf &
        "2. If a tool requires a tool-target identifier, obtain it only by calling the GetToolTargets tool. Never invent, guess, or construct identifiers; always use one returned by GetToolTargets." & vbCrLf &
        "3. Provide valid parameter values for every tool call, using context or additional tool calls when needed." & vbCrLf &
        "4. If the user requests an action that cannot be performed through the available tools, clearly state that it is not supported."

    Dim context As AIToolsContext

    Const gridGermanPromptSuggestion0 As String = "Sortieren Sie das Raster nach Datum in aufsteigender Reihenfolge."
    Const gridGermanPromptSuggestion1 As String = "Gruppieren Sie Rasterdaten nach Datum."
    Const gridGermanPromptSuggestion2 As String = "Alle Datengruppierungen im Raster löschen."
    Const gridGermanPromptSuggestion3 As String = "Filtern Sie das Raster und zeigen Sie HABs an, bei denen Kubatur größer als 20 ist."
    Const gridGermanPromptSuggestion4 As String = "Alle Datenfilter aus dem Raster entfernen."

    ''' <summary>
    ''' Each suggestion pairs a title and a description with one of the German prompt constants
    ''' above.
    ''' </summary>
    Dim gridPromptSuggestions() As PromptSuggestion =
    {New PromptSuggestion("Sortierspalte", "Sortieren Sie die Daten anhand einer bestimmten Spalte in aufsteigender Reihenfolge.", gridGermanPromptSuggestion0, False),
    New PromptSuggestion("Gruppenrasterdaten", "Gruppieren Sie Rasterdaten anhand einer bestimmten Spalte.", gridGermanPromptSuggestion1, False),
    New PromptSuggestion("Gruppierung übersichtlich gestalten", "Entfernen Sie alle Datengruppierungen aus dem Raster.", gridGermanPromptSuggestion2, False),
    New PromptSuggestion("Filtergitterdaten", "Filtere das Raster nach Kubatur.", gridGermanPromptSuggestion3, False),
    New PromptSuggestion("Filter löschen", "Entfernen Sie alle Datenfilter aus dem Raster.", gridGermanPromptSuggestion4, False)
    }
    ''' <summary>
    ''' gvData must be assigned before Init, because SetAIToolsContext registers it as the tool
    ''' target; the wait form is closed before ShowDialog, which blocks until the form closes.
    ''' </summary>
    Public Function Run(pParentForm As Form, pGridView As GridView) As Boolean

        WaitFormDialog.ShowForm(pParentForm, CStr(ColString("311")), CStr(ColString("205")))

        gvData = pGridView

        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()

        Text = Text & "   -   " & MidetorAI_Service.AIConfig.Instance.GetProviderDisplayName

        lcAiInfo.Text = C_Loc.MeldungText("IN-AI-06")

        ' Runs before Init, which reaches the chat through ucAI.ChatControl.
        ucAI.Run()

        Init()

        C_Position.LoadFormDX(Me)

        WaitFormDialog.CloseForm()

        ShowDialog()

        Return bolChange

    End Function
    Private ReadOnly Property aiControl() As AIChatControl
        Get
            Return ucAI.ChatControl
        End Get
    End Property

    Private Sub Init()

        aiControl.IncludeFunctionCallInfo = DefaultBoolean.True

        ' Loaded as history, so the system message comes before every user prompt.
        aiControl.LoadMessages({New BlazorChatMessage(ChatRole.System, SystemMessage, Nothing)})

        AddHandler aiControl.ResponseReceived, AddressOf AiChatControl1_ResponseReceived

        Dim oAIConfig = MidetorAI_Service.AIConfig.Instance

        aiControl.Temperature = oAIConfig.Temperature

        aiControl.SetPromptSuggestions(gridPromptSuggestions)

        SetAIToolsContext()

    End Sub

    Private Sub SetAIToolsContext()

        ' Disposes a context left from an earlier call; on the first call context is Nothing and
        ' nothing happens.
        context?.Dispose()
        ' Tools are gathered from the assembly that contains GridDataTools.
        Dim builder = New AIToolsContextBuilder().WithToolsFromAssemblies(GetType(GridDataTools).Assembly)

        ' gvData is the only target added in this builder, so tool calls that need a target can
        ' only resolve to this grid.
        context = builder.WithToolTarget(gvData, "The main Grid that displays data records.").Build()

        ' Injects AI tools to the off-ribbon AI Chat Control and to the entire application.
        AIExtensionsContainerDesktop.Default.AddAIToolsContext(context)
    End Sub
    Private Sub AiChatControl1_ResponseReceived(sender As Object, e As AIChatControlResponseReceivedEventArgs)

        If e.Message.FunctionCalls.Count > 0 Then
            ' RemoveAll returns how many GetToolTargets calls it dropped; identifier arguments are
            ' stripped only when at least one was present.
            If e.Message.FunctionCalls.RemoveAll(Function(fcall) fcall.Request.Name = "GetToolTargets") > 0 Then

                ' Example: a call with arguments column and grid_identifier keeps only column. The
                ' keys are copied with ToList so the key collection is not changed while it is
                ' being enumerated.
                e.Message.FunctionCalls.ForEach(
            Sub(fcall)
                ' Identifier is generated via a dedicated tool call. Remove all arguments that end with "_identifier"
                Dim argsToRemove = fcall.Request.Arguments.Keys.Where(Function(k) k.EndsWith("_identifier")).ToList()
                For Each kvp In argsToRemove
                    fcall.Request.Arguments.Remove(kvp)
                Next
            End Sub)

            End If
            ' Checked after the removal, so a reply whose only call was GetToolTargets leaves
            ' bolChange unchanged.
            If e.Message.FunctionCalls.Count > 0 Then bolChange = True
        End If
    End Sub


    ''' <summary>
    ''' The context is removed from the application-wide container before it is disposed; setting it
    ''' to Nothing makes a later SetAIToolsContext skip disposing it again.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
        If context IsNot Nothing Then
            AIExtensionsContainerDesktop.Default.RemoveAIToolsContext(context)
            context.Dispose()
            context = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which saves the position and releases the tools context.
    ''' </summary>
    Private Sub bbiClose_Click(sender As Object, e As EventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
End Class
