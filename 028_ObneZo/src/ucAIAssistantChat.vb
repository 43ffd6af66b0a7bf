' Runs an AI assistant chat inside a user control. Text sent from the edit box goes to SendPrompt,
' which adds the prompt to m_ConversationHistory together with any turn context and pending file
' attachments. It then shows a progress bubble, awaits the agent with the registered tools, and
' adds the answer with charts, a run summary and an optional PDF bar. Tool-call events from the
' agent are re-posted through BeginInvoke into the progress bubble's step list, and a 200 ms timer
' re-renders that list. messagesBindingList feeds the grid, whose item template is filled per row
' from Markdown turned into the renderer's HTML subset. Run must be called first, because it
' creates the agent and tool registry that SendPrompt needs.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.Utils.Html
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Items
Imports Markdig
Imports Newtonsoft.Json.Linq
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service
Imports LanviVo

''' <summary>
''' Instance state is read and changed from UI-thread handlers. The agent's tool-call callbacks do
''' not touch it directly; they post their work through BeginInvoke.
''' </summary>
Public Class ucAIAssistantChat

#Region "Styles"

    ''' <summary>
    ''' The style objects are shared by all instances. Each one applies itself to an item template
    ''' or supplies the Html and Css pair that is filled in with placeholders.
    ''' </summary>
    Private Shared ReadOnly StyleMessage As New MessageAIStyle()
    Private Shared ReadOnly StyleMyMessage As New MyMessageAIStyle()
    Private Shared ReadOnly StyleTypingBox As New TypingBoxAIStyle()
    Private Shared ReadOnly StyleSystemMessage As New SystemMessageStyle()
    Private Shared ReadOnly StyleContextMenu As New ContextMenuStyle()
    Private Shared ReadOnly StyleNoMessages As New NoMessagesAIStyle()

    ''' <summary>
    ''' These localized strings serve the Shared helpers ToolLabel and PdfBarHtml, which cannot use
    ''' the instance colString. The list holds exactly the keys those helpers and the tool labels
    ''' read.
    ''' </summary>
    Private Shared ReadOnly colStringShared As Collection = MidetorLocCore.C_Loc.LoadColString(0, "219,5360,5361,5362,5363,5364,5365,5377", "")

    ''' <summary>
    ''' One Markdig pipeline is reused for every row. Pipe tables are enabled, and raw HTML inside
    ''' the model's Markdown is emitted as escaped text rather than as tags.
    ''' </summary>
    Private Shared ReadOnly m_MarkdownPipeline As MarkdownPipeline =
        New MarkdownPipelineBuilder().UsePipeTables().DisableHtml().Build()

    ''' <summary>Ein abgeschlossener Schritt des laufenden Fortschritts (Bezeichnung, Anzahl, Dauer).</summary>
    Private Class ProgressStep
        ''' <summary>
        ''' Label is the text shown in the progress bubble and is also the key for merging repeated
        ''' consecutive steps.
        ''' </summary>
        Public Property Label As String
        ''' <summary>
        ''' Count starts at 1 because a step is only created once a call has finished.
        ''' FinishProgressStep increments it when the same label follows again.
        ''' </summary>
        Public Property Count As Integer = 1
        ''' <summary>
        ''' Millis holds the summed duration of all calls merged into this step.
        ''' </summary>
        Public Property Millis As Long
    End Class

#End Region

#Region "Data sources"

    ''' <summary>
    ''' These are the grid's rows: the live chat, or a stored session while m_ViewOtherSession is
    ''' set. Changing the list updates the grid directly.
    ''' </summary>
    Private ReadOnly messagesBindingList As New BindingList(Of ChatUIMessage)
    ''' <summary>
    ''' This is the message list passed to the agent each turn. User entries may carry the
    ''' turn-context prefix or structured attachment content that the displayed bubbles do not show.
    ''' </summary>
    Private ReadOnly m_ConversationHistory As New List(Of ConversationMessage)
    ''' <summary>
    ''' This flag is set for the whole duration of a turn. SendPrompt and ClearHistory refuse to act
    ''' while it is set, and LoadSession switches to view-only mode instead.
    ''' </summary>
    Private m_IsProcessing As Boolean = False
    Private m_Agent As C_AI_Agent
    Private m_Registry As C_AI_ToolRegistry
    ''' <summary>
    ''' A new token source is created for every turn, so CancelProcessing only affects the turn that
    ''' is currently awaited.
    ''' </summary>
    Private m_Cts As CancellationTokenSource
    ''' <summary>
    ''' The four pending-attachment lists run in parallel, one entry per file at the same index.
    ''' Every add, remove and clear touches all four so the chip indexes stay aligned.
    ''' </summary>
    Private ReadOnly m_PendingAttachments As New List(Of JObject)
    Private ReadOnly m_PendingAttachmentNames As New List(Of String)
    Private ReadOnly m_PendingAttachmentPaths As New List(Of String)
    Private ReadOnly m_PendingAttachmentSizes As New List(Of Long)
    ''' <summary>
    ''' This collection serves as the items view's HtmlImages. It holds chart SVGs under their
    ''' render keys and the progress images aiprogspin, aiprogbar and aiprogok, so an img src in row
    ''' HTML resolves against it.
    ''' </summary>
    Private ReadOnly m_ChartImages As New SvgImageCollection()
    ''' <summary>
    ''' The counter gives each chart a new id. It is not reset when the history is cleared, so ids
    ''' keep growing for the lifetime of the control.
    ''' </summary>
    Private m_ChartCounter As Integer = 0
    ''' <summary>
    ''' This is 0 after a clear. LoadSession sets it to the loaded session, and it is passed to
    ''' C_AI_ChatHistory.SaveTurn after each successful turn.
    ''' </summary>
    Private m_SessionId As Integer = 0
    ''' <summary>
    ''' LoadSession fills this set with every history entry it loaded. After each successful turn it
    ''' is handed to SaveTurn together with the full history.
    ''' </summary>
    Private ReadOnly m_SavedMessages As New HashSet(Of ConversationMessage)

    ' Laufender Fortschritt – Schritte + Tool-Aufrufe, gemeinsam in EINER System-Bubble,
    ' mit Spinner, Fortschrittsbalken und laufender Zeit.
    Private m_ProgressMsg As ChatUIMessage = Nothing
    ''' <summary>
    ''' BeginProgress clears this list at the start of every turn. FinishProgressStep appends to it
    ''' or merges into its last entry.
    ''' </summary>
    Private ReadOnly m_ProgressSteps As New List(Of ProgressStep)
    Private m_TurnWatch As Stopwatch = Nothing            ' misst die Gesamtdauer des Turns
    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick runs on the UI thread and can re-render the grid
    ''' row directly.
    ''' </summary>
    Private m_ProgressTimer As System.Windows.Forms.Timer = Nothing ' aktualisiert Spinner und Balken (200 ms)
    Private m_CurrentActivity As String = ""              ' Heading der laufenden Aktivität
    Private Const PROGRESS_TICK_MS As Integer = 200
    ''' <summary>
    ''' The tick count is passed to C_AI_ProgressSvg to pick the spinner and bar frame. It restarts
    ''' at 0 each turn.
    ''' </summary>
    Private m_ProgressTick As Integer = 0

    ' Session-Ansicht – während ein Chat läuft, zeigt der Grid eine andere Session;
    ' die Nachrichten des laufenden Chats werden solange gepuffert.
    Private m_ViewOtherSession As Boolean = False
    Private m_ViewedSessionId As Integer = 0
    Private ReadOnly m_LiveBubbles As New List(Of ChatUIMessage)
    ''' <summary>
    ''' This remembers the row that was right-clicked, because the popup's own click event carries
    ''' no row.
    ''' </summary>
    Private m_MenuMessage As ChatUIMessage = Nothing

#End Region

#Region "Performance logging"

    Private m_PerfLogger As AI_PerfLogger
    Private m_QuestionNr As Integer = 0
    Private m_TotalLatencyMs As Long = 0
    Private m_TotalTokensLogged As Integer = 0
    ''' <summary>
    ''' The instance string collection overlaps the shared keys and adds the ones that only instance
    ''' members use.
    ''' </summary>
    Private ReadOnly colString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "219,5157,5302,5303,5345,5346,5347,5348,5357,5359,5360,5361,5362,5363,5364,5365,5373,5374,5375,5377,5378,5380", "")

#End Region

