Imports System.Windows.Forms
Imports Xunit
Imports ObneZo.MidetorAI_Entity
Imports ObneZo.MidetorAI_Service

''' <summary>
''' The AI assistant's first key, entered in its knowledge form on a fresh stand-in database, against the stand-in AI
''' endpoint (stubs/AIEndpoint, on 127.0.0.1).
''' </summary>
Public Class AiModelJobsTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-aimodel-")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        ' As the login sets them on an installation with a master password (C_Password's DPAPI start).
        LanviVo.C_SharedData.DPAPIEnabled = True
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
    End Sub

    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.DPAPIEnabled = False
        LanviVo.C_SharedData.DPAPIMasterPassword = Nothing
        AIConfig.ReloadConfiguration()
        MyBase.Dispose()
    End Sub

    Private Shared Function Member(o As Object, name As String) As Object
        Return o.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(o)
    End Function

    <Fact>
    Public Sub AssistantKey_EnteredInItsKnowledgeForm_IsStored_AndTheAssistantThenAnswers()
        Using ep As New AIEndpoint.ChatEndpoint()
            ' The provider and its address have no form (README: the command that sets them); no key, no model.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, TEXT_VALUE) VALUES (N'AI_PROVIDER', N'1'), (N'AI_ENDPOINT', @P)", {DorlaVex.C_Data.ParBindNVarCh("P", 200, ep.Url)})
            AIConfig.ReloadConfiguration()
            Dim masked As String = "", shown As List(Of ChatUIMessage) = Nothing, failure As Exception = Nothing
            ' The knowledge form (modal): its properties tab edited, the key and model typed in, saved.
            Dim user As New Timer() With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      Dim k = Application.OpenForms.OfType(Of Global.ObneZo.F_A_AI_Knowledge)().FirstOrDefault(Function(o) o.Visible)
                                      If k Is Nothing Then Return
                                      user.Stop()
                                      Try
                                          Dim xtc = DirectCast(Member(k, "xtcMain"), DevExpress.XtraTab.XtraTabControl)
                                          xtc.SelectedTabPage = DirectCast(Member(k, "xtpEigenschaften"), DevExpress.XtraTab.XtraTabPage)
                                          DirectCast(Member(k, "bbiBearbeiten"), DevExpress.XtraBars.BarItem).PerformClick()
                                          DirectCast(Member(k, "uctApiKey"), ObraBex.ucText).Value = "local-key"
                                          DirectCast(Member(k, "uctModell"), ObraBex.ucText).Value = "local-model"
                                          DirectCast(Member(k, "bbiSpeichern"), DevExpress.XtraBars.BarItem).PerformClick()
                                          masked = DirectCast(Member(k, "uctApiKey"), ObraBex.ucText).Value
                                      Catch ex As Exception
                                          failure = ex
                                      End Try
                                      k.Close()
                                  End Sub
            Using host As New Form() With {.ShowInTaskbar = False}
                AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                    Sub()
                        Try
                            ' As F_Main_Ribb's assistant item opens it: it opens without a key, its admin item opens the form.
                            Dim f = Global.ObneZo.c_mdiRun.RunF_AIAssistant(Nothing)
                            Assert.NotNull(f)
                            user.Start()
                            DirectCast(Member(f, "bbiKnowledgeAdmin"), DevExpress.XtraBars.BarItem).PerformClick()
                            f.Close()
                            ' Opened again, it asks the endpoint with the stored key.
                            f = Global.ObneZo.c_mdiRun.RunF_AIAssistant(Nothing)
                            Dim chat = DirectCast(Member(f, "ucAIAssistantChat1"), Global.ObneZo.ucAIAssistantChat)
                            AddHandler chat.PromptProcessing, Sub(s, e)
                                                                  If e.Action <> "END" Then Return
                                                                  shown = chat.GetDisplayedMessages()
                                                                  f.Close()
                                                                  host.Close()
                                                              End Sub
                            Dim edit = DirectCast(Member(chat, "messageEdit"), Control)
                            edit.Text = "Wie heißt der Wald?"
                            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(edit, {New KeyEventArgs(Keys.Enter)})
                        Catch ex As Exception
                            If failure Is Nothing Then failure = ex
                            host.Close()
                        End Try
                    End Sub))
                Dim timer As New Timer() With {.Interval = 60000}
                AddHandler timer.Tick, Sub() host.Close()
                timer.Start()
                Application.Run(host)
                timer.Dispose()
                user.Dispose()
            End Using
            If failure IsNot Nothing Then Throw New Exception("in the form", failure)
            ' The key is kept encrypted, shown masked, and read back under both names of the option.
            Assert.Equal(New String("•"c, 12) & "-key", masked)
            Dim stored = DorlaVex.C_Data.Table("SELECT TEXT_VALUE FROM OPTIONEN WHERE PROPERTY = N'AI_CHAT_GALLEBEX_KEY' AND PROPERTY_NAME = N'AI_CHAT_GALLEBEX_KEY'").Rows(0)(0).ToString
            Assert.NotEqual("local-key", stored)
            Assert.Equal("local-key", AIConfig.Instance.GallebexApiKey)
            Assert.Equal("local-model", AIConfig.Instance.GallebexModel)
            Assert.NotNull(shown)
            Assert.Equal(1, ep.Requests)
            Assert.Contains("Wald", shown.Last(Function(m) m.IsIncoming AndAlso Not m.IsSystem).Text)
        End Using
    End Sub

End Class
