' Integration tests for the crew schedule form, its data class and a monthly worker report,
' followed by a second class that drives configuration forms through the main window. Each test
' inserts its own rows, opens the form through the tree-view node handlers, and reaches private
' controls by reflection through M and Click. InDialog polls with a UI timer for the modal form,
' runs the steps on it and closes it, then rethrows any failure once the open call has returned.
' The constructor points the shared connection, language, user, ACL and ini file at the test
' folder; Dispose restores the ini path.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Planning jobs: the crew schedule, opened as the main window opens it, on rows the tests make, on a
''' fresh stand-in database.
''' </summary>
Public Class PlanCrewScheduleJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the shared ini path
    ''' before New overwrites it, and Dispose can put it back for later test classes.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        ' The prefix goes to the base class, which supplies the _connStr and _dir used below.
        MyBase.New("plan-jobs2-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        ' A minimal configuration file with an empty appSettings section is written first, so
        ' IniXmlConfigOpen opens a valid file and every setting read during the test starts out
        ' unset.
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        ' The report library's shared connection is closed before MyBase.Dispose, while the
        ' database it points at still exists.
        ObtaTro.C_RepSharedData.CloseSqlConnection()
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Looks a member up by name, public or not: a property if one exists, otherwise a field. A
    ''' name that is neither makes GetField return Nothing and the call fail. Callers use the Object
    ''' result late-bound, as in M(f, name).Value.
    ''' </summary>
    Private Shared Function M(o As Object, n As String) As Object
        Dim ty = o.GetType(), fl = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = ty.GetProperty(n, fl)
        Return If(p IsNot Nothing, p.GetValue(o), ty.GetField(n, fl).GetValue(o))
    End Function

    Private Shared Function Invoke(o As Object, n As String, ParamArray a() As Object) As Object
        ' Only non-public instance methods are found; a name with several overloads would make
        ' GetMethod throw instead of choosing one.
        Return o.GetType().GetMethod(n, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(o, a)
    End Function

    Private Shared Sub Click(o As Object, n As String)
        ' The member must be a DevExpress bar item; PerformClick raises its click as a user's
        ' click would, including any handlers that save or switch modes.
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    Private Shared Sub Sql(ParamArray s() As String)
        ' Statements run in the given order, so later inserts can rely on the identity values,
        ' starting at 1, of earlier ones.
        For Each x In s
            DorlaVex.C_Data.ExecuteSQL(x)
        Next
    End Sub

    ''' <summary>pOpen shows a dialog of type T (as the main window does); pSteps runs on it once it is shown, then it is closed.</summary>
    Private Sub InDialog(Of T As Form)(pOpen As Action, pSteps As Action(Of T))
        ' An exception thrown inside the timer tick would surface in the dialog's message loop; it
        ' is kept here and rethrown after pOpen returns.
        Dim failure As Exception = Nothing
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the modal loop
        ' that pOpen starts.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Ticks before a visible T exists do nothing; once one
                                       ' shows, the first visible instance is used.
                                       Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                       If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                       ' The timer is stopped before the steps so that message
                                       ' boxes or nested loops they open cannot re-enter this
                                       ' handler.
                                       timer.Stop()
                                       Try
                                           pSteps(f)
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                       ' The dialog is closed even after a failure, so pOpen
                                       ' returns and the test does not hang.
                                       f.Close()
                                   End Sub
            timer.Start()
            pOpen()
        End Using
        ' The wrapped exception also carries the messages shown so far, for diagnosis.
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    ''' <summary>The grid of the worker's board (the first of the accordion).</summary>
    Private Shared Function BoardGrid(f As Global.ObneZo.F_Terminplan) As DevExpress.XtraGrid.GridControl
        ' The accordion's first element must hold exactly one week-plan control; Single throws if
        ' there are none or several.
        Dim ac = DirectCast(M(f, "acData"), DevExpress.XtraBars.Navigation.AccordionControl)
        Return DirectCast(M(ac.Elements(0).ContentContainer.Controls.OfType(Of Global.ObneZo.ucTerminWeekPlan)().Single(), "gcPlan"), DevExpress.XtraGrid.GridControl)
    End Function

    ''' <summary>The plan items of the worker's board.</summary>
    Private Shared Function Board(f As Global.ObneZo.F_Terminplan) As List(Of Global.ObneZo.PlanItem)
        ' The grid's data source must be a BindingList of plan items; ToList takes a snapshot, so
        ' later changes on the board do not alter the list the caller holds.
        Return DirectCast(BoardGrid(f).DataSource, System.ComponentModel.BindingList(Of Global.ObneZo.PlanItem)).ToList()
    End Function

    ''' <summary>The order pIdAuftrag dragged from the orders list and dropped on the worker's board, in the middle of the
    ''' day column pDay (0 to 4) of its week.</summary>
    Private Shared Sub DropOrder(f As Global.ObneZo.F_Terminplan, pIdAuftrag As Integer, pDay As Integer)
        Dim grid = BoardGrid(f)
        ' X is Width*(2*pDay+1)\10, the middle of one of five equal columns: with a width of 500
        ' and pDay 1 it is 500*3\10 = 150, inside the second column 100 to 200. DragEventArgs
        ' wants screen coordinates, hence PointToScreen.
        Dim at = grid.PointToScreen(New Drawing.Point(grid.ClientSize.Width * (2 * pDay + 1) \ 10, grid.ClientSize.Height \ 2))
        ' The data object carries the integer order ID; key state 1 is the left mouse button, Copy
        ' is the allowed effect and the effect starts as None.
        Dim e As New DragEventArgs(New DataObject(pIdAuftrag), 1, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.None)
        ' The protected drag handlers are reached by reflection. Checking that OnDragOver set the
        ' effect to Copy proves the board accepts the drop at that point before the drop is
        ' performed.
        GetType(Control).GetMethod("OnDragOver", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {e})
        Assert.Equal(DragDropEffects.Copy, e.Effect)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {e})
    End Sub

    <Fact>
    Public Sub F_Terminplan_AnOrderPlannedForAWorker_Saved_Listed_ThenCopiedToAnotherDay()
        ' Monday of the current week: DayOfWeek counts Sunday as 0, so (d+6) Mod 7 gives the days
        ' to step back, e.g. Sunday 6, Wednesday 2, Monday 0.
        Dim monday = Today.AddDays(-((Today.DayOfWeek + 6) Mod 7))
        ' One worker (address ID 1) with a wage group row and one order (ID 1, number A-1); both
        ' are needed for the board and the orders list.
        Sql("INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0)",
            "INSERT INTO ADR_ARB_LOHN_LOHNGRUPPE (ID_ADR, DATUM_VON) VALUES (1, '2020-01-01')",
            "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-1', N'Pflege')")
        ' The tools node TERMINPLAN: the week's five days (their remarks) loaded, the worker's board empty, the order offered.
        InDialog(Of Global.ObneZo.F_Terminplan)(
            Sub() Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(Nothing, "TERMINPLAN", False),
            Sub(f)
                ' One remark item per working day, five in all, is loaded before anything is
                ' planned.
                Assert.Equal(5, DirectCast(M(f, "dtPlanItems"), List(Of Global.ObneZo.PlanItem)).Where(Function(p) p.Typ = Global.ObneZo.PlanItemTyp.BemerkungDay).Count())
                Assert.Empty(Board(f))
                Assert.Equal("A-1", DirectCast(M(f, "dtAuftrag"), List(Of Global.ObneZo.PlanItem)).Single().Caption)
                ' The order dropped on the worker's Tuesday and a remark for the week, saved.
                Click(f, "bbiBearbeiten")
                ' Order 1 is dropped on day index 1, the Tuesday of the shown week, after edit
                ' mode is turned on.
                DropOrder(f, 1, 1)
                M(f, "ucrBemerkungWeek").Value = "Sturmholz zuerst"
                Click(f, "bbiSpeichern")
                Dim planned = Board(f).Single(Function(p) p.Typ = Global.ObneZo.PlanItemTyp.Auftrag)
                ' Caption and date are joined into one string, so a mismatch shows both at once.
                Assert.Equal("A-1|" & monday.AddDays(1).ToShortDateString(), planned.Caption & "|" & planned.DatumPlan.Value.ToShortDateString())
                ' Moved to Thursday on the board: the form asks, its first answer keeps the entry and plans a copy there.
                Click(f, "bbiBearbeiten")
                ' The date is changed on the item directly, then the change handler is called with
                ' the old and new dates as the grid's edit would call it; True means the change is
                ' taken.
                planned.DatumPlan = monday.AddDays(3)
                Assert.True(CBool(Invoke(f, "HandleTerminPlanChanged", planned, monday.AddDays(1), monday.AddDays(3))))
                Click(f, "bbiSpeichern")
                ' Two order items now: the entry kept on Tuesday and the copy planned on Thursday.
                Assert.Equal(2, Board(f).Where(Function(p) p.Typ = Global.ObneZo.PlanItemTyp.Auftrag).Count())
            End Sub)
        ' Exactly one remark row is stored for ACL 1, and its BEMERKUNG holds the week's text.
        Assert.Equal("Sturmholz zuerst", DorlaVex.C_Data.Table("SELECT BEMERKUNG FROM TERMIN_PLAN_BEM WHERE ID_ACL = 1").Rows.Cast(Of DataRow)().Single()(0))
        Dim rows = DorlaVex.C_Data.Table("SELECT ID_ADR, ID_AUFTRAG_KOPF, DATUM_PLAN FROM TERMIN_PLAN ORDER BY DATUM_PLAN").Rows.Cast(Of DataRow)()
        ' Rows sorted by plan date: worker 1 and order 1 on Tuesday, then on Thursday.
        Assert.Equal({"1|1|" & monday.AddDays(1).ToShortDateString(), "1|1|" & monday.AddDays(3).ToShortDateString()},
                     rows.Select(Function(r) r(0) & "|" & r(1) & "|" & CDate(r(2)).ToShortDateString()))
    End Sub

    <Fact>
    Public Sub C_TerminPlan_TheWeeksDayRemarks_OnlyTheUsersAclsRemarks()
        Dim monday = Today.AddDays(-((Today.DayOfWeek + 6) Mod 7))
        ' Monday as first day and FirstFourDays give the ISO 8601 week number, matching how the
        ' rows are keyed by year and week.
        Dim woche = DatePart(DateInterval.WeekOfYear, monday, FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
        ' The same year and week get a remark for ACL 1 and one for ACL 2, each in its first day
        ' column.
        For Each acl In {1, 2}
            Sql($"INSERT INTO TERMIN_PLAN_BEM (ID_ACL, JAHR, WOCHE, BEMERKUNG1) VALUES ({acl}, {monday.Year}, {woche}, N'Montag {acl}')")
        Next
        Dim bem = Global.ObneZo.C_TerminPlan.getDS_PlanAll(monday).Rows.Cast(Of DataRow)().Where(Function(r) r("TYP").ToString() = "BEM").ToList()
        ' Five remark rows come back, one per working day, even though only one day column was
        ' filled and ACL 2 also had a row.
        Assert.Equal(5, bem.Count)
        ' The row with ID -1 carries ACL 1's text; ACL 2's text does not appear.
        Assert.Equal("Montag 1", bem.Single(Function(r) CInt(r("ID")) = -1)("BEMERKUNG"))
    End Sub

    <Fact>
    Public Sub R_LohnMitarbeiterMonth_TheWorkersDaysAllowancesHolidayCreditAndBalance()
        ' One worker and one order; a unit and an article using it; on the same day 7.5 hours plus
        ' one entry for that article; a holiday credit of 200; target hours of 176 for month 3.
        Sql("INSERT INTO ADR (KURZ, NUMMER, NAME, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0)",
            "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-1', N'Pflege')",
            "INSERT INTO T_ME (KURZ, LANG) VALUES (N'Tg', N'Tag')",
            "INSERT INTO WARENKATALOG (KURZ, ID_T_ME) VALUES (N'Schmutzzulage', 1)",
            "INSERT INTO ZEIT_ERFASSUNG (ID_ADR_ARB, ID_AUFTRAG_KOPF, DATUM_BUCHUNG, MENGE) VALUES (1, 1, '2026-03-03', 7.5)",
            "INSERT INTO ZEIT_ERFASSUNG (ID_ADR_ARB, ID_AUFTRAG_KOPF, ID_WARENKATALOG, DATUM_BUCHUNG, MENGE) VALUES (1, 1, 1, '2026-03-03', 1)",
            "INSERT INTO ADR_ARB_LOHN_FERIENGUT (ID_ADR, DATUM_FERIEN, GUTHABEN, BEMERKUNG) VALUES (1, '2026-01-01', 200, N'Jahresguthaben')",
            "INSERT INTO SOLLSTUNDEN_KOPF (JAHR) VALUES (N'2026')",
            "INSERT INTO SOLLSTUNDEN (ID_SOLLSTUNDEN_KOPF, MONAT, STUNDEN) VALUES (1, N'3', N'176')")
        ' As the ribbon's report ARBEIT02 (monthly report) prints it for March 2026, the month not closed.
        Dim file As String = Path.Combine(_dir, "monat.txt")
        ' The report is exported as plain text into the test folder, so its content can be
        ' searched.
        CylaRa.C_Reports.Get_R_LohnMitarbeiterMonth("", "1", New Date(2026, 3, 1), New Date(2026, 3, 31), False).ExportToText(file)
        Dim text = IO.File.ReadAllText(file)
        ' The balance checked is 7.5 worked hours minus 176 target hours, -168.5. Decimals use
        ' ToString with the thread's current culture, so the expected text follows the same
        ' separator setting as the culture.
        For Each s In {"A-1", "Pflege", 7.5D.ToString(), "Schmutzzulage", "Jahresguthaben", "200", "176", (-168.5D).ToString()}
            ' The whole report text goes into the failure message.
            Assert.True(text.Contains(s), s & " not in: " & text)
        Next
    End Sub

End Class

''' <summary>Saves whose SQL is a MERGE, through the forms as the main window opens them, behind the licence check.</summary>
Public Class AppConfigJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("app-config-")
    End Sub

    <Fact>
    Public Sub F_Bririvo_AppConfig_AModelsSwitchChanged_Saved_ReadBackAfterReopening()
        ' Model 1 with the config relation, its header (TO_NEU 1, TO_EDIT 0), one field and one
        ' detail row linking header 1 to field 1.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, RELATION, MODEL) VALUES (N'Fahrer', N'BRIRIVO_APP_CONFIG', N'')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO JALVEVIA_APP_KONFIG_KOPF (ID_MODELS, TO_NEU, TO_EDIT) VALUES (1, 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_JALVEVIA_FELDER (FELD_NAME, LANG, TYP) VALUES (N'NUMMER', N'Auftragsnummer', N'TO')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO JALVEVIA_APP_KONFIG (ID_JALVEVIA_APP_KONFIG_KOPF, ID_T_JALVEVIA_FELDER, ROWNUMBER_DETAIL, ZEILENUMBRUCH_DETAIL, IST_FILTER) VALUES (1, 1, 1, 0, 0)")
        ' The model chosen, edit mode on, pChange done, edit mode off: the form asks to save and is answered Yes.
        Dim edit = Sub(f As Global.ObneZo.F_Main_Ribb, pChange As Action(Of Global.ObneZo.F_Bririvo_AppConfig))
                       Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "BRIRIVO_APP_CONFIG", False)
                       Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_Bririvo_AppConfig).Single
                       Dim models = CType(LogistikJobsTests.M(c, "bsiModelle"), DevExpress.XtraBars.BarSubItem)
                       models.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single(Function(l) l.Item.Caption = "Fahrer").Item.PerformClick()
                       Dim toggle = CType(LogistikJobsTests.M(c, "btsiEdit"), DevExpress.XtraBars.BarToggleSwitchItem)
                       toggle.PerformClick()
                       pChange(c)
                       toggle.PerformClick()
                       If toggle.Checked Then toggle.Checked = False
                       c.Close()
                   End Sub
        ' The function returns an empty list; any failures in the returned list come from
        ' InMainWindow.
        Dim failures = InMainWindow(Function(f)
                                        edit(f, Sub(c) LogistikJobsTests.M(c, "uccToEdit").ValueChecked = True)
                                        ' Reopened: the switch as saved, the detail field kept.
                                        edit(f, Sub(c)
                                                    ' A second run of the same sequence reads the saved
                                                    ' switch back after reopening.
                                                    Assert.True(LogistikJobsTests.M(c, "uccToEdit").ValueChecked)
                                                    ' The detail grid's table shows the field's long
                                                    ' caption, and only that one field.
                                                    Dim fields = CType(LogistikJobsTests.M(LogistikJobsTests.M(c, "ucTODetail"), "gcField").DataSource, DataTable)
                                                    Assert.Equal({"Auftragsnummer"}, fields.Rows.Cast(Of DataRow).Select(Function(r) r("BEZEICHNUNG").ToString))
                                                    ' An article query that does not run: refused with its message.
                                                    LogistikJobsTests.M(c, "meSQLArtikel").Text = "SELECT FROM"
                                                End Sub)
                                        Return New List(Of String)
                                    End Function)
        Dim shown = Messages()
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & shown)
        Assert.Contains("Invalid SQL", shown)
        ' TO_EDIT is still true, as saved in the first pass; the refused second save does not undo
        ' it.
        Assert.True(CBool(DorlaVex.C_Data.Table("SELECT TO_EDIT FROM JALVEVIA_APP_KONFIG_KOPF WHERE ID_MODELS = 1").Rows(0)(0)))
        ' Saving again leaves the single detail row alone instead of adding a copy.
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM JALVEVIA_APP_KONFIG WHERE ID_JALVEVIA_APP_KONFIG_KOPF = 1").Rows.Count)
    End Sub
    ''' <summary>
    ''' No header or detail rows exist here, so the save must create the header; reading row 0 below
    ''' fails if it did not.
    ''' </summary>
    <Fact>
    Public Sub F_Bririvo_AppConfig_AModelWithoutConfigurationOrFields_Saved()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, RELATION, MODEL) VALUES (N'Fahrer', N'BRIRIVO_APP_CONFIG', N'')")
        ' The model chosen, edit mode on, a switch changed, edit mode off: the form asks to save and is answered Yes.
        Dim failures = InMainWindow(Function(f)
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "BRIRIVO_APP_CONFIG", False)
                                        Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_Bririvo_AppConfig).Single
                                        Dim models = CType(LogistikJobsTests.M(c, "bsiModelle"), DevExpress.XtraBars.BarSubItem)
                                        models.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single(Function(l) l.Item.Caption = "Fahrer").Item.PerformClick()
                                        Dim toggle = CType(LogistikJobsTests.M(c, "btsiEdit"), DevExpress.XtraBars.BarToggleSwitchItem)
                                        toggle.PerformClick()
                                        LogistikJobsTests.M(c, "uccToEdit").ValueChecked = True
                                        toggle.PerformClick()
                                        If toggle.Checked Then toggle.Checked = False
                                        c.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
        Assert.True(CBool(DorlaVex.C_Data.Table("SELECT TO_EDIT FROM JALVEVIA_APP_KONFIG_KOPF WHERE ID_MODELS = 1").Rows(0)(0)))
    End Sub
    <Fact>
    Public Sub F_KLR_SollStunden_TheDayGridSaved_OnlyItsYearsDaysChange()
        ' Two years' target hours, each with 8 hours on 2 January.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO SOLLSTUNDEN_KOPF (JAHR, ID_ACL) VALUES (N'2026', 1), (N'2025', 1)")
        ' Two header rows for ACL 1 (IDs 1 and 2), each with 8 hours on month 1, day 2.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO SOLLSTUNDEN (ID_SOLLSTUNDEN_KOPF, MONAT, TAG, STUNDEN) VALUES (1, 1, 2, 8), (2, 1, 2, 8)")
        ' The timer's exception is kept and asserted with the failures, since it is raised inside
        ' the message loop.
        Dim failure As Exception = Nothing
        Dim failures = InMainWindow(Function(f)
                                        Using timer As New Timer With {.Interval = 100}
                                            AddHandler timer.Tick, Sub()
                                                                       ' Takes the first form of the type, visible or not,
                                                                       ' then waits until it is visible.
                                                                       Dim c = Application.OpenForms.OfType(Of CalneRio.F_KLR_SollStunden).FirstOrDefault
                                                                       If c Is Nothing OrElse Not c.Visible Then Exit Sub
                                                                       timer.Stop()
                                                                       Try
                                                                           ' The day grid's page, edit, 2 January emptied, 7.5 hours on 5 January, saved.
                                                                           Dim tabs = CType(LogistikJobsTests.M(c, "xtcMain"), DevExpress.XtraTab.XtraTabControl)
                                                                           tabs.SelectedTabPage = CType(LogistikJobsTests.M(c, "xtpStunden"), DevExpress.XtraTab.XtraTabPage)
                                                                           LogistikJobsTests.M(c, "bbiBearbeiten").PerformClick()
                                                                           Dim days = CType(CType(LogistikJobsTests.M(c, "gcStunden"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
                                                                           ' Day 2 is emptied with DBNull and day 5 gets 7.5 in
                                                                           ' the first hour column of the day grid.
                                                                           days.Select("TAG_NR = 2")(0)("TAG_STUNDEN_1") = DBNull.Value
                                                                           days.Select("TAG_NR = 5")(0)("TAG_STUNDEN_1") = 7.5D
                                                                           LogistikJobsTests.M(c, "bbiSpeichern").PerformClick()
                                                                       Catch ex As Exception
                                                                           failure = ex
                                                                       End Try
                                                                       c.Close()
                                                                   End Sub
                                            timer.Start()
                                            ' Opens header 1 for editing; the timer handles the
                                            ' form once it is visible.
                                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "SOLLSTUNDEN", 1, False)
                                        End Using
                                        Return New List(Of String)
                                    End Function)
        Dim shown = Messages()
        Assert.True(failures.Count = 0 AndAlso failure Is Nothing, String.Join(Environment.NewLine, failures) & failure?.ToString & " messages: " & shown)
        Dim rows = DorlaVex.C_Data.Table("SELECT ID_SOLLSTUNDEN_KOPF, MONAT, TAG, STUNDEN FROM SOLLSTUNDEN ORDER BY ID_SOLLSTUNDEN_KOPF, TAG")
        ' Header 2 keeps its day 2 row; header 1 loses its day 2 row and gains day 5 with 7.5.
        ' Both sides are sorted, so row order does not matter.
        Assert.Equal({"2 1 2 8", "1 1 5 7.5"}.OrderBy(Function(x) x), rows.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).OrderBy(Function(x) x))
    End Sub
    <Fact>
    Public Sub F_OBRINO_AppConfig_AUserAssigned_Saved_ASecondOfTheSameNameRefused()
        ' User 1 gets an app user name.
        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET APP_USERNAME = N'forst1' WHERE ID = 1")
        Dim failures = InMainWindow(Function(f)
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "OBRINO_APP_CONFIG", False)
                                        Dim c = Application.OpenForms.OfType(Of Global.ObneZo.F_OBRINO_AppConfig).Single
                                        ' New, named, the app user checked, saved; then a second of the same name.
                                        For Each n In {"Revier Nord", "Revier Nord"}
                                            LogistikJobsTests.M(c, "bbiNeu").PerformClick()
                                            LogistikJobsTests.M(c, "uctName").Value = n
                                            Dim users = CType(LogistikJobsTests.M(c, "gvUsers"), DevExpress.XtraGrid.Views.Grid.GridView)
                                            ' LocateByValue turns user ID 1 into a row handle, and
                                            ' that row's CHCK cell is clicked.
                                            LogistikJobsTests.ClickCell(users, users.LocateByValue("ID", 1), "CHCK")
                                            LogistikJobsTests.M(c, "bbiSpeichern").PerformClick()
                                        Next
                                        c.Close()
                                        c.Dispose() ' its close asks to save the refused entry, saves it again in vain and stays open
                                        Return New List(Of String)
                                    End Function)
        Dim shown = Messages()
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & shown)
        ' The refused duplicate leaves FE-SD-01 among the messages.
        Assert.Contains("FE-SD-01", shown)
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM OBRINO_APP_KONFIG").Rows.Count)
        ' Exactly one configuration remains, and its user link joins configuration 1 and user 1.
        Assert.Equal("1 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_OBRINO_APP_KONFIG, ID_USERS FROM OBRINO_APP_KONFIG_USERS").Rows(0).ItemArray))
    End Sub
End Class