#Region "Events"

    ''' <summary>
    ''' This is raised with the answer's token count for every assistant message, and for a failed
    ''' response only when it still reports tokens above zero.
    ''' </summary>
    Public Event TokensUsed(sender As Object, e As TokenUsageEventArgs)

    ''' <summary>
    ''' Meldet eine laufende Verarbeitung – <c>"START"</c> zu Beginn, <c>"END"</c> am Ende
    ''' (auch bei Fehler oder Abbruch).
    ''' </summary>
    Public Event PromptProcessing(sender As Object, e As PromptProcessingEventArgs)

    ''' <summary>
    ''' Meldet den Text zu einem gestarteten oder beendeten Tool-Aufruf.
    ''' </summary>
    Public Event ToolActivity(ByVal pText As String)

    ''' <summary>Wird gefeuert, wenn der Nutzer das PDF einer Antwort anzeigen oder sichern möchte.</summary>
    Public Event PdfRequested(sender As Object, e As PdfRequestEventArgs)

#End Region

#Region "Initialization"

    Public Sub New()
        InitializeComponent()
        ' Styling, bindings and auto height are set up only outside the designer. Agent and tools
        ' are set up later in Run.
        If Not DesignMode Then
            InitializeStyles()
            InitializeBindings()
            InitializeMessageEdit()
        End If
    End Sub

    ''' <summary>
    ''' Creates the perf logger and registers all tool groups before building the agent. If agent
    ''' creation fails, the error is shown, the edit box is disabled and no welcome message is
    ''' added; m_Agent stays Nothing, so SendPrompt returns early.
    ''' </summary>
    Public Sub Run()
        m_PerfLogger = New AI_PerfLogger("F_AI_ASSISTANT")
        C_AI_SystemPrompt.Reset()
        messageEdit.Properties.NullValuePrompt = colString("5157")
        m_Registry = New C_AI_ToolRegistry()
        C_AI_QueryTools.RegisterAll(m_Registry)
        C_AI_KnowledgeTools.RegisterAll(m_Registry)
        C_AI_SqlTools.RegisterAll(m_Registry)
        C_AI_ChartTools.RegisterAll(m_Registry)
        C_AI_PdfTools.RegisterAll(m_Registry)

        Try
            m_Agent = New C_AI_Agent(AIServiceFactory.CreateDefaultToolService())
            AddHandler m_Agent.ToolCallStarted, AddressOf OnToolCallStarted
            AddHandler m_Agent.ToolCallCompleted, AddressOf OnToolCallCompleted
        Catch ex As Exception
            AddSystemMessage(ex.Message, True)
            messageEdit.Enabled = False
            Exit Sub
        End Try

        ' Leerer Zustand – wirkt wie der Erstzugriff, ohne Session und ohne Kosten (kein Modell-Aufruf).
        AddSystemMessage(colString("5380"), False)
    End Sub

    Private Sub InitializeStyles()

        ' HTML/CSS einmalig setzen; dynamische Teile erst pro Nachricht.
        typingBox.HtmlImages = SvgChatImages.SvgImages

        RefreshTypingBox()
        ' This must run before any row renders, so that chart and progress img tags find their
        ' images.
        messagesItemsView.HtmlImages = m_ChartImages
        ' Any failure while reading skin colors is swallowed, so setup continues with
        ' InitializeEmptyView either way.
        Try
            Dim uLook = DevExpress.LookAndFeel.UserLookAndFeel.Default
            C_AI_ChartHtml.SetSkinColors(
                DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColor(uLook, System.Drawing.SystemColors.WindowText),
                DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColor(uLook, System.Drawing.SystemColors.ControlDark))
            C_AI_ProgressSvg.SetSkinColors(
                DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColor(uLook, System.Drawing.SystemColors.WindowText))
        Catch ex As Exception
        End Try

        InitializeEmptyView()

    End Sub

    ''' <summary>
    ''' The empty-view template appears whenever the grid has no rows. Both placeholders are filled
    ''' with escaped localized text.
    ''' </summary>
    Private Sub InitializeEmptyView()
        Dim uTitle As String = colString("5380")
        Dim uHint As String = colString("5357")
        messagesItemsView.EmptyViewHtmlTemplate.Set(
            StyleNoMessages.Html.Replace("{TITLE}", EscHtml(uTitle)).Replace("{HINT}", EscHtml(uHint)),
            StyleNoMessages.Css)
    End Sub

    Private Sub RefreshTypingBox()

        Try
            ' The template is rebuilt on every change to the pending attachments, because the chip
            ' markup is part of it.
            Dim uHtml As String = StyleTypingBox.Html.Replace("{ATTACH_TITLE}", EscHtml(AttachTitle())).Replace("{ATTACHMENTS}", BuildAttachmentChips())
            typingBox.HtmlTemplate.Set(uHtml, StyleTypingBox.Css)
            ' Before the handle exists the height is left alone. Later changes come through
            ' OnMessageHeightChanged and later refreshes.
            If IsHandleCreated Then typingBox.Height = typingBox.GetContentSize().Height
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>Titel des Anhang-Bereichs – aus Ressource (Fallback: leer).</summary>
    Private Function AttachTitle() As String
        Try
            Return MidetorLocCore.C_Loc.LoadColString(0, "5315", "")("5315")
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>Anhang-Chips für die Typing-Box – Symbol, Dateiname (Tooltip: voller Pfad), Größe und Entfernen-Symbol.</summary>
    Private Function BuildAttachmentChips() As String
        ' With no attachments the placeholder becomes empty, so no chip row is drawn.
        If m_PendingAttachmentNames.Count = 0 Then Return ""
        Dim uSb As New StringBuilder()
        For uIdx As Integer = 0 To m_PendingAttachmentNames.Count - 1
            uSb.Append("<div class='attchip'>")
            uSb.Append("<img src='Attach' class='attchip-icon'/>")
            ' The element ids attopen{n} and attdel{n} carry the list index n, which
            ' typingBox_ElementMouseClick parses back. After a removal the chips are rebuilt, so
            ' the ids match the shifted indexes again.
            uSb.Append("<span id='attopen").Append(uIdx).Append("' class='attchip-name' title='")
            uSb.Append(EscHtml(m_PendingAttachmentPaths(uIdx))).Append("'>")
            uSb.Append(EscHtml(m_PendingAttachmentNames(uIdx))).Append("</span>")
            uSb.Append("<span class='attchip-size'>").Append(EscHtml(FormatSize(m_PendingAttachmentSizes(uIdx)))).Append("</span>")
            uSb.Append("<img id='attdel").Append(uIdx).Append("' src='Close' class='attchip-del' title='")
            uSb.Append(EscHtml(CStr(colString("5348")))).Append("'/>")
            uSb.Append("</div>")
        Next
        Return uSb.ToString()
    End Function

    ''' <summary>
    ''' From 1 MiB upwards the size is shown as MB with one decimal, for example 2,621,440 bytes
    ''' gives "2.5 MB". Below that it is shown as whole KB with at least 1: 300 bytes gives 0.29,
    ''' which rounds to 0 and is raised to "1 KB". Digit separators follow the current culture.
    ''' </summary>
    Private Shared Function FormatSize(pBytes As Long) As String
        If pBytes >= 1024 * 1024 Then Return (pBytes / 1048576.0).ToString("N1") & " MB"
        Return Math.Max(1, CLng(pBytes / 1024.0)).ToString("N0") & " KB"
    End Function

    ''' <summary>
    ''' Null or empty input gives "". The result is used for text inside element content and inside
    ''' single-quoted attribute values.
    ''' </summary>
    Private Shared Function EscHtml(pText As String) As String
        If String.IsNullOrEmpty(pText) Then Return ""
        ' "&" is escaped first. Escaping it later would turn the entities just produced into
        ' "&amp;lt;" and similar.
        Return pText.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&#39;")
    End Function

    Private Sub InitializeBindings()
        ' Binding the BindingList means that adds, removes and clears on it refresh the grid with
        ' no further calls.
        gridControl.DataSource = messagesBindingList

        ' Popup schließen, wenn der Nutzer scrollt.
        AddHandler messagesItemsView.TopRowPixelChanged, Sub() messageMenuPopup.Hide()
    End Sub

    Private Sub InitializeMessageEdit()
        ' Auto height is enabled only if the editor supports it. Otherwise the typing box keeps
        ' its height.
        Dim uAuto = TryCast(messageEdit, DevExpress.XtraEditors.Controls.IAutoHeightControlEx)
        If uAuto IsNot Nothing Then
            uAuto.AutoHeightEnabled = True
            AddHandler uAuto.HeightChanged, AddressOf OnMessageHeightChanged
        End If
    End Sub

#End Region

