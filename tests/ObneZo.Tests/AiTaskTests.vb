' Drives the program's own forms inside a private message loop to check the AI assistant, its
' knowledge form, the AI selection, tasks and messages from end to end against a fresh database.
' Each test seeds rows with SQL, opens a form the way the program opens it, and acts on it from a
' WinForms timer. The timer finds the visible form by type and reaches its controls by name
' through reflection (Member, field, Click, OnKeyDown). Errors raised inside the loop are kept in
' a local and rethrown once Application.Run returns, so xUnit reports them. The constructor and
' Dispose set and restore the shared user, ACL and DPAPI values that the forms and the key
' encryption read, and AIConfig is reloaded after every option change because the tests read
' settings through AIConfig.Instance.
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

    ''' <summary>
    ''' Field initialisers run after MyBase.New but before the rest of the constructor body, so this
    ''' captures the shared user before it is set to 1. Dispose puts that value back, which also
    ''' undoes the tests that switch to the second user.
    ''' </summary>
    Private ReadOnly _userBefore As Integer = LanviVo.C_SharedData.ID_User

    Public Sub New()
        MyBase.New("obnezo-ai-")
        ' Points the data layer at this test's database. Every form and C_Data call below depends
        ' on it, so it must come before any of them.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        ' User 1 with ACL 1 matches the ID_USERS 1 and ID_ACL 1 values that the tests write into
        ' their seeded rows.
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        ' As the login sets them on an installation with a master password (C_Password's DPAPI start).
        LanviVo.C_SharedData.DPAPIEnabled = True
        ' A new GUID per test instance gives each test its own master password.
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
    End Sub

    ''' <summary>
    ''' Shadows hides the base Dispose. This IDisposable implementation first clears the DPAPI
    ''' values and restores the user, then reloads AIConfig so Instance no longer holds this test's
    ''' provider, key and model, and only then runs the base's Dispose.
    ''' </summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        LanviVo.C_SharedData.DPAPIEnabled = False
        LanviVo.C_SharedData.DPAPIMasterPassword = Nothing
        LanviVo.C_SharedData.ID_User = _userBefore
        AIConfig.ReloadConfiguration()
        MyBase.Dispose()
    End Sub

    ''' <summary>Points the AI settings at the endpoint, with a key stored as the settings keep it.</summary>
    Private Shared Sub UseEndpoint(ep As AIEndpoint.ChatEndpoint, provider As AIProviderType, keyOption As String, modelOption As String)
        ' The provider is stored as the enum's integer value written as text.
        LanviVo.C_Optionen.SetText("AI_PROVIDER", CStr(CInt(provider)))
        LanviVo.C_Optionen.SetText("AI_ENDPOINT", ep.Url)
        ' The key is stored encrypted by PasswordEncryptSet. The Gallebex test expects AIConfig to
        ' read back the plain key, so any change to this encryption must stay in step with how
        ' AIConfig decrypts it.
        LanviVo.C_Optionen.SetText(keyOption, LanreTo.C_Password.PasswordEncryptSet("local-key", "<encryption-password>", "<encryption-vector>"))
        LanviVo.C_Optionen.SetText(modelOption, "local-model")
        ' Without the reload, AIConfig keeps the settings it had before these options were
        ' written.
        AIConfig.ReloadConfiguration()
    End Sub

    ''' <summary>
    ''' Reads a property by name, public or not, and returns Object so callers can use late binding,
    ''' as in m("teTitle").EditValue. VB exposes WithEvents controls as properties, which is why
    ''' GetProperty is used here. A name with no matching property makes GetValue fail on Nothing,
    ''' so a renamed control surfaces here. Where a form's controls are plain fields, the selection
    ''' test uses GetField instead.
    ''' </summary>
    Private Shared Function Member(o As Object, name As String) As Object
        Return o.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(o)
    End Function

    ''' <summary>Opens the assistant as F_Main_Ribb's item opens it (after pBefore, run in the same window loop), asks
    ''' pQuestion as the user types it and returns the messages shown once the answer is in.</summary>
    Private Shared Function Ask(pQuestion As String, Optional pBefore As Action = Nothing) As List(Of ChatUIMessage)
        ' Both locals are written inside the message loop and read only after Application.Run has
        ' returned.
        Dim shown As List(Of ChatUIMessage) = Nothing
        Dim failure As Exception = Nothing
        ' A hidden owner form gives Application.Run something to run, and closing it is what ends
        ' the loop.
        Using host As New Form() With {.ShowInTaskbar = False}
            ' BeginInvoke defers the work until Shown has returned, so the loop is already pumping
            ' when the assistant opens and its answer comes in.
            AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                Sub()
                    Try
                        pBefore?.Invoke()
                        Dim f = Global.ObneZo.c_mdiRun.RunF_AIAssistant(Nothing)
                        Dim chat = DirectCast(Member(f, "ucAIAssistantChat1"), Global.ObneZo.ucAIAssistantChat)
                        ' Only the "END" action marks the answer as complete, and every earlier
                        ' action is ignored. The messages are copied before the assistant form and
                        ' the host close, because closing the host ends the loop.
                        AddHandler chat.PromptProcessing, Sub(s, e)
                                                              If e.Action <> "END" Then Return
                                                              shown = chat.GetDisplayedMessages()
                                                              f.Close()
                                                              host.Close()
                                                          End Sub
                        Dim edit = DirectCast(Member(chat, "messageEdit"), Control)
                        edit.Text = pQuestion
                        ' OnKeyDown is protected, so it is reached by reflection. Enter, with the
                        ' text already set, submits the question the way the user's key does.
                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(edit, {New KeyEventArgs(Keys.Enter)})
                    Catch ex As Exception
                        failure = ex
                        ' Closing the host ends Application.Run, so a failure doesn't leave the
                        ' loop waiting for the timer.
                        host.Close()
                    End Try
                End Sub))
            ' If "END" never arrives, the timer closes the host after 60 seconds. Shown then stays
            ' Nothing, and the caller's Assert.NotNull fails instead of the test hanging.
            Dim timer As New Timer() With {.Interval = 60000}
            AddHandler timer.Tick, Sub() host.Close()
            timer.Start()
            Application.Run(host)
            timer.Dispose()
        End Using
        ' The inner exception keeps the original error and stack from inside the form.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Return shown
    End Function

    <Fact>
    Public Sub Assistant_QuestionNamingATool_RunsTheToolOnTheDatabase_AndShowsTheAnswer()
        ' Two of the three addresses are in Freiburg, so the tool's count must come out as 2.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'FA', N'Forst A', N'Freiburg')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'FB', N'Forst B', N'Freiburg')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'SC', N'Säge C', N'Basel')")
        Using ep As New AIEndpoint.ChatEndpoint()
            UseEndpoint(ep, AIProviderType.OpenAI, "AI_OPENAI_KEY", "AI_OPENAI_MODEL")
            ' The question carries a tool name and its JSON arguments. The assertions below expect
            ' the endpoint to answer with that tool call, so the program runs the SQL itself.
            Dim shown = Ask("Wie viele Adressen in Freiburg? execute_sql {""sql"":""SELECT COUNT(*) AS ANZAHL FROM ADR WHERE ORT = N'Freiburg'""}")
            Assert.NotNull(shown)
            ' The question went out, the tool's call came back and ran, and its result went out for the answer.
            Assert.Equal(2, ep.Requests)
            ' The answer is the last incoming message that is not a system message.
            Dim answer = shown.Last(Function(m) m.IsIncoming AndAlso Not m.IsSystem)
            Assert.Contains("execute_sql", answer.Text)
            ' \D+ cannot span digits, so "ANZAHL: 2" matches. "ANZAHL: 20" fails at \b, and
            ' "ANZAHL 12" fails because the 1 stops \D+ before the 2.
            Assert.Matches("ANZAHL\D+2\b", answer.Text)
            ' The turn is kept as the user's session: question and answer.
            Dim saved = DorlaVex.C_Data.Table("SELECT S.ID_USERS, S.ANZ_FRAGEN, M.ROLLE FROM AI_CHAT_SESSION S JOIN AI_CHAT_MESSAGE M ON M.ID_AI_CHAT_SESSION = S.ID ORDER BY M.LDNR")
            Assert.Equal({"user", "assistant"}, saved.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r("ROLLE").ToString).ToArray())
            Assert.Equal(1, CInt(saved.Rows(0)("ID_USERS")))
            Assert.Equal(1, CInt(saved.Rows(0)("ANZ_FRAGEN")))
        End Using
    End Sub

    <Fact>
    Public Sub AssistantKey_EnteredInItsKnowledgeForm_IsStored_AndTheAssistantThenAnswers()
        Using ep As New AIEndpoint.ChatEndpoint()
            ' The provider and its address have no form (README: the command that sets them); no key, no model.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, TEXT_VALUE) VALUES (N'AI_PROVIDER', N'1'), (N'AI_ENDPOINT', @P)", {DorlaVex.C_Data.ParBindNVarCh("P", 200, ep.Url)})
            AIConfig.ReloadConfiguration()
            Dim masked As String = "", failure As Exception = Nothing
            ' The knowledge form (modal): its properties tab edited, the key and model typed in, saved.
            Dim user As New Timer() With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      Dim k = Application.OpenForms.OfType(Of Global.ObneZo.F_A_AI_Knowledge)().FirstOrDefault(Function(o) o.Visible)
                                      If k Is Nothing Then Return
                                      ' The timer is stopped at the first visible form, so these
                                      ' steps run once.
                                      user.Stop()
                                      Try
                                          Dim xtc = DirectCast(Member(k, "xtcMain"), DevExpress.XtraTab.XtraTabControl)
                                          ' The properties tab is selected before Bearbeiten, so
                                          ' the edit acts on the key and model fields.
                                          xtc.SelectedTabPage = DirectCast(Member(k, "xtpEigenschaften"), DevExpress.XtraTab.XtraTabPage)
                                          DirectCast(Member(k, "bbiBearbeiten"), DevExpress.XtraBars.BarItem).PerformClick()
                                          DirectCast(Member(k, "uctApiKey"), ObraBex.ucText).Value = "local-key"
                                          DirectCast(Member(k, "uctModell"), ObraBex.ucText).Value = "local-model"
                                          DirectCast(Member(k, "bbiSpeichern"), DevExpress.XtraBars.BarItem).PerformClick()
                                          ' The key is read after the save, so the value checked
                                          ' is the one the form shows for the stored key.
                                          masked = DirectCast(Member(k, "uctApiKey"), ObraBex.ucText).Value
                                      Catch ex As Exception
                                          failure = ex
                                      End Try
                                      ' The form is closed whether or not a step failed, which
                                      ' lets PerformClick in the caller return.
                                      k.Close()
                                  End Sub
            ' Opened without a key, the assistant's admin item opens the form; opened again, it asks with the stored key.
            Dim shown = Ask("Wie heißt der Wald?", Sub()
                                                       Dim f = Global.ObneZo.c_mdiRun.RunF_AIAssistant(Nothing)
                                                       Assert.NotNull(f)
                                                       ' The timer is started just before the click,
                                                       ' because the click does not return until the modal
                                                       ' form it opens is closed.
                                                       user.Start()
                                                       DirectCast(Member(f, "bbiKnowledgeAdmin"), DevExpress.XtraBars.BarItem).PerformClick()
                                                       f.Close()
                                                   End Sub)
            user.Dispose()
            If failure IsNot Nothing Then Throw New Exception("in the form", failure)
            ' The key is kept encrypted, shown masked, and read back under both names of the option.
            Assert.Equal(New String("•"c, 12) & "-key", masked)
            ' Both columns must carry the Gallebex key's name. The stored text differs from the
            ' plain key, while AIConfig reads back the plain key.
            Dim stored = DorlaVex.C_Data.Table("SELECT TEXT_VALUE FROM OPTIONEN WHERE PROPERTY = N'AI_CHAT_GALLEBEX_KEY' AND PROPERTY_NAME = N'AI_CHAT_GALLEBEX_KEY'").Rows(0)(0).ToString
            Assert.NotEqual("local-key", stored)
            Assert.Equal("local-key", AIConfig.Instance.GallebexApiKey)
            Assert.Equal("local-model", AIConfig.Instance.GallebexModel)
            Assert.NotNull(shown)
            ' One request means the answer came without any tool round trip.
            Assert.Equal(1, ep.Requests)
            Assert.Contains("Wald", shown.Last(Function(m) m.IsIncoming AndAlso Not m.IsSystem).Text)
        End Using
    End Sub

    <Fact>
    Public Sub KnowledgeArticle_SavedInTheKnowledgeForm_IsListed_AndDeleted()
        LanviVo.C_Optionen.SetText("AI_ENDPOINT", "http://127.0.0.1:9/")
        AIConfig.ReloadConfiguration()
        ' Each entry pairs the grid's row count with a database value, taken once after the save
        ' and once after the delete.
        Dim listed As New List(Of String), failure As Exception = Nothing
        Dim user As New Timer() With {.Interval = 200}
        AddHandler user.Tick, Sub()
                                  Dim k = Application.OpenForms.OfType(Of Global.ObneZo.F_A_AI_Knowledge)().FirstOrDefault(Function(o) o.Visible)
                                  If k Is Nothing Then Return
                                  user.Stop()
                                  ' Small helpers: item clicks a bar item by its member name, and
                                  ' rows counts the grid's data rows at the moment of the call.
                                  Dim item = Sub(n As String) DirectCast(Member(k, n), DevExpress.XtraBars.BarItem).PerformClick()
                                  Dim rows = Function() DirectCast(Member(k, "gvListe"), DevExpress.XtraGrid.Views.Grid.GridView).DataRowCount
                                  Try
                                      item("bbiNeu")
                                      Member(k, "uctTopicKey").Value = "HOLZARTEN"
                                      ' The category is set both by ID and by display value.
                                      Member(k, "uchKategorie").ValueID = "1"
                                      Member(k, "uchKategorie").Value = "GLOSSAR"
                                      Member(k, "uctTitel").Value = "Holzarten"
                                      Member(k, "ucrTextFix").Value = "Fichte, Tanne"
                                      item("bbiSpeichern")
                                      listed.Add(rows() & " " & DorlaVex.C_Data.Table("SELECT TOPIC_KEY FROM AI_KNOWLEDGE").Rows(0)(0).ToString)
                                      item("bbiLoschen") ' asked: Yes
                                      listed.Add(rows() & " " & DorlaVex.C_Data.Table("SELECT COUNT(*) FROM AI_KNOWLEDGE").Rows(0)(0).ToString)
                                  Catch ex As Exception
                                      failure = ex
                                  End Try
                                  k.Close()
                              End Sub
        ' The delete's confirmation is answered through this variable. It is cleared after the
        ' loop so later tests get their own boxes.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Using host As New Form() With {.ShowInTaskbar = False}
            AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                Sub()
                    Try
                        ' The assistant's admin item opens the knowledge form.
                        Dim f = Global.ObneZo.c_mdiRun.RunF_AIAssistant(Nothing)
                        user.Start()
                        DirectCast(Member(f, "bbiKnowledgeAdmin"), DevExpress.XtraBars.BarItem).PerformClick()
                        f.Close()
                    Catch ex As Exception
                        failure = ex
                    End Try
                    host.Close()
                End Sub))
            Application.Run(host)
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
        user.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' After the save, the grid shows one row and the table holds HOLZARTEN. After the delete,
        ' both counts are zero.
        Assert.Equal({"1 HOLZARTEN", "0 0"}, listed.ToArray())
    End Sub

    <Fact>
    Public Sub KnowledgeArticle_SavedBesideAnother_IsTheOneSelectedAfterwards()
        LanviVo.C_Optionen.SetText("AI_ENDPOINT", "http://127.0.0.1:9/")
        AIConfig.ReloadConfiguration()
        ' BAUMARTEN sorts before HOLZARTEN, so the new article is not the first row of the list.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO AI_KNOWLEDGE (TOPIC_KEY, ID_T_AI_KAT, TITEL) VALUES (N'BAUMARTEN', 1, N'Baumarten')")
        Dim selected As String = "", failure As Exception = Nothing
        Dim user As New Timer() With {.Interval = 200}
        AddHandler user.Tick, Sub()
                                  Dim k = Application.OpenForms.OfType(Of Global.ObneZo.F_A_AI_Knowledge)().FirstOrDefault(Function(o) o.Visible)
                                  If k Is Nothing Then Return
                                  user.Stop()
                                  Try
                                      ' A new article, listed after Baumarten, saved: the list selects it.
                                      DirectCast(Member(k, "bbiNeu"), DevExpress.XtraBars.BarItem).PerformClick()
                                      Member(k, "uctTopicKey").Value = "HOLZARTEN"
                                      Member(k, "uchKategorie").ValueID = "1"
                                      Member(k, "uctTitel").Value = "Holzarten"
                                      Member(k, "ucrTextFix").Value = "Fichte, Tanne"
                                      DirectCast(Member(k, "bbiSpeichern"), DevExpress.XtraBars.BarItem).PerformClick()
                                      Dim gv = DirectCast(Member(k, "gvListe"), DevExpress.XtraGrid.Views.Grid.GridView)
                                      ' Both the focused grid row and the title editor must name
                                      ' the new article, which shows that the editor follows the
                                      ' focused row.
                                      selected = gv.GetDataRow(gv.FocusedRowHandle)("TOPIC_KEY").ToString & " " & Member(k, "uctTitel").Value
                                  Catch ex As Exception
                                      failure = ex
                                  End Try
                                  k.Close()
                              End Sub
        Using host As New Form() With {.ShowInTaskbar = False}
            AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                Sub()
                    Try
                        Dim f = Global.ObneZo.c_mdiRun.RunF_AIAssistant(Nothing)
                        user.Start()
                        DirectCast(Member(f, "bbiKnowledgeAdmin"), DevExpress.XtraBars.BarItem).PerformClick()
                        f.Close()
                    Catch ex As Exception
                        failure = ex
                    End Try
                    host.Close()
                End Sub))
            Application.Run(host)
        End Using
        user.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Equal("HOLZARTEN Holzarten", selected)
    End Sub

    <Fact>
    Public Sub Selektion_SuggestAndApply_GivesTheTokensThatSelectTheAddresses()
        ' Only one of the two addresses is in Bonn, so the applied tokens must select exactly one
        ' row.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT, ID_ACL) VALUES (N'MUELLER', N'Müller', N'Bonn', 1), (N'HUBER', N'Huber', N'Ulm', 1)")
        ' The question text the selection form looks up under SI-AI-02 before it sends data to the
        ' provider.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'SI-AI-02', N'Daten an den KI-Anbieter übermitteln?', N'Send data to the AI provider?')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, LESEN_1, LESEN_2, LESEN_3, LESEN_4, SCHREIBEN_0, SCHREIBEN_1, SCHREIBEN_2, SCHREIBEN_3, SCHREIBEN_4) VALUES (N'HIZ_AI', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'HIZ_AI', 1, 1)") ' the user may use the AI
        ' The address columns from 027's generators (DEMO_GENERATOR_USE 1; C_Gen reads it once per process).
        Dim useNew = GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim before As Object = useNew.GetValue(Nothing) ' read before the option is set: C_Gen's first read takes a fresh database's value
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_GENERATOR_USE', 1)")
        ' The flag is forced, because C_Gen may already have read the option before it was
        ' inserted.
        useNew.SetValue(Nothing, True)
        ' The current value is kept and put back in the Finally block, whatever the test's
        ' outcome.
        Dim log = Environment.GetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing) ' the disclaimer's boxes are shown: the user says Yes
        Using ep As New AIEndpoint.ChatEndpoint()
            UseEndpoint(ep, AIProviderType.Gallebex, "AI_CHAT_GALLEBEX_KEY", "AI_CHAT_GALLEBEX_MODEL")
            Dim tokens As String = "", id As Integer = 0, ok As Boolean = False, shown As String = ""
            Dim failure As Exception = Nothing
            Try
                Using host As New Form() With {.ShowInTaskbar = False}
                    ' GetField is used for instance non-public fields, because this form's
                    ' controls are fields and not properties.
                    Dim field = Function(o As Object, n As String) o.GetType().GetField(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(o)
                    Dim asked As Boolean = False, started As Date = Now
                    Dim user As New Timer() With {.Interval = 200}
                    AddHandler user.Tick, Sub()
                                              ' ToList takes a copy, because closing forms changes
                                              ' OpenForms while the loop runs.
                                              For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                  ' After 60 seconds, every form except the host is
                                                  ' closed. This ends the modal Run call and lets the
                                                  ' assertions fail.
                                                  If (Now - started).TotalSeconds > 60 AndAlso f IsNot host Then
                                                      f.Close() ' no answer: the test fails instead of waiting
                                                  ElseIf TypeOf f Is Global.ObneZo.F_AI_Selektion Then
                                                      If Not asked Then
                                                          asked = True
                                                          ' The prompt names the tool and one condition on
                                                          ' column 12. The tokens it produces are asserted
                                                          ' below as "12|1|Bonn".
                                                          DirectCast(field(f, "mePrompt"), Control).Text = "Adressen in Bonn: return_selektion {""conditions"":[{""columnId"":12,""op"":""eq"",""value"":""Bonn"",""orWithPrevious"":false}]}"
                                                          Dim b = DirectCast(field(f, "btnVorschlagen"), Button)
                                                          f.BeginInvoke(New Action(AddressOf b.PerformClick)) ' the click's boxes open after this tick
                                                      ElseIf DirectCast(field(f, "btnAnwenden"), Button).Enabled Then
                                                          shown = DirectCast(field(f, "meErgebnis"), Control).Text
                                                          DirectCast(field(f, "btnAnwenden"), Button).PerformClick()
                                                      End If
                                                  ElseIf f IsNot host Then
                                                      ' A question box: Yes.
                                                      Dim yes = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.Yes OrElse b.Text.Replace("&", "") = "Yes")
                                                      If yes IsNot Nothing Then f.BeginInvoke(New Action(AddressOf yes.PerformClick))
                                                  End If
                                              Next
                                          End Sub
                    AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                        Sub()
                            Try
                                user.Start()
                                ' As F_Main_Ribb's KI selection item opens it on the address node.
                                ok = Global.ObneZo.F_AI_Selektion.Run(host, "ADR", "ADR", tokens, id)
                            Catch ex As Exception
                                failure = ex
                            End Try
                            ' The timer is stopped before the host closes, so no tick acts on
                            ' forms after Run has returned.
                            user.Stop()
                            host.Close()
                        End Sub))
                    Application.Run(host)
                    user.Dispose()
                End Using
            Finally
                Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
                useNew.SetValue(Nothing, before)
            End Try
            If failure IsNot Nothing Then Throw New Exception("in the form", failure)
            Assert.True(ok, shown)
            Assert.Equal("12|1|Bonn", tokens)
            ' The ID returned by Run is expected to be 0.
            Assert.Equal(0, id)
            Assert.Contains("Bonn", shown)
            ' The tokens select the address the user asked for.
            Dim from As String = "", where As String = ""
            ' MainFromWhere builds the FROM and WHERE for ADR, and KonvToSQL then adds the tokens'
            ' conditions to them. Single fails unless exactly the Bonn address comes back.
            WfpNGgen.C_Selection.MainFromWhere("ADR", from, where, 1)
            WfpNGgen.C_Sel.KonvToSQL(tokens, "ADR", from, where)
            Assert.Equal("Müller", DorlaVex.C_Data.Table("SELECT ADR.NAME FROM " & from & " WHERE " & where).Rows.Cast(Of System.Data.DataRow)().Single()(0).ToString)
        End Using
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, yielding each parent before its children, and evaluates
    ''' lazily as callers enumerate.
    ''' </summary>
    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each d In AllControls(child)
                Yield d
            Next
        Next
    End Function

    ''' <summary>Runs act on the first shown form of type T (its members by name), then closes it; open shows it as the program does.</summary>
    Private Shared Sub OnForm(Of T As Form)(open As Action, act As Action(Of Func(Of String, Object)))
        ' The done flag makes act run only once, even though the form stays visible across several
        ' ticks.
        Dim failure As Exception = Nothing, done As Boolean = False
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                   If done OrElse f Is Nothing OrElse Not f.Visible Then Return
                                   done = True
                                   ' BeginInvoke lets act run after the tick returns, on the
                                   ' form's own thread. The form is closed even when act throws.
                                   f.BeginInvoke(New Action(Sub()
                                                                Try
                                                                    act(Function(n) Member(f, n))
                                                                Catch ex As Exception
                                                                    failure = ex
                                                                End Try
                                                                f.Close()
                                                            End Sub))
                               End Sub
        timer.Start()
        Try
            ' open blocks until its form is closed. The Finally block disposes the timer even if
            ' open throws.
            open()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' If done is still false, the form never became visible and act never ran.
        Assert.True(done)
    End Sub

    ''' <summary>The user's click on a button: its Click event (PerformClick does nothing where the button reports it cannot be selected).</summary>
    Private Shared Sub Click(b As Control)
        ' OnClick is protected and raises the Click event directly, so it is reached by
        ' reflection.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(b, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Task_MadeForAnotherUser_IsListedForThem_AndTheyFinishIt()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, NAME, UNZULASSIG, ID_ACL_ZENTRALE) VALUES (N'FOE', N'Förster', 0, 1)")
        Dim idUser2 = CInt(DorlaVex.C_Data.Table("SELECT ID FROM USERS WHERE KURZ = N'FOE'").Rows(0)(0))
        ' User 1 makes the task for the other user, as the main window's new-task item opens it.
        OnForm(Of Global.ObneZo.F_AufgabeNGEdit)(Sub() Global.ObneZo.F_AufgabeNGEdit.RunNew(Nothing, 0),
            Sub(m)
                m("teTitle").EditValue = "Polter 12 vermessen"
                m("tsPrivate").IsOn = False
                ' The assignee is chosen by the second user's ID.
                m("lueUserAufgabe").EditValue = idUser2
                Click(m("btnSave"))
            End Sub)
        ' The messages log, when it exists, becomes the assertion message, so a failed save shows
        ' what the program reported.
        Dim log = IO.Path.Combine(_dir, "messages.log")
        Dim rows = DorlaVex.C_Data.Table("SELECT ID, ID_USERS, ID_USERS_AUFGABE, DATUM_FINISH FROM AUFGABE").Rows
        Assert.True(rows.Count = 1, If(IO.File.Exists(log), IO.File.ReadAllText(log), ""))
        Dim row = rows(0)
        Assert.Equal(1, CInt(row("ID_USERS")))
        Assert.Equal(idUser2, CInt(row("ID_USERS_AUFGABE")))
        Dim id = CInt(row("ID"))

        ' The other user's task list shows it, open.
        LanviVo.C_SharedData.ID_User = idUser2
        ' GetOpenCount counts for the current ID_User, which has just been switched to the second
        ' user.
        Assert.Equal(1, Global.ObneZo.C_AufgabeNG.GetOpenCount())
        Dim listed As List(Of Global.ObneZo.AufgabeNGItem) = Nothing
        OnForm(Of Global.ObneZo.F_AufgabeNGView)(Sub()
                                                     Dim f As New Global.ObneZo.F_AufgabeNGView()
                                                     f.Run()
                                                     f.Dispose()
                                                 End Sub,
            Sub(m) listed = DirectCast(m("ucList").GetType().GetField("_allItems", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(m("ucList")), List(Of Global.ObneZo.AufgabeNGItem)))
        Assert.Equal({"Polter 12 vermessen"}, listed.Select(Function(i) i.Title).ToArray())

        ' They open it and set it done: it is finished and no longer open.
        Dim erledigt = CInt(DorlaVex.C_Data.Table("SELECT ID FROM T_AUFGABE_STATUS WHERE IST_ERLEDIGT = 1").Rows(0)(0))
        OnForm(Of Global.ObneZo.F_AufgabeNGEdit)(Sub() Global.ObneZo.F_AufgabeNGEdit.RunEdit(id),
            Sub(m)
                ' The status box: Down until it shows the done status, as a user's arrow key does.
                Dim status = CType(m("icbStatus"), DevExpress.XtraEditors.ImageComboBoxEdit)
                ' At most one Down press per item, so the loop ends even if the done status never
                ' shows. The assertion then reports it.
                For i = 1 To status.Properties.Items.Count
                    If Equals(status.EditValue, erledigt) Then Exit For
                    GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(status, {New KeyEventArgs(Keys.Down)})
                Next
                Assert.Equal(erledigt, status.EditValue)
                Click(m("btnSave"))
            End Sub)
        ' A finish date on the task and zero open tasks together show that the save finished it.
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_FINISH FROM AUFGABE WHERE ID = " & id).Rows(0)(0)), If(IO.File.Exists(log), IO.File.ReadAllText(log), ""))
        Assert.Equal(0, Global.ObneZo.C_AufgabeNG.GetOpenCount())
    End Sub

    ''' <summary>The task list's list page, shown after the logo.</summary>
    Private Shared Function TaskListPage(f As Form) As Global.ObneZo.ucAufgabeListView
        ' Polls for up to 120 seconds, pumping messages with DoEvents so the form can move past
        ' its logo. It returns Nothing if the list page never appears.
        Dim list As Global.ObneZo.ucAufgabeListView = Nothing, until = Now.AddSeconds(120)
        Do While list Is Nothing AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            list = AllControls(f).OfType(Of Global.ObneZo.ucAufgabeListView)().FirstOrDefault()
        Loop
        Return list
    End Function

    <Fact>
    Public Sub TaskList_Erledigt_FinishesTheTaskOfTheRowClicked()
        ' Without the messenger the task item opens the task list; the row the user clicks is the one Erledigt finishes.
        For Each t In {"Polter 7 rücken", "Polter 8 rücken"}
            ' Two tasks, each made by user 1 for user 1.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO AUFGABE (ID_USERS, ID_USERS_AUFGABE, TITEL) VALUES (1, 1, N'" & t & "')")
        Next
        OnForm(Of Global.ObneZo.F_AufgabeView)(AddressOf Global.ObneZo.C_Aufgabe.ShowAufgabeForm,
            Sub(m)
                Dim list = TaskListPage(Application.OpenForms.OfType(Of Global.ObneZo.F_AufgabeView)().Single())
                Dim gv = CType(LogistikJobsTests.M(list, "gvItems"), DevExpress.XtraGrid.Views.Grid.GridView)
                ' Single finds the row of the second task, and it fails if there are none or two.
                ' Picking a row other than the first checks that Erledigt acts on the clicked row.
                Dim row = Enumerable.Range(0, gv.RowCount).Single(Function(i) CType(gv.GetRow(i), CalneRio.AufgabeItem).Title = "Polter 8 rücken")
                MainWindowTest.ClickRow(gv.GridControl, row)
                Click(CType(LogistikJobsTests.M(list, "btnComplete"), Control))
            End Sub)
        Dim done = DorlaVex.C_Data.Table("SELECT TITEL FROM AUFGABE WHERE DATUM_FINISH IS NOT NULL").Rows
        ' Only the clicked task may have a finish date.
        Assert.Equal({"Polter 8 rücken"}, done.Cast(Of System.Data.DataRow)().Select(Function(r) r(0).ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub TaskList_Bearbeiten_DoneSwitchOnAndSaved_FinishesTheTask()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO AUFGABE (ID_USERS, ID_USERS_AUFGABE, TITEL) VALUES (1, 1, N'Polter 7 rücken')")
        OnForm(Of Global.ObneZo.F_AufgabeView)(AddressOf Global.ObneZo.C_Aufgabe.ShowAufgabeForm,
            Sub(m)
                Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_AufgabeView)().Single()
                ' Bearbeiten replaces the list with one item view of the task.
                Click(CType(LogistikJobsTests.M(TaskListPage(f), "btnEdit"), Control))
                Dim item = AllControls(f).OfType(Of Global.ObneZo.ucAufgabeItemView)().Single()
                ' The toggle, save and back clicks follow the order a user would use.
                Click(CType(LogistikJobsTests.M(item, "tglCompleted"), Control))
                Click(CType(LogistikJobsTests.M(item, "btnSave"), Control))
                Click(CType(LogistikJobsTests.M(item, "btnBack"), Control))
            End Sub)
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_FINISH FROM AUFGABE").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub TaskEdit_ATaskOfAnotherUser_OffersItsAssignee()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, NAME, UNZULASSIG, ID_ACL_ZENTRALE) VALUES (N'FOE', N'Förster', 0, 1)")
        Dim idUser2 = CInt(DorlaVex.C_Data.Table("SELECT ID FROM USERS WHERE KURZ = N'FOE'").Rows(0)(0))
        Dim offered As Integer() = Nothing
        ' The edit dialog's first load: a task user 1 made for the other user.
        OnForm(Of Global.ObneZo.F_AufgabeEdit)(Sub()
                                                   Using f As New Global.ObneZo.F_AufgabeEdit()
                                                       ' The task is made by user 1 for the second user.
                                                       f.Run(New CalneRio.AufgabeItem With {.Id = 7, .Title = "Polter 7 rücken", .UserID = 1, .UserAufgabeID = idUser2})
                                                   End Using
                                               End Sub,
            Sub(m) offered = CType(m("mvvmContext"), DevExpress.Utils.MVVM.MVVMContext).GetViewModel(Of Global.ObneZo.AufgabeEditViewModel)().Users.Select(Function(u) u.ID).ToArray())
        Assert.Contains(idUser2, offered)
    End Sub

    <Fact>
    Public Sub TaskList_Neu_ATitleTypedAndSaved_IsListed()
        ' Without the messenger (DEMO_MESSANGER unset) the main window's task item opens the task list; its Neu opens the editor
        ' of a new, empty task; the title typed makes Save possible, and Back returns to the list, which shows the task.
        Dim title As String = "", listed As String() = Nothing
        OnForm(Of Global.ObneZo.F_AufgabeView)(AddressOf Global.ObneZo.C_Aufgabe.ShowAufgabeForm,
            Sub(m)
                Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_AufgabeView)().Single()
                Dim list = TaskListPage(f)
                Click(CType(LogistikJobsTests.M(list, "btnNew"), Control))
                Dim item = AllControls(f).OfType(Of Global.ObneZo.ucAufgabeItemView)().Single()
                ' The label and the editor text are taken before typing. "Neue Aufgabe|" shows a
                ' new task with an empty title.
                title = CType(LogistikJobsTests.M(item, "titleLabel"), Control).Text & "|" & CType(LogistikJobsTests.M(item, "teTitle"), Control).Text
                CType(LogistikJobsTests.M(item, "teTitle"), Control).Text = "Polter 7 rücken"
                Dim save = CType(LogistikJobsTests.M(item, "btnSave"), Control)
                ' The label's text is the failure message, in case Save stays disabled.
                Assert.True(save.Enabled, CType(LogistikJobsTests.M(item, "titleLabel"), Control).Text)
                Click(save)
                Click(CType(LogistikJobsTests.M(item, "btnBack"), Control))
                ' The list is read from the grid's data source after Back.
                listed = DirectCast(CType(LogistikJobsTests.M(list, "gcItems"), DevExpress.XtraGrid.GridControl).DataSource, IEnumerable(Of CalneRio.AufgabeItem)).Select(Function(i) i.Title).ToArray()
            End Sub)
        Assert.Equal("Neue Aufgabe|", title)
        Assert.Equal({"Polter 7 rücken"}, listed)
    End Sub

    <Fact>
    Public Sub Message_Sent_IsInTheOtherUsersInbox_AndReadThere()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, NAME, UNZULASSIG, ID_ACL_ZENTRALE) VALUES (N'FOE', N'Förster', 0, 1)")
        Dim idUser2 = CInt(DorlaVex.C_Data.Table("SELECT ID FROM USERS WHERE KURZ = N'FOE'").Rows(0)(0))
        ' User 1 writes to the other user, as the message window's new item opens the form.
        OnForm(Of Global.ObneZo.F_MessageNew)(Sub()
                                                  Dim f As New Global.ObneZo.F_MessageNew()
                                                  f.Run()
                                                  f.Dispose()
                                              End Sub,
            Sub(m)
                Dim users = DirectCast(m("tlUser"), DevExpress.XtraTreeList.TreeList)
                ' The recipients are the children of the tree's first node, each carrying its user
                ' ID in Tag.
                users.Nodes(0).Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)().Single(Function(n) CInt(n.Tag) = idUser2).Checked = True
                m("ucrMessage").Value = "Polter 12 ist abgefahren"
                m("bbiSend").PerformClick()
            End Sub)

        ' The other user's inbox holds it, unread; they open it to reply, which reads it.
        LanviVo.C_SharedData.ID_User = idUser2
        Dim inbox As System.Data.DataTable = Nothing
        OnForm(Of Global.ObneZo.F_Message)(Sub()
                                               Dim f As New Global.ObneZo.F_Message()
                                               f.Run()
                                               f.Dispose()
                                           End Sub,
            Sub(m)
                ' Copy keeps the inbox as it was before the reply. The assertions below show that
                ' opening the reply then sets DATUM_READ in the database.
                inbox = DirectCast(m("gcInbox").DataSource, System.Data.DataTable).Copy()
                ' A nested OnForm call: the reply form only needs to open, so its action does
                ' nothing before it is closed.
                OnForm(Of Global.ObneZo.F_MessageReplay)(Sub() m("bbiReplayMsg").PerformClick(), Sub(r) Return)
            End Sub)
        Dim row = inbox.Rows.Cast(Of System.Data.DataRow)().Single()
        Assert.Contains("Polter 12 ist abgefahren", row("TEXT").ToString)
        Assert.True(IsDBNull(row("DATUM_READ")))
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_READ FROM MESSAGE_USERS WHERE ID_USERS = " & idUser2).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Message_LinkedToTasksOfTwoUsers_IsInTheInboxOnceAsATask()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, NAME, UNZULASSIG, ID_ACL_ZENTRALE) VALUES (N'FOE', N'Förster', 0, 1)")
        Dim idUser2 = CInt(DorlaVex.C_Data.Table("SELECT ID FROM USERS WHERE KURZ = N'FOE'").Rows(0)(0))
        ' The other user sends user 1 a message, linked to a task of each of them.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MESSAGE (ID_USERS, TEXT, IST_SYSTEM) VALUES (" & idUser2 & ", N'Polter 12 prüfen', 0)")
        Dim idMessage = CInt(DorlaVex.C_Data.Table("SELECT MAX(ID) FROM MESSAGE").Rows(0)(0))
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MESSAGE_USERS (ID_MESSAGE, ID_USERS) VALUES (" & idMessage & ", 1)")
        ' One task per user, both made by the second user. MAX(ID) links each new task to the
        ' message.
        For Each idUser In {1, idUser2}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO AUFGABE (TITEL, ID_USERS, ID_USERS_AUFGABE) VALUES (N'Polter 12', " & idUser2 & ", " & idUser & ")")
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO AUFGABE_MESSAGE (ID_AUFGABE, ID_MESSAGE) SELECT MAX(ID), " & idMessage & " FROM AUFGABE")
        Next

        ' Both message windows, 017's and the main program's.
        Dim inboxes As New List(Of System.Data.DataTable)
        OnForm(Of CalneRio.F_Message)(Sub()
                                          Dim f As New CalneRio.F_Message()
                                          f.Run()
                                          f.Dispose()
                                      End Sub,
            Sub(m) inboxes.Add(DirectCast(m("gcInbox").DataSource, System.Data.DataTable).Copy()))
        OnForm(Of Global.ObneZo.F_Message)(Sub()
                                               Dim f As New Global.ObneZo.F_Message()
                                               f.Run()
                                               f.Dispose()
                                           End Sub,
            Sub(m) inboxes.Add(DirectCast(m("gcInbox").DataSource, System.Data.DataTable).Copy()))
        ' Two links to tasks must still give a single inbox row in each window, flagged as a task.
        For Each inbox In inboxes
            Dim row = inbox.Rows.Cast(Of System.Data.DataRow)().Single()
            Assert.True(CBool(row("IST_AUFGABE")))
        Next
    End Sub

    <Fact>
    Public Sub Task_OnAFreightBillOrAMeasure_ShowsTheRecordsNumberOrName()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO CIM_KOPF (NUMMER) VALUES (N'CIM-7')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OBRINO_KOPF (NAME) VALUES (N'Pflanzung Nord')")
        ' ModuleId 1 is expected to name the row just inserted into each table, with the caption
        ' ending in its number or name.
        Dim caption = Function(m As String) Global.ObneZo.C_AufgabeNG.GetModuleCaption(New Global.ObneZo.AufgabeNGItem With {.ModuleId = 1, .ModuleName = m})
        Assert.EndsWith(": CIM-7", caption("CIM"))
        Assert.EndsWith(": Pflanzung Nord", caption("OBRINO"))
    End Sub

End Class
