' Shows an AI chat window over a DataTable. Run turns the table into CSV text with
' C_AI.ExportDataTableToCsv, keeps it in m_Data, and passes it to the aiChat control as context.
' It must run before the form is shown, because it starts the chat and sets the context. Chat
' events drive the status bar and a running token total in m_TotalTokensUsed. Ribbon buttons
' restart the analysis from the stored CSV, clear the history, export the conversation as text or
' HTML, or save the CSV itself.
Imports System.Data.Common
Imports DevExpress.XtraEditors
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports ValvaLia
Imports GalleZa
Imports WfpLocCore
Imports ObneZo.WfpAI_Entity
Imports ObneZo.WfpAI_Service
Imports CalneRio
Imports CylaRa
Imports WfpAI

Partial Public Class F_AI_AnalyzeData
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    '#####################################################################################################
    '
    '       AI-Datentabellen-Analyse-Fenster
    '
    '#####################################################################################################

    Private WithEvents badcChat As DevExpress.XtraBars.BarAndDockingController

    ' ===== TRACKING =====

    ' Daten aus bereitgestelltem DataTable


#Region "Public & Private Methods"
    '####################################################################################################

    '###########################################################
    ' Formular anzeigen
    Public Function RunMDI(ByVal pData As DataTable) As Boolean
        ' Run loads the data before Show, so the form appears with the context already set; the
        ' function returns True whatever happens.
        Run(pData)
        Show()
        Return True
    End Function

    ''' <summary>
    ''' The wait dialog covers the time spent converting the table and starting the chat. It is
    ''' closed before ShowDialog blocks, and bolChange is read only after the user closes the form.
    ''' </summary>
    Public Function RunModal(ByVal pParentForm As Form,
                             ByVal pData As DataTable) As Boolean

        ValvaLia.WaitFormDialog.ShowForm(pParentForm, ColString("311"), ColString("205"))
        Run(pData)
        ValvaLia.WaitFormDialog.CloseForm()
        ShowDialog()
        Return bolChange
    End Function

    ''' <summary>
    ''' The order matters: localized strings and menu actions come first, the chat is started before
    ''' any context is set, and the saved form position is restored last.
    ''' </summary>
    Private Sub Run(ByVal pData As DataTable)
        C_Loc.LoadFormStrings(Me)

        Call New C_FormAction(Me).InitCustomActionMenu()

        ' The provider's display name is appended to whatever caption the form has at this point,
        ' separated by spaced dashes.
        Text = Text & "   -   " & WfpAI_Service.AIConfig.Instance.GetProviderDisplayName()

        lcAiInfo.Text = C_Loc.MeldungText("IN-AI-06")


        ' NEU: Starte AI Chat
        aiChat.Run()

        ' The status and token counter start in their idle state before any context is sent.
        UpdateStatus(ColString("5158"))
        UpdateTokenCount(0)


        ' Context setzen
        m_Data = C_AI.ExportDataTableToCsv(pData)

        ' m_Data holds the CSV text so that New Analysis can send it again and Export Processdata
        ' can write it without the original DataTable.
        aiChat.SetContextData(m_Data)

        ' Row and column counts come from the DataTable rather than the CSV. N0 formats them with
        ' the current culture's group separator and no decimals.
        UpdateStatus($"{ColString("5159")} ({pData.Rows.Count:N0} rows, {pData.Columns.Count} cols)")

        C_Position.LoadFormDX(Me)
    End Sub


    ''' <summary>
    ''' Sends a fixed JSON sample to the chat as context, in place of CSV: a schema of four columns
    ''' and three rows. It replaces whatever context was set before.
    ''' </summary>
    Private Sub LoadMockData()
        Dim jsonData As String = "{
            ""schema"": {
                ""columns"": [
                    {""name"": ""ID"", ""caption"": ""ID"", ""type"": ""Int32""},
                    {""name"": ""Baumart"", ""caption"": ""Baumart"", ""type"": ""String""},
                    {""name"": ""Volumen_m3"", ""caption"": ""Volumen m³"", ""type"": ""Decimal""},
                    {""name"": ""Preis_EUR"", ""caption"": ""Preis (EUR)"", ""type"": ""Decimal""}
                ]
            },
            ""rowCount"": 3,
            ""data"": [
                {""ID"": 1, ""Baumart"": ""Fichte"", ""Volumen_m3"": 45.5, ""Preis_EUR"": 2500},
                {""ID"": 2, ""Baumart"": ""Tanne"", ""Volumen_m3"": 38.2, ""Preis_EUR"": 2100},
                {""ID"": 3, ""Baumart"": ""Buche"", ""Volumen_m3"": 52.1, ""Preis_EUR"": 2800}
            ]
        }"

        aiChat.SetContextData(jsonData)
    End Sub

