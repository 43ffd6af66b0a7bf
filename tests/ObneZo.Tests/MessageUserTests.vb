' These tests run the messenger and the user and access-rights forms on a fresh database. The
' constructor sets shared login state and opens an ini file; Dispose restores the user and ini
' path it saved and turns DPAPI off. OnForm drives each form: a timer waits for the first visible
' form of type T, runs the steps on it through BeginInvoke and closes it, and any failure is
' rethrown after open returns. Member reads fields and properties by reflection, both for OnForm's
' lookup and directly. Within a test the steps run in order, each depending on rows that earlier
' steps wrote.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' 028's messenger (F_MessageNG over C_MessageNG) and its users and rights (F_BenutzerN), on a fresh stand-in database
''' (made from db/) in a temp folder.
''' </summary>
Public Class MessageUserTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' Field initializers run before the constructor body below changes these shared values, so
    ''' Dispose can put them back.
    ''' </summary>
    Private ReadOnly _userBefore As Integer = LanviVo.C_SharedData.ID_User
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        MyBase.New("obnezo-msg-")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        ' As the login sets them on an installation with a master password (the users form keeps passwords so).
        LanviVo.C_SharedData.DPAPIEnabled = True
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
        ' The program's ini file (the forms keep their positions there), as the start opens it.
        LanviVo.C_SharedData.IniFilePath = IO.Path.Combine(_dir, "ObneZo_ini.xml")
        ' A minimal ini file with empty appSettings, written before it is opened.
        IO.File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.DPAPIEnabled = False
        LanviVo.C_SharedData.DPAPIMasterPassword = Nothing
        LanviVo.C_SharedData.ID_User = _userBefore
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A property is tried first and a field second; a name that is neither makes GetField return
    ''' Nothing, and the GetValue call then throws a NullReferenceException.
    ''' </summary>
    Private Shared Function Member(o As Object, name As String) As Object
        Const flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim p = o.GetType().GetProperty(name, flags)
        Return If(p IsNot Nothing, p.GetValue(o), o.GetType().GetField(name, flags).GetValue(o))
    End Function

    ''' <summary>Runs act on the first shown form of type T (its fields by name), then closes it; open shows it as the program does.</summary>
    Private Shared Sub OnForm(Of T As Form)(open As Action, act As Action(Of T, Func(Of String, Object)))
        Dim failure As Exception = Nothing, done As Boolean = False
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                   ' done limits the steps to one form, even though the timer
                                   ' keeps ticking until open returns.
                                   If done OrElse f Is Nothing OrElse Not f.Visible Then Return
                                   done = True
                                   ' BeginInvoke lets the tick handler return before the steps
                                   ' run, so dialogs the steps open are not nested inside the
                                   ' timer's handler.
                                   f.BeginInvoke(New Action(Sub()
                                                                Try
                                                                    act(f, Function(n) Member(f, n))
                                                                Catch ex As Exception
                                                                    failure = ex
                                                                End Try
                                                                f.Close()
                                                                ' A form that stays visible after Close is disposed
                                                                ' so that open can return.
                                                                If f.Visible Then f.Dispose() ' a form that refuses to close (still editing)
                                                            End Sub))
                               End Sub
        timer.Start()
        Try
            open()
        Finally
            ' In a Finally so the timer stops even when open throws.
            timer.Dispose()
        End Try
        ' A failure inside the form is rethrown with it as the inner exception.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' Fails if no form of type T was ever shown.
        Assert.True(done)
    End Sub

    ''' <summary>The message button of the main window: F_MessageNG when the messenger option is on.</summary>
    Private Shared Sub OpenMessenger()
        ' Requires the messenger option; the chat test inserts DEMO_MESSANGER before opening.
        Assert.True(Global.ObneZo.C_MessageNG.IsNG)
        Using F1 = New Global.ObneZo.F_MessageNG
            F1.Run(Nothing)
        End Using
    End Sub

    <Fact>
    Public Sub Chat_MessageSent_IsUnreadInTheOtherUsersChat_AndReadThere()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_MESSANGER', 1)")
        ' A second user in organisation 1, the colleague the chat goes to.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, NAME, UNZULASSIG, ID_ACL_ZENTRALE) VALUES (N'FOE', N'Förster', 0, 1)")
        Dim idUser2 = CInt(DorlaVex.C_Data.Table("SELECT ID FROM USERS WHERE KURZ = N'FOE'").Rows(0)(0))
        ' User 1 picks the colleague (no chat yet) and sends.
        OnForm(Of Global.ObneZo.F_MessageNG)(AddressOf OpenMessenger,
            Sub(f, m)
                Dim chats = DirectCast(m("lbChats"), ListBox)
                ' FindIndex returns -1 when no entry starts with "FOE", which leaves nothing
                ' selected.
                chats.SelectedIndex = chats.Items.Cast(Of Object)().ToList().FindIndex(Function(x) x.ToString.StartsWith("FOE"))
                DirectCast(m("tbText"), TextBox).Text = "Polter 12 ist abgefahren"
                DirectCast(m("btnSend"), Button).PerformClick()
                Assert.Contains("Polter 12 ist abgefahren", DirectCast(m("tbMessages"), TextBox).Text)
            End Sub)

        ' The colleague's chat with user 1 shows it unread; shown, it is read.
        LanviVo.C_SharedData.ID_User = idUser2
        Dim listed As String = "", shown As String = ""
        OnForm(Of Global.ObneZo.F_MessageNG)(AddressOf OpenMessenger,
            Sub(f, m)
                listed = DirectCast(m("lbChats"), ListBox).Items(0).ToString
                shown = DirectCast(m("tbMessages"), TextBox).Text
            End Sub)
        ' The entry for user 1 ends with its unread count, "(1)".
        Assert.EndsWith("(1)", listed)
        Assert.Contains("Polter 12 ist abgefahren", shown)
        ' Single requires exactly one recipient row, and showing the chat must have set its read
        ' date.
        Dim row = DorlaVex.C_Data.Table("SELECT ID_USERS, DATUM_READ FROM MESSAGE_USERS").Rows.Cast(Of System.Data.DataRow)().Single()
        Assert.Equal(idUser2, CInt(row("ID_USERS")))
        Assert.False(IsDBNull(row("DATUM_READ")))
    End Sub

    <Fact>
    Public Sub User_CreatedWithAWriteRight_AndADuplicateShortNameRefused()
        ' The message text is seeded so that its German text can be found in messages.log later.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'FE-GL-06', N'Kurzbezeichnung ist schon vergeben', N'Short name exists')")
        Dim main As DevExpress.XtraBars.Ribbon.RibbonForm = Nothing
        Dim id As Integer = 0
        ' The new user has no password yet: the save asks for one.
        Dim password As New Timer() With {.Interval = 200}
        AddHandler password.Tick, Sub()
                                      Dim p = Application.OpenForms.OfType(Of Global.ObneZo.F_LoginPassword)().FirstOrDefault()
                                      If p Is Nothing OrElse Not p.Visible Then Return
                                      password.Stop()
                                      Member(p, "txtNewPassword").Value = "Fi$chte-Polter-2026"
                                      Member(p, "txtNew2Password").Value = "Fi$chte-Polter-2026"
                                      p.BeginInvoke(New Action(AddressOf DirectCast(Member(p, "bOK"), Button).PerformClick))
                                  End Sub
        password.Start()
        ' The navigation's user node, Neu: the new user FOE (language, the own mail account) may write addresses.
        Dim fill = Sub(m As Func(Of String, Object))
                       m("uctKurz").Value = "FOE"
                       m("uchACL").ValueID = "1"
                       m("uchLanguage").ValueID = "DE"
                       m("uchLanguage").Value = "DE"
                       m("uchCultureName").ValueID = "de-DE"
                       m("uchCultureName").Value = "de-DE"
                       Dim mail = m("ucMailUser")
                       Member(mail, "uctMailMailFrom").Value = "foe@forst.example"
                       Member(mail, "uctMailUsername").Value = "foe"
                       Member(mail, "uctMailPassword").Value = "Mail-2026"
                   End Sub
        ' The final assertion of this step expects id to hold the new user's ID after tsb_Neu
        ' returns.
        OnForm(Of Global.ObneZo.F_BenutzerN)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "PERSRECHTE", id),
            Sub(f, m)
                fill(m)
                ' Ticks the write column "W" of the address module node.
                FindNode(DirectCast(m("tlModule"), DevExpress.XtraTreeList.TreeList).Nodes, "ADR")("W") = True
                DirectCast(m("bbiSpeichern"), DevExpress.XtraBars.BarButtonItem).PerformClick()
            End Sub)
        password.Dispose()
        Dim right = DorlaVex.C_Data.Table("SELECT T.SCHREIBEN FROM USERS_TREEVIEW T INNER JOIN USERS U ON U.ID = T.ID_USERS WHERE U.KURZ = N'FOE' AND T.TREEVIEW = N'ADR'").Rows.Cast(Of System.Data.DataRow)().Single()
        Assert.True(CBool(right("SCHREIBEN")))
        Assert.Equal(CInt(DorlaVex.C_Data.Table("SELECT ID FROM USERS WHERE KURZ = N'FOE'").Rows(0)(0)), id) ' the new user's ID, for the list to select it

        ' Another new user under the same short name is refused with its message.
        id = 0
        OnForm(Of Global.ObneZo.F_BenutzerN)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "PERSRECHTE", id),
            Sub(f, m)
                fill(m)
                DirectCast(m("bbiSpeichern"), DevExpress.XtraBars.BarButtonItem).PerformClick()
                ' The refused save leaves the form editing; cancelling lets it close.
                DirectCast(m("bbiAbbrechen"), DevExpress.XtraBars.BarButtonItem).PerformClick()
            End Sub)
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM USERS WHERE KURZ = N'FOE'").Rows(0)(0)))
        ' The refusal is written to the message log in the temp folder.
        Assert.Contains("Kurzbezeichnung ist schon vergeben", IO.File.ReadAllText(IO.Path.Combine(_dir, "messages.log")))

        ' The access rights node: the top organisation level may no longer write addresses.
        Dim host As Form = Nothing
        OnForm(Of Global.ObneZo.F_ZugriffsRechteN)(Sub() Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(host, "ZUGRIFFSRECHTE", False),
            Sub(f, m)
                Dim tl = DirectCast(m("tlZugriffs"), DevExpress.XtraTreeList.TreeList)
                tl.FocusedNode = FindNode(tl.Nodes, "ADR")
                ' Unchecks the box inside the control, as a user's click would.
                Member(m("uccS0"), "cbValue").Checked = False ' the user's click on the box
                DirectCast(m("bbiSpeichern"), DevExpress.XtraBars.BarButtonItem).PerformClick()
            End Sub)
        ' Only the write flag is cleared; reading stays allowed.
        Dim acl = DorlaVex.C_Data.Table("SELECT LESEN_0, SCHREIBEN_0 FROM ACL_TREEVIEW WHERE TREEVIEW = N'ADR'").Rows(0)
        Assert.True(CBool(acl("LESEN_0")))
        Assert.False(CBool(acl("SCHREIBEN_0")))
    End Sub

    <Fact>
    Public Sub User_LogisticsSync_SendsTheAddressesToTheFirmOfTheLogin_AWrongLoginRefused()
        ' The stand-in logistics service (stubs/NetLogistik) at the option's address; user 1's login of firm 7 (its firms.csv).
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does (the node's list generator)
        Using service As New NetLogistik.Service()
            ' The option points to the service's URL.
            LanviVo.C_Optionen.SetText("NETLOGISTIK_SERVICE_STRING", service.Url)
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NUMMER, NAME, ORT) VALUES (N'SW', N'4711', N'Sägewerk Ost', N'Passau')")
            Dim sync = Sub(pPassword As String)
                           ' The password is bound as a parameter; each run of sync first writes
                           ' it for user 1.
                           DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET NL_BENUTZERNAME = N'forst', NL_PASSWORT = @P, NL_WEBFIRMA_ID = N'7' WHERE ID = 1", {DorlaVex.C_Data.ParBindNVarCh("P", 50, pPassword)})
                           OnForm(Of Global.ObneZo.F_BenutzerN)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "PERSRECHTE", 1, False),
                               Sub(f, m)
                                   m("xtcBenutzer").SelectedTabPage = m("xtpNetLogistik") ' the user's click on the tab
                                   m("uccNL_Adressen").ValueChecked = True
                                   DirectCast(m("sbNL_Sync"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                               End Sub)
                       End Sub
            Dim log As String = IO.Path.Combine(_dir, "messages.log")
            ' The wrong password runs first and must be refused with IN-GL-49.
            sync("falsch")
            ' The log is snapshotted so the second run is judged only by the text appended after
            ' it.
            Dim refused As String = IO.File.ReadAllText(log)
            Assert.Contains("Fehlermeldung   IN-GL-49", refused)
            sync("geheim")
            Assert.DoesNotContain("Fehlermeldung", IO.File.ReadAllText(log).Substring(refused.Length))
            ' The service holds the address once, tagged with firm 7 from the login.
            Assert.Equal("4711 Sägewerk Ost Passau 7", String.Join(" ", service.Select("SELECT NUMMER, NAME, ORT, ID_WEBFIRMA FROM ADR").Rows.Cast(Of System.Data.DataRow)().Single().ItemArray))
        End Using
    End Sub

    <Fact>
    Public Sub User_ModelsCopied_FromTheSourceUserPicked()
        ' Users QUE (2) and AND (3), each with a list view of its own; user 1's form copies the models of QUE, picked in the
        ' user list. A list offered after that is answered with AND.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does (the node's list generator)
        ' The fresh USERS table is expected to give these the IDs 2 and 3, which the models and
        ' picks below use.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, LANG) VALUES (N'QUE', N'Quelle'), (N'AND', N'Andere')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART, GLOBAL_MODEL) VALUES (N'Nord', N'q', N'VIEW_ADR', 2, 0, 0), (N'Sued', N'a', N'VIEW_ADR', 3, 0, 0)")
        ' Picks are answered in order, first 2 and then 3; seen keeps one list form from being
        ' answered twice.
        Dim picks As New Queue(Of Integer)({2, 3}), seen As New HashSet(Of Form)
        Dim pick As New Timer With {.Interval = 200}
        AddHandler pick.Tick, Sub()
                                  Dim h = Application.OpenForms.OfType(Of ObraBex.GridHelp).FirstOrDefault(Function(o) o.Visible AndAlso Not seen.Contains(o))
                                  If h Is Nothing OrElse picks.Count = 0 Then Exit Sub
                                  seen.Add(h)
                                  Dim g = DirectCast(Member(h, "gvHelp"), DevExpress.XtraGrid.Views.Grid.GridView), id = picks.Dequeue()
                                  g.ClearSelection()
                                  ' Single throws unless exactly one row carries the ID in its
                                  ' first column.
                                  g.SelectRow(Enumerable.Range(0, g.DataRowCount).Single(Function(r) CInt(g.GetDataRow(r)(0)) = id))
                                  ' Setting the result to OK closes the list with the row
                                  ' selected.
                                  h.DialogResult = DialogResult.OK
                              End Sub
        pick.Start()
        OnForm(Of Global.ObneZo.F_BenutzerN)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "PERSRECHTE", 1, False),
            Sub(f, m) DirectCast(m("bbiModeleZuordnung"), DevExpress.XtraBars.BarButtonItem).PerformClick())
        pick.Dispose()
        ' Only QUE's model "Nord" is copied to user 1; AND's model stays with AND.
        Assert.Equal({"Nord"}, DorlaVex.C_Data.Table("SELECT NAME FROM MODELS WHERE ID_USERS = 1").Rows.Cast(Of System.Data.DataRow)().Select(Function(r) r(0).ToString()).ToArray())
    End Sub

    ''' <summary>
    ''' Searches depth first for a node whose Tag equals tag, returning the first match in preorder
    ''' or Nothing if none matches.
    ''' </summary>
    Private Shared Function FindNode(nodes As DevExpress.XtraTreeList.Nodes.TreeListNodes, tag As String) As DevExpress.XtraTreeList.Nodes.TreeListNode
        For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In nodes
            If CStr(n.Tag) = tag Then Return n
            Dim c = FindNode(n.Nodes, tag)
            If c IsNot Nothing Then Return c
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Broadcast_AclTree_EachEntryUnderItsDirectParent()
        ' Below the seed's organisation 1: district 2, and its sub-district 3.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL (KURZ, ACL, LANG, UNZULASSIG, ID_ACL_0, ID_ACL_1) VALUES (N'NORD', N'0102', N'Revier Nord', 0, 1, 2)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL (KURZ, ACL, LANG, UNZULASSIG, ID_ACL_0, ID_ACL_1, ID_ACL_2) VALUES (N'N1', N'010203', N'Bezirk Nord 1', 0, 1, 2, 3)")
        Dim items = Global.ObneZo.C_MessageNG.LoadAclItems()
        ' Each entry must name its direct parent and not the top level: 1 has parent 0, 2 has 1,
        ' and 3 has 2, even though 3 also carries ID_ACL_0 = 1.
        Assert.Equal("1:0|2:1|3:2", String.Join("|", items.OrderBy(Function(x) x.Id).Select(Function(x) x.Id & ":" & x.ParentId)))
    End Sub

End Class
