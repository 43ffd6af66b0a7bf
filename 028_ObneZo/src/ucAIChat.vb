' Hosts a chat panel that sends user questions, together with a block of context data, to an AI
' service and shows the replies as Markdown-rendered items in a DevExpress items view. Run loads
' the localized prompt texts, SetContextData supplies the data and re-arms the one-time data
' transfer, and SendPrompt (driven by Enter or the send button) appends to a conversation history
' that is passed whole on every call. The displayed BindingList and the history list are kept
' apart: system notices appear only on screen, and the data-bearing first prompt appears only in
' the history. A processing flag blocks overlapping requests, and START/END events bracket each
' request.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Items
Imports DevExpress.XtraGrid.Views.Items.ViewInfo
Imports DevExpress.Utils.Html
Imports Newtonsoft.Json
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service
Imports ObneZo.MidetorAI_Service.MidetorAI_Utils
Imports MidetorLocCore
Imports LanviVo
Imports ValvaLia

Public Class ucAIChat


    ''' <summary>
    ''' Style objects are Shared, so every instance of the control applies the same style instances.
    ''' </summary>
    Private Shared ReadOnly StyleMessage As New MessageStyle()
    Private Shared ReadOnly StyleMyMessage As New MyMessageStyle()
    Private Shared ReadOnly StyleTypingBox As New TypingBoxStyle()
    Private Shared ReadOnly StyleContextMenu As New ContextMenuStyle()
    Private Shared ReadOnly StyleNoMessages As New NoMessagesStyle()


    ''' <summary>
    ''' Bound as the grid's DataSource, so adding to or clearing this list directly adds or removes
    ''' the visible chat items.
    ''' </summary>
    Private messagesBindingList As New BindingList(Of ChatUIMessage)()
    Private m_DataContext As String

    ' Conversation · History Neue Felder hinzufügen:
    Private m_ConversationHistory As New List(Of ConversationMessage)()
    ''' <summary>
    ''' True while a request is awaiting the service; it blocks a second SendPrompt and the clear
    ''' button until the Finally block resets it.
    ''' </summary>
    Private m_IsProcessing As Boolean = False

    ''' <summary>
    ''' Decides whether the next prompt carries the data block; SetContextData and ClearHistory set
    ''' it back to False so the data is sent again.
    ''' </summary>
    Private m_DataSentToAI As Boolean = False

    ' Tokens
    Public Event TokensUsed(sender As Object, e As TokenUsageEventArgs)
    ''' <summary>
    ''' Raised with "START" once a prompt passes validation and with "END" from the Finally block,
    ''' so each START is followed by one END.
    ''' </summary>
    Public Event PromptProcessing(sender As Object, e As PromptProcessingEventArgs)

    Private m_PerfLogger As AI_PerfLogger
    ''' <summary>
    ''' Incremented for every request that reaches the service call, while the two totals below grow
    ''' only on successful responses.
    ''' </summary>
    Private m_QuestionNr As Integer = 0
    Private m_TotalLatencyMs As Long = 0
    Private m_TotalTokensLogged As Integer = 0


    Dim systemPrompt As String = "Du bist ein hilfreicher Datenanalyse-Assistent. Du analysierst Daten und beantwortest Fragen darüber präzise."
    Dim systemDataInfo As String = ""
    Dim colString As Microsoft.VisualBasic.Collection

    Public Sub New()
        InitializeComponent()
        ' The style, binding and height setup is skipped in the designer.
        If Not DesignMode Then
            InitializeStyles()
            InitializeBindings()
            InitializeMessageEdit()
        End If
    End Sub

    ''' <summary>
    ''' Must be called after construction: it replaces the default systemPrompt with localized text,
    ''' fills the data-info format string used on the first prompt, and sets the input placeholder.
    ''' </summary>
    Sub Run()

#If NET10_0_OR_GREATER Then
        ' Under other target frameworks the logger stays Nothing, and the null-conditional calls
        ' in SendPrompt and LogSummary then do nothing.
        m_PerfLogger = New AI_PerfLogger("F_AI_OLD")
#End If

        ' Lesen der SystemMessage
        systemPrompt = C_Loc.MeldungText("IN-AI-01")
        systemDataInfo = C_Loc.MeldungText("IN-AI-02")

        ' Auslesen StringCollection
        colString = C_Loc.LoadColString(0, "5157", "")

        ' ------------ AI-Input ------
        messageEdit.Properties.NullValuePrompt = colString("5157")

    End Sub


#Region "Initialization"

    Private Sub InitializeStyles()
        StyleTypingBox.Apply(Me.typingBox)
        StyleNoMessages.Apply(Me.messagesItemsView.EmptyViewHtmlTemplate)
    End Sub

    Private Sub InitializeBindings()
        Me.gridControl.DataSource = messagesBindingList

        ' hide the context menu while scrolling
        AddHandler messagesItemsView.TopRowPixelChanged, Sub() messageMenuPopup.Hide()
    End Sub

    Private Sub InitializeMessageEdit()
        Dim autoHeightControl = TryCast(messageEdit, IAutoHeightControlEx)
        If autoHeightControl IsNot Nothing Then
            autoHeightControl.AutoHeightEnabled = True
            ' Lets the typing box grow with the auto-sized editor as lines are added.
            AddHandler DirectCast(autoHeightControl, IAutoHeightControl).HeightChanged, AddressOf OnMessageHeightChanged
        End If
    End Sub

#End Region ' Initialization

#Region "Typing Box"

    Private Sub OnMessageHeightChanged(sender As Object, e As EventArgs)
        ' Uses the HTML content size of the typing box rather than the editor's height, so the
        ' surrounding template padding is included.
        Dim size As Size = typingBox.GetContentSize()
        typingBox.Height = size.Height
    End Sub

    Private Sub messageEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles messageEdit.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops Enter from reaching the editor.
            e.Handled = True

            ' post the message
            Dim s As String = messageEdit.Text
            ' The text is captured first and the clearing is deferred with BeginInvoke until the
            ' key event has finished; blank input is then dropped inside SendPrompt.
            messageEdit.BeginInvoke(Sub() messageEdit.Text = String.Empty)

            SendPrompt(s)
        End If
    End Sub


    Private Sub typingBox_ElementMouseClick(ByVal sender As Object, ByVal e As DevExpress.Utils.Html.DxHtmlElementMouseEventArgs) Handles typingBox.ElementMouseClick
        If e.ElementId = "btnSend" Then
            ' post the message
            Dim s As String = messageEdit.Text
            messageEdit.BeginInvoke(Sub() messageEdit.Text = String.Empty)

            SendPrompt(s)
        End If
        ' Clearing is ignored during a request, so an answer arriving later cannot land in a
        ' history that was just emptied.
        If e.ElementId = "btnRemove" AndAlso Not m_IsProcessing Then
            ClearHistory()
        End If

    End Sub

#End Region ' Typing Box

#Region "Message Items"

    Private Sub messagesItemsView_QueryItemTemplate(ByVal sender As Object, ByVal e As QueryItemTemplateEventArgs) Handles messagesItemsView.QueryItemTemplate
        Dim message = TryCast(e.Row, ChatUIMessage)
        If message Is Nothing Then
            Return
        End If

        ' style the message by incoming/normal and by highlighted/normal states
        If message.IsIncoming Then
            ' The style is applied before the placeholder replacement, because the replacement
            ' works on the template text this call sets.
            StyleMessage.Apply(e.Template)
        Else
            StyleMyMessage.Apply(e.Template)
        End If

        Dim htmlContent As String

        ' 1. Convert raw Markdown text (message.Text) to HTML
        htmlContent = Markdig.Markdown.ToHtml(message.Text)

        ' 2. The entities the converter produced stay escaped, so text is never read as markup

        ' Assign the converted HTML to the HtmlTemplate property (e.Template)
        e.Template.Template = e.Template.Template.Replace("${Text}", htmlContent)
    End Sub


    Private Sub messagesItemsView_ElementMouseClick(ByVal sender As Object, ByVal e As ItemsViewHtmlElementMouseEventArgs) Handles messagesItemsView.ElementMouseClick
        ' The menu opens only on a right-click while some message text is selected.
        If e.Button = MouseButtons.Right AndAlso Not String.IsNullOrEmpty(messagesItemsView.SelectedText) Then
            ' show context menu
            ShowContextMenu(e)
        End If
    End Sub


#End Region ' Message Items

#Region "Context Menu"

    Private Sub ShowContextMenu(ByVal e As ItemsViewHtmlElementMouseEventArgs)
        StyleContextMenu.Apply(messageMenuPopup)

        Dim size As Size = ScaleDPI.ScaleSize(New Size(212, 100))
        ' Centres the popup horizontally on the click and places its bottom edge 8 scaled pixels
        ' below the cursor; at 100% scaling a click at (300, 200) gives a top-left of (194, 108)
        ' and a 212×100 rectangle.
        Dim p As New Point(e.X - size.Width \ 2, e.Y - size.Height + ScaleDPI.ScaleVertical(8))
        Dim rect As Rectangle = gridControl.RectangleToScreen(New Rectangle(p, size))

        messageMenuPopup.Show(gridControl, rect)
    End Sub

#End Region ' Context Menu

#Region "Methods"

    ''' <summary>
    ''' Setzt Datenkontext (CSV-String)
    ''' </summary>
    Public Sub SetContextData(data As String)
        m_DataContext = data
        m_DataSentToAI = False
        Try
            ' The data is parsed as a JSON object; any parse or conversion failure, including a
            ' plain CSV string, falls into the Catch and shows the IN-AI-05 notice instead of the
            ' row count.
            Dim json = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(data)
            Dim rowCount As Integer = 0
            If json.ContainsKey("rowCount") Then
                rowCount = Convert.ToInt32(json("rowCount"))
            End If
            ' The row count is embedded in braces in the message key, so 42 rows request
            ' "IN-AI-04{42}".
            AddSystemMessage(C_Loc.MeldungText("IN-AI-04{" & rowCount & "}"))
        Catch ex As Exception
            AddSystemMessage(C_Loc.MeldungText("IN-AI-05"))
        End Try
    End Sub

    ''' <summary>
    ''' Löscht Conversation History
    ''' </summary>
    Public Sub ClearHistory()
        ' The screen, the history and the data flag are reset together, so the next prompt starts
        ' a fresh conversation that resends the data.
        messagesBindingList.Clear()
        m_ConversationHistory.Clear()
        m_DataSentToAI = False
        AddSystemMessage(C_Loc.MeldungText("IN-AI-07"))
    End Sub

    ''' <summary>
    ''' Liefert Conversation History
    ''' </summary>
    Public Function GetConversationHistory() As List(Of ConversationMessage)
        ' Returns the live list rather than a copy, so a caller's changes alter what the next
        ' request sends.
        Return m_ConversationHistory
    End Function

    Public ReadOnly Property IsProcessing As Boolean
        Get
            Return m_IsProcessing
        End Get
    End Property