#End Region

#Region "Form Control Events"
    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The position is saved on every close, whether the form was opened by RunMDI or RunModal.
        C_Position.SaveFormDX(Me)
    End Sub


    Private Sub bbiClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
#End Region


#Region "ucAIChat Event Handlers"


    Private Sub aiChat_TokensUsed(sender As Object, e As WfpAI_Entity.TokenUsageEventArgs) Handles aiChat.TokensUsed
        ' Tokens add up across all responses and are set back to zero only by New Analysis or
        ' Clear History.
        m_TotalTokensUsed += e.TokensUsed
        UpdateTokenCount(m_TotalTokensUsed)
    End Sub

    Private Sub aiChat_PromptProcessing(sender As Object, e As WfpAI_Entity.PromptProcessingEventArgs) Handles aiChat.PromptProcessing
        ' Any action other than START or END puts the status back to the text shown at startup.
        Select Case e.Action
            Case "START"
                UpdateStatus(ColString("5162"))
            Case "END"
                UpdateStatus(ColString("5163"))
            Case Else
                UpdateStatus(ColString("5158"))
        End Select
    End Sub

    Private Sub btnNewAnalysis_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewAnalysis.ItemClick
        ' An empty or Nothing m_Data means no CSV was stored, so there is nothing to send again.
        If String.IsNullOrEmpty(m_Data) Then
            XtraMessageBox.Show("No data for reload.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Any answer other than Yes leaves the history, counter and context unchanged.
        If C_MssgBox.Meldung("SI-AI-02", ucMssgBoxTyp.YesNo, "", "") <> vbYes Then Return

        ' The history and counter are cleared before the stored CSV is sent again, so the new
        ' analysis starts from the same data without the earlier conversation.
        aiChat.ClearHistory()
        m_TotalTokensUsed = 0
        UpdateTokenCount(0)

        aiChat.SetContextData(m_Data)
        UpdateStatus(ColString("5160"))

    End Sub

    Private Sub btnClearHistory_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClearHistory.ItemClick
        ' Unlike New Analysis, this path does not send the context data again; it only clears the
        ' history and resets the counter.
        If C_MssgBox.Meldung("SI-AI-03", ucMssgBoxTyp.YesNo, "", "") <> vbYes Then Return

        aiChat.ClearHistory()
        m_TotalTokensUsed = 0
        UpdateTokenCount(0)
        UpdateStatus(ColString("5161"))

    End Sub

    Private Sub btnExportChat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportChat.ItemClick
        ExportChatHistory()
    End Sub

    Private Sub btnExportProcessdata_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportProcessdata.ItemClick
        Using sfd = New SaveFileDialog()
            sfd.Filter = "CSV (*.csv)|*.csv"
            sfd.DefaultExt = "csv"
            ' The default name carries a timestamp down to the second, so repeated exports do not
            ' suggest the same file.
            sfd.FileName = $"AI_Data_{DateTime.Now:yyyyMMdd_HHmmss}.csv"

            If sfd.ShowDialog() = DialogResult.OK Then
                Try
                    Using writer As New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.UTF8)
                        ' The whole CSV string is written in one call, and WriteLine adds a final
                        ' line break. Encoding.UTF8 also writes a byte order mark at the start of
                        ' the file.
                        writer.WriteLine(m_Data)
                    End Using
                    C_PrintXtra.OpenFile(sfd.FileName)
                Catch ex As Exception
                    ' The exception text is added inside braces after the message key, following
                    ' two line breaks.
                    C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                End Try
            End If
        End Using
    End Sub

