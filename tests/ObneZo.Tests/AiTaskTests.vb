Imports System.Windows.Forms
Imports Xunit
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service

''' <summary>
''' 028's AI assistant and AI selection against the stand-in AI endpoint (stubs/AIEndpoint, on 127.0.0.1), and its
''' tasks and messages, on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class AiTaskTests
    Inherits FreshDatabaseTest
    Implements IDisposable

    Public Sub New()
        MyBase.New("obnezo-ai-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        ' As the login sets them on an installation with a master password (C_Password's DPAPI start).
        LanviVo.C_SharedData.DPAPIEnabled = True
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
    End Sub

    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        LanviVo.C_SharedData.DPAPIEnabled = False
        LanviVo.C_SharedData.DPAPIMasterPassword = Nothing
        AIConfig.ReloadConfiguration()
        MyBase.Dispose()
    End Sub

    ''' <summary>Points the AI settings at the endpoint, with a key stored as the settings keep it.</summary>
    Private Shared Sub UseEndpoint(ep As AIEndpoint.ChatEndpoint, provider As AIProviderType, keyOption As String, modelOption As String)
        LanviVo.C_Optionen.SetText("AI_PROVIDER", CStr(CInt(provider)))
        LanviVo.C_Optionen.SetText("AI_ENDPOINT", ep.Url)
        LanviVo.C_Optionen.SetText(keyOption, LanreTo.C_Password.PasswordEncryptSet("local-key", "<encryption-password>", "<encryption-vector>"))
        LanviVo.C_Optionen.SetText(modelOption, "local-model")
        AIConfig.ReloadConfiguration()
    End Sub

    Private Shared Function Member(o As Object, name As String) As Object
        Return o.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(o)
    End Function

    <Fact>
    Public Sub Assistant_QuestionNamingATool_RunsTheToolOnTheDatabase_AndShowsTheAnswer()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'FA', N'Forst A', N'Freiburg')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'FB', N'Forst B', N'Freiburg')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'SC', N'Säge C', N'Basel')")
        Using ep As New AIEndpoint.ChatEndpoint()
            UseEndpoint(ep, AIProviderType.OpenAI, "AI_OPENAI_KEY", "AI_OPENAI_MODEL")
            Dim shown As List(Of ChatUIMessage) = Nothing
            Dim failure As Exception = Nothing
            Using host As New Form() With {.ShowInTaskbar = False}
                AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                    Sub()
                        Try
                            ' As F_Main_Ribb's assistant item opens it.
                            Dim f = Global.ObneZo.c_mdiRun.RunF_AIAssistant(Nothing)
                            Dim chat = DirectCast(Member(f, "ucAIAssistantChat1"), Global.ObneZo.ucAIAssistantChat)
                            AddHandler chat.PromptProcessing, Sub(s, e)
                                                                  If e.Action <> "END" Then Return
                                                                  shown = chat.GetDisplayedMessages()
                                                                  f.Close()
                                                                  host.Close()
                                                              End Sub
                            Dim edit = DirectCast(Member(chat, "messageEdit"), Control)
                            edit.Text = "Wie viele Adressen in Freiburg? execute_sql {""sql"":""SELECT COUNT(*) AS ANZAHL FROM ADR WHERE ORT = N'Freiburg'""}"
                            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(edit, {New KeyEventArgs(Keys.Enter)})
                        Catch ex As Exception
                            failure = ex
                            host.Close()
                        End Try
                    End Sub))
                Dim timer As New Timer() With {.Interval = 60000}
                AddHandler timer.Tick, Sub() host.Close()
                timer.Start()
                Application.Run(host)
                timer.Dispose()
            End Using
            If failure IsNot Nothing Then Throw New Exception("in the form", failure)
            Assert.NotNull(shown)
            ' The question went out, the tool's call came back and ran, and its result went out for the answer.
            Assert.Equal(2, ep.Requests)
            Dim answer = shown.Last(Function(m) m.IsIncoming AndAlso Not m.IsSystem)
            Assert.Contains("execute_sql", answer.Text)
            Assert.Matches("ANZAHL\D+2\b", answer.Text)
            ' The turn is kept as the user's session: question and answer.
            Dim saved = DorlaVex.C_Data.Table("SELECT S.ID_USERS, S.ANZ_FRAGEN, M.ROLLE FROM AI_CHAT_SESSION S JOIN AI_CHAT_MESSAGE M ON M.ID_AI_CHAT_SESSION = S.ID ORDER BY M.LDNR")
            Assert.Equal({"user", "assistant"}, saved.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r("ROLLE").ToString).ToArray())
            Assert.Equal(1, CInt(saved.Rows(0)("ID_USERS")))
            Assert.Equal(1, CInt(saved.Rows(0)("ANZ_FRAGEN")))
        End Using
    End Sub

End Class