#End Region ' Methods


#Region "Messages"

    Private Sub AddSystemMessage(message As String)
        Dim newMessage As New ChatUIMessage With {
            .Owner = New MessageOwner With {.UserName = "System"},
            .Text = message,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = True,
            .IsSystem = True
        }
        messagesBindingList.Add(newMessage)
        ' Scrolls so the newly added item is visible.
        messagesItemsView.MoveLast()
    End Sub


    Private Sub AddUserMessage(message As String, initalMessageWithData As Boolean)
        ' Wegen der Datenübertragung wird initial nur eine User-Message angezeigt
        If Not initalMessageWithData Then
            ' On the data-carrying call the visible bubble is left to the caller, so the long data
            ' text never appears on screen.
            ShowUserMessage(message)
        End If

        ' Add to AI conversation history (für Token-Counting, ...)
        m_ConversationHistory.Add(New ConversationMessage("user", message))
    End Sub


    Private Sub ShowUserMessage(message As String)
        Dim newMessage As New ChatUIMessage With {
            .Owner = New MessageOwner With {.UserName = "You"},
            .Text = message,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = False
        }
        messagesBindingList.Add(newMessage)
        messagesItemsView.MoveLast()        ' Scroll zum neuesten Eintrag
    End Sub


    Private Sub AddAssistantMessage_HtmlIssue(message As String, Optional tokensUsed As Integer? = Nothing)
        Dim newMessage As New ChatUIMessage With {
            .Owner = New MessageOwner With {.UserName = "AI Assistant"},
            .Text = message,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = True
        }
        messagesBindingList.Add(newMessage)

        ' Add to history
        Dim convMsg As New ConversationMessage("assistant", message)
        convMsg.TokensUsed = tokensUsed
        m_ConversationHistory.Add(convMsg)

        ' Scroll zum neuesten Eintrag
        messagesItemsView.MoveLast()

        ' Raise event if tokens tracked
        If tokensUsed.HasValue Then
            RaiseEvent TokensUsed(Me, New TokenUsageEventArgs(tokensUsed.Value))
        End If
    End Sub

    Private Sub AddAssistantMessage(message As String, Optional tokensUsed As Integer? = Nothing)
        ' HTML Decode (für &quot; → ")
        Dim cleanedMessage As String = CleanAIResponse(message)
        ' The screen shows the HTML-decoded text (for example &quot;x&quot; becomes "x"), while
        ' the history below keeps the raw reply text that is sent back on later calls.
        Dim newMessage As New ChatUIMessage With {
            .Owner = New MessageOwner With {.UserName = "AI Assistant"},
            .Text = cleanedMessage,
            .StatusText = DateTime.Now.ToString("HH:mm"),
            .IsIncoming = True
        }
        messagesBindingList.Add(newMessage)

        ' Add to history
        Dim convMsg As New ConversationMessage("assistant", message)
        convMsg.TokensUsed = tokensUsed
        m_ConversationHistory.Add(convMsg)

        ' Scroll zum neuesten Eintrag
        messagesItemsView.MoveLast()

        ' Raise event if tokens tracked
        If tokensUsed.HasValue Then
            ' The event carries the total token count of this response.
            RaiseEvent TokensUsed(Me, New TokenUsageEventArgs(tokensUsed.Value))
        End If
    End Sub

    Private Function CleanAIResponse(text As String) As String
        ' Null and empty text are returned unchanged, because there is nothing to decode.
        If String.IsNullOrEmpty(text) Then Return text

        ' HTML Decode (für "&quot;" → ")
        Dim cleaned As String = System.Net.WebUtility.HtmlDecode(text)

        Return cleaned
    End Function

    Private Function BuildSystemPrompt() As String
        Dim basePrompt As String = "Du bist ein hilfreicher Datenanalyse-Assistent. Du analysierst Daten und beantwortest Fragen darüber." & vbCrLf & vbCrLf

        If Not String.IsNullOrEmpty(m_DataContext) Then
            ' The data context is inserted verbatim between the base instruction and the closing
            ' instruction.
            basePrompt &= "Hier sind die Daten im CSV-Format:" & vbCrLf & m_DataContext & vbCrLf & vbCrLf
        End If

        basePrompt &= "Antworte klar und präzise."

        Return basePrompt
    End Function


    Public Sub LogSummary()
        ' The totals cover only successful calls, while the question count includes failed ones.
        m_PerfLogger?.LogSessionSummary(m_TotalTokensLogged, m_TotalLatencyMs, m_QuestionNr)
    End Sub