#Region "Tool Call Events"

    ''' <summary>Tool-Aufruf gestartet – aktualisiert die aktuelle Tätigkeit der laufenden Bubble.</summary>
    Private Sub OnToolCallStarted(pToolName As String)
        ' The label is computed here, so the posted lambda only updates the UI.
        Dim uLabel = ToolLabel(pToolName)
        RaiseToolActivity(MidetorLocCore.C_Loc.MeldungText("IN-AI-08{" & pToolName & "}"), Sub() Me.SetActivity(uLabel))
    End Sub

    ''' <summary>Tool-Aufruf beendet – schließt den laufenden Schritt ab (+Dauer).</summary>
    Private Sub OnToolCallCompleted(pToolName As String, pIsSuccess As Boolean, pDurationMs As Long)
        Dim uLabel = ToolLabel(pToolName)
        ' The duration comes from the agent's callback, not from the bubble's own stopwatch.
        Dim uElapsedMs As Long = pDurationMs
        ' The activity text shown after a tool finishes, until the next tool starts or the turn
        ' ends.
        Dim uNextActivity As String = CStr(colString("5374"))
        RaiseToolActivity(MidetorLocCore.C_Loc.MeldungText("IN-AI-09{" & pToolName & "}{" & uElapsedMs & "}"), Sub() Me.FinishProgressStep(uLabel, uElapsedMs, uNextActivity))
    End Sub

    ''' <summary>Meldet einen Progress-Text nach außen und schreibt ihn in die Anzeige.</summary>
    Private Sub RaiseToolActivity(pText As String, pProgressAction As Action)
        ' Without a window handle the text and the progress update are both dropped. Otherwise the
        ' event and the action run in that order on the UI thread.
        If IsHandleCreated Then
            BeginInvoke(Sub()
                            RaiseEvent ToolActivity(pText)
                            pProgressAction?.Invoke()
                        End Sub)
        End If
    End Sub

    ''' <summary>Menschenlesbares Label für einen Tool-Namen.</summary>
    Private Shared Function ToolLabel(pToolName As String) As String
        ' Several tool names map to the same label, so consecutive calls such as list_tables then
        ' describe_table merge into one step with count 2. Unknown names fall back to a common
        ' label.
        Select Case pToolName
            Case "execute_sql", "query_module_data", "count_module_data" : Return CStr(colStringShared("5360"))
            Case "create_chart" : Return CStr(colStringShared("5361"))
            Case "create_pdf" : Return CStr(colStringShared("5362"))
            Case "search_knowledge", "get_knowledge_article", "get_navigation_path", "explain_message",
                 "get_module_overview", "search_field_dictionary" : Return CStr(colStringShared("5363"))
            Case "list_tables", "describe_table", "search_columns", "list_query_modules",
                 "get_module_columns" : Return CStr(colStringShared("5364"))
            Case Else : Return CStr(colStringShared("5365"))
        End Select
    End Function

#End Region

