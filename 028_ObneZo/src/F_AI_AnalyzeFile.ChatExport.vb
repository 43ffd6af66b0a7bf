' Opens a data table in a chat window where an AI file service analyzes the table as CSV and
' reports status and token use. RunMDI or RunModal must go through Run first. Run creates the
' service, starts the chat with it and caches the table as CSV text, which later export and reload
' checks read. Chat events update the token total and the status bar. Ribbon buttons reset the
' session or write the history and data to files, and closing the form deletes the service's
' current file.
Imports System.Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports ObneZo.MidetorAI_Service
Imports ObneZo.MidetorAI_Entity
Imports LanviVo
Imports MidetorLocCore
Imports CalneRio
Imports ValvaLia
Imports JalviVia

Partial Public Class F_AI_AnalyzeFile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcChat As DevExpress.XtraBars.BarAndDockingController

    ' NEU: Token-Tracking für Session-Verbrauch

    ' NEU: Speichere CSV für "Neue Auswertung" Button

    ' NEUE INFRASTRUKTUR: IFileAIService statt LegacyAiService

#Region "Init / Load …"

    ''' <summary>
    ''' Run must succeed before the form is shown. Unlike RunModal, this returns True as soon as the
    ''' non-modal form is visible.
    ''' </summary>
    Public Function RunMDI(pData As DataTable) As Boolean
        If Not Run(pData) Then Return False
        Me.Show()
        Return True
    End Function

    ''' <summary>
    ''' The wait form is closed before the False return and before ShowDialog, so it never stays
    ''' open over the dialog or after a failed start.
    ''' </summary>
    Public Function RunModal(pParentForm As Form, pData As DataTable) As Boolean
        WaitFormDialog.ShowForm(pParentForm, ColString.Item("311"), ColString.Item("205"))

        ' Run returns True on success, so a True value here means the form may be shown.
        Dim bolError As Boolean = Run(pData)

        WaitFormDialog.CloseForm()

        If Not bolError Then
            Return False
        End If

        ' This call blocks until the dialog closes, and the value returned afterward is the form's
        ' bolChange flag, not Run's result.
        Me.ShowDialog()

        Return Me.bolChange
    End Function

    Private Function Run(pData As DataTable) As Boolean
        cntRows = pData.Rows.Count
        cntColumns = pData.Columns.Count
        m_pData = pData

        ' NEUER SERVICE FACTORY CALL
        m_AiService = AIServiceFactory.CreateFileService(AIConfig.Instance.SelectedProvider)

        ' When the factory yields no service, the user gets a critical message and nothing else is
        ' set up: no localized strings, no chat and no CSV cache.
        If m_AiService Is Nothing Then
            C_MssgBox.Meldung("FE-AI-03{" & AIConfig.Instance.GetProviderDisplayName() & "}",
                              ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' Strings are loaded first, so the provider suffix is appended to the localized caption
        ' rather than to the designer text.
        C_Loc.LoadFormStrings(Me, True) : Call New C_FormAction(Me).InitCustomActionMenu()
        Me.Text = Me.Text & "   -   " & AIConfig.Instance.GetProviderDisplayName() & " (Files API)"

        lcAiInfo.Text = C_Loc.MeldungText("IN-AI-06")

        ' Initialisiere Chat (startet neue Datei-Session beim ersten Prompt)
        aiChat.Run(m_AiService, pData.Rows.Count)

        ' Status und Token-Count initialisieren
        UpdateStatus(ColString.Item("5158"))    ' "Bereit"
        ' The session token count starts at zero, and aiChat_TokensUsed adds to it from there.
        UpdateTokenCount(0)

        ' The CSV is built once per Run. The reload check and the data export both read this
        ' cached text, not pData.
        m_CsvData = C_AI.ExportDataTableToCsv(pData)

        C_Position.LoadFormDX(Me)

        Return True
    End Function

#End Region

#Region "MainMenu …"

    Private Sub bbiClose_Click(sender As Object, e As EventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

#End Region

    Private Sub aiChat_TokensUsed(sender As Object, e As TokenUsageEventArgs) Handles aiChat.TokensUsed
        ' Counts add up across prompts, so events of 120 and 80 tokens show a total of 200. The N0
        ' format adds group separators based on the current culture.
        m_TotalTokensUsed += e.TokensUsed
        UpdateTokenCount(m_TotalTokensUsed)
    End Sub

    Private Sub aiChat_PromptProcessing(sender As Object, e As MidetorAI_Entity.PromptProcessingEventArgs) Handles aiChat.PromptProcessing

        ' Action is matched as an exact, case-sensitive string. Any value other than "START" or
        ' "END" puts the status back to the ready text.
        Select Case e.Action
            Case "START"

                UpdateStatus(ColString.Item("5162"))

            Case "END"

                UpdateStatus(ColString.Item("5163"))

            Case Else

                UpdateStatus(ColString.Item("5158"))

        End Select
    End Sub

    ' Neue Auswertung starten
    Private Sub btnNewAnalysis_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewAnalysis.ItemClick
        ' With no cached CSV, nothing can be reloaded, so the user is told and the chat history is
        ' left unchanged.
        If String.IsNullOrEmpty(m_CsvData) Then
            XtraMessageBox.Show("No data for reload.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Clearing the history also resets the token total and the label. Only the status text
        ' differs from the clear-history button.
        If C_MssgBox.Meldung("SI-AI-02", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
            aiChat.ClearHistory()
            m_TotalTokensUsed = 0

            UpdateTokenCount(0)
            UpdateStatus(ColString.Item("5160"))
        End If
    End Sub

    ' Chat-Verlauf löschen
    Private Sub btnClearHistory_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClearHistory.ItemClick
        If C_MssgBox.Meldung("SI-AI-03", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
            aiChat.ClearHistory()
            m_TotalTokensUsed = 0

            UpdateTokenCount(0)
            UpdateStatus(ColString.Item("5161"))
        End If
    End Sub

    ' Chat exportieren
    Private Sub btnExportChat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportChat.ItemClick
        ExportChatHistory()
    End Sub

    ' Daten exportieren (für Reload)
    Private Sub btnExportProcessdata_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportProcessdata.ItemClick
        Using sfd As New SaveFileDialog()
            sfd.Filter = "CSV (*.csv)|*.csv"
            sfd.DefaultExt = "csv"
            ' The timestamp in the default name means repeated exports in different seconds do not
            ' suggest the same file.
            sfd.FileName = $"AI_Data_{DateTime.Now:yyyyMMdd_HHmmss}.csv"

            If sfd.ShowDialog() = DialogResult.OK Then
                Try
                    ' Append is False, so an existing file is overwritten. Encoding.UTF8 writes a
                    ' byte order mark at the start.
                    Using writer As New StreamWriter(sfd.FileName, False, System.Text.Encoding.UTF8)
                        ' WriteLine adds one line break after the CSV text.
                        writer.WriteLine(m_CsvData)
                    End Using

                    ' The file is opened only after the Using block has closed the writer, so the
                    ' data is fully flushed.
                    C_PrintXtra.OpenFile(sfd.FileName)
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-G1-14{" + vbCrLf + vbCrLf + ex.Message + "}", ucMssgBoxTyp.Critical, "", "")
                End Try
            End If
        End Using
    End Sub

    ' Update-Helfer
    Private Sub UpdateStatus(statusText As String)
        ' Every status caption gets the same localized prefix, followed by a colon.
        bsiStatus.Caption = $"{ColString.Item("5155")}: {statusText}"
    End Sub

    Private Sub UpdateTokenCount(tokens As Integer)
        bsiToken.Caption = $"{ColString.Item("5156")}: {tokens:N0}"
    End Sub

    ' Chat exportieren
    Private Sub ExportChatHistory()
        Dim history = aiChat.GetConversationHistory()

        ' A missing or empty history is rejected before any dialog opens, so no empty file is ever
        ' written.
        If history Is Nothing OrElse history.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-42", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        Using sfd As New SaveFileDialog()
            sfd.Filter = "Text (*.txt)|*.txt|HTML (*.html)|*.html"
            sfd.DefaultExt = "txt"
            sfd.FileName = $"AI_History_{DateTime.Now:yyyyMMdd_HHmmss}"

            If sfd.ShowDialog() = DialogResult.OK Then
                Try
                    ' FilterIndex counts from 1. Choosing "HTML" gives 2 and takes the HTML
                    ' branch, and any index other than 1 also writes HTML.
                    If sfd.FilterIndex = 1 Then
                        ExportAsText(history, sfd.FileName)
                    Else
                        ExportAsHtml(history, sfd.FileName)
                    End If

                    C_PrintXtra.OpenFile(sfd.FileName)
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-G1-14{" + vbCrLf + vbCrLf + ex.Message + "}", ucMssgBoxTyp.Critical, "", "")
                End Try
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Writes a dated banner. Then, for each message, it writes a time and upper-cased role line,
    ''' the raw content, a token line only when a count exists, and a separator.
    ''' </summary>
    Private Sub ExportAsText(history As List(Of ConversationMessage), filePath As String)
        Using writer As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            writer.WriteLine("=================================================")
            writer.WriteLine($"AI CHAT HISTORY - {DateTime.Now:dd.MM.yyyy HH:mm}")
            writer.WriteLine("=================================================")
            writer.WriteLine()

            For Each msg In history
                ' The time is taken from the message's own Timestamp, while the banner above uses
                ' the export time.
                writer.WriteLine($"[{msg.Timestamp:HH:mm:ss}] {msg.Role.ToUpper()}")
                writer.WriteLine(msg.Content)
                If msg.TokensUsed.HasValue Then
                    writer.WriteLine($"(Tokens: {msg.TokensUsed.Value})")
                End If
                writer.WriteLine()
                writer.WriteLine("-------------------------------------------------")
                writer.WriteLine()
            Next
        End Using
    End Sub

    Private Sub ExportAsHtml(history As List(Of ConversationMessage), filePath As String)
        Using writer As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            writer.WriteLine("<!DOCTYPE html>")
            writer.WriteLine("<html><head><meta charset='utf-8'>")
            writer.WriteLine("<title>AI Chat History</title>")
            writer.WriteLine("<style>")
            writer.WriteLine("body { font-family: Arial, sans-serif; margin: 20px; background: #f5f5f5; }")
            writer.WriteLine(".header { background: #2196F3; color: white; padding: 20px; margin-bottom: 20px; }")
            writer.WriteLine(".message { background: white; padding: 15px; margin: 10px 0; border-radius: 5px; box-shadow: 0 2px 4px rgba(0,0,0,0.1); }")
            writer.WriteLine(".user { border-left: 4px solid #4CAF50; }")
            writer.WriteLine(".assistant { border-left: 4px solid #2196F3; }")
            writer.WriteLine(".role { font-weight: bold; color: #333; margin-bottom: 5px; }")
            writer.WriteLine(".timestamp { color: #999; font-size: 0.9em; }")
            writer.WriteLine(".tokens { color: #666; font-size: 0.85em; font-style: italic; margin-top: 5px; }")
            writer.WriteLine("</style>")
            writer.WriteLine("</head><body>")
            writer.WriteLine($"<div class='header'><h1>AI Chat History</h1><p>{DateTime.Now:dd.MM.yyyy HH:mm}</p></div>")

            For Each msg In history
                ' Only the exact role "user" gets the user style. Any other role, including "User"
                ' or "system", is styled as assistant.
                Dim roleClass = If(msg.Role = "user", "user", "assistant")
                writer.WriteLine($"<div class='message {roleClass}'>")
                writer.WriteLine($"<div class='role'>{msg.Role.ToUpper()} <span class='timestamp'>{msg.Timestamp:HH:mm:ss}</span></div>")
                ' Content is HTML-encoded first, so markup in messages shows as text. Only CRLF
                ' pairs become <br>, so lone LF characters stay as plain whitespace.
                writer.WriteLine($"<div>{System.Web.HttpUtility.HtmlEncode(msg.Content).Replace(vbCrLf, "<br>")}</div>")
                If msg.TokensUsed.HasValue Then
                    writer.WriteLine($"<div class='tokens'>Tokens: {msg.TokensUsed.Value}</div>")
                End If
                writer.WriteLine("</div>")
            Next

            writer.WriteLine("</body></html>")
        End Using
    End Sub

    ' WICHTIG: Datei löschen beim Schließen
    Private Async Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Chat-Summary loggen
        aiChat.LogSummary()

        ' The summary and the form position are handled before the await, so they run while the
        ' form is still closing.
        C_Position.SaveFormDX(Me)

        ' Datei beim Schließen löschen
        If m_AiService IsNot Nothing Then
            ' The handler is Async Sub, so the form close carries on once the await begins, and
            ' the file deletion finishes after that.
            Await m_AiService.DeleteCurrentFileAsync()
        End If
    End Sub

End Class
