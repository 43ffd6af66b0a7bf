' Integration tests for the work order, time recording, store inventory, timber yard, subsidy,
' standing-timber protocol and object type forms, followed by a main-window class for the
' free-object list. Tests insert their rows with Sql, open a form through the tree-view handlers
' tsb_Neu and tsb_Bearbeiten, act on it through M and Click, and assert on the database and on
' Messages(). WhenShown arms a UI timer that waits for a visible form, runs steps, closes it and
' hands back any exception through the function it returns. InForm pairs that timer with the open
' call and, when the form is still open after that call returns, runs a message loop that the
' timer ends.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Planning and operations: work orders, schedules, stores, protocols, plans and time recording, opened as the
''' main window opens them, on rows the tests make, on a fresh stand-in database.
''' </summary>
Public Class PlanJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' Captured before the constructor body changes the shared ini path, so Dispose can restore it.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        MyBase.New("plan-jobs-")
        ' A type's shared constructor runs at most once per process, so later test instances skip
        ' it.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        ' An empty appSettings section, so every setting read by the forms starts out unset.
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Property first, then field, public or not; a name that is neither makes GetField return
    ''' Nothing and the call fail.
    ''' </summary>
    Private Shared Function M(o As Object, n As String) As Object
        Dim ty = o.GetType(), fl = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = ty.GetProperty(n, fl)
        Return If(p IsNot Nothing, p.GetValue(o), ty.GetField(n, fl).GetValue(o))
    End Function

    Private Shared Sub Click(o As Object, n As String)
        ' The member must be a DevExpress bar item; PerformClick fires the same handlers as a
        ' user's click.
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    Private Shared Sub Sql(ParamArray s() As String)
        ' Runs each statement in order, so later rows can refer to identity values, starting at 1,
        ' from earlier ones.
        For Each x In s
            DorlaVex.C_Data.ExecuteSQL(x)
        Next
    End Sub

    ''' <summary>Once a form of type T shows (opened by what runs next), pSteps runs on it and it is closed; the function returned
    ''' gives what failed. pEndLoop: the loop that shows it is the test's own (a form the program shows without waiting).</summary>
    Private Function WhenShown(Of T As Form)(pSteps As Action(Of T), Optional pEndLoop As Func(Of Boolean) = Nothing) As Func(Of Exception)
        ' The tick runs inside whatever message loop is showing the form, so exceptions are kept
        ' here instead of escaping into that loop.
        Dim failure As Exception = Nothing
        ' Not in a Using block: the timer outlives this method and is disposed by the function
        ' returned below.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                   If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                   timer.Stop()
                                   Try
                                       pSteps(f)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   ' Close can itself throw from a form's closing handlers; that
                                   ' is kept only if the steps did not already fail.
                                   Try
                                       f.Close()
                                   Catch ex As Exception
                                       If failure Is Nothing Then failure = ex
                                   End Try
                                   ' A form whose close handlers keep it open is disposed, so the
                                   ' loop showing it can end.
                                   If f.Visible Then f.Dispose()
                                   ' pEndLoop is true only after the open call has returned, i.e.
                                   ' the form is running in InForm's own Application.Run;
                                   ' ExitThread ends that loop. While a modal open call is still
                                   ' running, closing the form is what ends its loop.
                                   If pEndLoop IsNot Nothing AndAlso pEndLoop() Then Application.ExitThread()
                               End Sub
        timer.Start()
        ' Calling this disposes the timer so it cannot fire in a later test, and returns the first
        ' failure or Nothing.
        Return Function()
                   timer.Dispose()
                   Return failure
               End Function
    End Function

    ''' <summary>pOpen opens a form of type T (as the main window does); pSteps runs on it once it is shown, then it is closed.</summary>
    Private Sub InForm(Of T As Form)(pOpen As Action, pSteps As Action(Of T))
        Dim returned As Boolean
        ' The lambda captures the local returned, so it sees the True assigned after pOpen
        ' returns.
        Dim failed = WhenShown(pSteps, Function() returned)
        Try
            pOpen()
        Catch ex As Exception
            ' The timer is disposed before rethrowing, so it does not linger into the next test.
            failed()
            Throw New Exception("opening; messages: " & Messages(), ex)
        End Try
        returned = True
        ' A loop is run only if a T is still open; a modal open that was already closed by the
        ' timer needs none.
        If Application.OpenForms.OfType(Of T)().Any() Then Application.Run()
        Dim failure = failed()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    ''' <summary>The work orders node's Neu (c_mdiRun.RunF_Auftrage with id 0), the number from the AUFTRAG number range.</summary>
    Private Sub InNewOrder(pManual As Integer, pSteps As Action(Of Global.ObneZo.F_Auftrag))
        ' pManual goes into MANUELL. The tests use 0 where the form fills A-001 from the A-XXX
        ' range, and 1 where they type the number themselves.
        Sql("INSERT INTO EINST_NR (MODUL, FORMATNR, MANUELL, STANDART) VALUES (N'AUFTRAG', N'A-XXX', " & pManual & ", 1)")
        ' No owner window and ID 0 open an empty order, as the node's Neu does.
        InForm(Of Global.ObneZo.F_Auftrag)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "AUFTRAGE", 0), pSteps)
    End Sub

    <Fact>
    Public Sub F_Auftrag_New_Saved_ThenChanged()
        InNewOrder(0, Sub(f)
                          ' The first number from the range is A-001; LAST_NUMMER is 1 afterwards.
                          Assert.Equal("A-001", M(f, "uctAufragsNummer").Value)
                          M(f, "uctAuftragsname").Value = "Durchforstung Nord"
                          Click(f, "bbiSpeichern")
                          Click(f, "bbiBearbeiten")
                          M(f, "uctAuftragsname").Value = "Durchforstung Sued"
                          M(f, "uctAuftragSort").Value = "Abt. 12"
                          ' Save, edit and save again must update the one row, not insert a
                          ' second.
                          Click(f, "bbiSpeichern")
                      End Sub)
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, NAME, AUFTRAGSORT, ID_USERS FROM AUFTRAG_KOPF")
        Assert.True(1 = k.Rows.Count, Messages())
        ' ID_USERS is 1 from the shared user set in the constructor.
        Assert.Equal("A-001|Durchforstung Sued|Abt. 12|1", String.Join("|", k.Rows(0).ItemArray))
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT LAST_NUMMER FROM EINST_NR_NUM").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AUFTRAGE_Loschen_DeletesTheOrderWithItsJournalAndAssignments()
        Sql("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-1', N'Pflege')",
            "INSERT INTO AUFTRAG_JOURNAL (ID_AUFTRAG_KOPF) VALUES (1)",
            "INSERT INTO AUFTRAG_JOURNAL_DOKUMENTE (ID_AUFTRAG_JOURNAL) VALUES (1)",
            "INSERT INTO AUFTRAG_ADR_ARB (ID_AUFTRAG_KOPF, ID_ADR) VALUES (1, 1)")
        ' The node's Löschen, confirmed: an order without timber entries goes with what hangs on it.
        Assert.True(Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, "AUFTRAGE", "1"), Messages())
        ' Every dependent table must be empty afterwards, not just the order header.
        For Each t In {"AUFTRAG_KOPF", "AUFTRAG_JOURNAL", "AUFTRAG_JOURNAL_DOKUMENTE", "AUFTRAG_ADR_ARB"}
            Assert.Equal(0, DorlaVex.C_Data.Table("SELECT * FROM " & t).Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub F_Auftrag_JournalEntry_New_Saved_AFileAddedToIt()
        Dim file As String = Path.Combine(_dir, "Protokoll.txt")
        System.IO.File.WriteAllText(file, "Begang")
        ' PickFile's result is held for the whole form run and disposed after it.
        Using pick = PickFile(file)
            InNewOrder(0, Sub(f)
                              M(f, "uctAuftragsname").Value = "Pflege"
                              Click(f, "bbiSpeichern")
                              ' The journal page is selected first, so the ribbon's Neu and
                              ' Speichern act on a journal entry.
                              M(f, "xtcAuftrag").SelectedTabPage = M(f, "xtpJournale")
                              Click(f, "bbiNeu")
                              M(f, "uctBetreff").Value = "Begang mit Eigentümer"
                              Click(f, "bbiSpeichern")
                              ' The document is added only after the journal entry is saved, so it
                              ' hangs on journal 1.
                              Click(f, "bbiDocNeu")
                          End Sub)
        End Using
        Dim j = DorlaVex.C_Data.Table("SELECT ID_AUFTRAG_KOPF, BETREFF FROM AUFTRAG_JOURNAL")
        Assert.True(1 = j.Rows.Count, Messages())
        Assert.Equal("1|Begang mit Eigentümer", String.Join("|", j.Rows(0).ItemArray))
        ' The row links journal 1, stores the file name without its folder, and records user 1 as
        ' changer.
        Assert.Equal("1|Protokoll.txt|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_AUFTRAG_JOURNAL, DOKUMENTE_NAME, ID_USERS_ANDERUNG FROM AUFTRAG_JOURNAL_DOKUMENTE").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Auftrag_DocumentsPage_AFileAdded_StoredWithItsContent()
        Dim file As String = Path.Combine(_dir, "Karte.txt")
        System.IO.File.WriteAllText(file, "Abt. 12")
        Using pick = PickFile(file)
            InNewOrder(0, Sub(f)
                              M(f, "uctAuftragsname").Value = "Pflege"
                              Click(f, "bbiSpeichern")
                              M(f, "xtcAuftrag").SelectedTabPage = M(f, "xtpDokumente")
                              Click(f, "bbiDocNeu")
                          End Sub)
        End Using
        ' The content written is 7 characters, and WriteAllText without an encoding writes UTF-8
        ' without a byte-order mark, so a stored length of 7 shows the file's content was stored.
        Assert.Equal("1|Karte.txt|7", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_AUFTRAG_KOPF, DOKUMENT, LENGTH(DOKUMENT_FILE) FROM AUFTRAG_DOKUMENTE").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_Auftrag_OffersPage_AnOfferPickedInTheList_IsLinkedToTheOrder()
        ' Order 1 with its free-data row, and one offer of ACL 1 not yet linked to any order.
        Sql("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ID_ACL, ID_ACL_ORG, ZEITERFASSUNG) VALUES (N'A-1', N'Zaun setzen', 1, 1, 1)",
            "INSERT INTO AUFTRAG_KOPF_FREE (ID_AUFTRAG_KOPF) VALUES (1)",
            "INSERT INTO ANGEBOT_KOPF (ID_ACL, NUMMER) VALUES (1, N'AN-1')")
        ' The order opened with the node's Bearbeiten; on its offers page the add item, the open offer clicked in the list, OK.
        Dim pick As New Timer With {.Interval = 200}
        AddHandler pick.Tick, Sub()
                                  Dim h = Application.OpenForms.OfType(Of ObraBex.GridHelp).FirstOrDefault(Function(o) o.Visible)
                                  If h Is Nothing Then Exit Sub
                                  pick.Stop()
                                  CType(M(h, "gvHelp"), DevExpress.XtraGrid.Views.Grid.GridView).SelectRow(0)
                                  CType(M(h, "bOK"), Button).PerformClick()
                              End Sub
        pick.Start()
        InForm(Of Global.ObneZo.F_Auftrag)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "AUFTRAGE", 1, False),
                                           Sub(f)
                                               M(f, "xtcAuftrag").SelectedTabPage = M(f, "xtpAngegote")
                                               Click(f, "bbiAdd")
                                           End Sub)
        pick.Dispose()
        ' After OK the offer's order link is 1.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT ID_AUFTRAG_KOPF FROM ANGEBOT_KOPF").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub F_Auftrag_TimberSelection_ASubtotalPicked_IsSavedOnClose()
        Sql("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ID_ACL, ID_ACL_ORG, ZEITERFASSUNG, CONFIG_HOLZ) VALUES (N'A-1', N'Pflege', 1, 1, 1, N'10;56|1|0')")
        ' The order's timber selection, as its Holz item opens it: the subtotal after the first column picked, then closed.
        InForm(Of Global.ObneZo.F_IZ_Ribb)(Sub() Call New Global.ObneZo.F_IZ_Ribb().RunMDI("AUFTRAG_HDS", 1, False, ""),
                                           Sub(f) CType(M(f, "bsiZwischenSumme"), DevExpress.XtraBars.BarSubItem).ItemLinks(0).Item.PerformClick())
        ' Only the tail of the stored configuration is checked, which changes when the subtotal
        ' item is picked.
        Assert.EndsWith("|1|1", DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM AUFTRAG_KOPF").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub F_Auftrag_NumberOfAnotherOrder_IsRefused()
        ' A-7 already exists; pManual 1 below lets the form take the typed number.
        Sql("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-7', N'alt')")
        InNewOrder(1, Sub(f)
                          M(f, "uctAufragsNummer").Value = "A-7"
                          M(f, "uctAuftragsname").Value = "neu"
                          Click(f, "bbiSpeichern")
                      End Sub)
        ' The duplicate number is refused with FE-GL-02 and no second order is written.
        Assert.Contains("FE-GL-02", Messages())
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM AUFTRAG_KOPF").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_Auftrag_WorkerClickedInTheOrdersAssignments_Saved()
        ' A worker category and two workers in it, address IDs 1 and 2.
        Sql("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'MA', N'Mitarbeiter', N'ARBEI')",
            "INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0), (N'MAIER', N'502', N'Maier', 0)",
            "INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1)")
        ' The new order saved; on its assignments, its workers: in edit mode the second worker's row clicked, saved.
        InNewOrder(0, Sub(f)
                          M(f, "uctAuftragsname").Value = "Pflege"
                          Click(f, "bbiSpeichern")
                          M(f, "xtcAuftrag").SelectedTabPage = M(f, "xtpAbwicklung")
                          ' Index 0 of the radio group, which the test comment names the workers
                          ' list.
                          M(f, "rgAbwicklung").SelectedIndex = 0
                          Click(f, "bbiBearbeiten")
                          ' Row index 1 is the second worker, so the saved assignment has ID_ADR
                          ' 2.
                          MainWindowTest.ClickRow(M(f, "gcAbwicklungData"), 1)
                          Click(f, "bbiSpeichern")
                      End Sub)
        Dim shown = Messages()
        ' The message text is also the assertion's failure text.
        Assert.True(shown = "", shown)
        Assert.Equal("1|2", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_AUFTRAG_KOPF, ID_ADR FROM AUFTRAG_ADR_ARB").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    ''' <summary>The time records node's Neu (c_mdiRun.RunF_Zeiterfassung with id 0), a new record begun with its Neu.</summary>
    Private Sub InNewTimeRecord(pSteps As Action(Of Global.ObneZo.F_Zeiterfassung))
        InForm(Of Global.ObneZo.F_Zeiterfassung)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "ZEITERFASSUNG", 0),
                                                 Sub(f)
                                                     ' Neu starts a record, and a quantity of 8 is typed
                                                     ' before the caller's steps.
                                                     Click(f, "bbiNeu")
                                                     M(f, "ucnErfassteMenge").Value = "8"
                                                     pSteps(f)
                                                 End Sub)
    End Sub

    <Fact>
    Public Sub F_Zeiterfassung_HoursOfTheOrdersWorker_Saved_ThenChanged()
        Sql("INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0)",
            "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ZEITERFASSUNG) VALUES (N'A-1', N'Pflege', 1)",
            "INSERT INTO AUFTRAG_ADR_ARB (ID_AUFTRAG_KOPF, ID_ADR) VALUES (1, 1)")
        InNewTimeRecord(Sub(f)
                            ' The order picked: its one worker is taken.
                            M(f, "uchAuftrag_Kopf").ValueID = "1"
                            M(f, "uchAuftrag_Kopf").Value = "A-1"
                            GetType(Global.ObneZo.F_Zeiterfassung).GetMethod("uchAuftrag_Kopf_ValueChanged", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                            ' The order has exactly one assigned worker, and that worker, ID 1, is
                            ' taken.
                            Assert.Equal("1", M(f, "uchArbeiter").ValueID)
                            M(f, "ucnKostenSatz").Value = "35"
                            Click(f, "bbiSpeichern")
                            ' The saved record shows up as one row in the form's own grid.
                            Assert.Equal(1, M(f, "gvArbeitsZeit").RowCount)
                            Click(f, "bbiBearbeiten")
                            M(f, "ucnErfassteMenge").Value = "6"
                            Click(f, "bbiSpeichern")
                            ' Bearbeiten enabled again shows the form left edit mode after the
                            ' second save.
                            Assert.True(M(f, "bbiBearbeiten").Enabled)
                        End Sub)
        Dim z = DorlaVex.C_Data.Table("SELECT ID_AUFTRAG_KOPF, ID_ADR_ARB, ERFASSUNGSMENGE, KOSTEN_SATZ, ID_USERS FROM ZEIT_ERFASSUNG")
        Assert.True(1 = z.Rows.Count, Messages())
        ' Each value goes through CDec and "0.##", so the quantity changed from 8 to 6 compares as
        ' "6" and the rate as "35".
        Assert.Equal("1|1|6|35|1", String.Join("|", z.Rows(0).ItemArray.Select(Function(v) CDec(v).ToString("0.##"))))
    End Sub

    <Fact>
    Public Sub F_Zeiterfassung_WithoutOrder_IsRefused()
        ' Saving with no order is refused with FE-GL-49 and no row is written.
        InNewTimeRecord(Sub(f) Click(f, "bbiSpeichern"))
        Assert.Contains("FE-GL-49", Messages())
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ZEIT_ERFASSUNG").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_Zeit_Komm_Gehen_ClockInAndOut_OfTheWorker_Saved_AndGoingBeforeComing_Refused()
        Sql("INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0)")
        InNewTimeRecord(Sub(f)
                            M(f, "uchArbeiter").ValueID = "1"
                            ' The time records' clock in/out of that worker on the booking day.
                            Dim failed = WhenShown(Of Global.ObneZo.F_Zeit_Komm_Gehen)(
                                Sub(k)
                                    ' Two entries: 07:00 to 16:30 is valid; 09:00 to 08:30 goes
                                    ' before it comes and must be refused with FE-GL-35.
                                    For Each times In {({7, 16}), ({9, 8})}
                                        Click(k, "bbiNeu")
                                        ' Hours padded with "00": 7 gives "07:00", 16 gives
                                        ' "16:30" for the leaving time.
                                        M(k, "teKommen").Text = times(0).ToString("00") & ":00"
                                        M(k, "teGehen").Text = times(1).ToString("00") & ":30"
                                        ' Leaving the field is simulated by calling its LostFocus
                                        ' handler directly.
                                        GetType(Global.ObneZo.F_Zeit_Komm_Gehen).GetMethod("teGehen_LostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(k, {Nothing, Nothing})
                                        Click(k, "bbiSpeichern")
                                    Next
                                    Assert.Contains("FE-GL-35", Messages())
                                    ' Cancelling drops the refused second entry before the dialog
                                    ' closes.
                                    Click(k, "bbiAbbrechen")
                                End Sub)
                            Click(f, "bbiKommGehen")
                            ' A failure inside the clock dialog is rethrown in the outer steps, so
                            ' the outer InForm reports it.
                            If failed() IsNot Nothing Then Throw failed()
                            Click(f, "bbiAbbrechen")
                        End Sub)
        Dim z = DorlaVex.C_Data.Table("SELECT ID_ADR_ARB, KOMMEN, GEHEN, DATUM_BUCHUNG FROM ZEIT_KOMM_GEHEN")
        Assert.Equal(1, z.Rows.Count)
        ' Coming is the booking day plus 7 hours, going plus 16.5 hours, i.e. 16:30.
        Assert.Equal(CDate(z.Rows(0)("DATUM_BUCHUNG")).Date.AddHours(7), CDate(z.Rows(0)("KOMMEN")))
        Assert.Equal(CDate(z.Rows(0)("DATUM_BUCHUNG")).Date.AddHours(16.5), CDate(z.Rows(0)("GEHEN")))
    End Sub

    ''' <summary>Store Hof with its article Fichte, 10 booked in; the inventory store. The store's node's Bearbeiten; on its
    ''' inventory tab a new count of the store's article, on which pSteps run.</summary>
    Private Sub InNewCount(pSteps As Action(Of Global.ObneZo.F_Lager))
        ' Store 1 with unit 1 holds article 1 with a receipt of 10 at price 5; store 2 is the
        ' inventory store.
        Sql("INSERT INTO T_ME (KURZ) VALUES (N'fm')",
            "INSERT INTO T_LAGER (KURZ, ID_T_ME) VALUES (N'Hof', 1)",
            "INSERT INTO T_LAGER (KURZ, ID_T_ME, IST_INVENTURLAGER, UNZULASSIG) VALUES (N'Inventur', 1, 1, 0)",
            "INSERT INTO WARENKATALOG (KURZ) VALUES (N'Fichte')",
            "INSERT INTO TSP_LAGER_ARTIKEL (ID_T_LAGER, ID_WARENKATALOG) VALUES (1, 1)",
            "INSERT INTO LAGERBUCHUNG (ID_T_LAGER, ID_T_WARENKATALOG_ZUGANG, MENGE_ZUGANG, PREIS_EINH_ZUGANG, DATUM_BUCHUNG) VALUES (1, 1, 10, 5, '2026-01-02')")
        InForm(Of Global.ObneZo.F_Lager)(
            Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "LAGER_GRUPPE1", 1, False),
            Sub(f)
                ' The inventory tab is selected before Neu, so Neu starts a count.
                M(f, "xtc").SelectedTabPage = M(f, "xtpInventur")
                Click(f, "bbiNeu")
                pSteps(f)
            End Sub)
    End Sub

    <Fact>
    Public Sub F_Lager_Inventory_CountSaved_BooksTheDifference()
        InNewCount(
            Sub(f)
                ' The count lists the expected stock (10); 7 are counted, typed into the cell.
                Dim gv = M(f, "gvInventur")
                ' The new count lists the expected stock of 10 for row 0.
                Assert.Equal(10D, CDec(gv.GetRowCellValue(0, "MENGE")))
                LogistikJobsTests.TypeInCell(gv, 0, "MENGE", "7")
                Click(f, "bbiSpeichern")
            End Sub)
        ' One count header exists for store 1, and its booking for article 1 holds the counted 7.
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = 1").Rows.Count)
        Assert.Equal(7D, CDec(DorlaVex.C_Data.Table("SELECT MENGE FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF = 1 AND ID_T_WARENKATALOG = 1").Rows(0)(0)))
        ' The difference: 3 out of the store into the inventory store; the booking before the count belongs to it now.
        Dim b = DorlaVex.C_Data.Table("SELECT ID_T_LAGER, ISNULL(MENGE_ZUGANG, -MENGE_ABGANG) FROM LAGERBUCHUNG WHERE IST_INVENTUR = 1 AND ID_LAGERINVENTUR_KOPF = 1 ORDER BY ID_T_LAGER")
        Assert.Equal("1|-3 2|3", String.Join(" ", b.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "|" & CDec(r(1)).ToString("0"))))
        ' The earlier receipt, booking 1, now carries count header 1.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT ID_LAGERINVENTUR_KOPF FROM LAGERBUCHUNG WHERE ID = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub F_Lager_Inventory_CountChangedToTheExpectedStock_StoresItAndDropsTheDifference()
        ' A count of 7 against the expected 10 is saved; then the same count is edited to 10 and saved again.
        InNewCount(
            Sub(f)
                LogistikJobsTests.TypeInCell(M(f, "gvInventur"), 0, "MENGE", "7")
                Click(f, "bbiSpeichern")
                ' Focusing header row 0 makes Bearbeiten edit the saved count instead of a new
                ' one.
                M(f, "gvInventurKopf").FocusedRowHandle = 0
                Click(f, "bbiBearbeiten")
                LogistikJobsTests.TypeInCell(M(f, "gvInventur"), 0, "MENGE", "10")
                Click(f, "bbiSpeichern")
            End Sub)
        Assert.Equal(10D, CDec(DorlaVex.C_Data.Table("SELECT MENGE FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF = 1 AND ID_T_WARENKATALOG = 1").Rows(0)(0)))
        ' With 10 counted against 10 the difference is 0, so no inventory bookings remain.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM LAGERBUCHUNG WHERE IST_INVENTUR = 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_Lager_Inventory_BeforeTheLastCount_IsRefused()
        ' The only existing count for store 1 is dated far in the future, so a new count falls
        ' before it.
        Sql("INSERT INTO T_ME (KURZ) VALUES (N'fm')",
            "INSERT INTO T_LAGER (KURZ, ID_T_ME) VALUES (N'Hof', 1)",
            "INSERT INTO T_LAGER (KURZ, ID_T_ME, IST_INVENTURLAGER, UNZULASSIG) VALUES (N'Inventur', 1, 1, 0)",
            "INSERT INTO LAGERINVENTUR_KOPF (ID_T_LAGER, DATUM) VALUES (1, '2099-01-01')")
        InForm(Of Global.ObneZo.F_Lager)(
            Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "LAGER_GRUPPE1", 1, False),
            Sub(f)
                M(f, "xtc").SelectedTabPage = M(f, "xtpInventur")
                Click(f, "bbiNeu")
                Click(f, "bbiSpeichern")
                ' The save is refused with FE-GL-36; Abbrechen then drops the unsaved count.
                Assert.Contains("FE-GL-36", Messages())
                Click(f, "bbiAbbrechen")
            End Sub)
        ' Still only the preset header.
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM LAGERINVENTUR_KOPF").Rows.Count)
    End Sub

    ''' <summary>The yard group node's Neu (c_mdiRun.RunF_HolzLager of group 1, id 0); timber kind, assortment and unit given.</summary>
    Private Sub InNewYardLocation(pSteps As Action(Of Global.ObneZo.F_HolzLager))
        ' Area 1, group 1 in it, and timber kind, assortment and unit each with ID 1.
        Sql("INSERT INTO T_HOLZLAGERBEREICH (KURZ, UNZULASSIG) VALUES (N'Nord', 0)",
            "INSERT INTO T_HOLZLAGERGRUPPE (KURZ, ID_T_HOLZLAGERBEREICH, UNZULASSIG) VALUES (N'Polterplatz', 1, 0)",
            "INSERT INTO T_HOLZART (KURZ) VALUES (N'FI')", "INSERT INTO T_HOLZSORTE (KURZ) VALUES (N'L')", "INSERT INTO T_ME (KURZ) VALUES (N'fm')")
        InForm(Of Global.ObneZo.F_HolzLager)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "HOLZLAGER_GRUPPE1", 0),
                                             Sub(f)
                                                 Click(f, "bbiBearbeiten")
                                                 ' Each help field gets ID "1" and the display text
                                                 ' "1".
                                                 For Each h In {"uchHolzart", "uchHolzsorte", "uchMe"}
                                                     M(f, h).ValueID = "1"
                                                     M(f, h).Value = "1"
                                                 Next
                                                 pSteps(f)
                                             End Sub)
    End Sub

    <Fact>
    Public Sub F_HolzLager_WithoutNumber_IsRefused()
        ' With no number the save is refused with FE-GL-49 and nothing is written.
        InNewYardLocation(Sub(f) Click(f, "bbiSpeichern"))
        Assert.Contains("FE-GL-49", Messages())
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM HOLZLAGER").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_HolzLager_New_Saved_ThenChanged()
        InNewYardLocation(
            Sub(f)
                M(f, "uctNummer").Value = "HL-1"
                Click(f, "bbiSpeichern")
                Click(f, "bbiBearbeiten")
                M(f, "ucrBemerkung").Value = "am Weg"
                Click(f, "bbiSpeichern")
            End Sub)
        Assert.Equal("", Messages())
        Dim h = DorlaVex.C_Data.Table("SELECT ID_T_HOLZLAGERGRUPPE, NUMMER, ID_T_HOLZART, BESCHREIBUNG, ID_USERS FROM HOLZLAGER")
        Assert.True(1 = h.Rows.Count)
        ' The remark field is stored in BESCHREIBUNG; group, kind and user are all 1.
        Assert.Equal("1|HL-1|1|am Weg|1", String.Join("|", h.Rows(0).ItemArray))
        ' Saving also creates the yard location's free-data row.
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM HOLZLAGER_FREE WHERE ID_HOLZLAGER = 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_HolzLager_OpenedFromItsNode_ItsLockReleasedOnClose()
        Sql("INSERT INTO T_HOLZLAGERBEREICH (KURZ, UNZULASSIG) VALUES (N'Nord', 0)",
            "INSERT INTO T_HOLZLAGERGRUPPE (KURZ, ID_T_HOLZLAGERBEREICH, UNZULASSIG) VALUES (N'Polterplatz', 1, 0)",
            "INSERT INTO HOLZLAGER (ID_T_HOLZLAGERGRUPPE, NUMMER, ID_ACL) VALUES (1, N'HL-1', 1)")
        Dim held As Integer
        ' The lock rows are counted while the form is open; after it closes the count must drop
        ' from 1 to 0.
        InForm(Of Global.ObneZo.F_HolzLager)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "HOLZLAGER_GRUPPE1", 1, False),
                                             Sub(f) held = DorlaVex.C_Data.Table("SELECT ID FROM LOCK_USERS WHERE ID_HOLZLAGER = 1").Rows.Count)
        Assert.Equal("1 0", held & " " & DorlaVex.C_Data.Table("SELECT ID FROM LOCK_USERS WHERE ID_HOLZLAGER = 1").Rows.Count)
    End Sub

    ''' <summary>The subsidies node's Neu (c_mdiRun.RunF_Foerder with id 0): owner, term, organisation, category and grantor given.</summary>
    Private Sub InNewSubsidy(pNummer As String, pSteps As Action(Of Global.ObneZo.F_Foerder))
        ' Owner address 1 and subsidy category 1.
        Sql("INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'WALD', N'700', N'Waldbesitz', 0)",
            "INSERT INTO T_FOERDER_KATEGORIE (KURZ, LANG) VALUES (N'ERST', N'Erstaufforstung')")
        InForm(Of Global.ObneZo.F_Foerder)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "LEIST_FOERDER", 0),
                                           Sub(f)
                                               M(f, "uctNummer").Value = pNummer
                                               ' All four help fields get ID 1; the one address
                                               ' serves both as owner and grantor, so both columns
                                               ' read 1 below.
                                               For Each h In {"uchADR_WB", "uchACLOrg", "uchKategorie", "uchZuwendungsbesch"}
                                                   M(f, h).ValueID = "1"
                                                   M(f, h).Value = "1"
                                               Next
                                               M(f, "ucdLaufzeit_von").Value = "01.01.2026"
                                               M(f, "ucdLaufzeit_bis").Value = "31.12.2027"
                                               ' The caller's steps run after every required field
                                               ' is filled.
                                               pSteps(f)
                                           End Sub)
    End Sub

    <Fact>
    Public Sub F_Foerder_New_Saved_ThenChanged_WithAnActivityProofChanged()
        ' A measure marked fit for subsidy, ID 1, for the proof line.
        Sql("INSERT INTO T_FOERDER_MASSNAHME (KURZ, LANG, FOERDERFAHIG) VALUES (N'PFL', N'Pflanzung', 1)")
        InNewSubsidy("F-1", Sub(f)
                                Click(f, "bbiSpeichern")
                                Click(f, "bbiBearbeiten")
                                M(f, "ucrBemerkung").Value = "Nordhang"
                                Click(f, "bbiSpeichern")
                                ' Released, the case takes activity proofs: a new line saved, then edited and saved again.
                                Click(f, "bciFreigaben")
                                M(f, "xtc").SelectedTabPage = M(f, "xtpTatigkeitsnachweis")
                                Click(f, "bbiNeu")
                                Dim gv = M(f, "gvTatigkeit")
                                ' The new row gets measure 1, quantity 2 and a service date.
                                gv.SetFocusedRowCellValue("ID_T_FORDER_MASSNAHME", 1)
                                gv.SetFocusedRowCellValue("MENGE", 2D)
                                gv.SetFocusedRowCellValue("LEISTUNGSDATUM", New Date(2026, 4, 1))
                                Click(f, "bbiSpeichern")
                                Click(f, "bbiBearbeiten")
                                ' The second save changes only the remark of the same row.
                                gv.SetFocusedRowCellValue("BEMERKUNG", "Reihe 2")
                                Click(f, "bbiSpeichern")
                            End Sub)
        Assert.Equal("", Messages())
        Dim a = DorlaVex.C_Data.Table("SELECT BEMERKUNG, ID_USERS, ID_USERS_ANDERUNG, DATUM_ANDERUNG IS NOT NULL FROM FORDER_TATIGKEITSNACHWEIS")
        ' The last column is the boolean expression, so 1 means a change date was set; creator and
        ' changer are both user 1.
        Assert.Equal("Reihe 2|1|1|1", String.Join("|", a.Rows(0).ItemArray))
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, ID_ADR_WB, ID_T_FOERDER_KATEGORIE, ID_ADR_FOERDER, BEMERKUNG, ID_USERS FROM FOERDER_KOPF")
        Assert.Equal(1, k.Rows.Count)
        Assert.Equal("F-1|1|1|1|Nordhang|1", String.Join("|", k.Rows(0).ItemArray))
        ' The end of the term is stored as the date typed above.
        Assert.Equal(New Date(2027, 12, 31), CDate(DorlaVex.C_Data.Table("SELECT LAUFZEIT_BIS FROM FOERDER_KOPF").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub F_Foerder_NumberOfAnotherCase_IsRefused()
        Sql("INSERT INTO FOERDER_KOPF (NUMMER) VALUES (N'F-1')")
        ' The number F-1 already exists, so the save is refused with FE-GL-02 and the count stays
        ' 1.
        InNewSubsidy("F-1", Sub(f) Click(f, "bbiSpeichern"))
        Assert.Contains("FE-GL-02", Messages())
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM FOERDER_KOPF").Rows.Count)
    End Sub

    ''' <summary>The standing-timber node's Neu (c_mdiRun.RunF_Steh with id 0): number, organisation, growth region, factor and date given.</summary>
    Private Sub InNewProtocol(pSteps As Action(Of Global.ObneZo.F_StehProtokol))
        ' Growth region 1, used by the form and by the tariff lookup.
        Sql("INSERT INTO T_STEH_WUCHSREGION (KURZ, LANG) VALUES (N'SW', N'Schwarzwald')")
        InForm(Of Global.ObneZo.F_StehProtokol)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "STEH", 0),
                                                Sub(f)
                                                    M(f, "uctNummer").Value = "S-1"
                                                    For Each h In {"uchACLorg", "uchWuchsRegion"}
                                                        M(f, h).ValueID = "1"
                                                        M(f, h).Value = "1"
                                                    Next
                                                    ' A correction factor of 1 leaves the tariff volume
                                                    ' unchanged.
                                                    M(f, "ucnKorr_Faktor").Value = "1"
                                                    M(f, "ucdProtokoll").Value = "02.03.2026"
                                                    pSteps(f)
                                                End Sub)
    End Sub

    <Fact>
    Public Sub F_StehProtokol_New_Saved_ThenChanged_WithATreeLineOfItsTariffVolume()
        ' Tariff 4 applies to region 1 and kind 1. Diameter classes have IDs 1 (BHD 30) and 2 (BHD
        ' 35), with volumes 0.9 and 1.25 under tariff 4.
        Sql("INSERT INTO T_HOLZART (KURZ) VALUES (N'FI')",
            "INSERT INTO T_STEH_BHD_STUFEN (STUFE, BHD) VALUES (N'6', 30), (N'7', 35)",
            "INSERT INTO TSP_STEH_WR_HA_TARIFNR (ID_T_STEH_WUCHSREGION, ID_T_HOLZART, TARIF_NR) VALUES (1, 1, 4)",
            "INSERT INTO TSP_STEH_TARIFTABELLE (TARIF_NR, ID_T_STEH_BHD_STUFEN, KUBATUR) VALUES (4, 1, 0.9), (4, 2, 1.25)")
        InNewProtocol(Sub(f)
                          Click(f, "bbiSpeichern")
                          Click(f, "bbiBearbeiten")
                          M(f, "uctZusatzText").Value = "Abt. 7"
                          Click(f, "bbiSpeichern")
                          ' A tree line: spruce, diameter 34 (class 7), two trees.
                          M(f, "xtcStehProtokoll").SelectedTabPage = M(f, "xtpStamm")
                          ' The tab's click handler is invoked directly so the page loads before
                          ' Neu.
                          GetType(Global.ObneZo.F_StehProtokol).GetMethod("xtcStehProt_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, Nothing})
                          Click(f, "bbiNeu")
                          M(f, "uchHolzart").ValueID = "1"
                          M(f, "uchHolzart").Value = "FI"
                          M(f, "ucnStk").Value = "2"
                          M(f, "ucnBHD").Value = "34"
                          ' The BHD change handler finds the class: 34 lands in class ID 2, so 2
                          ' trees times 1.25 give 2.5.
                          GetType(Global.ObneZo.F_StehProtokol).GetMethod("ucnBHD_ValueChanged", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                          Click(f, "bbiSpeichern")
                      End Sub)
        Assert.Equal("", Messages())
        Dim t = DorlaVex.C_Data.Table("SELECT ID_T_HOLZART, ID_T_STEH_BHD_STUFEN, STUCK, KUBATUR FROM STEH_PROTOKOLL WHERE ID_STEH_PROTOKOLL_KOPF = 1")
        ' Invariant formatting keeps the decimal point, so 2.5 compares as text.
        Assert.Equal("1|2|2|2.5", String.Join("|", t.Rows(0).ItemArray.Select(Function(v) CDec(v).ToString("0.##", Globalization.CultureInfo.InvariantCulture))))
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, ID_ACL_ORG, ID_T_STEH_WUCHSREGION, KORR_FAKTOR, ZUSATZTEXT, ID_USERS FROM STEH_PROTOKOLL_KOPF")
        Assert.Equal(1, k.Rows.Count)
        ' The edit after the first save changed the extra text; the other header fields are as
        ' entered.
        Assert.Equal("S-1|1|1|1|Abt. 7|1", String.Join("|", k.Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub F_StehProtokol_NumberOfAnotherProtocol_IsRefused()
        Sql("INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER) VALUES (N'S-1')")
        InNewProtocol(Sub(f) Click(f, "bbiSpeichern"))
        ' The duplicate number is refused with FE-SH-01, not the general duplicate code.
        Assert.Contains("FE-SH-01", Messages())
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM STEH_PROTOKOLL_KOPF").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_StehProtokol_WithoutOrganisation_OffersTheOperationNumbers()
        Sql("INSERT INTO T_KLR_BETRIEBSNR (NUMMER, LANG, LDNR) VALUES (N'B1', N'Betrieb 1', 1)",
            "INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER) VALUES (N'S-1')")
        ' Starts at -1, so a handler that never ran fails distinctly from one that offered
        ' nothing.
        Dim offered As Integer = -1
        InForm(Of Global.ObneZo.F_StehProtokol)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "STEH", 1, False),
                                                Sub(f)
                                                    ' The data-source handler is invoked directly; the
                                                    ' protocol has no organisation, and it still offers
                                                    ' the one operation number.
                                                    GetType(Global.ObneZo.F_StehProtokol).GetMethod("uchBetriebsNr_ValueDataSource", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                                                    offered = M(f, "uchBetriebsNr").ValueDataTable.Rows.Count
                                                End Sub)
        Assert.Equal(1, offered)
    End Sub

    <Fact>
    Public Sub F_StehProtokol_OrderChosen_ItsClientBecomesTheOwner()
        ' A forest-owner category, address 1 in it, and order 1 whose client is address 1.
        Sql("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1)",
            "INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, UNZULASSIG) VALUES (N'10', N'Huber', N'Huber', 0)",
            "INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)",
            "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ID_ACL, ID_ACL_ORG, ID_ADR_AUFTRAGGEBER) VALUES (N'A-1', N'Zaun', 1, 1, 1)")
        Dim owner As String = ""
        ' Cleared in Finally, so no later test sees the variable even if the steps fail.
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", "Yes")
        Try
            InNewProtocol(Sub(f)
                              M(f, "uchAuftragKopf").ValueID = "1"
                              ' ValueID is set and the change handler called; the owner field then
                              ' holds the client's ID.
                              GetType(Global.ObneZo.F_StehProtokol).GetMethod("UchAuftragKopf_ValueChanged", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                              owner = M(f, "uchWaldbesitzer").ValueID
                          End Sub)
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_ANSWER", Nothing)
        End Try
        Assert.Equal("1", owner)
    End Sub

    ''' <summary>A timer that, once a selection list (ObraBex GridHelp) shows, picks its first row with OK.</summary>
    Friend Shared Function GridHelpFirstRowPicker() As Timer
        ' The caller must Start and Dispose the timer; it focuses row 0 and presses OK on the
        ' first visible pick list.
        Dim pick As New Timer With {.Interval = 200}
        AddHandler pick.Tick, Sub()
                                  Dim h = Application.OpenForms.OfType(Of ObraBex.GridHelp).FirstOrDefault(Function(o) o.Visible)
                                  If h Is Nothing Then Exit Sub
                                  pick.Stop()
                                  CType(LogistikJobsTests.M(h, "gvHelp"), DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
                                  CType(LogistikJobsTests.M(h, "bOK"), Button).PerformClick()
                              End Sub
        Return pick
    End Function

    ''' <summary>The object types node's Neu (017 F_A_GEO_TYP_OBJECT with id 0): a type "Hochstand" (its table GTO_HOCHSTAND made)
    ''' with one field of its own, a number (a column added; its data type INT, the first, picked with Ctrl in the type field, or
    ''' pTyped typed there; pRemark its remark).</summary>
    Private Sub NewObjectType(Optional pTyped As String = Nothing, Optional pRemark As String = Nothing)
        ' Started before the form opens, because the data type list pops up inside the steps.
        Dim pick = GridHelpFirstRowPicker()
        pick.Start()
        InForm(Of CalneRio.F_A_GEO_TYP_OBJECT)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "OBJEKTTYPEN", 0),
                                               Sub(f)
                                                   M(f, "uctTableNameLogic").Value = "Hochstand"
                                                   M(f, "uctTableNamePhysical").Value = "HOCHSTAND"
                                                   ' The type is saved first, since its field is added
                                                   ' afterwards on the field tab.
                                                   Click(f, "bbiSpeichern")
                                                   M(f, "xtcGeoTypObject").SelectedTabPage = M(f, "xtpField")
                                                   ' The tab's click handler is invoked directly so the
                                                   ' field page loads.
                                                   GetType(CalneRio.F_A_GEO_TYP_OBJECT).GetMethod("xtcGeoTypObject_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, Nothing})
                                                   Click(f, "bbiNeu")
                                                   M(f, "uctFieldNameLogic").Value = "Hoehe"
                                                   M(f, "uctFieldNamePhysical").Value = "HOEHE"
                                                   If pRemark IsNot Nothing Then M(f, "ucrBemerkungField").Value = pRemark
                                                   If pTyped Is Nothing Then
                                                       ' The Ctrl handler opens the pick list, and the
                                                       ' picker chooses its first row, INT.
                                                       GetType(CalneRio.F_A_GEO_TYP_OBJECT).GetMethod("uctDataType_ValuePressCtrl", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                                                       Assert.Equal("INT", M(f, "uctDataType").Value)
                                                   Else
                                                       M(f, "uctDataType").Value = pTyped
                                                   End If
                                                   Click(f, "bbiSpeichern")
                                                   ' With a typed type the save is refused, and
                                                   ' Abbrechen drops the field before the form closes.
                                                   If pTyped IsNot Nothing Then Click(f, "bbiAbbrechen")
                                               End Sub)
        pick.Dispose()
    End Sub

    ''' <summary>The free object's field made for the type's field HOEHE (F_A_GTO.LoadControls).</summary>
    Private Shared Function Hoehe(f As CalneRio.F_A_GTO) As ObraBex.ucNumber
        ' The field control is named "ucn" plus the physical name and sits inside xsc; Single
        ' fails if it is missing.
        Return DirectCast(M(f, "xsc"), Control).Controls.OfType(Of ObraBex.ucNumber)().Single(Function(c) c.Name = "ucnHOEHE")
    End Function

    <Fact>
    Public Sub F_A_GTO_FreeObjectOfANewType_Saved_ThenChanged()
        NewObjectType()
        Dim shown = Messages()
        ' Creating the type must leave no messages before objects of it are made.
        Assert.True(shown = "", shown)
        ' The type's node (FREIOBJEKTE_<its table>): Neu opens an empty object, Bearbeiten the saved one.
        InForm(Of CalneRio.F_A_GTO)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "FREIOBJEKTE_GTO_HOCHSTAND", 0),
                                    Sub(f)
                                        Hoehe(f).Value = "4"
                                        Click(f, "bbiSpeichern")
                                    End Sub)
        InForm(Of CalneRio.F_A_GTO)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "FREIOBJEKTE_GTO_HOCHSTAND", 1, False),
                                    Sub(f)
                                        ' The reopened object, ID 1, shows the saved 4 before it
                                        ' is edited to 5.
                                        Assert.Equal("4", Hoehe(f).Value)
                                        Click(f, "bbiBearbeiten")
                                        Hoehe(f).Value = "5"
                                        Click(f, "bbiSpeichern")
                                    End Sub)
        shown = Messages()
        Assert.True(shown = "", shown)
        ' One row, ID 1, with height 5 and user 1: the second save updated it.
        Assert.Equal("1|5|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID, HOEHE, ID_USERS FROM GTO_HOCHSTAND").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub F_A_GTO_AMandatoryFieldLeftEmpty_IsRefused()
        ' The type and its mandatory field, PFLICHT 1, are inserted directly; the table is created
        ' by the library's command, then the HOEHE column is added.
        Sql("INSERT INTO GEO_TYP_OBJECT_TABLE (TABLE_NAME_LOGIC, TABLE_NAME_PHYSICAL) VALUES (N'Hochstand', N'GTO_HOCHSTAND')",
            "INSERT INTO GEO_TYP_OBJECT_FIELD (ID_GEO_TYP_OBJECT_TABLE, FIELD_NAME_LOGIC, FIELD_NAME_PHYSICAL, DATA_TYPE, PFLICHT, IST_SYSTEM) VALUES (1, N'Hoehe', N'HOEHE', N'INT', 1, 0)",
            CalneRio.c_geo_typ_object.CreateSQLcommandNewTable("GTO_HOCHSTAND"), "ALTER TABLE GTO_HOCHSTAND ADD HOEHE INT NULL")
        InForm(Of CalneRio.F_A_GTO)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "FREIOBJEKTE_GTO_HOCHSTAND", 0),
                                    Sub(f)
                                        Click(f, "bbiSpeichern")
                                        Click(f, "bbiAbbrechen")
                                    End Sub)
        ' The empty mandatory field is refused with FE-GL-49, and no object row is written.
        Assert.Contains("FE-GL-49", Messages())
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM GTO_HOCHSTAND").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_A_GEO_TYP_OBJECT_AFieldOfAnUnknownDataType_IsRefused()
        ' The typed type INTT is not a known data type; FE-GO-05 is shown and no field row is
        ' stored.
        NewObjectType("INTT")
        Assert.Contains("FE-GO-05", Messages())
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM GEO_TYP_OBJECT_FIELD WHERE FIELD_NAME_PHYSICAL = N'HOEHE'").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_A_GEO_TYP_OBJECT_AFieldsRemarkWithAnApostrophe_IsStoredAsTyped()
        NewObjectType(pRemark:="Am Weg zu Meier's Wiese")
        ' An apostrophe in the remark must reach the database unchanged.
        Assert.Equal("Am Weg zu Meier's Wiese", DorlaVex.C_Data.Table("SELECT BEMERKUNG FROM GEO_TYP_OBJECT_FIELD WHERE FIELD_NAME_PHYSICAL = N'HOEHE'").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub F_A_GEO_TYP_OBJECT_APhysicalNameWithADash_IsRefused()
        InForm(Of CalneRio.F_A_GEO_TYP_OBJECT)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "OBJEKTTYPEN", 0),
                                               Sub(f)
                                                   M(f, "uctTableNameLogic").Value = "Hochstand"
                                                   M(f, "uctTableNamePhysical").Value = "HOCH-STAND"
                                                   Click(f, "bbiSpeichern")
                                                   Click(f, "bbiAbbrechen")
                                               End Sub)
        ' A dash in the physical name is refused with FE-GO-06, and no type row is stored.
        Assert.Contains("FE-GO-06", Messages())
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM GEO_TYP_OBJECT_TABLE").Rows.Count)
    End Sub