#Region "Events Message Edit"

    ''' <summary>Passt die Höhe der Typing-Box an die Message edit an.</summary>
    Private Sub OnMessageHeightChanged(sender As Object, e As EventArgs)
        ' The typing box follows the editor's auto height so the whole input area grows with the
        ' text.
        Dim uSize = typingBox.GetContentSize()
        typingBox.Height = uSize.Height
    End Sub

    ''' <summary>
    ''' IsSystem is checked before IsIncoming, because system bubbles also set IsIncoming and would
    ''' otherwise get the assistant style.
    ''' </summary>
    Private Sub messagesItemsView_QueryItemTemplate(sender As Object, e As QueryItemTemplateEventArgs) Handles messagesItemsView.QueryItemTemplate

        Dim uMessage = TryCast(e.Row, ChatUIMessage)

        If uMessage IsNot Nothing Then
            If uMessage.IsSystem Then
                StyleSystemMessage.Apply(e.Template)
            ElseIf uMessage.IsIncoming Then
                StyleMessage.Apply(e.Template)
            Else
                StyleMyMessage.Apply(e.Template)
            End If

            ' Progress-Bubble trägt bereits fertiges HTML (Titel + Balken + Schritte) – nicht escapen.
            Dim uTextHtml As String
            If uMessage.IsProgress Then
                uTextHtml = uMessage.Text
            Else
                ' The text goes from Markdown to HTML with the shared pipeline, then through
                ' ForRenderer to reach the tag subset the grid's HTML renderer supports.
                uTextHtml = ForRenderer(Markdig.Markdown.ToHtml(uMessage.Text, m_MarkdownPipeline))
            End If
            ' Chart markup and the PDF bar are appended after the text as ready-made HTML, without
            ' escaping.
            If Not String.IsNullOrEmpty(uMessage.ChartHtml) Then
                uTextHtml &= uMessage.ChartHtml
            End If
            If Not String.IsNullOrEmpty(uMessage.PdfTitle) Then
                uTextHtml &= PdfBarHtml()
            End If
            ' ${Text} is replaced last, so placeholder tokens that appear inside message text are
            ' not substituted again. The status text is escaped; the body is inserted as
            ' already-built HTML.
            e.Template.Template = e.Template.Template.Replace(
                            "{SYSCLASS}", SysClassOf(uMessage)).Replace(
                            "${Status}", EscHtml(uMessage.StatusText)).Replace(
                            "${Text}", uTextHtml)
        End If

    End Sub

    ''' <summary>CSS-Klasse des System-Bubbles je Zustand: Fehler, Fortschritt, Info.</summary>
    Private Shared Function SysClassOf(pMessage As ChatUIMessage) As String
        ' Error takes precedence over progress; everything else, including user and assistant
        ' rows, gets sysinfo.
        If pMessage.IsError Then Return "syserror"
        If pMessage.IsProgress Then Return "sysprogress"
        Return "sysinfo"
    End Function

    Private Sub messagesItemsView_ElementMouseClick(sender As Object, e As ItemsViewHtmlElementMouseEventArgs) Handles messagesItemsView.ElementMouseClick
        ' HTML-Renderer löst das RightClick-Ereignis nicht aus – daher hier abfangen.
        If e.Button = MouseButtons.Right Then
            Dim uMsg = TryCast(e.Row, ChatUIMessage)
            ' The progress bubble gets no context menu, because its text is generated HTML.
            If uMsg IsNot Nothing AndAlso Not uMsg.IsProgress Then ShowContextMenu(e)
            Exit Sub
        End If

        ' PDF-Buttons – Anzeige oder Sichern übernimmt der Host.
        If e.ElementId IsNot Nothing Then
            ' StartsWith matches the ids pdfopen and pdfsave that PdfBarHtml emits.
            Dim uOpen As Boolean = e.ElementId.StartsWith("pdfopen")
            Dim uSave = e.ElementId.StartsWith("pdfsave")
            If uOpen OrElse uSave Then
                Dim uMsg = TryCast(e.Row, ChatUIMessage)
                ' Only rows that carry a PDF title raise the event, so a stray click on another
                ' row does nothing.
                If uMsg IsNot Nothing AndAlso Not String.IsNullOrEmpty(uMsg.PdfTitle) Then
                    RaiseEvent PdfRequested(Me, New PdfRequestEventArgs(uMsg.PdfTitle, ReportMessages(uMsg), uSave))
                End If
            End If
        End If
    End Sub

    ''' <summary>Übergibt das Report-Paket: Prompt des Anfragers + Antwort.</summary>
    Private Function ReportMessages(pAnswer As ChatUIMessage) As List(Of ChatUIMessage)
        ' Walks back from the answer to the nearest user bubble and skips system and progress
        ' rows. For [system, question, answer] the answer sits at index 2 and index 1 is taken,
        ' giving [question, answer]. At index 0, or when the answer is not found (-1), only the
        ' answer is returned.
        Dim uList As New List(Of ChatUIMessage)()
        ' While another session is viewed, the live buffer is searched instead of the grid.
        Dim All As List(Of ChatUIMessage) = If(m_ViewOtherSession, m_LiveBubbles, messagesBindingList.ToList())
        Dim uIdx As Integer = All.IndexOf(pAnswer)
        If uIdx > 0 Then
            For uI As Integer = uIdx - 1 To 0 Step -1
                If Not All(uI).IsSystem AndAlso Not All(uI).IsIncoming Then
                    uList.Add(All(uI))
                    Exit For
                End If
            Next
        End If
        uList.Add(pAnswer)
        Return uList
    End Function

    ''' <summary>
    ''' The ids pdfopen and pdfsave must stay in step with the StartsWith checks in
    ''' messagesItemsView_ElementMouseClick.
    ''' </summary>
    Private Shared Function PdfBarHtml() As String
        Return "<div class='aipdf'>" &
               "<span id='pdfopen' class='aipdf-btn'>" & EscHtml(CStr(colStringShared("5377"))) & "</span>" &
               "<span id='pdfsave' class='aipdf-btn'>" & EscHtml(CStr(colStringShared("219"))) & "</span></div>"
    End Function

    Private Sub typingBox_ElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles typingBox.ElementMouseClick

        ' Bei Senden den Inhalt der Message edit verarbeiten.
        ' Der Umweg über BeginInvoke sorgt dafür, dass der Inhalt erst zurückgesetzt
        ' wird, nachdem der Klick-Handler und somit auch der
        ' Befehl, welcher den Inhalt der Message edit an den Controller weitergibt, zu Ende ist.
        If e.ElementId = "btnSend" Then
            Dim uStr As String = messageEdit.Text
            messageEdit.BeginInvoke(Sub() messageEdit.Text = String.Empty)
            SendPrompt(uStr)
        End If

        If e.ElementId = "btnRemove" Then
            ' ClearHistory shows a notice and does nothing while a turn is running.
            ClearHistory()
        End If

        If e.ElementId = "btnAttach" Then
            ChooseAttachments()
        End If

        If e.ElementId IsNot Nothing Then
            ' Chip clicks are checked after the fixed buttons. The parsed index may be -1, which
            ' both handlers reject.
            If e.ElementId.StartsWith("attopen") Then
                OpenAttachment(ParseChipIndex(e.ElementId, "attopen"))
            ElseIf e.ElementId.StartsWith("attdel") Then
                RemoveAttachment(ParseChipIndex(e.ElementId, "attdel"))
            End If
        End If

    End Sub

    ''' <summary>Liest den Index aus einer Chip-Element-ID wie "attopen2" / "attdel2" (sonst -1).</summary>
    Private Shared Function ParseChipIndex(pElementId As String, pPrefix As String) As Integer
        ' For example, "attdel2" with prefix "attdel" gives 2, while "attdelx" gives -1. Callers
        ' must already know the id starts with the prefix.
        Dim uIndex As Integer
        If Integer.TryParse(pElementId.Substring(pPrefix.Length), uIndex) Then
            Return uIndex
        Else
            Return -1
        End If
    End Function

    ''' <summary>Öffnet den Anhang.</summary>
    Private Sub OpenAttachment(pIndex As Integer)
        ' Out-of-range indexes, including -1 from ParseChipIndex, are ignored.
        If pIndex < 0 OrElse pIndex >= m_PendingAttachmentPaths.Count Then Exit Sub
        Dim uPath As String = m_PendingAttachmentPaths(pIndex)
        Try
            ' A file deleted after it was attached produces an error bubble instead of an
            ' exception. The pending base64 copy stays queued.
            If Not File.Exists(uPath) Then
                AddSystemMessage(MidetorLocCore.C_Loc.MeldungText("FE-AI-12{" & uPath & "}"), True)
                Exit Sub
            End If
            JalviVia.C_PrintXtra.OpenFile(uPath)
        Catch ex As Exception
            AddSystemMessage(MidetorLocCore.C_Loc.MeldungText("FE-AI-06{Anhang}{" & ex.Message & "}"), True)
        End Try
    End Sub

    ''' <summary>Entfernt einen Anhang anhand seines Index.</summary>
    Private Sub RemoveAttachment(pIndex As Integer)

        ' The same index is removed from all four lists so they stay aligned. The chips are then
        ' rebuilt so their ids match the new positions.
        If pIndex < 0 OrElse pIndex >= m_PendingAttachments.Count Then Exit Sub
        m_PendingAttachments.RemoveAt(pIndex)
        m_PendingAttachmentNames.RemoveAt(pIndex)
        m_PendingAttachmentPaths.RemoveAt(pIndex)
        m_PendingAttachmentSizes.RemoveAt(pIndex)
        RefreshTypingBox()

    End Sub

    ''' <summary>Entfernt alle Anhänge.</summary>
    Private Sub ClearAttachments()

        ' Returns early when nothing is pending, which avoids rebuilding the typing-box template.
        If m_PendingAttachments.Count = 0 Then Exit Sub
        m_PendingAttachments.Clear()
        m_PendingAttachmentNames.Clear()
        m_PendingAttachmentPaths.Clear()
        m_PendingAttachmentSizes.Clear()
        RefreshTypingBox()

    End Sub

    Private Sub ChooseAttachments()
        Using uDlg As New OpenFileDialog()
            ' The offered extensions match the ones AddAttachment accepts; any other file is still
            ' rejected there.
            uDlg.Filter = "PDF, Bilder|*.pdf;*.png;*.jpg;*.jpeg|PDF|*.pdf|Bilder|*.png;*.jpg;*.jpeg"
            uDlg.Multiselect = True
            If uDlg.ShowDialog(FindForm()) <> DialogResult.OK Then Exit Sub
            For Each uFile In uDlg.FileNames
                ' The loop stops at the first rejected file, so the files after it are not tried
                ' and only one error bubble appears.
                If Not AddAttachment(uFile) Then Exit For
            Next
        End Using
    End Sub

    Private Sub messageEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles messageEdit.KeyDown

        ' Bei Return den Inhalt der Message edit verarbeiten.
        ' Der Umweg über BeginInvoke sorgt dafür, dass der Inhalt erst zurückgesetzt
        ' wird, nachdem der Tasten-Handler und somit auch der
        ' Befehl, welcher den Inhalt der Message edit an den Controller weitergibt, zu Ende ist.
        If e.KeyCode = Keys.Enter Then
            ' The key is marked as handled so the editor does not act on Enter itself, and the
            ' text is read before the deferred clear.
            e.Handled = True
            Dim uStr As String = messageEdit.Text
            messageEdit.BeginInvoke(Sub() messageEdit.Text = String.Empty)
            SendPrompt(uStr)
        End If

    End Sub

#End Region

#Region "Events Message Popup Menu"

    Private Sub ShowContextMenu(e As ItemsViewHtmlElementMouseEventArgs)

        ' The row is stored for messageMenuPopup_ElementMouseClick, which receives no row of its
        ' own.
        m_MenuMessage = TryCast(e.Row, ChatUIMessage)

        Dim uHasSelection As Boolean = Not String.IsNullOrEmpty(messagesItemsView.SelectedText)
        ' Anzahl Menüeinträge: mit Auswahl zwei, sonst einer.
        Dim uItemCount As Integer = If(uHasSelection, 2, 1)

        ' HTML/CSS mit Menüeinträgen setzen; Größe in DIPs, skaliert auf die aktuelle DPI.
        messageMenuPopup.HtmlImages = SvgChatImages.SvgImages
        messageMenuPopup.HtmlTemplate.Set(ContextMenuHtml(uHasSelection), StyleContextMenu.Css)
        ' The popup is 212 DIPs wide and 64 + 37 DIPs per item high, so 101 with one item and 138
        ' with two, scaled to the current DPI.
        Dim uContentDip As Size = ScaleDPI.ScaleSize(New Size(212, 64 + 37 * uItemCount))
        ' The popup is centred horizontally on the click and placed so its bottom sits just below
        ' it, offset by 8 scaled units.
        Dim uPointDip As New Point(e.X - uContentDip.Width \ 2, e.Y - uContentDip.Height + ScaleDPI.ScaleVertical(8, False))
        Dim uScreenRect As Rectangle = gridControl.RectangleToScreen(New Rectangle(uPointDip, uContentDip))
        messageMenuPopup.Show(gridControl, uScreenRect)

    End Sub

    Private Function ContextMenuHtml(pHasSelection As Boolean) As String

        ' The ids miCopySelectedText and miCopyMessage must match the cases in
        ' messageMenuPopup_ElementMouseClick.
        Dim uSb As New StringBuilder("<div class='container'><div class='shadow'><div class='menu'>")
        If pHasSelection Then
            uSb.Append("<div id='miCopySelectedText' class='menuItem'>")
            uSb.Append(EscHtml(CStr(colString("5302")))).Append("</div>")
        End If
        uSb.Append("<div id='miCopyMessage' class='menuItem'>")
        uSb.Append(EscHtml(CStr(colString("5303")))).Append("</div>")
        Return uSb.Append("</div></div></div>").ToString()

    End Function

    Private Sub messageMenuPopup_ElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles messageMenuPopup.ElementMouseClick

        ' Gewählten Menübefehl ausführen.
        Select Case e.ElementId
            Case "miCopySelectedText"
                CopyToClipboard(messagesItemsView.SelectedText)
            Case "miCopyMessage"
                ' This copies the Markdown source of the remembered row, not its rendered HTML.
                CopyToClipboard(MessageAsText(m_MenuMessage))
        End Select

    End Sub

    Private Sub gridControl_KeyDown(sender As Object, e As KeyEventArgs) Handles gridControl.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.C Then
            ' Strg+C: Auswahl kopieren, ohne Auswahl die ganze Nachricht.
            Dim uText As String = messagesItemsView.SelectedText
            ' Without a selection, the focused row's whole message is copied. A progress row or no
            ' row gives empty text, so nothing is copied.
            If String.IsNullOrEmpty(uText) Then uText = MessageAsText(TryCast(messagesItemsView.GetFocusedRow(), ChatUIMessage))
            CopyToClipboard(uText)
            e.Handled = True
        End If
    End Sub

    Private Shared Function MessageAsText(pMessage As ChatUIMessage) As String
        ' The progress bubble's Text is generated HTML, so it counts as empty for copying.
        If pMessage Is Nothing OrElse pMessage.IsProgress Then Return ""
        Return pMessage.Text
    End Function

    Private Shared Sub CopyToClipboard(pText As String)
        If String.IsNullOrEmpty(pText) Then Exit Sub
        ' The text stays on the clipboard after the application exits. Setting it is retried 5
        ' times, 100 ms apart, if the clipboard is busy.
        Clipboard.SetDataObject(pText, True, 5, 100)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Sendet den Prompt an den Agenten und zeigt Fortschritt und Antwort an.
    ''' </summary>
    Private Async Sub SendPrompt(prompt As String)
        ' Null, empty and whitespace-only prompts are ignored silently.
        If String.IsNullOrEmpty(prompt?.Trim()) Then Exit Sub
        If m_IsProcessing Then
            C_MssgBox.Meldung("IN-AI-03", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If
        ' Without an agent, for instance when Run failed, the prompt is dropped without a message.
        If m_Agent Is Nothing Then Exit Sub
        RaiseEvent PromptProcessing(Me, New PromptProcessingEventArgs("START"))

        Try
            m_IsProcessing = True
            messageEdit.Enabled = False
            ' The turn begins in C_AI_ToolSession before the context is built. The charts and PDF
            ' request of this turn are consumed from it after the agent returns.
            C_AI_ToolSession.BeginTurn()
            Dim uContext As String = C_AI_ContextProvider.BuildTurnContext()
            ' Context and prompt are joined by a line break. When a session is reloaded,
            ' StripTurnContext removes a first line starting with "[" from stored user messages.
            Dim uFullPrompt As String = If(String.IsNullOrEmpty(uContext), prompt, uContext & vbCrLf & prompt)

            ' There are three cases. With attachments, the attachment blocks come first and the
            ' text block last in structured content. With context only, the history gets the
            ' prefixed prompt while the bubble shows the plain one. Otherwise both get the same
            ' text.
            If m_PendingAttachments.Count > 0 Then
                ' Anhänge + Text als strukturierter Inhalt.
                Dim uContent As New JArray()
                For Each uAttachment In m_PendingAttachments
                    uContent.Add(uAttachment)
                Next
                uContent.Add(New JObject From {{"type", "text"}, {"text", uFullPrompt}})
                Dim uUserMsg As New ConversationMessage("user", uFullPrompt)
                uUserMsg.StructuredContent = uContent.ToString(Newtonsoft.Json.Formatting.None)
                m_ConversationHistory.Add(uUserMsg)
                ' The attachment names are shown in Markdown italics under the prompt. The history
                ' entry holds only the structured content and the text.
                ShowUserMessage(prompt & vbCrLf & vbCrLf & "*" & AttachTitle() & ": " & String.Join(", ", m_PendingAttachmentNames) & "*")
                ' Attachments are cleared after being copied into the JArray, so each file is sent
                ' with one turn only.
                ClearAttachments()
            ElseIf Not String.IsNullOrEmpty(uContext) Then
                AddUserMessage(uFullPrompt, True)
                ShowUserMessage(prompt)
            Else
                AddUserMessage(prompt, False)
            End If

            ' Progress starts after the user bubble is added, so it appears below the question.
            BeginProgress()
            m_QuestionNr += 1
            Dim uWatch As Stopwatch = Stopwatch.StartNew()
            m_Cts = New CancellationTokenSource()
            ' The Await resumes on the UI thread, so the code after it can change the grid and
            ' history directly.
            Dim uResponse As AIResponse = Await m_Agent.RunAsync(C_AI_SystemPrompt.BuildStaticPrompt(), m_ConversationHistory, m_Registry, m_Cts.Token)
            uWatch.Stop()

            If uResponse.IsSuccess Then
                ' Latency and token totals grow only on success, and they feed LogSummary.
                m_TotalLatencyMs += uWatch.ElapsedMilliseconds
                m_TotalTokensLogged += uResponse.TokensUsed
                m_PerfLogger?.Log(m_QuestionNr, uResponse.PromptTokens, uResponse.CompletionTokens, uResponse.TokensUsed, uWatch.ElapsedMilliseconds, prompt)
                Dim uCharts As List(Of C_AI_ChartSpec) = C_AI_ToolSession.ConsumeTurnCharts()
                Dim uChartHtml As String = BuildChartHtml(uCharts)
                ' EndProgress runs before the answer is added. The bubble is gone by then, and its
                ' summary becomes part of the answer's status line.
                Dim uRunSummary As String = EndProgress()
                Dim uPdfTitle As String = ""
                If C_AI_ToolSession.ConsumePdfRequest() Then
                    ' A missing or empty title from the tool session falls back to a localized
                    ' default.
                    uPdfTitle = If(C_AI_ToolSession.PdfTitle, "")
                    If uPdfTitle = "" Then uPdfTitle = CStr(colString("5378"))
                End If
                AddAssistantMessage(uResponse.Content, uResponse.TokensUsed, uChartHtml, uCharts, uRunSummary, uPdfTitle)
                ' The turn is saved only after the assistant entry has been appended to the
                ' history.
                C_AI_ChatHistory.SaveTurn(m_SessionId, m_SavedMessages, m_ConversationHistory)
            Else
                AddSystemMessage(String.Format("Fehler: {0}", uResponse.ErrorMessage), True)
                If uResponse.TokensUsed > 0 Then
                    ' A failed call can still have used tokens, so the event is raised here when
                    ' the count is above zero.
                    RaiseEvent TokensUsed(Me, New TokenUsageEventArgs(uResponse.TokensUsed))
                End If
            End If

        Catch ex As OperationCanceledException
            ' Cancellation is shown as a plain notice, not as an error.
            AddSystemMessage(MidetorLocCore.C_Loc.MeldungText("IN-AI-17"), False)
        Catch ex As Exception
            AddSystemMessage(String.Format("System Fehler: {0}", ex.Message), True)
        Finally
            ' A second EndProgress after a successful turn returns "" and changes nothing, because
            ' the first call already cleared the timer, stopwatch and bubble.
            EndProgress()
            ' Switches the grid back to the live chat, so bubbles buffered during the turn become
            ' visible.
            ReturnToLiveChat()
            m_IsProcessing = False
            messageEdit.Enabled = True
            messageEdit.Focus()
            RaiseEvent PromptProcessing(Me, New PromptProcessingEventArgs("END"))
        End Try
    End Sub

    Public Sub CancelProcessing()
        ' Does nothing if no turn has started yet. After a finished turn it cancels an already
        ' used token.
        m_Cts?.Cancel()
    End Sub

    ''' <summary>
    ''' Returns False on any rejection, which makes ChooseAttachments stop. The file is accepted
    ''' only for the provider value tested below, within the size limit, and with a PDF, PNG or JPEG
    ''' extension.
    ''' </summary>
    Public Function AddAttachment(pFilePath As String) As Boolean

        Try
            ' Attachments are accepted only for the Gallebex provider. The blocks built below use
            ' its base64 content-block shape.
            If AIConfig.Instance.SelectedProvider <> AIProviderType.Gallebex Then
                AddSystemMessage(colString("5345"), True)
                Return False
            End If

            Dim uInfo As New FileInfo(pFilePath)
            ' A missing or non-positive option value means 5 MB. The 1024L factors keep the
            ' product in Long, so 5 becomes 5,242,880 bytes.
            Dim uMaxMB As Integer = C_Optionen.GetNumber("AI_ASSIST_MAX_ATTACH_MB")
            If uMaxMB <= 0 Then uMaxMB = 5
            If uInfo.Length > uMaxMB * 1024L * 1024L Then
                AddSystemMessage(MidetorLocCore.C_Loc.MeldungText("FE-AI-10{" & uMaxMB & "}"), True)
                Return False
            End If

            Dim uMediaType As String, uBlockType As String
            ' The extension check ignores case, so ".JPG" is accepted as image/jpeg.
            Select Case uInfo.Extension.ToLowerInvariant()
                Case ".pdf"
                    uMediaType = "application/pdf" : uBlockType = "document"
                Case ".png"
                    uMediaType = "image/png" : uBlockType = "image"
                Case ".jpg", ".jpeg"
                    uMediaType = "image/jpeg" : uBlockType = "image"
                Case Else
                    AddSystemMessage(colString("5346"), True)
                    Return False
            End Select

            ' The whole file is read into memory and stored as base64 inside a content block of
            ' the form {type, source:{type:"base64", media_type, data}}.
            Dim uBase64 As String = Convert.ToBase64String(File.ReadAllBytes(pFilePath))
            m_PendingAttachments.Add(New JObject From {
                {"type", uBlockType},
                {"source", New JObject From {{"type", "base64"}, {"media_type", uMediaType}, {"data", uBase64}}}
            })
            ' The four lists are extended only after the block has been built. A read error
            ' therefore leaves every list unchanged.
            m_PendingAttachmentNames.Add(uInfo.Name)
            m_PendingAttachmentPaths.Add(uInfo.FullName)
            m_PendingAttachmentSizes.Add(uInfo.Length)
            RefreshTypingBox()
            Return True

        Catch ex As Exception
            ' Any exception here, such as a missing file or an I/O failure, becomes an error
            ' bubble and returns False.
            AddSystemMessage(MidetorLocCore.C_Loc.MeldungText("FE-AI-06{Anhang}{" & ex.Message & "}"), True)
            Return False
        End Try

    End Function

    Public Function ClearHistory() As Boolean
        ' This refuses to clear during a turn, because the running agent call uses
        ' m_ConversationHistory.
        If m_IsProcessing Then
            C_MssgBox.Meldung("IN-AI-03", ucMssgBoxTyp.Information, "", "")
            Return False
        End If
        ClearHistoryCore()
        Return True
    End Function

    ''' <summary>
    ''' Resets both the chat and the session link, then shows a restart notice. m_ChartCounter and
    ''' the perf totals are kept.
    ''' </summary>
    Private Sub ClearHistoryCore()
        messagesBindingList.Clear()
        m_ConversationHistory.Clear()
        m_ChartImages.Clear()
        ClearAttachments()
        ' Session-Ansicht und Session-Verknüpfung aufheben.
        m_ViewOtherSession = False
        m_ViewedSessionId = 0
        m_LiveBubbles.Clear()
        m_SessionId = 0
        m_SavedMessages.Clear()
        ' Hinweis für den Neubeginn anzeigen.
        AddSystemMessage(MidetorLocCore.C_Loc.MeldungText("IN-AI-07"), False)
    End Sub

    Public Function GetConversationHistory() As List(Of ConversationMessage)
        ' Returns the field itself, so the caller sees, and can change, the same list the agent is
        ' given.
        Return m_ConversationHistory
    End Function

    ''' <summary>Liefert die Nachrichten des laufenden Chats – auch wenn gerade eine andere Session angezeigt wird.</summary>
    Public Function GetDisplayedMessages() As List(Of ChatUIMessage)
        ' Returns a copy, either of the live buffer or of the grid rows.
        If m_ViewOtherSession Then Return m_LiveBubbles.ToList()
        Return messagesBindingList.ToList()
    End Function

    Public ReadOnly Property CurrentSessionId As Integer
        Get
            Return m_SessionId
        End Get
    End Property

#End Region

#Region "Session / Verlauf"

    ''' <summary>
    ''' Lädt eine gespeicherte Konversation aus dem Verlauf. Läuft gerade ein Chat, bleibt dieser
    ''' unangetastet und die Session wird nur angezeigt (kein Modell-Aufruf, keine Kosten).
    ''' Sonst ersetzt die Session den Chat und wird mit jedem weiteren Turn fortgeschrieben.
    ''' </summary>
    Public Sub LoadSession(pSessionId As Integer)
        ' Asking for the live session while another one is viewed only switches back.
        If m_ViewOtherSession AndAlso pSessionId = m_SessionId Then ReturnToLiveChat() : Exit Sub
        Dim uMessages = C_AI_ChatHistory.LoadMessages(pSessionId)
        ' A missing or empty session shows an error and leaves both the view and the history
        ' untouched.
        If uMessages Is Nothing OrElse uMessages.Count = 0 Then
            AddSystemMessage(CStr(colString("5347")), True)
            Exit Sub
        End If
        Dim uChatLive As Boolean = m_IsProcessing
        ' During a turn only the display changes. The live rows are buffered on the first switch
        ' only, so viewing a second session does not overwrite the buffer with the first viewed
        ' session.
        If uChatLive Then
            ' Laufender Chat bleibt unangetastet – Anzeige nur aus den Sessionnachrichten.
            If Not m_ViewOtherSession Then
                m_LiveBubbles.Clear()
                m_LiveBubbles.AddRange(messagesBindingList)
                m_ViewOtherSession = True
            End If
            m_ViewedSessionId = pSessionId
        Else
            ' Kein laufender Chat – die Session ersetzt den Chat.
            m_ViewOtherSession = False
            m_ViewedSessionId = 0
            m_LiveBubbles.Clear()
            m_ConversationHistory.Clear()
            m_ChartImages.Clear()
            ClearAttachments()
        End If
        messagesBindingList.Clear()
        If uChatLive Then
            ' In view-only mode a leading system row marks the grid as a viewed session.
            messagesBindingList.Add(New ChatUIMessage() With {
                .Owner = New MessageOwner() With {.UserName = "System"},
                .Text = colString("5375"), .StatusText = "",
                .IsIncoming = True, .IsSystem = True})
        End If
        For Each uMsg In uMessages
            ' The history is rebuilt only when the session replaces the chat. A running turn keeps
            ' its own history.
            If Not uChatLive Then m_ConversationHistory.Add(uMsg)
            ' Only user and assistant roles become bubbles. Other roles stay in the rebuilt
            ' history but are not shown.
            If uMsg.Role = "user" Then
                messagesBindingList.Add(New ChatUIMessage() With {.Owner = New MessageOwner() With {.UserName = "You"}, .Text = StripTurnContext(uMsg.Content), .StatusText = "", .IsIncoming = False})
            ElseIf uMsg.Role = "assistant" Then
                messagesBindingList.Add(New ChatUIMessage() With {.Owner = New MessageOwner() With {.UserName = "AI Assistant"}, .Text = uMsg.Content, .StatusText = "", .IsIncoming = True})
            End If
        Next
        If Not uChatLive Then
            ' The loaded session becomes the one later turns are saved to, and every loaded entry
            ' goes into m_SavedMessages.
            m_SessionId = pSessionId : m_SavedMessages.Clear()
            For Each uMsg In m_ConversationHistory : m_SavedMessages.Add(uMsg) : Next
            ' The notice reports how many user messages were loaded.
            AddSystemMessage(MidetorLocCore.C_Loc.MeldungText("IN-AI-53{" & uMessages.Where(Function(m) m.Role = "user").Count() & "}"), False)
        End If
        messagesItemsView.MoveLast()
    End Sub

    ''' <summary>Schaltet die Ansicht zurück auf den laufenden Chat.</summary>
    Public Sub ReturnToLiveChat()
        ' Does nothing unless another session is being viewed.
        If Not m_ViewOtherSession Then Exit Sub
        m_ViewOtherSession = False
        m_ViewedSessionId = 0
        messagesBindingList.Clear()
        ' The buffered live rows, including any added during viewing, are restored in order and
        ' the buffer is emptied.
        For Each uMsg In m_LiveBubbles : messagesBindingList.Add(uMsg) : Next
        m_LiveBubbles.Clear()
        messagesItemsView.MoveLast()
    End Sub

    ''' <summary>True, wenn während eines laufenden Chats eine andere Session angezeigt wird.</summary>
    Public ReadOnly Property IsViewingOther As Boolean
        Get
            Return m_ViewOtherSession
        End Get
    End Property

    ''' <summary>Session-ID der gerade angezeigten Nachrichten (laufender Chat oder Display-Ansicht).</summary>
    Public ReadOnly Property DisplayedSessionId As Integer
        Get
            ' Returns the viewed session while in view mode, otherwise the live session id, which
            ' is 0 before any load.
            Return If(m_ViewOtherSession, m_ViewedSessionId, m_SessionId)
        End Get
    End Property

    ''' <summary>Entfernt den internen Turn-Context-Prefix aus der ersten Zeile einer gespeicherten User-Nachricht.</summary>
    Private Shared Function StripTurnContext(pText As String) As String
        ' For example, "[ctx]" + CRLF + "What is X?" gives "What is X?". Text with a single line,
        ' or whose first line does not start with "[", is returned unchanged. Both CRLF and LF
        ' line breaks are recognised.
        Dim uText As String = If(pText, "")
        Dim uLines = uText.Split(New String() {vbCrLf, vbLf}, System.StringSplitOptions.None)
        If uLines.Length > 1 AndAlso uLines(0).TrimStart().StartsWith("[") Then
            Return String.Join(vbCrLf, uLines.Skip(1)).Trim()
        End If
        Return uText
    End Function

#End Region

#Region "Verarbeitungsstatus"

    Public ReadOnly Property IsProcessing As Boolean
        Get
            Return m_IsProcessing
        End Get
    End Property

#End Region

#Region "Progress"

    ''' <summary>
    ''' Startet den laufenden Fortschritt: EINE Bubble für alles (Schritte + Tool-Aufrufe) und der
    ''' Timer, der Spinner und Balken aktualisiert. Beim Start die erste Aktivität.
    ''' </summary>
    Private Sub BeginProgress()
        ' All progress state is reset first, so nothing from the previous turn remains.
        m_ProgressSteps.Clear()
        m_CurrentActivity = ""
        m_ProgressTick = 0
        m_TurnWatch = Stopwatch.StartNew()
        m_ProgressMsg = New ChatUIMessage() With {
            .Owner = New MessageOwner() With {.UserName = "System"},
            .Text = colString("5359"), .StatusText = "",
            .IsIncoming = True, .IsSystem = True, .IsProgress = True}
        AddBubble(m_ProgressMsg)
        ' Calling SetActivity here renders the bubble at once, without waiting for the first tick.
        SetActivity(colString("5373"))
        ' A new timer is created each turn, and EndProgress stops and disposes it.
        m_ProgressTimer = New System.Windows.Forms.Timer() With {.Interval = PROGRESS_TICK_MS}
        AddHandler m_ProgressTimer.Tick, AddressOf OnProgressTick
        m_ProgressTimer.Start()
    End Sub

    Private Sub OnProgressTick(sender As Object, e As EventArgs)
        m_ProgressTick += 1
        ' Ticks re-render without scrolling, so the user can scroll up while the turn runs.
        RenderProgress(False)
    End Sub

    ''' <summary>Setzt die laufende Aktivität – sie erscheint als Heading der Progress-Bubble.</summary>
    Private Sub SetActivity(pLabel As String)
        ' Does nothing outside a turn. This covers tool updates posted through BeginInvoke that
        ' arrive after EndProgress.
        If m_ProgressMsg Is Nothing Then Exit Sub
        m_CurrentActivity = If(pLabel, "")
        RenderProgress()
    End Sub

    ''' <summary>
    ''' Schließt eine Aktivität als Schritt ab (inkl. Dauer, identische hintereinander fasst die
    ''' Kette zusammen) und leitet die nächste Aktivität ein.
    ''' </summary>
    Private Sub FinishProgressStep(pLabel As String, pMillis As Long, pNextActivity As String)
        ' For example, the steps [A ×1, 300 ms] followed by another A of 200 ms become [A ×2, 500
        ' ms], shown as "A (2×) · 0.5 s". A different label starts a new step.
        If m_ProgressMsg Is Nothing Then Exit Sub
        Dim uLast As ProgressStep = If(m_ProgressSteps.Count > 0, m_ProgressSteps(m_ProgressSteps.Count - 1), Nothing)
        If uLast IsNot Nothing AndAlso uLast.Label = pLabel Then
            uLast.Count += 1 : uLast.Millis += pMillis     ' identischen Schritt zusammenfassen
        Else
            m_ProgressSteps.Add(New ProgressStep() With {.Label = pLabel, .Millis = pMillis})
        End If
        SetActivity(pNextActivity)
    End Sub

    ''' <summary>Aktualisiert die Progress-Bubble: Kopf (Titel + Zeit), Balken, Schritte, laufende Tätigkeit.</summary>
    Private Sub RenderProgress(Optional pScroll As Boolean = True)
        ' Rebuilds the whole bubble HTML on every call: the head with the elapsed time, the bar,
        ' the finished steps and the current activity.
        If m_ProgressMsg Is Nothing Then Exit Sub
        ' Whole seconds by integer division, so 2,999 ms shows as 2 s.
        Dim uSec As Integer = If(m_TurnWatch Is Nothing, 0, CInt(m_TurnWatch.ElapsedMilliseconds \ 1000))
        ' The frames are swapped before the HTML is built, so the fixed img keys show the current
        ' tick.
        UpdateProgressImages()
        Dim uSb As New StringBuilder()
        ' Kopf: Titel + laufende Zeit.
        uSb.Append("<div class='aiprog-head'>").Append(EscHtml(CStr(colString("5359"))))
        uSb.Append("<span class='aiprog-time'>&nbsp; · ").Append(uSec).Append(" s</span>").Append("</div>")
        ' Fortschrittsbalken.
        uSb.Append("<div class='aiprog-bar'><img src='").Append("aiprogbar").Append("' class='aiprog-barimg'/></div>")
        ' Schritte je eine Zeile mit Haken und Dauer.
        For Each uStep In m_ProgressSteps
            uSb.Append("<div class='aiprog-step'>").Append("<img src='").Append("aiprogok").Append("' class='aiprog-ok'/>&nbsp; ").Append(EscHtml(uStep.Label))
            If uStep.Count > 1 Then uSb.Append(" (").Append(uStep.Count).Append("×)")
            ' Steps with no recorded time show no duration. For example, 1,234 ms shows as "1.2 s"
            ' in the current culture's format.
            If uStep.Millis > 0 Then uSb.Append("&nbsp; · ").Append((uStep.Millis / 1000.0).ToString("N1")).Append(" s")
            uSb.Append("</div>")
        Next
        ' Laufende Tätigkeit – nur wenn vorhanden.
        If m_CurrentActivity <> "" Then
            uSb.Append("<div class='aiprog-now'>").Append("<img src='").Append("aiprogspin").Append("' class='aiprog-spin'/>&nbsp; ").Append(EscHtml(m_CurrentActivity)).Append(" …</div>")
        End If
        m_ProgressMsg.Text = uSb.ToString()
        ' The grid is refreshed only if the bubble is currently displayed there.
        RefreshBubble(m_ProgressMsg, pScroll)
    End Sub

    ''' <summary>Aktualisiert Spinner und Progressbar je Tick.</summary>
    Private Sub UpdateProgressImages()
        Try
            SetImage("aiprogspin", C_AI_ProgressSvg.Spinner(m_ProgressTick))
            SetImage("aiprogbar", C_AI_ProgressSvg.Bar(m_ProgressTick))
            ' The check image does not change, so it is added once and kept.
            If Not m_ChartImages.ContainsKey("aiprogok") Then
                m_ChartImages.Add("aiprogok", C_AI_ProgressSvg.Check())
            End If
        Catch
        End Try
    End Sub

    ''' <summary>Setzt ein Bild in der Bildersammlung – ersetzt es bei vorhandenem Schlüssel.</summary>
    Private Sub SetImage(pKey As String, pImage As SvgImage)
        ' Existing keys are replaced, so the img src values in the HTML stay the same while the
        ' picture changes.
        If m_ChartImages.ContainsKey(pKey) Then
            m_ChartImages(pKey) = pImage
        Else
            m_ChartImages.Add(pKey, pImage)
        End If
    End Sub

    ''' <summary>Entfernt die Progress-Bubble und beendet die Messung; liefert die Zusammenfassung des Laufs.</summary>
    Private Function EndProgress() As String
        Dim uElapsed As String = ""
        If m_ProgressTimer IsNot Nothing Then
            m_ProgressTimer.Stop()
            RemoveHandler m_ProgressTimer.Tick, AddressOf OnProgressTick
            m_ProgressTimer.Dispose()
            m_ProgressTimer = Nothing
        End If
        If m_TurnWatch IsNot Nothing Then
            m_TurnWatch.Stop()
            Dim uSec As String = (m_TurnWatch.ElapsedMilliseconds / 1000.0).ToString("N1")
            ' Mit Schritten: Anzahl und Dauer; sonst nur die Dauer.
            If m_ProgressSteps.Count > 0 Then
                uElapsed = MidetorLocCore.C_Loc.MeldungText("IN-AI-52{" & m_ProgressSteps.Count & "}{" & uSec & "}")
            Else
                uElapsed = uSec & " s"
            End If
            m_TurnWatch = Nothing
        End If
        If m_ProgressMsg IsNot Nothing Then
            RemoveBubble(m_ProgressMsg)
            m_ProgressMsg = Nothing
        End If
        m_CurrentActivity = ""
        Return uElapsed
    End Function

    ''' <summary>Fügt eine Bubble in den Live-Chat ein – bzw. in dessen Puffer, wenn eine andere Session angezeigt wird.</summary>
    Private Sub AddBubble(pMessage As ChatUIMessage)
        ' While another session is viewed, the bubble goes only into the buffer, and the grid does
        ' not scroll.
        If m_ViewOtherSession Then m_LiveBubbles.Add(pMessage) : Exit Sub
        messagesBindingList.Add(pMessage)
        messagesItemsView.MoveLast()
    End Sub

    Private Sub RemoveBubble(pMessage As ChatUIMessage)
        ' Removes the bubble from the buffer if it is there, otherwise from the grid, so the
        ' progress bubble disappears wherever it was added.
        If Not m_LiveBubbles.Remove(pMessage) Then messagesBindingList.Remove(pMessage)
    End Sub

    ''' <summary>
    ''' Aktualisiert eine Bubble in der Anzeige, sofern sie dort angezeigt wird.
    ''' </summary>
    Private Sub RefreshBubble(pMessage As ChatUIMessage, Optional pScroll As Boolean = True)
        ' Rows that are not in the grid, such as buffered bubbles, give index -1 and are skipped.
        If IsDisposed OrElse Disposing Then Exit Sub
        Dim uIdx As Integer = messagesBindingList.IndexOf(pMessage)
        If uIdx < 0 Then Exit Sub
        messagesItemsView.RefreshRow(messagesItemsView.GetRowHandle(uIdx))
        If pScroll Then messagesItemsView.MoveLast()
    End Sub

#End Region

#Region "Messages"

    ''' <summary>
    ''' Fügt eine Nachricht vom System hinzu.
    ''' </summary>
    ''' <param name="message">Die hinzuzufügende Nachricht.</param>
    Private Sub AddSystemMessage(message As String, Optional pIsError As Boolean = False)
        ' The status shows the local time as HH:mm. Errors are marked only through IsError, which
        ' selects the syserror class.
        Dim uMessage = New ChatUIMessage With {.Owner = New MessageOwner With {.UserName = "System"}, .Text = message, .StatusText = DateTime.Now.ToString("HH:mm"), .IsIncoming = True, .IsSystem = True, .IsError = pIsError}
        AddBubble(uMessage)
    End Sub

    ''' <summary>
    ''' Fügt eine Nachricht vom Benutzer hinzu.
    ''' </summary>
    ''' <param name="message">Die hinzuzufügende Nachricht.</param>
    Private Sub AddUserMessage(message As String, historyOnly As Boolean)

        ' Nur Verlauf: z.B. wenn die Nachricht um weitere Informationen ergänzt wurde,
        ' die dem Nutzer nicht angezeigt werden sollen.
        If Not historyOnly Then ShowUserMessage(message)
        ' The history always gets the message, whether or not a bubble is shown.
        m_ConversationHistory.Add(New ConversationMessage("user", message))

    End Sub

    Private Sub ShowUserMessage(message As String)
        ' Nutzer-Nachricht mit Zeitstempel anzeigen.
        Dim uMessage = New ChatUIMessage With {.Owner = New MessageOwner With {.UserName = "You"}, .Text = message, .StatusText = DateTime.Now.ToString("HH:mm"), .IsIncoming = False}
        AddBubble(uMessage)

    End Sub
    ''' <summary>
    ''' Rendert die Charts als HTML.
    ''' </summary>
    Private Function BuildChartHtml(pCharts As List(Of C_AI_ChartSpec)) As String
        ' Null or empty input gives "", so no chart markup is appended.
        If pCharts Is Nothing OrElse pCharts.Count = 0 Then Return ""
        Dim uSb As New StringBuilder()
        For Each uSpec In pCharts
            Try
                ' The counter is incremented before the build, so each chart gets a new id even
                ' when an earlier one failed.
                m_ChartCounter += 1
                Dim uRender = C_AI_ChartHtml.Build(uSpec, m_ChartCounter.ToString())
                If uRender Is Nothing OrElse uRender.IsEmpty Then Continue For
                If uRender.HasImage Then
                    Using uMem As New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(uRender.Svg))
                        ' The SVG is registered under the render's ImageKey in m_ChartImages, so
                        ' an img tag in the chart HTML can resolve it.
                        m_ChartImages.Add(uRender.ImageKey, SvgImage.FromStream(uMem))
                    End Using
                End If
                uSb.Append(uRender.Html)
            Catch ex As Exception
            End Try
        Next
        Return uSb.ToString()
    End Function

    ''' <summary>
    ''' Fügt eine Nachricht vom Assistenten hinzu und aktualisiert die Token-Nutzung.
    ''' </summary>
    Private Sub AddAssistantMessage(message As String, Optional tokensUsed As Integer? = Nothing, Optional pChartHtml As String = "", Optional pChartSpecs As Object = Nothing, Optional pRunSummary As String = "", Optional pPdfTitle As String = "")
        ' The bubble shows the decoded text, while the history keeps the raw model output.
        Dim uCleanText = CleanAIResponse(message)
        Dim uMessage = New ChatUIMessage With {.Owner = New MessageOwner With {.UserName = "AI Assistant"}, .Text = uCleanText, .StatusText = DateTime.Now.ToString("HH:mm") & If(pRunSummary <> "", "  ·  " & pRunSummary, "")}
        uMessage.IsIncoming = True
        uMessage.ChartHtml = pChartHtml
        uMessage.ChartSpecs = pChartSpecs
        uMessage.PdfTitle = pPdfTitle
        AddBubble(uMessage)

        Dim uConvMessage = New ConversationMessage("assistant", message)
        ' The history entry records tokensUsed, and the event is raised only when a count was
        ' given.
        uConvMessage.TokensUsed = tokensUsed
        m_ConversationHistory.Add(uConvMessage)
        If tokensUsed.HasValue Then RaiseEvent TokensUsed(Me, New TokenUsageEventArgs(tokensUsed.Value))
    End Sub

    ''' <summary>
    ''' Wandelt das vom Markdown-Renderer erzeugte HTML in die Teilmenge um,
    ''' die der DevExpress-HTML-Renderer unterstützt.
    ''' </summary>
    Private Shared Function ForRenderer(pHtml As String) As String
        ' Block code is converted before inline code. Otherwise the general <code> regex would
        ' turn the code inside <pre> into a span and leave the pre unmatched.
        If String.IsNullOrEmpty(pHtml) Then Return pHtml
        ' Code-Block komplett in DIV kapseln, Code-Elemente als SPANS.
        Dim uResult As String = Regex.Replace(pHtml, "<pre>\s*<code[^>]*>", "<div class='pre'>")
        ' Both forms of the closing tag are mapped: directly adjacent, and separated by a line
        ' feed.
        uResult = uResult.Replace("</code></pre>", "</div>").Replace("</code>" & vbLf & "</pre>", "</div>")
        uResult = Regex.Replace(uResult, "<code[^>]*>", "<span class='code'>")
        uResult = uResult.Replace("</code>", "</span>")
        uResult = uResult.Replace("<strong>", "<b>").Replace("</strong>", "</b>")
        uResult = uResult.Replace("<em>", "<i>").Replace("</em>", "</i>")
        uResult = uResult.Replace("<del>", "<s>").Replace("</del>", "</s>")
        uResult = uResult.Replace("<blockquote>", "<div class='quote'>").Replace("</blockquote>", "</div>")
        ' Both <hr> and <hr/>, with or without spaces, become a styled div.
        uResult = Regex.Replace(uResult, "<hr\s*/?>", "<div class='rule'></div>")
        ' HTML-Entities Renderer-konform machen.
        uResult = FixEntities(uResult)
        Return uResult
    End Function

    ''' <summary>Ersetzt &amp;quot;, &amp;#39; und &amp;amp; außerhalb von Tags durch die Klarzeichen.</summary>
    Private Shared Function FixEntities(pHtml As String) As String
        ' Inside a tag, everything between a < and the next >, characters are copied unchanged.
        If String.IsNullOrEmpty(pHtml) Then Return pHtml
        Dim uSb As New StringBuilder(pHtml.Length)
        Dim uInTag As Boolean = False
        Dim i As Integer = 0
        While i < pHtml.Length
            Dim uChar As Char = pHtml(i)
            If uChar = "<"c Then
                uInTag = True : uSb.Append(uChar) : i += 1
            ElseIf uChar = ">"c Then
                uInTag = False : uSb.Append(uChar) : i += 1
            ElseIf Not uInTag AndAlso uChar = "&"c Then
                ' This makes one forward pass, so an entity is decoded at most once. For example,
                ' "&amp;quot;" becomes the literal text "&quot;", not a quote. &lt; and &gt; stay
                ' encoded, so message text can never form a tag. Attribute values inside tags are
                ' left untouched.
                If String.CompareOrdinal(pHtml, i, "&quot;", 0, 6) = 0 Then
                    uSb.Append(""""c) : i += 6
                ElseIf String.CompareOrdinal(pHtml, i, "&#39;", 0, 5) = 0 Then
                    uSb.Append("'"c) : i += 5
                ElseIf String.CompareOrdinal(pHtml, i, "&amp;", 0, 5) = 0 Then
                    uSb.Append("&"c) : i += 5
                Else
                    uSb.Append(uChar) : i += 1
                End If
            Else
                uSb.Append(uChar) : i += 1
            End If
        End While
        Return uSb.ToString()
    End Function

    ''' <summary>Bereinigt HTML-Entities aus der AI-Antwort für saubere Anzeige.</summary>
    Private Function CleanAIResponse(text As String) As String
        ' For example, "&lt;b&gt;" becomes "<b>". Because the shared pipeline disables raw HTML,
        ' such tags are still rendered as text.
        If String.IsNullOrEmpty(text) Then Return text
        Return Net.WebUtility.HtmlDecode(text)
    End Function

    ''' <summary>Schreibt die Zusammenfassung der Frage-Statistik ins Textlog.</summary>
    Public Sub LogSummary()
        ' Writes the totals gathered from successful turns, with the number of questions asked,
        ' which also counts failed or cancelled turns.
        m_PerfLogger?.LogSessionSummary(m_TotalTokensLogged, m_TotalLatencyMs, m_QuestionNr)
    End Sub

#End Region

End Class
