' These tests open the master tables from the settings' table nodes through
' C_Main_TreeView.tsb_Bearbeiten, inside the window that InMainWindow provides. They then check
' what each form showed and what reached the database. A Windows Forms timer, ticking on the UI
' thread, closes or answers the forms the call opens. InTable wraps that pattern for one row: it
' hands its steps to OnDialog(Of T), records the messages shown, then clicks cancel so the call
' can return. Database assertions run only after InMainWindow has returned, against rows the steps
' saved or the test seeded with ExecuteSQL.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The master tables (the settings' table nodes), opened as the main window opens them (user 1 of organisation 1) on a fresh
''' stand-in database.
''' </summary>
Public Class MasterTablesTests
    Inherits MainWindowTest

    Public Sub New()
        ' The prefix is handed to MainWindowTest unchanged; what it names is decided there.
        MyBase.New("obnezo-tables-")
    End Sub

    <Fact>
    Public Sub EveryRowOfTheTableNodes_OpensItsFormWithBearbeiten()
        ' Counts rows whose form the closer timer saw; the test needs more than 160 of them across
        ' all the nodes.
        Dim opened As Integer
        ' The function returns a list of failure texts, and the first assertion requires that list
        ' to be empty.
        Dim failures = InMainWindow(
            Function(f)
                Dim l As New List(Of String)
                Dim shownForm As String = ""
                ' Every 100 ms the tick closes each visible form other than the passed window and
                ' the WaitForm, so a row's form is recorded by type name even though nothing
                ' clicks in it.
                Dim closer As New Timer With {.Interval = 100}
                AddHandler closer.Tick, Sub()
                                            ' ToList snapshots the open forms before any is
                                            ' closed, because closing a form changes
                                            ' Application.OpenForms during the loop.
                                            For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot f AndAlso x.Visible AndAlso x.GetType.Name <> "WaitForm").ToList
                                                shownForm = o.GetType.Name
                                                o.Close()
                                            Next
                                        End Sub
                closer.Start()
                ' Eight nodes in all; each must list at least one row, or it is reported as having
                ' no list.
                For Each node In {"TABELLE", "SP_TABELLE", "STEH_TABELLE", "TABELLE_KLR", "TABELLE_ELD", "TABELLE_FBW", "TABELLE_OBRINO", "TABELLE_FOERDER"}
                    Dim ids As New List(Of Integer)
                    Try
                        ImportJobsTests.FocusNode(f, node)
                        ' The "ID" column comes back as strings, and CInt converts each; a value
                        ' that isn't numeric throws into the Catch below.
                        ids = ImportJobsTests.Listed(f, "ID").Select(Function(s) CInt(s)).ToList
                    Catch ex As Exception
                        l.Add(node & ": " & ex.Message)
                    End Try
                    ' When the Catch ran, ids stays empty, so a node that failed to focus is
                    ' reported twice: once with the exception and once as "no list".
                    If Messages() <> "" OrElse ids.Count = 0 Then l.Add(node & ": no list")
                    For Each id In ids
                        ' Reset before each row so that a form seen for an earlier row is not
                        ' counted for this one.
                        shownForm = ""
                        Try
                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, node, id, False) ' as the ribbon's Bearbeiten opens the focused row
                        Catch ex As Exception
                            ' Keeps at most three stack lines that are not System, Mono or wrapper
                            ' frames, joined with " < ", so the report points into the program's
                            ' own code.
                            l.Add(node & " " & id & ": " & ex.Message & " @ " & String.Join(" < ", ex.StackTrace.Split(CChar(vbLf)).Where(Function(s) Not s.Contains(" System.") AndAlso Not s.Contains(" Mono.") AndAlso Not s.Contains("wrapper")).Take(3)))
                        End Try
                        Dim shown = Messages()
                        ' Any message shown after opening the row is a failure for that row;
                        ' newlines become " | " so the entry stays on one report line.
                        If shown <> "" Then l.Add(node & " " & id & ": " & shown.Replace(Environment.NewLine, " | "))
                        ' A row that threw nothing and showed no message still fails if the timer
                        ' never saw a form for it; otherwise it adds one to opened.
                        If shownForm = "" Then l.Add(node & " " & id & ": no form") Else opened += 1
                    Next
                Next
                ' Disposed before returning so the timer cannot close forms that later code opens.
                closer.Dispose()
                Return l
            End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.True(opened > 160, "forms opened: " & opened)
    End Sub

    ''' <summary>Opens row pId of node pNode as the ribbon's Bearbeiten does, runs pSteps in the form (a T), returns the messages shown.</summary>
    Private Function InTable(Of T As Form)(ByVal pNode As String, ByVal pId As Integer, ByVal pSteps As Action(Of T)) As String
        ' Set from Messages() after the steps but before the cancel click, so messages raised by
        ' cancelling are not returned.
        Dim refused As String = ""
        ' Exceptions that OnDialog collects from the steps; the method asserts that none occurred.
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of T)(
                                            Sub(d)
                                                Try
                                                    pSteps(d)
                                                    refused = Messages()
                                                Finally
                                                    ' In a Finally so the dialog is cancelled and closed
                                                    ' even when a step throws, letting tsb_Bearbeiten
                                                    ' return.
                                                    AdrEditOfficeCalendarJobsTests.Click(d, "bbiAbbrechen")
                                                End Try
                                            End Sub, failure)
                                        Try
                                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, pNode, pId, False)
                                        Finally
                                            ' Disposed in a Finally so the dialog watcher stops
                                            ' whether or not tsb_Bearbeiten throws.
                                            tm.Dispose()
                                        End Try
                                        ' The steps report through refused and failure, not
                                        ' through this list.
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        Return refused
    End Function

    <Fact>
    Public Sub GenericTable_RowSaved_ATakenShortNameRefused()
        Dim refused = InTable(Of CalneRio.F_A_T_TableUni)("TABELLE", 64, ' the road conditions, a table of the generic editor
                              Sub(d)
                                  Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                  ' Two passes with the same short name "BEF" and different long
                                  ' texts; only the first save may succeed.
                                  For Each lang In {"Befestigt", "Befestigt Nord"} ' the second time the same short name
                                      AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                      m("uctTabelleKurz").Value = "BEF"
                                      m("uctTabelleLang").Value = lang
                                      AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                  Next
                              End Sub)
        ' The second save must show this message code.
        Assert.Contains("FE-SD-01", refused)
        ' Only the first pass's row is stored: KURZ "BEF" and LANG "Befestigt", joined by a space.
        Assert.Equal({"BEF Befestigt"}, DorlaVex.C_Data.Table("SELECT KURZ, LANG FROM T_WEGEZUSTAND").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)).ToArray())
    End Sub

    <Fact>
    Public Sub OwnFormTable_RowSavedAndListed_ATakenShortNameRefused()
        Dim listed As Integer
        Dim refused = InTable(Of CalneRio.F_A_T_EIGENTUMSART)("TABELLE", 13, ' the kinds of ownership, a table with its own form
                              Sub(d)
                                  Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                  For Each nr In {"1", "2"} ' the second time the same short name
                                      AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                      m("ucnNummer").Value = nr
                                      m("uctKurz").Value = "PRIV"
                                      m("uctLang").Value = "Privatwald"
                                      AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                      ' Read after the first save only, so the grid must list
                                      ' exactly the one row just saved.
                                      If nr = "1" Then listed = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(d, "gvEigentumsart").DataRowCount
                                  Next
                              End Sub)
        ' The second pass, which reuses the short name "PRIV" under number 2, must be refused with
        ' this code.
        Assert.Contains("FE-GL-05", refused)
        Assert.Equal(1, listed)
        ' Only number 1 is stored; the refused second row left no trace.
        Assert.Equal({"1 PRIV"}, DorlaVex.C_Data.Table("SELECT NUMMER, KURZ FROM T_EIGENTUMSART").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)).ToArray())
    End Sub

    <Fact>
    Public Sub AdditionalText_SavedWithItsLongTextAndSlot()
        ' The returned messages are ignored here; only the stored row is checked.
        InTable(Of CalneRio.F_A_T_ZUSTEXTE)("TABELLE", 58, ' the additional texts that invoices, offers and notices offer
                Sub(d)
                    Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                    AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                    m("uctKurz").Value = "HINW"
                    m("uctLang").Value = "Hinweis"
                    ' Ticks the first slot box, which must be stored as FUR_ZUSTEXT_1.
                    m("uccFurZustext1").ValueChecked = True
                    AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                End Sub)
        ' The bit column prints as "True" when concatenated, giving "HINW Hinweis True".
        Assert.Equal({"HINW Hinweis True"}, DorlaVex.C_Data.Table("SELECT KURZ, LANG, FUR_ZUSTEXT_1 FROM T_ZUSTEXTE").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2)).ToArray())
    End Sub

    <Fact>
    Public Sub OwnFormTable_LastRowDeletedWithLoschen_TheRowBeforeIsFocused()
        ' Two rows seeded so that deleting the last one leaves a row before it to focus.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_HOLZART (NUMMER, KURZ, LANG) VALUES ('1', 'FI', 'Fichte'), ('2', 'KI', 'Kiefer')")
        Dim focused As String = ""
        Dim shown = InTable(Of CalneRio.F_A_T_HOLZART)("TABELLE", 23, ' the tree species, a table with its own form
                            Sub(d)
                                ' Index 1 is the second, and last, row: "KI".
                                ClickRow(AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.GridControl)(d, "gcHolzart"), 1)
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiLoschen")
                                ' Read after the delete, so it shows the short name of the row
                                ' that now has focus.
                                focused = AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, "uctKurz").Value.ToString
                            End Sub)
        Assert.Contains("SI-GL-01", shown) ' asked first
        Assert.Equal("FI", focused)
        ' After the delete only "FI" remains.
        Assert.Equal({"FI"}, DorlaVex.C_Data.Table("SELECT KURZ FROM T_HOLZART").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub GoodsGroup_SavedWithItsUnit_IsListedWithIt()
        ' The single unit seeded into the fresh table; the test expects its ID to be 1, as the
        ' final assertion also expects.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ME (KURZ, LANG) VALUES (N'fm', N'Festmeter')")
        Dim listed As String = ""
        Dim shown = InTable(Of CalneRio.F_A_T_WAREN_GR)("TABELLE", 55, ' the goods groups, their unit picked from the units of measure
                            Sub(d)
                                Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                m("uctNummer").Value = "10"
                                m("uctLang").Value = "Rundholz"
                                ' Picks the unit by ID "1", the seeded "fm".
                                m("uchWarenEinh").ValueFillByID("1")
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                ' The grid's joined column must show the unit's short name for row
                                ' 0, not its ID.
                                listed = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(d, "gvGruppe").GetRowCellValue(0, "T_ME_KURZ").ToString
                            End Sub)
        Assert.Equal("", shown)
        Assert.Equal("fm", listed)
        ' The group is stored with number 10 and unit ID 1.
        Assert.Equal({"10 1"}, DorlaVex.C_Data.Table("SELECT NUMMER, ID_T_ME FROM T_WAREN_GR").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)).ToArray())
    End Sub

    <Fact>
    Public Sub AddressCategory_SavedFromItsTableRow_IsListed()
        Dim listed As Integer
        Dim shown = InTable(Of CalneRio.F_A_T_KAT_ADRESSE)("TABELLE", 8, ' the address categories, a form over its own repository
                            Sub(d)
                                Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                m("uctTabelleNummer").Value = "7"
                                m("uctTabelleKurz").Value = "SAEGE"
                                m("uctTabelleLang").Value = "Sägewerke"
                                m("uctTyp").Value = "SW"
                                m("ucnAdrNrVon").Value = "70000"
                                m("ucnAdrNrBis").Value = "79999"
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                listed = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(d, "gvData").DataRowCount
                            End Sub)
        Assert.Equal("", shown)
        Assert.Equal(1, listed)
        ' The whole row is joined with spaces, so every field the form filled must arrive in its
        ' own column.
        Assert.Equal({"7 SAEGE Sägewerke SW 70000 79999"}, DorlaVex.C_Data.Table("SELECT NUMMER, KURZ, LANG, TYP, ADR_NUMMER_VON, ADR_NUMMER_BIS FROM T_KAT_ADRESS").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray())
    End Sub

    <Fact>
    Public Sub VatRate_NewAfterARateWithACountry_IsSavedWithoutTheCountry()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_INTER, KURZ_NATIO, LANG) VALUES (N'AT', N'A', N'Österreich')")
        ' A rate carrying a country and a tax code; the form opens with it focused, so a new row
        ' must not take over those values.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_MWST (KURZ, LANG, PROZENT, ID_T_NATIONEN, STEUERCODE) VALUES (N'AT20', N'Österreich 20 %', 20, (SELECT ID FROM T_NATIONEN WHERE KURZ_INTER = N'AT'), N'S20')")
        Dim shown = InTable(Of CalneRio.F_A_T_MWST)("TABELLE", 35, ' the VAT rates, the Austrian one focused
                            Sub(d)
                                Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                m("uctKurz").Value = "DE19"
                                m("uctLang").Value = "Deutschland 19 %"
                                m("ucnProzent").Value = "19"
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                            End Sub)
        Assert.Equal("", shown)
        Dim saved = DorlaVex.C_Data.Table("SELECT ID_T_NATIONEN, STEUERCODE FROM T_MWST WHERE KURZ = N'DE19'").Rows
        Assert.Equal(1, saved.Count)
        ' Both columns must be NULL; on failure the message prints the values that were stored.
        Assert.True(IsDBNull(saved(0)("ID_T_NATIONEN")) AndAlso IsDBNull(saved(0)("STEUERCODE")), "country " & saved(0)("ID_T_NATIONEN").ToString & ", tax code " & saved(0)("STEUERCODE").ToString)
    End Sub

    <Fact>
    Public Sub CostGroup_SavedAsDefault_ClearsTheDefaultOfItsOwnTableOnly()
        ' Groups 1 and 2 belong to tables 1 and 2, and both are defaults.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KLR_GRUPPE (ID, NUMMER, LANG, ID_T_KLR_TABELLE, STANDART) VALUES (1, '1', N'Forstbetrieb', 1, 1), (2, '1', N'Material', 2, 1)")
        Dim shown = InTable(Of CalneRio.F_A_T_KLR_GRUPPE)("TABELLE_KLR", 5, ' the cost accounting groups, by table
                            Sub(d)
                                Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                m("uchKLRTable").ValueFillByID("1") ' the groups of the operation numbers, picked as the lookup reports it
                                ' The handler is invoked by reflection after the value is set, so
                                ' the form reacts to the picked table as it would to a user's
                                ' change.
                                GetType(CalneRio.F_A_T_KLR_GRUPPE).GetMethod("uchKLRTable_ValueChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, Nothing)
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                m("ucnNummer").Value = "2"
                                m("uctLang").Value = "Holzernte"
                                m("uccStandart").ValueChecked = True
                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                            End Sub)
        Assert.Equal("", shown)
        ' Expected: group 1 of table 1 loses its default (0), group 2 of table 2 keeps its default
        ' (1), and the new group, ID 3, is the default (1).
        Assert.Equal({"1 0", "2 1", "3 1"}, DorlaVex.C_Data.Table("SELECT ID, STANDART FROM T_KLR_GRUPPE ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & If(CBool(r(1)), 1, 0)).ToArray())
    End Sub

    <Fact>
    Public Sub CustomNodeEdit_SetInTheUsersForm_OpensTheGroupMenu()
        ' As the login sets them on an installation with a master password (the users form keeps passwords so).
        LanviVo.C_SharedData.DPAPIEnabled = True
        ' A fresh master password for each run.
        LanviVo.C_SharedData.DPAPIMasterPassword = "master-" & Guid.NewGuid().ToString("N")
        Dim menuItems As Integer
        ' The user has no password yet (the first login sets one): the save asks for it.
        Dim password As New Timer() With {.Interval = 200}
        AddHandler password.Tick, Sub()
                                      Dim p = Application.OpenForms.OfType(Of Global.ObneZo.F_LoginPassword)().FirstOrDefault()
                                      ' Does nothing until the dialog is shown.
                                      If p Is Nothing OrElse Not p.Visible Then Return
                                      ' Stopped first so the dialog is answered only once.
                                      password.Stop()
                                      AdrEditOfficeCalendarJobsTests.Field(Of Object)(p, "txtNewPassword").Value = "Fi$chte-Polter-2026"
                                      AdrEditOfficeCalendarJobsTests.Field(Of Object)(p, "txtNew2Password").Value = "Fi$chte-Polter-2026"
                                      ' BeginInvoke runs the OK click after this tick returns,
                                      ' from the dialog's own message handling.
                                      p.BeginInvoke(New Action(AddressOf AdrEditOfficeCalendarJobsTests.Field(Of Button)(p, "bOK").PerformClick))
                                  End Sub
        password.Start()
        Try
            Dim failure As New List(Of Exception)
            Dim failures = InMainWindow(Function(f)
                                            Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_BenutzerN)(
                                                Sub(d)
                                                    Try
                                                        AdrEditOfficeCalendarJobsTests.Click(d, "bbiBearbeiten")
                                                        ' Turns on the CUSTOM_NODE_EDIT property for user 1.
                                                        AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraEditors.CheckedListBoxControl)(d, "clbcProperty").Items("CUSTOM_NODE_EDIT").CheckState = CheckState.Checked
                                                        Dim mail = AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, "ucMailUser") ' the user's own mail account, which the form asks for
                                                        AdrEditOfficeCalendarJobsTests.Field(Of Object)(mail, "uctMailMailFrom").Value = "admin@forst.example"
                                                        AdrEditOfficeCalendarJobsTests.Field(Of Object)(mail, "uctMailUsername").Value = "admin"
                                                        AdrEditOfficeCalendarJobsTests.Field(Of Object)(mail, "uctMailPassword").Value = "Mail-2026"
                                                        AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                                    Catch
                                                        ' Cancels and then rethrows, so the failure reaches
                                                        ' the failure list instead of leaving the form open.
                                                        AdrEditOfficeCalendarJobsTests.Click(d, "bbiAbbrechen") ' else the form, still editing, stays open
                                                        Throw
                                                    End Try
                                                End Sub, failure)
                                            Try
                                                Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "PERSRECHTE", 1, False) ' the user ADMIN, as Bearbeiten opens it
                                            Finally
                                                tm.Dispose()
                                            End Try
                                            ' Reloads the settings so the main window reads the
                                            ' newly saved property.
                                            LanreTo.C_AppSettings.LoadSettings(False) ' as the next start reads the user's settings
                                            ' The user's right-click on the first group's header.
                                            Dim nbc = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraNavBar.NavBarControl)(f, "nbc")
                                            Dim menu = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.PopupMenu)(f, "pmNode")
                                            Dim mouse = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                            ' OnMouseDown is protected on Control, so it is called
                                            ' by reflection with a right click at (5, 5).
                                            mouse.Invoke(nbc, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                                            ' The menu must have items after the click, which the
                                            ' final assertion checks.
                                            menuItems = menu.ItemLinks.Count
                                            Return New List(Of String)
                                        End Function)
            Assert.Empty(failures)
            Assert.Empty(failure)
        Finally
            ' In a Finally so the shared DPAPI settings are reset for other tests even when an
            ' assertion fails.
            password.Dispose()
            LanviVo.C_SharedData.DPAPIEnabled = False
            LanviVo.C_SharedData.DPAPIMasterPassword = Nothing
        End Try
        ' The property must be stored in USERS for user 1.
        Assert.True(CBool(DorlaVex.C_Data.Table("SELECT CUSTOM_NODE_EDIT FROM USERS WHERE ID = 1").Rows(0)(0)))
        Assert.True(menuItems > 0)
    End Sub

End Class