End Class

''' <summary>Free objects in the main window (behind the licence check): the free objects' group with 027's list generators.</summary>
Public Class PlanJobsMainWindowTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("plan-jobs-main-")
        ' 027's generators (DEMO_GENERATOR_USE 1; C_Gen reads it once per process: the field takes this database's value).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_GENERATOR_USE', 1)")
        ' The private shared field is set directly because it is read only once; Dispose sets it
        ' to False again.
        GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, True)
    End Sub

    Public Overrides Sub Dispose()
        GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, False)
        MyBase.Dispose()
    End Sub

    <Fact>
    Public Sub FreeObjects_TheGroupNodeAndTheTypesNode_ListWithTheNewGenerator()
        ' One type with its field, its physical table, and one row of ACL 1 with height 4.
        For Each s In {"INSERT INTO GEO_TYP_OBJECT_TABLE (TABLE_NAME_LOGIC, TABLE_NAME_PHYSICAL, LDNR) VALUES (N'Hochstand', N'GTO_HOCHSTAND', 1)",
                       "INSERT INTO GEO_TYP_OBJECT_FIELD (ID_GEO_TYP_OBJECT_TABLE, FIELD_NAME_LOGIC, FIELD_NAME_PHYSICAL, DATA_TYPE, IST_SYSTEM) VALUES (1, N'Hoehe', N'HOEHE', N'INT', 0)",
                       "CREATE TABLE GTO_HOCHSTAND (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_ACL INT NULL, ID_ACL_ORG INT NULL, HOEHE INT NULL)",
                       "INSERT INTO GTO_HOCHSTAND (ID_ACL, HOEHE) VALUES (1, 4)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        Dim listed As New List(Of String)
        Dim failures = InMainWindow(
            Function(f)
                Dim l As New List(Of String)
                Dim nbc = DirectCast(f.GetType().GetProperty("nbc", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevExpress.XtraNavBar.NavBarControl)
                ' Every navigation group is searched for a tree list holding a node tagged
                ' FREIOBJEKTE; groups without one are skipped.
                For Each g As DevExpress.XtraNavBar.NavBarGroup In nbc.Groups
                    Dim tl = If(g.ControlContainer Is Nothing, Nothing, g.ControlContainer.Controls.OfType(Of DevExpress.XtraTreeList.TreeList)().FirstOrDefault())
                    Dim n = If(tl Is Nothing, Nothing, tl.FindNodes(Function(x) "FREIOBJEKTE".Equals(x.Tag)).FirstOrDefault())
                    If n Is Nothing Then Continue For
                    nbc.ActiveGroup = g
                    ' The group node and then its first child, the type's node, are focused in
                    ' turn; DoEvents lets the selection handlers load the main grid, and any
                    ' messages are recorded with the node's tag.
                    For Each node In {n, n.Nodes(0)}
                        tl.FocusedNode = node
                        Application.DoEvents()
                        Dim shown = Messages()
                        If shown <> "" Then l.Add(node.Tag & ": " & shown)
                    Next
                    ' The main grid is read after the last focus, the type's node, so it lists
                    ' that type's objects.
                    Dim gv = DirectCast(f.GetType().GetProperty("gvMain", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevExpress.XtraGrid.Views.Grid.GridView)
                    For i = 0 To gv.DataRowCount - 1
                        listed.Add(gv.GetRowCellValue(i, "HOEHE").ToString)
                    Next
                Next
                Return l
            End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        ' Exactly one object, with height 4, is listed.
        Assert.Equal({"4"}, listed)
    End Sub

End Class
