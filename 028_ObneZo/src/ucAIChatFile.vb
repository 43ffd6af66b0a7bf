' Hosts a chat panel in which the user asks an AI service about an uploaded file, keeping two
' parallel stores: a binding list that the items view displays and a conversation history that is
' sent to the service. Run must be called first to supply the service, row count, system prompt
' and input placeholder, and SetFileUploaded must follow before SendPrompt accepts input. Enter or
' the send button hands the typed text to SendPrompt, which appends the user turn, awaits the
' service, then appends the reply or an error. ClearHistory empties both stores and bumps a
' version counter so a reply still in flight is dropped.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Net
Imports DevExpress.Utils.Html
Imports System
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Items
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Grid = DevExpress.XtraGrid
Imports Markdig
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service
Imports LanviVo
Imports ValvaLia
Imports ObraBex
Imports MidetorLocCore

Public Class ucAIChatFile
    Inherits XtraUserControl

    ''' <summary>
    ''' Raised only for assistant replies that carry a token count, after the reply is already in
    ''' both stores.
    ''' </summary>
    Public Event TokensUsed(ByVal sender As Object, ByVal e As TokenUsageEventArgs)
    ''' <summary>
    ''' Raised with "START" once SendPrompt's checks pass and with "END" from its Finally block, so
    ''' each START is paired with an END even when the call throws.
    ''' </summary>
    Public Event PromptProcessing(ByVal sender As Object, ByVal e As PromptProcessingEventArgs)

    Private Shared ReadOnly StyleMessage As MessageStyle = New MessageStyle()
    Private Shared ReadOnly StyleMyMessage As MyMessageStyle = New MyMessageStyle()
    Private Shared ReadOnly StyleTypingBox As TypingBoxStyle = New TypingBoxStyle()
    Private Shared ReadOnly StyleContextMenu As ContextMenuStyle = New ContextMenuStyle()
    Private Shared ReadOnly StyleNoMessages As NoMessagesStyle = New NoMessagesStyle()
    ''' <summary>
    ''' Raw HTML is disabled, so HTML inside message text is not passed through into the item
    ''' template.
    ''' </summary>
    Private Shared ReadOnly MessagePipeline As MarkdownPipeline = New MarkdownPipelineBuilder().DisableHtml().Build()
    ''' <summary>
    ''' Display list bound to the grid; system messages are added here only, never to
    ''' m_ConversationHistory.
    ''' </summary>
    Private messagesBindingList As BindingList(Of ChatUIMessage) = New BindingList(Of ChatUIMessage)()
    ''' <summary>
    ''' Turns sent in full with every request, in order; the first user turn of a conversation may
    ''' also carry StructuredContent with the file block.
    ''' </summary>
    Private m_ConversationHistory As List(Of ConversationMessage) = New List(Of ConversationMessage)()
    ''' <summary>
    ''' Incremented by ClearHistory; SendPrompt captures it before awaiting and drops the reply if
    ''' it changed in the meantime.
    ''' </summary>
    Private m_HistoryVersion As Integer = 0
    ''' <summary>
    ''' True while a request is in flight; SendPrompt rejects new prompts until its Finally block
    ''' resets it.
    ''' </summary>
    Private m_IsProcessing As Boolean = False
    Private m_HasFileUploaded As Boolean = False
    Private m_RowCount As Integer = 0
    Private m_AiService As IFileAIService
    Private m_PerfLogger As AI_PerfLogger
    ''' <summary>
    ''' Counts every request sent, including failed ones, while latency and tokens below are summed
    ''' only for successful replies; LogSummary writes all three.
    ''' </summary>
    Private m_QuestionNr As Integer = 0
    Private m_TotalLatencyMs As Long = 0
    Private m_TotalTokensLogged As Integer = 0
    Private m_SystemPrompt As String = ""
    Private m_ColString As Collection

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        If Not DesignMode Then
            InitializeStyles()
            InitializeBindings()
            InitializeMessageEdit()
        End If

    End Sub

    Public Sub Run(ByVal pService As IAIService, ByVal pRowCount As Integer)
        m_PerfLogger = New AI_PerfLogger("F_AI_NEW")
        ' CType throws here if the passed service does not also implement IFileAIService.
        m_AiService = CType(pService, IFileAIService)
        m_RowCount = pRowCount
        m_SystemPrompt = C_Loc.MeldungText("IN-AI-01")

        m_ColString = C_Loc.LoadColString(0, "5157", "")
        ' The column string loaded under key 5157 becomes the input box placeholder.
        messageEdit.Properties.NullValuePrompt = CStr(m_ColString("5157"))
    End Sub

    Public Sub SetFileUploaded()
        m_HasFileUploaded = True
        ' The row count is inserted in braces into the message key before lookup.
        AddSystemMessage(C_Loc.MeldungText("IN-AI-04{" & m_RowCount & "}"))
    End Sub

    Private Sub InitializeStyles()
        StyleTypingBox.Apply(typingBox)
        StyleNoMessages.Apply(messagesItemsView.EmptyViewHtmlTemplate)
    End Sub

    Private Sub InitializeBindings()
        gridControl.DataSource = messagesBindingList
        ' Hides the context menu whenever the list scrolls, so it does not stay over a different
        ' item.
        AddHandler messagesItemsView.TopRowPixelChanged, Sub(a0, a1)
                                                             messageMenuPopup.Hide()
                                                         End Sub
    End Sub

    Private Sub InitializeMessageEdit()
        Dim messageEditAutoHeight As IAutoHeightControlEx = Me.messageEdit
        If messageEditAutoHeight IsNot Nothing Then
            messageEditAutoHeight.AutoHeightEnabled = True
            ' Keeps the typing box sized to its content as the editor grows or shrinks with
            ' wrapped text.
            AddHandler CType(messageEditAutoHeight, IAutoHeightControl).HeightChanged, AddressOf OnMessageHeightChanged
        End If
    End Sub

    Private Sub OnMessageHeightChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim size As Size = typingBox.GetContentSize()
        typingBox.Height = size.Height
    End Sub

    Private Sub messagesItemsView_QueryItemTemplate(ByVal sender As Object, ByVal e As QueryItemTemplateEventArgs) Handles messagesItemsView.QueryItemTemplate
        Dim message = TryCast(CType(e, ItemsViewRowEventArgs).Row, ChatUIMessage)
        If message IsNot Nothing Then
            ' System and assistant messages are both incoming and share one style; the user's
            ' messages get the other.
            If message.IsIncoming Then
                StyleMessage.Apply(e.Template)
            Else
                StyleMyMessage.Apply(e.Template)
            End If
            Dim renderedText = Markdown.ToHtml(If(message.Text, String.Empty), MessagePipeline)
            ' The styled template's ${Text} placeholder is replaced with the rendered HTML; a null
            ' Text renders as empty.
            e.Template.Template = e.Template.Template.Replace("${Text}", renderedText)
        End If
    End Sub

    Private Sub messagesItemsView_ElementMouseClick(ByVal sender As Object, ByVal e As ItemsViewHtmlElementMouseEventArgs) Handles messagesItemsView.ElementMouseClick
        ' The context menu opens only on a right click while text is selected in the view.
        If e.Button = MouseButtons.Right AndAlso Not String.IsNullOrEmpty(messagesItemsView.SelectedText) Then
            ShowContextMenu(e)
        End If
    End Sub

    Private Sub typingBox_ElementMouseClick(ByVal sender As Object, ByVal e As DxHtmlElementMouseEventArgs) Handles typingBox.ElementMouseClick
        If e.ElementId = "btnSend" Then
            ' The text is captured first; the clear is queued with BeginInvoke so it runs after
            ' this handler returns.
            Dim text = messageEdit.Text
            messageEdit.BeginInvoke(New Action(Sub()
                                                   messageEdit.Text = String.Empty
                                               End Sub))
            SendPrompt(text)
        End If

        If e.ElementId = "btnRemove" Then
            ClearHistory()
        End If
    End Sub

    Private Sub messageEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles messageEdit.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks Enter handled so no new line is inserted; every Enter sends, with no modifier
            ' check.
            e.Handled = True
            Dim text = messageEdit.Text
            messageEdit.BeginInvoke(New Action(Sub()
                                                   messageEdit.Text = String.Empty
                                               End Sub))
            SendPrompt(text)
        End If
    End Sub

    Private Sub ShowContextMenu(ByVal e As ItemsViewHtmlElementMouseEventArgs)
        StyleContextMenu.Apply(messageMenuPopup)
        Dim size = ScaleDPI.ScaleSize(New Drawing.Size(212, 100))
        ' Centres the popup on the click and puts its bottom edge 8 scaled pixels below it; at 100
        ' % scaling a click at (300, 200) gives a 212×100 box starting at (194, 108).
        Dim location = New Point(e.X - size.Width \ 2, e.Y - size.Height + ScaleDPI.ScaleVertical(8))
        ' Converts the grid-relative rectangle to screen coordinates for the popup.
        Dim screen = gridControl.RectangleToScreen(New Rectangle(location, size))
        messageMenuPopup.Show(Me.gridControl, screen)
    End Sub
    Public Sub ClearHistory()
        messagesBindingList.Clear()
        m_ConversationHistory.Clear()
        m_HistoryVersion += 1
        ' This notice goes to the display list only, so the history stays empty and the next
        ' prompt again counts as the first.
        AddSystemMessage(C_Loc.MeldungText("IN-AI-07"))
    End Sub
    Public Function GetConversationHistory() As List(Of ConversationMessage)
        ' Returns the live list, not a copy, so callers see and can change the same turns that are
        ' sent to the service.
        Return m_ConversationHistory
    End Function

    ''' <summary>
    ''' Gibt an, ob gerade ein Prompt verarbeitet wird (API-Call läuft).
    ''' </summary>
    Public ReadOnly Property IsProcessing As Boolean
        Get
            Return m_IsProcessing
        End Get
    End Property

    Private Sub AddSystemMessage(ByVal message As String)
        Dim chatMessage = New ChatUIMessage() With {
            .Owner = New MessageOwner() With {
                .UserName = "System"
            },
            .Text = message,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = True,
            .IsSystem = True
        }
        messagesBindingList.Add(chatMessage)
        messagesItemsView.MoveLast()
    End Sub

    ''' <summary>
    ''' Fügt eine User-Message zur History hinzu.
    ''' </summary>
    Private Sub AddUserMessage(ByVal message As String, ByVal suppressDisplay As Boolean)
        Dim chatMessage = New ChatUIMessage() With {
            .Owner = New MessageOwner() With {
                .UserName = "You"
            },
            .Text = message,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = False
        }
        If Not suppressDisplay Then
            messagesBindingList.Add(chatMessage)
        End If

        m_ConversationHistory.Add(New ConversationMessage("user", message))
        If Not suppressDisplay Then
            messagesItemsView.MoveLast()
        End If
    End Sub

    ''' <summary>
    ''' Fügt eine Assistant-Nachricht zur Conversation-History hinzu.
    ''' </summary>
    ''' <param name="tokensUsed">Optional: Anzahl verwendeter Tokens (wird im Assistant-Message gespeichert)</param>
    Private Sub AddAssistantMessage(ByVal message As String, Optional ByVal tokensUsed As Integer? = Nothing)
        ' Only the displayed text is HTML-decoded; the history keeps the raw reply.
        Dim cleanedMessage = CleanAIResponse(message)

        Dim chatMessage = New ChatUIMessage() With {
            .Owner = New MessageOwner() With {
                .UserName = "AI Assistant"
            },
            .Text = cleanedMessage,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = True
        }
        messagesBindingList.Add(chatMessage)
        Dim convMessage = New ConversationMessage("assistant", message)
        convMessage.TokensUsed = tokensUsed
        m_ConversationHistory.Add(convMessage)
        messagesItemsView.MoveLast()

        ' TokensUsed-Event feuern (für Parent zum Aktualisieren der StatusInfo)
        If tokensUsed.HasValue Then
            RaiseEvent TokensUsed(Me, New TokenUsageEventArgs(tokensUsed.Value))
        End If
    End Sub

    ''' <summary>
    ''' Bereinigt die AI-Antwort von problematischen Elementen.
    ''' - Dekodiert HTML-Entities (&quot; -> ")
    ''' </summary>
    ''' <param name="text">Die rohe AI-Antwort</param>
    ''' <returns>Bereinigter Text für die Anzeige</returns>
    ''' <remarks>
    ''' Durch das Speichern des Original-Textes in ConversationHistory bleibt
    ''' die AI-Kontextunterstützung vollständig erhalten!
    ''' </remarks>
    Private Function CleanAIResponse(ByVal text As String) As String
        ' Null and empty input pass through unchanged.
        If String.IsNullOrEmpty(text) Then
            Return text
        End If

        ' HTML-Entities dekodieren (&quot; -> ", &amp; -> &, etc.)
        Dim cleaned = WebUtility.HtmlDecode(text)

        Return cleaned
    End Function

    Private Sub AddFirstUserMessage(ByVal prompt As String)
        Dim chatMessage = New ChatUIMessage() With {
            .Owner = New MessageOwner() With {
                .UserName = "You"
            },
            .Text = prompt,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = False
        }
        messagesBindingList.Add(chatMessage)
        messagesItemsView.MoveLast()

        ' Without a service the first turn is stored as plain text, without a file block.
        If m_AiService Is Nothing Then
            m_ConversationHistory.Add(New ConversationMessage("user", prompt))

            Exit Sub
        End If

        ' Builds the first turn as a JSON array of a text block followed by the current file's
        ' block, stored as StructuredContent while the plain prompt stays in Content.
        Dim fileContentBlock As Newtonsoft.Json.Linq.JObject = m_AiService.CreateFileContentBlock(m_AiService.CurrentFileId)
        Dim array As New Newtonsoft.Json.Linq.JArray
        array.Add(New Newtonsoft.Json.Linq.JObject(New Newtonsoft.Json.Linq.JProperty("type", "text"), New Newtonsoft.Json.Linq.JProperty("text", prompt)))
        array.Add(fileContentBlock)
        Dim convMessage = New ConversationMessage("user", prompt)
        convMessage.StructuredContent = array.ToString
        m_ConversationHistory.Add(convMessage)

    End Sub


    ''' <summary>
    ''' Schreibt das Session-Summary ins PerfLog (Session-Ende).
    ''' </summary>
    Public Sub LogSummary()
        ' Does nothing when Run has not yet created the logger.
        m_PerfLogger?.LogSessionSummary(m_TotalTokensLogged, m_TotalLatencyMs, m_QuestionNr)
    End Sub

    ''' <summary>
    ''' Validates, locks input, records the user turn, awaits the service and shows the result;
    ''' Async Sub means callers cannot await it, so the busy flag is what stops overlapping
    ''' requests.
    ''' </summary>
    Private Async Sub SendPrompt(ByVal prompt As String)
        ' Validierung
        If String.IsNullOrWhiteSpace(prompt) Then Return
        ' Blank input was ignored silently; a busy state, a missing upload or a missing service
        ' each show a message and return before any state changes.
        If m_IsProcessing Then
            C_MssgBox.Meldung("IN-AI-03", ucMssgBoxTyp.Information, "", "")
            Return
        End If
        If Not m_HasFileUploaded Then
            C_MssgBox.Meldung("FE-AI-01", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        If m_AiService Is Nothing Then
            C_MssgBox.Meldung("FE-AI-01", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        RaiseEvent PromptProcessing(Me, New PromptProcessingEventArgs("START"))
        Try
            ' SendButton sperren
            m_IsProcessing = True
            messageEdit.Enabled = False

            ' An empty history means a new conversation, so this turn carries the file block.
            If m_ConversationHistory.Count = 0 Then
                AddFirstUserMessage(prompt)
            Else
                AddUserMessage(prompt, False)
            End If

            WaitCursor.Show(Me)

            ' API-Call
            Dim response As AIResponse
            Dim latencySw As Stopwatch
            m_QuestionNr += 1
            latencySw = Stopwatch.StartNew()
            ' Snapshot of the version taken before the await and compared after it.
            Dim historyVersion As Integer = m_HistoryVersion
            ' The whole history, including the prompt just added, is sent with each request.
            response = Await m_AiService.GetResponseAsync(
                    m_SystemPrompt,
                    m_ConversationHistory,
                    String.Empty)

            latencySw.Stop()
            ' A reply that arrives after the history was cleared belongs to the old conversation.
            If historyVersion <> m_HistoryVersion Then Return

            ' Antwort verarbeiten
            If response.IsSuccess Then
                m_TotalLatencyMs += latencySw.ElapsedMilliseconds
                m_TotalTokensLogged += response.TokensUsed
                m_PerfLogger?.Log(m_QuestionNr, response.PromptTokens, response.CompletionTokens, response.TokensUsed, latencySw.ElapsedMilliseconds, prompt)
                AddAssistantMessage(response.Content, response.TokensUsed)
            Else
                ' A failed reply appears only as a system message; the user turn stays in history
                ' without an answer.
                AddSystemMessage($"Fehler: {response.ErrorMessage}")
            End If

        Catch ex As Exception
            AddSystemMessage($"System Fehler: {ex.Message}")
        Finally
            ' The Finally block also runs on the early Return for a stale reply, so the cursor,
            ' busy flag and editor are restored on every path.
            WaitCursor.Close()
            ' SendButton wieder aktivieren
            m_IsProcessing = False
            messageEdit.Enabled = True
            messageEdit.Focus()
            RaiseEvent PromptProcessing(Me, New PromptProcessingEventArgs("END"))
        End Try
    End Sub

End Class