#End Region ' Messages


    ''' <summary>
    ''' Sendet Prompt an AI Service
    ''' </summary>
    Private Async Sub SendPrompt(prompt As String)
        ' Input validation
        If String.IsNullOrEmpty(prompt?.Trim()) Then Return

        ' An ongoing request is reported to the user instead of queued, and the new prompt is
        ' dropped.
        If m_IsProcessing Then
            C_MssgBox.Meldung("IN-AI-03", ucMssgBoxTyp.Information, "", "")
            Return
        End If

        ' Data required
        If String.IsNullOrEmpty(m_DataContext) Then
            ' No request is made until SetContextData has supplied data.
            C_MssgBox.Meldung("FE-AI-01", ucMssgBoxTyp.Warnung, "", "")
            Return
        End If

        RaiseEvent PromptProcessing(Me, New PromptProcessingEventArgs("START"))

        Try

            m_IsProcessing = True
            messageEdit.Enabled = False


            Dim aiService = AIServiceFactory.CreateDefaultService()

            ' -----------------------------------------------------------------
            ' Data only 1 x transfer by AI
            ' -----------------------------------------------------------------
            If Not m_DataSentToAI Then
                ' ------------------------------
                ' Data with 1 x User Prompt
                ' -----------------------------
                AddUserMessage(String.Format(systemDataInfo, m_DataContext, prompt), True)

                'Sichtbare User-Message um 1 x UserPrompt reduzieren
                ShowUserMessage(prompt)

                ' Setting the flag only after the history entry is written means later prompts in
                ' this conversation are sent without the data.
                m_DataSentToAI = True
            Else
                ' ----------------------------
                ' All other AI calls
                ' ----------------------------
                AddUserMessage(prompt, False)
            End If

            ' -----------------------------------------------------------------
            ' Call AI
            ' -----------------------------------------------------------------
            WaitCursor.Show(Me)

            '# Nummerierung der Abfragen
            m_QuestionNr += 1

            Dim result As AIResponse
            Dim sw = Stopwatch.StartNew()
            ' The timing covers only the awaited service call, and the service receives the full
            ' history each time, including the first data-bearing turn.
            result = Await aiService.GetResponseAsync(systemPrompt, m_ConversationHistory, String.Empty)
            sw.Stop()

            '# Performance-Logging
            If result.IsSuccess Then
                m_TotalLatencyMs += sw.ElapsedMilliseconds
                m_TotalTokensLogged += result.TokensUsed
                m_PerfLogger?.Log(m_QuestionNr, result.PromptTokens, result.CompletionTokens,
                      result.TokensUsed, sw.ElapsedMilliseconds, prompt)
            End If


            '# Add assistant message to history
            If result.IsSuccess Then
                AddAssistantMessage(result.Content, result.TokensUsed)
            Else
                ' Failed responses are shown only as system notices, so they do not enter the
                ' conversation history.
                AddSystemMessage($"Fehler: {result.ErrorMessage}")
            End If

        Catch ex As Exception
            AddSystemMessage($"System Fehler: {ex.Message}")
        Finally
            ' The cleanup runs whether the call succeeded, failed or threw, so the input is
            ' re-enabled and the END event is always raised once START was sent.
            WaitCursor.Close()
            m_IsProcessing = False
            messageEdit.Enabled = True
            messageEdit.Focus()

            RaiseEvent PromptProcessing(Me, New PromptProcessingEventArgs("END"))
        End Try

    End Sub

End Class
