' Runs the address jobs end to end on a fresh database: the journal import from Outlook, the
' contact sync, background mail sending, the journal tab and the CSV export. Outlook's folders are
' backed by files under the directory named in OBNEZO_OUTLOOK_DIR. Modal forms are driven from
' inside their own message loop by a Shown handler or a WinForms timer. These find controls, click
' toolbar items read through reflection, keep any exception in a local and close the form so the
' blocking call returns. Shared process state (ID_User, ID_ACL, the environment variable, C_Gen's
' static field) is saved first and restored in Finally blocks. Results are then checked in tables,
' in the folder's files or through Outlook's item collections.
Imports System.IO
Imports Xunit
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The address jobs over Outlook (the stand-in session, filled here or read from its folder) on a fresh stand-in database.
''' </summary>
Public Class AdrJobsTests
    Inherits FreshDatabaseTest

    Public Sub New()
        ' The prefix goes to the base class, which supplies the _dir and _connStr used by the
        ' tests below.
        MyBase.New("obnezo-adrjobs-")
    End Sub

    Private Shared Function Folder(kind As Outlook.OlDefaultFolders) As Outlook.MAPIFolder
        ' Each call opens a new ApplicationClass, so it reads the folder's current items after a
        ' job has run rather than a collection fetched earlier.
        Return New Outlook.ApplicationClass().Session.GetDefaultFolder(kind)
    End Function

    <Fact>
    Public Sub OutlookImport_OfTheAddressJournal_AssignsTheMailsOfItsAddress()
        ' On the fresh database this address is row 1, which the ID_ADR assertion below relies on.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, EMAIL) VALUES (N'HUBER', N'Huber', N'huber@wald.de')")
        Dim subject As String = "Holzliste " & Guid.NewGuid.ToString("N")
        ' Outlook's inbox is read from the store's folder: two mails put there as files.
        Dim store = Path.Combine(_dir, "outlook")
        ' The variable is set before the form opens so the import reads this directory; it is
        ' cleared again in the Finally block.
        Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", store)
        Directory.CreateDirectory(Path.Combine(store, "Inbox"))
        ' Each tuple holds the file name, From header, subject and hour offset: the first mail is
        ' dated one hour back, the second two hours back. Only the first sender matches the
        ' address's email, and its file name later becomes ENTRY_ID "huber".
        For Each m In {Tuple.Create("huber", "Huber <huber@wald.de>", subject, -1), Tuple.Create("werbung", "info@shop.de", "Werbung", -2)}
            ' The blank line (two CRLFs) ends the headers, so the body is the sentence plus a
            ' CRLF; the NOTIZ assertion trims that trailing break. MimeKit's FormatDate writes the
            ' header's date format.
            File.WriteAllText(Path.Combine(store, "Inbox", m.Item1 & ".eml"), "From: " & m.Item2 & vbCrLf & "To: buero@obnezo.de" & vbCrLf & "Subject: " & m.Item3 & vbCrLf &
                "Date: " & MimeKit.Utils.DateUtils.FormatDate(Now.AddHours(m.Item4)) & vbCrLf & vbCrLf & "Die Liste anbei." & vbCrLf)
        Next

        ' As the journal tab's import item opens it; the user picks the inbox and imports the ticked mails.
        Dim failure As Exception = Nothing
        Using f As New CalneRio.F_OutlookImport()
            ' BeginInvoke defers the steps until the Shown event has returned, so they run in the
            ' form's own message loop while Run is blocking the test.
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        ' Single() throws on a missing or duplicated control, and that exception
                        ' ends up in failure rather than hanging the form.
                        Dim tl = CType(f.Controls.Find("tlOutlook", True).Single(), DevExpress.XtraTreeList.TreeList)
                        ' The inbox node is matched by its Tag "INBOX", not by its caption.
                        tl.FocusedNode = tl.FindNodes(Function(n) "INBOX".Equals(n.Tag)).Single()
                        ' "Without address check" off: the mails of the address's mail address are ticked.
                        Dim ucc = f.Controls.Find("uccOhnePrufung", True).Single()
                        CType(ucc.Controls.Find("cbValue", True).Single(), Windows.Forms.CheckBox).Checked = False
                        ' bbiImport is a non-public instance property, hence the NonPublic Or
                        ' Instance lookup.
                        Dim bbiImport = GetType(CalneRio.F_OutlookImport).GetProperty("bbiImport", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                        CType(bbiImport, DevExpress.XtraBars.BarButtonItem).PerformClick()
                    Catch ex As Exception
                        ' An exception cannot leave the message loop to reach xUnit, so it is kept
                        ' and rethrown once Run has returned.
                        failure = ex
                    End Try
                    ' Close stays outside the Try so the form closes even after a failure;
                    ' otherwise Run would not return and the test would hang.
                    f.Close()
                End Sub))
            Dim userBefore As Integer = LanviVo.C_SharedData.ID_User
            LanviVo.C_SharedData.ID_User = 1 ' as the login sets it
            Try
                ' "1" is the address ID, as a string, whose mails are imported.
                f.Run("1")
            Finally
                LanviVo.C_SharedData.ID_User = userBefore
                Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", Nothing)
            End Try
        End Using
        ' Wrapping keeps the form's exception, with its stack, as the inner exception.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)

        Dim t = DorlaVex.C_Data.Table("SELECT ID_ADR, BETREFF, NOTIZ, ENTRY_ID FROM ADR_JOURNAL")
        ' Exactly one row shows the second mail, whose sender matches no address, was not
        ' imported.
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(1, CInt(t.Rows(0)("ID_ADR")))
        Assert.Equal(subject, t.Rows(0)("BETREFF").ToString)
        Assert.Equal("Die Liste anbei.", t.Rows(0)("NOTIZ").ToString.TrimEnd())
        Assert.Equal("huber", t.Rows(0)("ENTRY_ID").ToString)
    End Sub

    <Fact>
    Public Sub SyncOutlookContacts_WritesTheAddressAsContact_AndUpdatesItOnTheNextSync()
        ' Stored in ADR.GUID; the contact is later found by CustomerID equal to this value.
        Dim guid As String = System.Guid.NewGuid.ToString
        ' Category row 1 linked to address 1: its LANG "Waldbesitzer" is expected back as the
        ' Outlook category "OBNEZO-Waldbesitzer" next to "OBNEZO".
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG) VALUES (N'WB', N'Waldbesitzer')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, VORNAME, NAME, ORT, EMAIL, GUID) VALUES (N'HUBER', N'Anna', N'Huber', N'Freiburg', N'huber@wald.de', '" & guid & "')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        ' Outlook's contacts are kept in its folder.
        Dim store = Path.Combine(_dir, "outlook")
        Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", store)
        ' Items is fetched once; mine() re-enumerates it on each call, after both syncs.
        Dim contacts = Folder(Outlook.OlDefaultFolders.olFolderContacts).Items
        Dim mine = Function() contacts.Cast(Of Object).OfType(Of Outlook.ContactItem).Where(Function(k) k.CustomerID = guid).ToList()

        ' As the main window's ribbon item starts it for the selected addresses.
        Try
            Using f As New DevExpress.XtraEditors.XtraForm()
                Assert.True(CalneRio.C_Adr.SyncOutlookContacts(f, "1"))
                ' The second sync runs after the place changes, so a single contact with the new
                ' city proves an update rather than a second contact.
                DorlaVex.C_Data.ExecuteSQL("UPDATE ADR SET ORT = N'Basel' WHERE ID = 1")
                Assert.True(CalneRio.C_Adr.SyncOutlookContacts(f, "1"))
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", Nothing)
        End Try
        ' Exactly one card file must exist in the Contacts folder, and it must hold the new place.
        Assert.Contains("Basel", File.ReadAllText(Directory.GetFiles(Path.Combine(store, "Contacts"), "*.vcf").Single()))

        Assert.Single(mine())
        Dim c As Outlook.ContactItem = mine()(0)
        Assert.Equal("Huber", c.LastName)
        Assert.Equal("Basel", c.BusinessAddressCity)
        Assert.Equal("huber@wald.de", c.Email1Address)
        Assert.Equal("OBNEZO, OBNEZO-Waldbesitzer", c.Categories)
        ' The category must also be registered in the session's category list, not only set on the
        ' contact.
        Assert.NotNull(New Outlook.ApplicationClass().Session.Categories("OBNEZO-Waldbesitzer"))
    End Sub

    <Fact>
    Public Sub SyncOutlookContacts_TwoAddressesMadeByTheProgram_GiveTwoContacts()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, STANDART, UNZULASSIG) VALUES ('D', 'Deutschland', 1, 0)")
        ' Both IDs are saved before being set to 1, as the login would set them, and restored in
        ' the Finally block.
        Dim userBefore As Integer = LanviVo.C_SharedData.ID_User, aclBefore As Integer = LanviVo.C_SharedData.ID_ACL
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        Dim store = Path.Combine(_dir, "outlook")
        Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", store)
        Try
            ' Each address made as the address tab saves a new one.
            Dim ids As New List(Of Integer)
            For Each name In {"Fichte", "Tanne"}
                ' Each name gets its own control, so the two saves do not share form state.
                Using uc As New CalneRio.ucAdr1(New CalneRio.C_AdrFormParameter(0))
                    uc.Run()
                    Assert.True(uc.ActionEdit(True))
                    ' Reads a non-public property by name; the Object it returns is late-bound, so
                    ' .Value is set at run time.
                    Dim field = Function(n As String) uc.GetType().GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(uc)
                    ' 4711 plus the count so far gives 4711, then 4712, a distinct number per
                    ' address; the short name is "FI", then "TA".
                    field("ucnNummer").Value = CStr(4711 + ids.Count)
                    field("uctName").Value = name
                    field("uctVorName").Value = "Anna"
                    field("uctKurzbezeichnung").Value = name.Substring(0, 2).ToUpper
                    ' ActionSave returns the new ID; a value above 0 means the save worked, and
                    ' Messages() supplies the failure text.
                    ids.Add(uc.ActionSave())
                    Assert.True(ids.Last > 0, Messages())
                End Using
            Next
            ' As the main window's ribbon item starts it for the selected addresses.
            Using f As New DevExpress.XtraEditors.XtraForm()
                ' The IDs go in as a comma list, for example "1,2".
                Assert.True(CalneRio.C_Adr.SyncOutlookContacts(f, String.Join(",", ids)))
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_OUTLOOK_DIR", Nothing)
            LanviVo.C_SharedData.ID_User = userBefore
            LanviVo.C_SharedData.ID_ACL = aclBefore
        End Try
        Dim cards = Directory.GetFiles(Path.Combine(store, "Contacts"), "*.vcf").Select(Function(p) File.ReadAllText(p)).ToList()
        ' Two cards, one for each name, show the two addresses were not merged into a single
        ' contact.
        Assert.Equal(2, cards.Count)
        Assert.Single(cards, Function(c) c.Contains("Fichte"))
        Assert.Single(cards, Function(c) c.Contains("Tanne"))
    End Sub

    <Fact>
    Public Sub VersandMail_SentInTheBackgroundByOutlook_LandsInSentItems()
        ' The mail module sends by Outlook (no mail setting row: Outlook), as the start loads the settings.
        LanreTo.C_AppSettings.LoadSettings(False)
        Dim subject As String = "Rechnung " & Guid.NewGuid.ToString("N")
        ' The Global prefix resolves ObneZo from the root namespace.
        Dim mail As New Global.ObneZo.C_VersandMail.C_VersandEmailData("huber@wald.de") With {.MailSubject = subject, .MailBody = "<p>Anbei die Rechnung.</p>"}
        Dim msg As String = ""

        ' As the mail module's background sending hands on each mail.
        Assert.True(Global.ObneZo.C_VersandMail.EmailSendInBackground(mail, msg))
        Assert.True(mail.IsSend)
        ' The unique subject lets Single() pick this test's mail; it throws if none or several
        ' were sent.
        Dim sent = Folder(Outlook.OlDefaultFolders.olFolderSentMail).Items.Cast(Of Object).OfType(Of Outlook.MailItem).Where(Function(m) m.Subject = subject).Single()
        Assert.Equal("huber@wald.de", sent.To)
        Assert.Equal("<p>Anbei die Rechnung.</p>", sent.HTMLBody)
        ' After sending, the mail's Tag holds the EntryID of the item in Sent Items.
        Assert.Equal(mail.Tag, sent.EntryID)
    End Sub

    <Fact>
    Public Sub AdrTabJournal_ListsTheEntries_AndSavesANewOne()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME) VALUES (N'HUBER', N'Huber')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_JOURNAL (ID_ADR, TIME_FROM, BETREFF) VALUES (1, '2026-01-05 10:00:00', N'Anruf wegen Holz')")
        ' The user may write the journal tab.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ADR_TAB_JOURNAL', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ADR_TAB_JOURNAL', 1, 1)")
        Dim listed As String = Nothing, failure As Exception = Nothing
        ' The journal tab opens as the address form's tab item opens it; the user adds an entry and saves it.
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim w = Windows.Forms.Application.OpenForms.OfType(Of Windows.Forms.Form)().FirstOrDefault(Function(x) x.Name = "F_AdrTabJournal")
                               ' Until the form is open and visible, the tick just returns and the
                               ' next one tries again.
                               If w Is Nothing OrElse Not w.Visible Then Exit Sub
                               ' Stopped first so no further tick starts while this one is driving
                               ' the form.
                               t.Stop()
                               Try
                                   Dim uc = w.Controls.OfType(Of CalneRio.ucAdrTabJournal)().Single()
                                   Dim gv = CType(CType(uc.Controls.Find("gcJournal", True).Single(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                                   ' Grid rows are joined by ";". One pre-existing entry gives
                                   ' exactly "Anruf wegen Holz", so the list showed only that row
                                   ' before the new one.
                                   listed = String.Join(";", Enumerable.Range(0, gv.DataRowCount).Select(Function(i) gv.GetDataRow(i)("BETREFF").ToString))
                                   Dim item = Function(n As String) CType(GetType(CalneRio.ucAdrTabJournal).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(uc), DevExpress.XtraBars.BarButtonItem)
                                   item("bbiNeu").PerformClick()
                                   uc.uctBetreff.Value = "Besuch im Wald"
                                   item("bbiSpeichern").PerformClick()
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' Closing the form lets RunAdrFormTab return; it runs whether or
                               ' not the steps failed.
                               w.Close()
                           End Sub
        Dim userBefore As Integer = LanviVo.C_SharedData.ID_User
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets it
        Try
            t.Start()
            CalneRio.C_Adr.RunAdrFormTab(Nothing, 1, False, CalneRio.C_Adr.TabJournal)
        Finally
            ' Disposing the timer also stops it if the form never appeared.
            t.Dispose()
            LanviVo.C_SharedData.ID_User = userBefore
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)

        Assert.Equal("Anruf wegen Holz", listed)
        ' ORDER BY ID puts the new entry second, after the row inserted above.
        Dim j = DorlaVex.C_Data.Table("SELECT BETREFF, ID_USERS FROM ADR_JOURNAL WHERE ID_ADR = 1 ORDER BY ID")
        Assert.Equal(2, j.Rows.Count)
        Assert.Equal("Besuch im Wald", j.Rows(1)("BETREFF").ToString)
        Assert.Equal(1, CInt(j.Rows(1)("ID_USERS")))
    End Sub

    <Fact>
    Public Sub ExportCsv_WritesTheModelsColumnsOfTheChosenAddresses()
        ' Set on the list generators' own connection, which is separate from C_Data's.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does: the list generators' own connection
        ' The address list's generator (027's, DEMO_GENERATOR_USE; C_Gen reads the option once per process).
        Dim useNew = GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim before As Object = useNew.GetValue(Nothing) ' read before the option is set: C_Gen's first read takes a fresh database's value
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_GENERATOR_USE', 1)")
        ' Set directly because the option is read only once per process; the old value is put back
        ' in the Finally block.
        useNew.SetValue(Nothing, True)
        ' The export joins its columns through the old generator, whose start reads the group captions (texts made here).
        DorlaVex.C_Data.ExecuteSQL("WITH N (I) AS (SELECT 2296 UNION ALL SELECT I + 1 FROM N WHERE I < 5037) INSERT INTO STRINGS (ID, STRING_FIX_DE) SELECT I, N'Gruppe' FROM N")
        For Each n In {"Huber", "Meier", "Zeller"}
            ' On the fresh database these rows get IDs 1, 2 and 3, in this order.
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'" & n.ToUpper & "', N'" & n & "', N'Ort " & n & "')")
        Next
        ' The user's standard model for the buyers' export: name and place (the generator's columns 9 and 12).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Käufer', N'9,12', N'EXPORTADRKAUFCSV', 1, 1)")
        ' As the main window's export item hands on the selected addresses (Zeller and Huber).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO tmp_Export (ID, ID_USERS) VALUES (3, 1), (1, 1)")
        Dim dir As String = Path.Combine(_dir, "export")
        Directory.CreateDirectory(dir)
        Dim failure As Exception = Nothing
        ' t finds the export form; t2 finds the save dialog. That dialog runs modally inside the
        ' click, so only a timer started beforehand can reach it.
        Dim t As New Windows.Forms.Timer With {.Interval = 200}, t2 As New Windows.Forms.Timer With {.Interval = 200}
        ' The save dialog, with the file name the export proposes: the user saves.
        AddHandler t2.Tick, Sub()
                                ' Removing "&" drops the mnemonic marker, so "&Save" matches
                                ' "Save"; AllControls also searches nested containers.
                                Dim dlg = Windows.Forms.Application.OpenForms.OfType(Of Windows.Forms.Form)().FirstOrDefault(Function(x) x.Visible AndAlso AllControls(x).OfType(Of Windows.Forms.Button)().Any(Function(b) b.Text.Replace("&", "") = "Save"))
                                If dlg Is Nothing Then Exit Sub
                                t2.Stop()
                                ' Clicking Save accepts the file name the export proposed.
                                AllControls(dlg).OfType(Of Windows.Forms.Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                            End Sub
        ' The export item of the form; its save dialog runs inside the click.
        AddHandler t.Tick, Sub()
                               Dim f = Windows.Forms.Application.OpenForms.OfType(Of CalneRio.F_ExportCsv)().FirstOrDefault()
                               If f Is Nothing OrElse Not f.Visible Then Exit Sub
                               t.Stop()
                               Try
                                   t2.Start()
                                   CType(GetType(CalneRio.F_ExportCsv).GetProperty("bbiExport", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), DevExpress.XtraBars.BarButtonItem).PerformClick()
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' Close runs only after the click has returned, once the dialog is
                               ' closed and the file written.
                               f.Close()
                           End Sub
        Dim userBefore As Integer = LanviVo.C_SharedData.ID_User
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets it
        Try
            t.Start()
            ' The export uses the address list, the buyers' model relation and the target
            ' directory.
            Call New CalneRio.F_ExportCsv().Run("ADRESSEN", "EXPORTADRKAUFCSV", dir)
        Finally
            t.Dispose()
            t2.Dispose()
            LanviVo.C_SharedData.ID_User = userBefore
            useNew.SetValue(Nothing, before)
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)

        ' The model name "Käufer" is expected to yield a file starting "Kaufer_" with a .txt
        ' extension; exactly one must exist.
        Dim file As String = Directory.GetFiles(dir, "Kaufer_*.txt").Single()
        ' After a header line come only the chosen addresses, Huber before Zeller even though
        ' Zeller was handed on first; Meier is absent.
        Assert.Equal({"MobileForst;Käufer", "Huber;Ort Huber", "Zeller;Ort Zeller"}, IO.File.ReadAllLines(file))
    End Sub

    Private Shared Function AllControls(c As Windows.Forms.Control) As IEnumerable(Of Windows.Forms.Control)
        ' Depth-first and lazy: each control comes before its own children, so buttons at any
        ' depth are found.
        Return c.Controls.Cast(Of Windows.Forms.Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

End Class
