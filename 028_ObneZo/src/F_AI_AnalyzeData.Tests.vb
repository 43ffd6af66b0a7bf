' Two manual test routines on the AI analysis form that call an AI service and report the outcome
' in DevExpress message boxes. TestSimple loads and validates the AI configuration, then creates
' the default service and checks the connection. TestFull creates the service without loading or
' validating configuration itself, sends a scripted conversation, and shows the reply with token
' counts and model. Both are Async Sub, so every failure is caught inside the method and shown to
' the user instead of reaching a caller.
Imports DevExpress.XtraEditors

Partial Public Class F_AI_AnalyzeData
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "   Test fromularze"
    Private Async Sub TestSimple()
        Try
            ' Configuration is loaded first so that Validate and the factory both work on the
            ' values read from the database.
            WfpAI_Service.AIConfig.Instance.LoadFromDatabase()

            Dim validation = WfpAI_Service.AIConfig.Instance.Validate()
            If Not validation.valid Then
                XtraMessageBox.Show(validation.ErrorMessage, "Konfigurationsfehler",
                                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Dim service As WfpAI_Service.IAIService = WfpAI_Service.AIServiceFactory.CreateDefaultService()

            ' This box is modal, so the connection test only starts after the user dismisses it.
            XtraMessageBox.Show("Teste Verbindung...", "Bitte warten",
                               MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim result = Await service.TestConnectionAsync()

            If result.Success Then
                XtraMessageBox.Show(result.ErrorMessage, "Erfolg",
                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                XtraMessageBox.Show(result.ErrorMessage, "Fehler",
                                   MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            XtraMessageBox.Show($"Fehler: {ex.Message}", "Fehler",
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Async Sub TestFull()
        Try
            Dim service As WfpAI_Service.IAIService = WfpAI_Service.AIServiceFactory.CreateDefaultService()

            Dim systemPrompt As String = "Ste užitočným pomocníkom pri analýze dát."

            ' A prior user and assistant exchange is supplied so the final question can only be
            ' answered from context: the name given in the first user turn.
            Dim history As New List(Of WfpAI_Entity.ConversationMessage) From {
                New WfpAI_Entity.ConversationMessage("user", "Ahoj, volám sa Tomáš."),
                New WfpAI_Entity.ConversationMessage("assistant", "Ahoj Tomáš, teší ma!")
            }

            Dim currentPrompt As String = "Ako sa volám ?"
            ' The current question goes in as the last user message, and the whole list is sent in
            ' one call.
            history.Add(New WfpAI_Entity.ConversationMessage("user", currentPrompt))

            Dim response As WfpAI_Service.AIResponse =
                Await service.GetResponseAsync(systemPrompt, history, "")

            If response.IsSuccess Then
                ' The total token count is shown next to its input and output parts.
                XtraMessageBox.Show($"Antwort: {response.Content}" & vbCrLf & vbCrLf &
                                   $"Tokens: {response.TokensUsed} (Input: {response.PromptTokens}, Output: {response.CompletionTokens})" & vbCrLf &
                                   $"Model: {response.Model}",
                                   "Gallebex Antwort",
                                   MessageBoxButtons.OK,
                                   MessageBoxIcon.Information)
            Else
                XtraMessageBox.Show(response.ErrorMessage, "Fehler",
                                   MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            XtraMessageBox.Show($"Fehler: {ex.Message}", "Fehler",
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