#End Region

#Region "Status Functions"
    Private Sub UpdateStatus(statusText As String)
        ' Each status text gets the localized label prefix in front of it.
        bsiStatus.Caption = $"{ColString("5155")}: {statusText}"
    End Sub

    Private Sub UpdateTokenCount(tokens As Integer)
        ' The count is shown with group separators and no decimals.
        bsiToken.Caption = $"{ColString("5156")}: {tokens:N0}"
    End Sub

#End Region


#Region "Export Functions"

    Private Sub ExportChatHistory()
        Dim history As List(Of ConversationMessage) = aiChat.GetConversationHistory()

        ' An empty or missing history shows an error and returns before any file dialog opens.
        If history Is Nothing OrElse history.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-42", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        Using dialog As New SaveFileDialog()
            ' The filter order decides the format: FilterIndex is 1-based, so 1 means Text and any
            ' other index means HTML.
            dialog.Filter = "Text (*.txt)|*.txt|HTML (*.html)|*.html"
            dialog.DefaultExt = "txt"
            dialog.FileName = $"AI_History_{DateTime.Now:yyyyMMdd_HHmmss}"

            If dialog.ShowDialog() = DialogResult.OK Then
                Try
                    If dialog.FilterIndex = 1 Then
                        ExportAsText(history, dialog.FileName)
                    Else
                        ExportAsHtml(history, dialog.FileName)
                    End If
                    ' The file is opened only after the writer has closed it; a failure in either
                    ' step lands in the Catch.
                    C_PrintXtra.OpenFile(dialog.FileName)
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                End Try
            End If
        End Using
    End Sub

    Private Sub ExportAsText(history As List(Of ConversationMessage), filePath As String)
        Using writer As New System.IO.StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            ' The header carries the export time, and each message follows as a block: timestamp
            ' and upper-cased role, the content, an optional token line, then a separator.
            writer.WriteLine("=================================================")
            writer.WriteLine($"AI CHAT HISTORY - {DateTime.Now:dd.MM.yyyy HH:mm}")
            writer.WriteLine("=================================================")
            writer.WriteLine()

            For Each msg In history
                writer.WriteLine($"[{msg.Timestamp:HH:mm:ss}] {msg.Role.ToUpper()}")
                writer.WriteLine(msg.Content)
                ' A token line appears only for messages that carry a count.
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
        Using writer As New System.IO.StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            ' The page is self-contained with inline CSS. The user and assistant classes give
            ' messages different left border colors.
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
                ' Any role other than "user" gets the assistant style.
                Dim msgClass As String = If(msg.Role = "user", "user", "assistant")
                writer.WriteLine($"<div class='message {msgClass}'>")
                writer.WriteLine($"<div class='role'>{msg.Role.ToUpper()} <span class='timestamp'>{msg.Timestamp:HH:mm:ss}</span></div>")
                ' The content is HTML-encoded first and only then are CRLF pairs turned into <br>,
                ' so the inserted tags are not escaped. Line breaks made of a bare LF stay as they
                ' are.
                writer.WriteLine($"<div>{System.Web.HttpUtility.HtmlEncode(msg.Content).Replace(vbCrLf, "<br>")}</div>")
                If msg.TokensUsed.HasValue Then
                    writer.WriteLine($"<div class='tokens'>Tokens: {msg.TokensUsed.Value}</div>")
                End If
                writer.WriteLine("</div>")
            Next

            writer.WriteLine("</body></html>")
        End Using
    End Sub
#End Region


#Region "Test AI Connection"

    ''' <summary>
    ''' Ribbon handler for the connection test, which is passed to TestSimple.
    ''' </summary>
    Private Async Sub bbiTestAIConnection_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTestAIConnection.ItemClick
        TestSimple()
        If False Then
            TestFull()
        End If
    End Sub

#End Region


End Class
