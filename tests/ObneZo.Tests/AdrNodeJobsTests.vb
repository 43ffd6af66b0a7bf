' Drives the address windows and node actions of the main window through their real controls, then
' checks the rows they leave in the database. The helpers InAddress, InDialogs and WhenShown show
' a modal window and let the action under test open further windows. A WinForms timer polls
' Application.OpenForms and runs a test step on each awaited window once it is visible. Exceptions
' from pOpen or from the steps are kept and returned after the modal loop ends, and each test
' rethrows them wrapped. Field and Click reach non-public controls by reflection. The constructor
' sets shared static session state that all later calls read.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Address jobs from the main window's address nodes, on a fresh stand-in database.
''' </summary>
Public Class AdrNodeJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' Read before the constructor overwrites the shared path, so Dispose can put the process-wide
    ''' value back for tests that run later.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        ' _connStr and _dir, used below, are not declared in this class, so they come from the
        ' base.
        MyBase.New("obnezo-adrjobs2-")
        ' Set before any of the SQL below runs, and before any window is opened.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets them
        LanviVo.C_SharedData.ID_ACL = 1
        ' The ini file is placed in _dir and written as an empty appSettings document before it is
        ' opened, so settings reads and writes during the tests go to this file.
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
        ' A customer category with its number range, and the nation a new address takes.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, ADR_NUMMER_VON, ADR_NUMMER_BIS, LDNR) VALUES (N'KU', N'Kunde', N'KUNDE', N'1000', N'1999', 1), (N'LI', N'Lieferant', N'LIEF', N'2000', N'2999', 2)")
        ' The administrator's rights on the category nodes, as the rights form gives them when a category is made.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ADR_KUNDE', 1, 1), (N'ADR_LIEF', 1, 1)")
        ' The user rows mirror the ACL_TREEVIEW rows above for user 1, the ID_User set earlier, so
        ' the ADR_KUNDE and ADR_LIEF nodes are readable and writable in the forms.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ADR_KUNDE', 1, 1), (1, N'ADR_LIEF', 1, 1)")
        ' The nation is the only row and is flagged STANDART = 1, so any default lookup on this
        ' table can find just this one.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, STANDART, UNZULASSIG) VALUES ('D', 'Deutschland', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_WAEHRUNG (KURZ, LANG, STANDART, LDNR) VALUES ('EUR', 'Euro', 1, 1)")
    End Sub

    ''' <summary>
    ''' Only the ini path is restored. User, ACL, language and connection string stay as the
    ''' constructor set them.
    ''' </summary>
    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Looks for an instance property first and falls back to a field, public or not. If neither
    ''' exists, GetField returns Nothing and the GetValue call throws, which fails the test. With T
    ''' = Object, callers then use late binding, as in Field(Of Object)(...).Value.
    ''' </summary>
    Private Shared Function Field(Of T)(o As Object, n As String) As T
        Dim ty = o.GetType()
        Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o), T)
    End Function

    Private Shared Sub Click(o As Object, n As String)
        ' PerformClick runs the item's click handlers synchronously, so a modal window they open
        ' blocks here until something closes it. That is why the helpers poll with timers.
        Field(Of DevExpress.XtraBars.BarButtonItem)(o, n).PerformClick()
    End Sub

    ''' <summary>pOpen runs in a shown main window; pStep on the address window once it is shown, which is then closed.</summary>
    Private Function InAddress(ByVal pOpen As Action(Of DevExpress.XtraBars.Ribbon.RibbonForm), ByVal pStep As Action(Of CalneRio.F_Adresse)) As Exception
        ' Set by the tick handler when pStep throws, or by the Shown handler when pOpen throws.
        ' The Shown handler only fills it if it is still empty.
        Dim failure As Exception = Nothing
        Dim main As New DevExpress.XtraBars.Ribbon.RibbonForm()
        ' A WinForms timer ticks on the UI thread, also inside nested modal loops. It is started
        ' only after pOpen returns, so this helper fits actions that leave the address window open
        ' and return.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of CalneRio.F_Adresse)().FirstOrDefault()
                               ' Keeps polling until an F_Adresse exists and is visible, then
                               ' takes the first such form.
                               If f Is Nothing OrElse Not f.Visible Then Exit Sub
                               ' Stopped before the step so that further ticks, which the step's
                               ' own message pumping can deliver, don't run it twice.
                               t.Stop()
                               Try
                                   pStep(f)
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' Both windows are closed even after a failure, so ShowDialog below
                               ' returns and the test can report the failure instead of hanging.
                               f.Close()
                               main.Close()
                           End Sub
        ' BeginInvoke defers pOpen until the Shown handler has returned, so the main window's
        ' message loop is running when pOpen opens windows.
        AddHandler main.Shown, Sub() main.BeginInvoke(New Action(
            Sub()
                Try
                    pOpen(main)
                    t.Start()
                Catch ex As Exception
                    ' When pOpen fails, the timer never starts, so main is closed here directly to
                    ' end ShowDialog.
                    If failure Is Nothing Then failure = ex
                    main.Close()
                End Try
            End Sub))
        ' Blocks until one of the handlers above closes main. The timer is disposed only then.
        main.ShowDialog()
        t.Dispose()
        Return failure
    End Function

    ''' <summary>The page's tab control (F_Adresse's tab of that name, loaded).</summary>
    Private Shared Function Tab(f As CalneRio.F_Adresse, pPage As String) As Object
        Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
        ' The page is selected before its content is read. Controls(0), the page's first child, is
        ' then used by name with Field and Click.
        xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, pPage)
        Return xtc.SelectedTabPage.Controls(0)
    End Function

    <Fact>
    Public Sub NewAddress_FromTheCategoryNode_SavedWithContactBankCategoryAndGroup()
        ' An existing address outside the customer number range. Its ID is used below as the
        ' contact's address.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME) VALUES (N'9001', N'MEIER', N'Meier', N'Karl')")
        ' The only group. The check at the end expects its ID to be 1 in the empty table.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_GR_ADRESS (KURZ, LANG, UNZULASSIG) VALUES (N'WBV', N'Waldbesitzerverband', 0)")
        ' At this point ADR has just the row inserted above, so Rows(0) is that address.
        Dim forester As Integer = CInt(DorlaVex.C_Data.Table("SELECT ID FROM ADR").Rows(0)(0))
        Dim failure = InAddress(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Neu(m, "ADR_KUNDE", 0),
            Sub(f)
                Dim adr = Tab(f, "xtpAdresse")
                Dim xtcAdr = Field(Of DevExpress.XtraTab.XtraTabControl)(adr, "xtcAdr")
                ' The inner tab control's current page holds the name fields of the first page.
                Dim uc1 = xtcAdr.SelectedTabPage.Controls(0)
                Field(Of Object)(uc1, "uctName").Value = "Fichte"
                Field(Of Object)(uc1, "uctVorName").Value = "Anna"
                Field(Of Object)(uc1, "uctKurzbezeichnung").Value = "FI"
                ' Pages 1 to 3 of the address tab, each saved; the form goes on to the bank tab.
                For Each page In {"xtpAdresse1", "xtpAdresse2", "xtpAdresse3"}
                    ' Each save is expected to move the inner tab on by one page. After the third,
                    ' the main tab is expected on xtpBank.
                    Assert.Equal(page, xtcAdr.SelectedTabPage.Name)
                    Click(adr, "bbiSpeichern")
                    Dim shown = Messages()
                    ' The message text is part of the assertion message, so a refused save shows
                    ' why.
                    Assert.True(shown = "", page & ": " & shown)
                Next
                Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                Assert.Equal("xtpBank", xtc.SelectedTabPage.Name)
                ' The bank tab is in edit mode for the new address's account.
                Dim bank = xtc.SelectedTabPage.Controls(0)
                Field(Of Object)(bank, "uctIBAN").Value = "DE02120300000000202051"
                Field(Of Object)(bank, "uctKontoinhaber").Value = "Anna Fichte"
                Field(Of Object)(bank, "ucdBankDatVon").Value = New Date(2026, 1, 1)
                Click(bank, "bbiSpeichern")
                Dim shownBank = Messages()
                Assert.True(shownBank = "", "bank: " & shownBank)
                ' A contact: the forester's address, with his function.
                Dim ansprech = Tab(f, "xtpAnsprech")
                ' bbiNeu starts a new contact row. The picker is then filled by the forester's ID
                ' as a string.
                Click(ansprech, "bbiNeu")
                Field(Of Object)(ansprech, "uchAdrAnspP").ValueFillByID(CStr(forester))
                Field(Of Object)(ansprech, "uctFunktion").Value = "Revierförster"
                Click(ansprech, "bbiSpeichern")
                Dim shownAnsprech = Messages()
                Assert.True(shownAnsprech = "", "contacts: " & shownAnsprech)
                ' The supplier category ticked besides the customer one of the node.
                Dim kat = Tab(f, "xtpKategorie")
                Click(kat, "bbiBearbeiten")
                Dim clbc = Field(Of DevExpress.XtraEditors.CheckedListBoxControl)(kat, "clbcKategorie")
                ' Item index 1 is ticked next to the node's category. The database check later
                ' expects both KUNDE and LIEF.
                clbc.SetItemChecked(1, True)
                ' And the group of the tree ticked.
                Field(Of DevExpress.XtraTreeList.TreeList)(kat, "tlGruppe").Nodes(0)("CHK") = True
                Click(kat, "bbiSpeichern")
                Dim shownKat = Messages()
                Assert.True(shownKat = "", "categories: " & shownKat)
                ' Read again after the save, so two ticked items show that both categories came
                ' back from storage.
                Assert.Equal(2, Field(Of DevExpress.XtraEditors.CheckedListBoxControl)(kat, "clbcKategorie").CheckedItemsCount) ' reloaded as stored
            End Sub)
        ' The exception from the form is wrapped as the inner exception, so its stack stays
        ' visible.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' Single fails unless exactly one address besides the forester was saved.
        Dim a = DorlaVex.C_Data.Table("SELECT ID, NAME, NUMMER FROM ADR WHERE ID <> " & forester).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Fichte", a("NAME").ToString)
        ' Worked example: the KU category has range 1000 to 1999, and the forester's 9001 lies
        ' outside it. So the new customer is expected to get 1001.
        Assert.Equal("1001", a("NUMMER").ToString)
        Assert.Equal("Revierförster", DorlaVex.C_Data.Table("SELECT FUNKTION FROM ADR_ANSPRECH WHERE ID_ADR_ANSPP = " & forester & " AND ID_ADR = " & a("ID").ToString).Rows.Cast(Of DataRow).Single()(0).ToString)
        ' ORDER BY T.TYP puts KUNDE before LIEF, matching the joined expectation.
        Assert.Equal("KUNDE,LIEF", String.Join(",", DorlaVex.C_Data.Table("SELECT T.TYP FROM ADR_KAT K INNER JOIN T_KAT_ADRESS T ON T.ID = K.ID_T_KAT_ADRESS WHERE K.ID_ADR = " & a("ID").ToString & " ORDER BY T.TYP").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
        Assert.Equal("1", String.Join(",", DorlaVex.C_Data.Table("SELECT ID_T_GR_ADRESS FROM ADR_GR WHERE ID_ADR = " & a("ID").ToString).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
        ' The query concatenates with ||, so the database used must accept that operator. Exactly
        ' one bank row is expected.
        Assert.Equal("DE02120300000000202051|Anna Fichte", String.Join(";", DorlaVex.C_Data.Table("SELECT IBAN || '|' || KONTOINHABER FROM ADR_BANK WHERE ID_ADR = " & a("ID").ToString).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub AddressInfo_ListsCreatorAndDates()
        ' Address created by user 1 with a set DATUM and no change fields.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, ID_T_NATIONEN, ID_USERS, DATUM) VALUES (N'1001', N'FI', N'Fichte', 1, 1, '2026-03-04 05:06:07')")
        ' Links address 1 to the customer category, so it opens from the ADR_KUNDE node.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        Dim shown As String = ""
        Dim failure = InAddress(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(m, "ADR_KUNDE", 1, False),
            Sub(f)
                ' WhenShown nests its own timer inside this step, because bbiInfo blocks until the
                ' detail window closes.
                Dim failed = WhenShown(Of CalneRio.F_DetailInfo)(Sub() Click(Tab(f, "xtpAdresse"), "bbiInfo"),
                    Sub(w)
                        Dim dt = CType(Field(Of DevExpress.XtraVerticalGrid.VGridControl)(w, "vgcDetail").DataSource, DataTable)
                        ' Builds Caption=value pairs from the first row of the grid's DataTable,
                        ' in column order.
                        shown = String.Join("|", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption & "=" & dt.Rows(0)(c).ToString))
                    End Sub)
                Assert.True(failed = "", failed)
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' The creator shows as ADMIN. The change user and change date are empty because the row
        ' was inserted without them.
        Assert.Equal("USER_KURZ=ADMIN|DATUM=04.03.2026 05:06:07|USER_AND_KURZ=|DATUM_ANDERUNG=", shown)
    End Sub

    <Fact>
    Public Sub Address_ClosedOnATabTheUserMayOnlyRead_ReleasesItsLock()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichte', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        ' Takes the write right on the journal tab away from user 1, so that tab can only be read.
        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS_TREEVIEW SET SCHREIBEN = 0 WHERE ID_USERS = 1 AND TREEVIEW = N'ADR_TAB_JOURNAL'")
        ' Counts lock rows on address 1. It is read once while the window is open and once after
        ' it closes.
        Dim locks As Func(Of Integer) = Function() DorlaVex.C_Data.Table("SELECT ID FROM LOCK_USERS WHERE ID_ADR = 1").Rows.Count
        Dim heldOpen As Integer
        Dim failure = InAddress(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(m, "ADR_KUNDE", 1, False),
            Sub(f)
                heldOpen = locks()
                ' The user's click on the journal tab, the last before closing.
                Tab(f, "xtpJournal")
                ' Selecting the page alone doesn't run the handler a user's click runs, so the
                ' form's public handler is called directly.
                f.xtcMain_Click(Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain"), EventArgs.Empty)
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' One lock is expected while the address is open, and none after it closed from the
        ' read-only tab.
        Assert.Equal("1 0", heldOpen & " " & locks())
    End Sub

    <Fact>
    Public Sub NewAddress_ItsLastCategoryUnticked_IsRefused()
        Dim refused As String = ""
        Dim failure = InAddress(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Neu(m, "ADR_KUNDE", 0),
            Sub(f)
                Dim adr = Tab(f, "xtpAdresse")
                Dim uc1 = Field(Of DevExpress.XtraTab.XtraTabControl)(adr, "xtcAdr").SelectedTabPage.Controls(0)
                Field(Of Object)(uc1, "uctName").Value = "Tanne"
                Field(Of Object)(uc1, "uctKurzbezeichnung").Value = "TA"
                ' The three pages are saved without checking messages. Only the category refusal
                ' matters in this test.
                For i = 1 To 3
                    Click(adr, "bbiSpeichern")
                Next
                ' Cancels the bank edit that follows the third save.
                Click(Tab(f, "xtpBank"), "bbiAbbrechen")
                ' Read and ignored here. The read after the category save is the one checked.
                Messages()
                ' The user takes the customer category away and saves: an address keeps at least one.
                Dim kat = Tab(f, "xtpKategorie")
                Click(kat, "bbiBearbeiten")
                ' Unticks item 0, the only ticked category, which comes from the node.
                Field(Of DevExpress.XtraEditors.CheckedListBoxControl)(kat, "clbcKategorie").SetItemChecked(0, False)
                Click(kat, "bbiSpeichern")
                refused = Messages()
                ' Leaves edit mode, so the window can be closed by InAddress.
                Click(kat, "bbiAbbrechen")
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-AD-09", refused)
        ' Single shows the address still has exactly its one KUNDE category row.
        Assert.Equal("KUNDE", DorlaVex.C_Data.Table("SELECT T.TYP FROM ADR_KAT K INNER JOIN T_KAT_ADRESS T ON T.ID = K.ID_T_KAT_ADRESS").Rows.Cast(Of DataRow).Single()(0).ToString)
    End Sub

    <Fact>
    Public Sub Address_ChangedFromItsNode_ThenDeletedFromIt()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichte', N'Anna', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        Dim failure = InAddress(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(m, "ADR_KUNDE", 1, False),
            Sub(f)
                Dim adr = Tab(f, "xtpAdresse")
                ' The page must be in edit mode before the name field takes a new value.
                Click(adr, "bbiBearbeiten")
                Field(Of Object)(Field(Of DevExpress.XtraTab.XtraTabControl)(adr, "xtcAdr").SelectedTabPage.Controls(0), "uctName").Value = "Tanne"
                Click(adr, "bbiSpeichern")
                Dim shown = Messages()
                Assert.True(shown = "", shown)
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Equal("Tanne", DorlaVex.C_Data.Table("SELECT NAME FROM ADR WHERE ID = 1").Rows(0)(0).ToString)
        ' The node's delete: asked, locked, deleted with its own rows (category, bank account, journal entry with its document).
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_BANK (ID_ADR) VALUES (1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_JOURNAL (ID_ADR) VALUES (1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_JOURNAL_DOKUMENTE (ID_ADR_JOURNAL) VALUES (1)")
        Using main As New Form()
            ' tsb_Loschen returns whether it deleted. The Messages text serves as the assertion
            ' message.
            Assert.True(Global.ObneZo.C_Main_TreeView.tsb_Loschen(main, "ADR_KUNDE", "1"), Messages())
        End Using
        ' Five counts in one row. Each must be 0, so the address and all its child rows are gone.
        Assert.Equal("0|0|0|0|0", String.Join("|", DorlaVex.C_Data.Table("SELECT (SELECT COUNT(*) FROM ADR WHERE ID = 1), (SELECT COUNT(*) FROM ADR_KAT), (SELECT COUNT(*) FROM ADR_BANK), (SELECT COUNT(*) FROM ADR_JOURNAL), (SELECT COUNT(*) FROM ADR_JOURNAL_DOKUMENTE)").Rows(0).ItemArray))
    End Sub

    ''' <summary>Runs pOpen in a shown window; each step runs once on the first shown form of the type it names (the dialogs that pOpen opens), which the step closes.</summary>
    Private Function InDialogs(ByVal pOpen As Action(Of DevExpress.XtraBars.Ribbon.RibbonForm), ByVal pSteps As Dictionary(Of String, Action(Of Form))) As Exception
        ' Unlike InAddress, pOpen here blocks in the dialogs it opens. So the timer runs before
        ' pOpen, and its ticks arrive through the nested modal loops.
        Dim failure As Exception = Nothing
        Dim main As New DevExpress.XtraBars.Ribbon.RibbonForm()
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Takes the first visible open form whose type name is still a key.
                               ' Main is a RibbonForm, whose name isn't a key.
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso pSteps.ContainsKey(x.GetType().Name))
                               If f Is Nothing Then Exit Sub
                               Dim st = pSteps(f.GetType().Name)
                               ' The key is removed before the step runs, so a tick during the
                               ' step can't run it again. The timer keeps running for the dialogs
                               ' still awaited.
                               pSteps.Remove(f.GetType().Name)
                               Try
                                   st(f)
                               Catch ex As Exception
                                   If failure Is Nothing Then failure = ex
                                   ' On failure the helper closes the dialog itself, since the
                                   ' step didn't get as far as closing it.
                                   f.Close()
                               End Try
                           End Sub
        AddHandler main.Shown, Sub() main.BeginInvoke(New Action(
            Sub()
                t.Start()
                Try
                    pOpen(main)
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                End Try
                ' Reached once pOpen has returned, so the dialogs it showed have closed.
                ' main.Close then ends ShowDialog below.
                t.Stop()
                main.Close()
            End Sub))
        main.ShowDialog()
        t.Dispose()
        Return failure
    End Function

    ''' <summary>Addresses 1 and 2 of three changed together from the node's action: pColumn's field chosen, given pValue, the change run; the messages shown.</summary>
    Private Function ChangeTogether(ByVal pColumn As String, ByVal pControl As String, ByVal pValue As String) As String
        ' Three addresses. Only 1 and 2 are passed to the action, and 3 stays as the unchanged
        ' control row.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, ORT) VALUES (N'1001', N'FI', N'Fichte', N'Graz'), (N'1002', N'TA', N'Tanne', N'Linz'), (N'1003', N'KI', N'Kiefer', N'Linz')")
        ' The module's ID for pColumn. The field tree tags its nodes with "GENCOL" followed by
        ' this ID.
        Dim id = CStr(WfpNGgen.C_Gen.GetGenID(WfpNGgen.C_Gen.FillModuleColumns("ADR", ""), "ADR", pColumn))
        Dim failure = InDialogs(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Aktion(m, "ADR_KUNDE_ADR_SERVICE", "1, 2"),
            New Dictionary(Of String, Action(Of Form)) From {
            {"F_ColumnSelect", Sub(f)
                                   Dim uc = Field(Of Object)(f, "UcColumnSelect1")
                                   Dim tl = Field(Of DevExpress.XtraTreeList.TreeList)(uc, "tlFields")
                                   tl.Selection.Clear()
                                   ' Searches each root node and its direct children for the first
                                   ' node tagged with the column. First throws if none matches,
                                   ' which ends up in failure.
                                   tl.Selection.Add(tl.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)().SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode))).First(Function(n) CStr(n.Tag) = "GENCOL" & id))
                                   Field(Of DevExpress.XtraEditors.SimpleButton)(uc, "bAppendSelected").PerformClick()
                                   ' Unlike the other step, this one doesn't close its dialog and
                                   ' relies on bbiSpeichern to end it.
                                   Click(f, "bbiSpeichern")
                               End Sub},
            {"F_ADR_Anderung", Sub(f)
                                   ' Late-bound Value on the control named by pControl.
                                   Field(Of Object)(f, pControl).Value = pValue
                                   Click(f, "bbiAnderung")
                                   f.Close()
                               End Sub}})
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Return Messages()
    End Function

    <Fact>
    Public Sub SelectedAddresses_OneFieldChangedTogether()
        ' Worked example: ORT was Graz, Linz, Linz. Addresses 1 and 2 become Wien, while 3 keeps
        ' Linz.
        Assert.Contains("IN-AD-07", ChangeTogether("ADR.ORT", "uctORT", "Wien"))
        Assert.Equal("Wien,Wien,Linz", String.Join(",", DorlaVex.C_Data.Table("SELECT ORT FROM ADR ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub SelectedAddresses_RequiredFieldEmptied_IsRefused()
        ' An empty short name must be refused with FE-GL-49 and without the success message,
        ' leaving FI, TA, KI as they were.
        Dim shown = ChangeTogether("ADR.KURZBEZEICHNUNG", "uctKurzbezeichnung", "")
        Assert.Contains("FE-GL-49", shown)
        Assert.DoesNotContain("IN-AD-07", shown)
        Assert.Equal("FI,TA,KI", String.Join(",", DorlaVex.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub ContactPicker_FindsTheAddressByName()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichte', N'Anna', 1), (N'1002', N'TA', N'Tanne', N'Karl', 1), (N'1003', N'KI', N'Kiefer', N'Eva', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1), (3, 1)")
        Dim found As String = ""
        Dim failure = InAddress(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(m, "ADR_KUNDE", 1, False),
            Sub(f)
                Dim ansprech = Tab(f, "xtpAnsprech")
                Click(ansprech, "bbiNeu")
                Dim picker = Field(Of ObraBex.ucHelp)(ansprech, "uchAdrAnspP")
                ' The search window: the name typed into its find panel, the one row left chosen.
                Dim t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       Dim s = Application.OpenForms.OfType(Of CalneRio.F_Adresse_Suchen)().FirstOrDefault(Function(x) x.Visible)
                                       If s Is Nothing Then Exit Sub
                                       t.Stop()
                                       Try
                                           ' Ctrl+F in the grid (the window sends it as it is shown) opens the find panel.
                                           Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(s, "gvAdresse")
                                           ' OnKeyDown is protected on Control, so it is invoked
                                           ' by reflection to give the grid Ctrl+F.
                                           GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(gv.GridControl, {New KeyEventArgs(Keys.Control Or Keys.F)})
                                           ' Single throws unless the grid has exactly one Panel
                                           ' child with exactly one TextBox. The lowercase text
                                           ' still matches Tanne.
                                           gv.GridControl.Controls.OfType(Of Panel)().Single().Controls.OfType(Of TextBox)().Single().Text = "tanne"
                                           ' Worked example: of Fichte, Tanne and Kiefer, one row
                                           ' remains, giving "1:Tanne".
                                           found = gv.DataRowCount & ":" & CType(gv.GetRow(gv.FocusedRowHandle), CalneRio.AddressItemSuchen).NAME
                                           Click(s, "bbiAuswahl")
                                       Catch ex As Exception
                                           ' The exception text is stored in found, so the Equal
                                           ' assertion prints it.
                                           found = ex.ToString
                                       End Try
                                       ' Closed in every case, so PressCtrl can return.
                                       s.Close()
                                   End Sub
                t.Start()
                GetType(ObraBex.ucHelp).GetMethod("PressCtrl", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(picker, Nothing)
                t.Dispose()
                Assert.Equal("1:Tanne", found)
                ' Tanne was the second row inserted, so the picker is expected to hold ID "2".
                Assert.Equal("2", picker.ValueID)
                ' Drops the new contact, so the address window can close.
                Click(ansprech, "bbiAbbrechen")
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
    End Sub

    ''' <summary>Runs pOpen, which shows a modal T; pStep runs on it once it is shown, then it is closed. What pStep threw, as text.</summary>
    Private Shared Function WhenShown(Of T As Form)(ByVal pOpen As Action, ByVal pStep As Action(Of T)) As String
        ' Exceptions from pStep come back as text rather than being thrown, and callers assert the
        ' text is empty.
        Dim failed As String = ""
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim w = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If w Is Nothing Then Exit Sub
                                tm.Stop()
                                Try
                                    pStep(w)
                                Catch ex As Exception
                                    failed = ex.ToString
                                    Click(w, "bbiAbbrechen") ' out of the edit mode, which keeps the window open
                                End Try
                                w.Close()
                            End Sub
        tm.Start()
        ' pOpen blocks while the modal T is open, so the timer handles it from inside that loop.
        pOpen()
        tm.Dispose()
        Return failed
    End Function

    ''' <summary>The address's web users window (the address tab's bbiWebBenutzer): pStep on it.</summary>
    Private Function InWebUsers(ByVal pStep As Action(Of CalneRio.F_WEB_Benutzer)) As Exception
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichte', N'Anna', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        DorlaVex.C_Data.ExecuteSQL("UPDATE ACL SET LANG = N'Zentrale' WHERE ID = 1") ' the organisation unit's name, as its form gives it
        Return InAddress(Sub(m) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(m, "ADR_KUNDE", 1, False),
            Sub(f)
                Dim adr = Tab(f, "xtpAdresse")
                ' The web users window is modal from bbiWebBenutzer, so it goes through WhenShown
                ' inside the address step.
                Dim failed = WhenShown(Of CalneRio.F_WEB_Benutzer)(Sub() Click(adr, "bbiWebBenutzer"), pStep)
                Assert.True(failed = "", failed)
            End Sub)
    End Function

    Private Shared Sub NewWebUser(w As CalneRio.F_WEB_Benutzer, pName As String)
        Click(w, "bbiNeu")
        Field(Of ObraBex.ucText)(w, "uctUSERNAME").Value = pName
        Field(Of ObraBex.ucText)(w, "uctEmail").Value = "anna@fichte.example"
        Field(Of ObraBex.ucText)(w, "uctPassword").Value = "Wald-2026-Fichte"
        Field(Of ObraBex.ucHelp)(w, "uchACL").ValueFillByID("1") ' the organisation unit the user picks
        ' Callers check Messages afterwards for a refused save.
        Click(w, "bbiSpeichern")
    End Sub

    <Fact>
    Public Sub WebUser_CreatedChangedAndLocked()
        Dim failure = InWebUsers(Sub(w)
                                     NewWebUser(w, "afichte")
                                     Dim shown = Messages()
                                     Assert.True(shown = "", shown)
                                     ' The user changed and locked.
                                     Click(w, "bbiBearbeiten")
                                     Field(Of ObraBex.ucText)(w, "uctEmail").Value = "a.fichte@wald.example"
                                     Field(Of ObraBex.ucCheckbox)(w, "uccLOCKED").ValueChecked = True
                                     Click(w, "bbiSpeichern")
                                     shown = Messages()
                                     Assert.True(shown = "", shown)
                                 End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim r = DorlaVex.C_Data.Table("SELECT USERNAME, EMAIL, IS_LOCKED, ID_ADR, PASSWORD_VERSION, PASSWORD FROM WEB_USERS").Rows.Cast(Of DataRow).Single()
        ' The row must show the new e-mail, the lock set, address 1 and PASSWORD_VERSION 2.
        Assert.Equal("afichte|a.fichte@wald.example|True|1|2", String.Join("|", r("USERNAME"), r("EMAIL"), CBool(r("IS_LOCKED")), r("ID_ADR"), r("PASSWORD_VERSION")))
        ' The stored password must differ from the typed text.
        Assert.NotEqual("Wald-2026-Fichte", r("PASSWORD").ToString)
    End Sub

    <Fact>
    Public Sub WebUser_TakenUserName_IsRefused()
        ' An existing web user with the same name, so the save below has to be refused.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO WEB_USERS (USERNAME, EMAIL) VALUES (N'afichte', N'other@wald.example')")
        Dim refused As String = ""
        Dim failure = InWebUsers(Sub(w)
                                     NewWebUser(w, "afichte")
                                     refused = Messages()
                                     Click(w, "bbiAbbrechen")
                                 End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-06", refused)
        ' Only the row inserted beforehand remains.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM WEB_USERS").Rows(0)(0)))
    End Sub

End Class

''' <summary>Address jobs of the main window's ribbon, behind the licence check as the main window is opened.</summary>
Public Class AdrRibbonJobsTests
    Inherits MainWindowTest

    Public Sub New()
        ' The prefix goes to the base constructor.
        MyBase.New("obnezo-adrjobs2-main-")
    End Sub

    <Fact>
    Public Sub LogisticsAppUsers_OfTheSelectedAddresses_Unlocked()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZBEZEICHNUNG, NAME) VALUES (N'Huber', N'Huber'), (N'Maier', N'Maier')")
        ' Rows 1 and 2 belong to the two addresses. Row 99 has no address and should stay
        ' untouched.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO LOG_NG_SERVICE (ID_ADR, UNZULASSIG, ANZAHL_FEHLGESCHLAGENE_LOGINS) VALUES (1, 1, 5), (2, 1, 3), (99, 1, 4)")
        Dim failures = InMainWindow(Function(f)
                                        NetJobsTests.ClickInNode(f, "ADR_ALL", "bbiLogistikUsersUnlock")
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Contains("IN-GL-50", Messages())
        ' Worked example: 1:1:5 and 2:1:3 become 1:0:0 and 2:0:0, while 99:1:4 stays. CBool maps
        ' the flag to 1 or 0.
        Assert.Equal("1:0:0,2:0:0,99:1:4", String.Join(",", DorlaVex.C_Data.Table("SELECT ID_ADR, UNZULASSIG, ANZAHL_FEHLGESCHLAGENE_LOGINS FROM LOG_NG_SERVICE ORDER BY ID_ADR").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ":" & If(CBool(r(1)), 1, 0) & ":" & r(2).ToString)))
    End Sub

    <Fact>
    Public Sub Address_ClickedInItsCategoryNode_DeletedWithItsCategories()
        ' This class seeds its own categories and rights, since it doesn't use the other class's
        ' constructor.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'KU', N'Kunde', N'KUNDE'), (N'LI', N'Lieferant', N'LIEF')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'ADR_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'ADR_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'1001', N'HU', N'Huber'), (N'1002', N'MA', N'Maier')")
        ' Address 2 has two category rows, so deleting it must remove both.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1), (2, 1), (2, 2)")
        Dim clicked As Object = Nothing
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR_KUNDE")
                                        ' The user clicks the second address's row and deletes it (asked, Yes).
                                        Dim gc = DirectCast(f.GetType().GetProperty("gcLV", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevExpress.XtraGrid.GridControl)
                                        ClickRow(gc, 1)
                                        ' The ID is read from the grid row at handle 1, since the
                                        ' grid's order need not match ID order.
                                        clicked = DirectCast(gc.MainView, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow(1)("ID")
                                        DirectCast(f.GetType().GetProperty("bbiLoschen", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevExpress.XtraBars.BarButtonItem).PerformClick()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        ' other is the address that wasn't clicked, whichever of the two that was.
        Dim other As Integer = If(CInt(clicked) = 1, 2, 1)
        Assert.Equal(other.ToString, String.Join(",", DorlaVex.C_Data.Table("SELECT ID FROM ADR").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
        ' Only the remaining address may still have category rows, so all rows of the deleted one
        ' are gone.
        Assert.Equal(other.ToString, String.Join(",", DorlaVex.C_Data.Table("SELECT DISTINCT ID_ADR FROM ADR_KAT").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

End Class
