' Drives the measure and EUDR forms end to end. Each test seeds rows with SQL, opens a form
' through the main tree view's edit call and works its controls inside InForm. It then checks the
' data bound to a grid or the tables the form saved. InForm owns the message loop: one timer
' closes the program's own message boxes and records their text, and another waits for the
' requested form to show, runs the steps on it and closes it. Kinds lines up with the measure ids
' 1 to 5 that FiveMeasures inserts, so the loop tests read it at id minus one.
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' EUDR and measures: the EUDR statement's timber-entries page and the measure's other pages, opened as
''' the main window opens them, behind the licence check, on rows the tests make, on a fresh stand-in database.
''' </summary>
Public Class FbwMeasurePageJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("fbw-jobs3-")
        ' RunClassConstructor makes sure ZenroRaTests' shared constructor has run before any form
        ' code here runs; if it already ran, the call does nothing.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
    End Sub

    ''' <summary>
    ''' Statements run one at a time in the order given. Later statements therefore rely on the
    ''' identity values the earlier ones produced, such as HAB_KOPF ids 1 and 2 used by
    ''' HAB_KOPF_DEF; the tests assume fresh tables that number rows from 1.
    ''' </summary>
    Private Shared Sub Sql(ParamArray s() As String)
        For Each x In s
            DorlaVex.C_Data.ExecuteSQL(x)
        Next
    End Sub

    ''' <summary>pOpen opens a form of type T (as the main window does); pSteps runs on it once it is shown, then it is closed.
    ''' A box of the program's own (ucMssgBox) is answered with OK as a user does, and fails the test.</summary>
    Private Sub InForm(Of T As Form)(pOpen As Action, pSteps As Action(Of T))
        ' failure keeps the first exception raised by the steps or by closing the form. returned
        ' turns True only once pOpen has come back, which tells the tick whether InForm itself
        ' started the message loop that it must end.
        Dim boxes As New List(Of String), failure As Exception = Nothing, returned As Boolean
        ' Both are Windows Forms timers, so they tick only while some loop pumps messages on this
        ' thread: a modal dialog opened by pOpen or a click, or the Application.Run below.
        Dim box As New Timer With {.Interval = 150}, timer As New Timer With {.Interval = 150}
        AddHandler box.Tick, Sub()
                                 ' ToList takes a snapshot first, because closing a box removes it
                                 ' from OpenForms while the loop would still be walking it; hidden
                                 ' boxes are skipped.
                                 For Each b In Application.OpenForms.OfType(Of ObraBex.MsgBoxForm)().Where(Function(o) o.Visible).ToList()
                                     ' Any text recorded here fails the test at Assert.Empty, even
                                     ' when the steps themselves passed.
                                     boxes.Add(LogistikJobsTests.M(b, "LabelControl1").Text)
                                     b.Close()
                                 Next
                             End Sub
        AddHandler timer.Tick, Sub()
                                   ' Only a visible form counts, so a form of type T that is still
                                   ' being built and not yet shown is left alone until a later
                                   ' tick.
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                   If f Is Nothing Then Exit Sub
                                   ' The timer stops before the steps run, because the steps may
                                   ' open modal pickers that pump messages and would otherwise
                                   ' re-enter this handler for the same form.
                                   timer.Stop()
                                   Try
                                       ' The exception is stored rather than let through, since an
                                       ' exception from a tick would surface in the message loop
                                       ' instead of the test.
                                       pSteps(f)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   ' The form is still closed after a failed step so the loop can
                                   ' end; a close error is kept only when the steps succeeded, so
                                   ' the first cause is the one reported.
                                   Try
                                       f.Close()
                                   Catch ex As Exception
                                       If failure Is Nothing Then failure = ex
                                   End Try
                                   ' If Close left the form visible, for example because a closing
                                   ' handler cancelled, Dispose removes it so that no loop waits
                                   ' on it.
                                   If f.Visible Then f.Dispose()
                                   ' When pOpen showed the form modally it has not returned yet,
                                   ' and closing the form ends that modal loop by itself. Only
                                   ' when pOpen came back and Application.Run was started does
                                   ' ExitThread need to end the loop.
                                   If returned Then Application.ExitThread()
                               End Sub
        ' Both timers start before pOpen, because pOpen may block inside a modal loop that only
        ' these ticks can finish.
        box.Start()
        timer.Start()
        Try
            pOpen()
            returned = True
            ' A form still open after pOpen returned was shown modelessly, so Application.Run
            ' pumps messages until the tick calls ExitThread. If it is already gone there is
            ' nothing to wait for.
            If Application.OpenForms.OfType(Of T)().Any() Then Application.Run()
        Finally
            ' The timers are disposed even when pOpen throws, so none can tick into a later test.
            box.Dispose()
            timer.Dispose()
        End Try
        ' An exception caught inside the form is rethrown here on the test's own path, with the
        ' original kept as the inner exception.
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub F_EUDR_TimberEntriesPage_ListsTheStatementsEntries()
        ' Two lists carry 12.5 and 7.5, but only HAB 2 is linked to statement 1 in HAB_EUDR_KOPF.
        ' The page must therefore show one row, and HAB 1 must not appear.
        Sql("INSERT INTO EUDR_KOPF (NAME, ID_T_OPERATOR_TYPE, ID_ACL, ID_ACL_ORG) VALUES (N'EUDR-2026-3', 1, 1, 1)",
            "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Schlag 1', 1), (N'Schlag 2', 1)",
            "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1), (2)",
            "INSERT INTO HAB (ID_HAB_KOPF, KUBATUR) VALUES (1, 12.5), (2, 7.5)",
            "INSERT INTO HAB_EUDR_KOPF (ID_EUDR_KOPF, ID_HAB) VALUES (1, 2)")
        InForm(Of CalneRio.F_EUDR)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "EUDR", 1, False),
                                   Sub(f)
                                       Dim t = CType(LogistikJobsTests.M(LogistikJobsTests.M(f, "ucDataHab"), "gcData").DataSource, DataTable)
                                       Assert.True(1 = t.Rows.Count, Messages())
                                       ' The row's first column must hold 2, the id of the one
                                       ' linked HAB row.
                                       Assert.Equal(2, CInt(t.Rows(0)(0)))
                                   End Sub)
    End Sub

    ''' <summary>Measures of five kinds (harvest, planting, bark beetle, care, other), made by the test; their ids 1 to 5. Each kind:
    ''' its node, its plan's mass field and table, its execution's effort field and table.</summary>
    Private Shared ReadOnly Kinds As String()() = {
        New String() {"OBRINO_HOLZEINSCHLAG", "ucnHeMasseSoll", "OBRINO_PLAN_HOLZEINSCHLAG", "ucnHeAufwandIst", "OBRINO_VOLLZUG_HOLZEINSCHLAG"},
        New String() {"OBRINO_PFLANZUNG", "ucnPflanzMasseSoll", "OBRINO_PLAN_PFLANZUNG", "ucnPflanzAufwandIst", "OBRINO_VOLLZUG_PFLANZUNG"},
        New String() {"OBRINO_KAEFER", "ucnKaferMasseSoll", "OBRINO_PLAN_KAEFER", "ucnKaferAufwandIst", "OBRINO_VOLLZUG_KAEFER"},
        New String() {"OBRINO_PFLEGE", "", "", "ucnPflegeAufwandIst", "OBRINO_VOLLZUG_PFLEGE"},
        New String() {"OBRINO_SONSTIGES", "", "", "ucnSonstAufwandIst", "OBRINO_VOLLZUG_SONSTIGE"}}

    ''' <summary>
    ''' Each measure type sets exactly one IST_ flag, and OBRINO_KOPF row i points to type i. Ids 1
    ''' to 5 thus match the order of Kinds: harvest, planting, beetle, care, other.
    ''' </summary>
    Private Shared Sub FiveMeasures()
        Sql("INSERT INTO T_OBRINO_MASSNAHMEN (KURZ, LANG, IST_HOLZEINSCHLAG, IST_PFLANZUNG, IST_KAEFER, IST_PFLEGE, IST_SONSTIGES) VALUES " &
            "(N'HE', N'Holzeinschlag', 1, 0, 0, 0, 0), (N'PZ', N'Pflanzung', 0, 1, 0, 0, 0), (N'KF', N'Käferbekämpfung', 0, 0, 1, 0, 0), " &
            "(N'JP', N'Jungbestandspflege', 0, 0, 0, 1, 0), (N'ZB', N'Zaunbau', 0, 0, 0, 0, 1)",
            "INSERT INTO OBRINO_KOPF (NAME, ID_T_OBRINO_MASSNAHMEN, ID_ACL, ID_ACL_ORG, DATUM) VALUES (N'HE-Nord', 1, 1, 1, GETDATE()), " &
            "(N'PZ-Nord', 2, 1, 1, GETDATE()), (N'KF-Nord', 3, 1, 1, GETDATE()), (N'JP-Nord', 4, 1, 1, GETDATE()), (N'ZB-Ost', 5, 1, 1, GETDATE())")
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_PlanPage_HarvestPlantingAndBeetlePlansSaved()
        FiveMeasures()
        ' Only the first three kinds have a plan mass field and table; care and other carry empty
        ' strings there.
        For i = 1 To 3
            Dim k = Kinds(i - 1)
            InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, k(0), i, False),
                                                      Sub(f)
                                                          ' The steps follow a user's order: choose the plan
                                                          ' tab, switch to editing, set the value, save.
                                                          LogistikJobsTests.M(f, "xtcOBRINO").SelectedTabPage = LogistikJobsTests.M(f, "xtpPlan")
                                                          LogistikJobsTests.Click(f, "bbiBearbeiten")
                                                          ' The mass entered is 10 + i: 11 for harvest, 12 for
                                                          ' planting, 13 for beetle.
                                                          LogistikJobsTests.M(CType(LogistikJobsTests.M(f, "xtpPlan"), Control).Controls(0), k(1)).Value = 10D + i
                                                          LogistikJobsTests.Click(f, "bbiSpeichern")
                                                      End Sub)
            ' Exactly one row proves that the save inserted the plan once. Formatting with "0"
            ' makes a stored 11.00 compare as 11, giving "1|11" for harvest.
            Dim r = DorlaVex.C_Data.Table("SELECT ID_OBRINO_KOPF, MASSE_SOLL FROM " & k(2))
            Assert.True(1 = r.Rows.Count, k(2) & ": " & Messages())
            Assert.Equal(i & "|" & (10 + i), r.Rows(0)(0) & "|" & CDec(r.Rows(0)(1)).ToString("0"))
        Next
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_ExecutionPage_EachKindsExecutionSaved()
        FiveMeasures()
        ' All five kinds have an execution effort field and table, so every measure is covered.
        For i = 1 To 5
            Dim k = Kinds(i - 1)
            InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, k(0), i, False),
                                                      Sub(f)
                                                          LogistikJobsTests.M(f, "xtcMain").SelectedTabPage = LogistikJobsTests.M(f, "xtpMainVollzug")
                                                          ' The execution page's first child holds its own tab
                                                          ' control, which also has a tab named xtpPlan; the
                                                          ' effort field is looked up inside that tab.
                                                          Dim v = CType(LogistikJobsTests.M(f, "xtpMainVollzug"), Control).Controls(0)
                                                          LogistikJobsTests.Click(f, "bbiBearbeiten")
                                                          ' The effort entered is 5 + i, so it runs from 6 for
                                                          ' harvest to 10 for the other kind.
                                                          LogistikJobsTests.M(CType(LogistikJobsTests.M(v, "xtpPlan"), Control).Controls(0), k(3)).Value = 5D + i
                                                          LogistikJobsTests.Click(f, "bbiSpeichern")
                                                      End Sub)
            Dim r = DorlaVex.C_Data.Table("SELECT ID_OBRINO_KOPF, AUFWAND_IST FROM " & k(4))
            Assert.True(1 = r.Rows.Count, k(4) & ": " & Messages())
            ' For i = 5, for example, OBRINO_VOLLZUG_SONSTIGE must hold the single row "5|10".
            Assert.Equal(i & "|" & (5 + i), r.Rows(0)(0) & "|" & CDec(r.Rows(0)(1)).ToString("0"))
        Next
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_ExecutionPage_NewMakesTheExecutionThePageSaves()
        FiveMeasures()
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_SONSTIGES", 5, False),
                                                  Sub(f)
                                                      LogistikJobsTests.M(f, "xtcMain").SelectedTabPage = LogistikJobsTests.M(f, "xtpMainVollzug")
                                                      Dim p = CType(LogistikJobsTests.M(CType(LogistikJobsTests.M(f, "xtpMainVollzug"), Control).Controls(0), "xtpPlan"), Control).Controls(0)
                                                      LogistikJobsTests.Click(f, "bbiNeuVollzug") ' SI-MP-01 answered Yes
                                                      Assert.Contains("SI-MP-01", Messages())
                                                      ' After the new execution is made, the page points
                                                      ' at id 1, the first row of the empty execution
                                                      ' table.
                                                      Assert.Equal(1, LogistikJobsTests.M(p, "Id_Plan"))
                                                      LogistikJobsTests.Click(f, "bbiBearbeiten")
                                                      LogistikJobsTests.M(p, "ucnSonstAufwandIst").Value = 7D
                                                      LogistikJobsTests.Click(f, "bbiSpeichern")
                                                  End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT ID, ID_OBRINO_KOPF, ID_USERS, AUFWAND_IST FROM OBRINO_VOLLZUG_SONSTIGE")
        Assert.True(1 = r.Rows.Count, Messages())
        ' "1|5|1|7" means execution 1 on measure 5, saved by user 1 with effort 7. With one row
        ' only, the save updated the row made by bbiNeuVollzug instead of adding a second.
        Assert.Equal("1|5|1|7", r.Rows(0)(0) & "|" & r.Rows(0)(1) & "|" & r.Rows(0)(2) & "|" & CDec(r.Rows(0)(3)).ToString("0"))
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_ExecutionAreas_ADistrictAddedIsListed_TwiceRefused()
        FiveMeasures()
        ' These rows make an owner address, set it as forest owner of measure 5, and add a
        ' district tied to that owner in both T_GEMARKUNG and ADR_GEMARKUNGEN. MAX(ID) picks the
        ' address just inserted.
        Sql("INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'WALDBAUER', N'701', N'Waldbauer', 0)",
            "UPDATE OBRINO_KOPF SET ID_ADR_WALDBESITZER = (SELECT MAX(ID) FROM ADR) WHERE ID = 5",
            "INSERT INTO T_GEMARKUNG (GEMARKUNG, GEMARKUNGSKENNZAHL, ID_ADR_WB) VALUES (N'Eichwald', N'1234', (SELECT MAX(ID) FROM ADR))",
            "INSERT INTO ADR_GEMARKUNGEN (ID_T_GEMARKUNG, ID_ADR_WB) VALUES (1, (SELECT MAX(ID) FROM ADR))")
        ' The district picker answered with its first district, as its Auswahl button leaves it.
        Dim pick As New Timer With {.Interval = 200}
        ' This timer is never stopped, so a picker opened again by the second add is answered the
        ' same way; it is disposed in Finally.
        AddHandler pick.Tick, Sub()
                                  Dim h = Application.OpenForms.OfType(Of CalneRio.F_A_T_GEMARKUNG).FirstOrDefault(Function(o) o.Visible)
                                  If h Is Nothing Then Exit Sub
                                  ' Row handle 0 is the first row of the picker's grid, the only
                                  ' district seeded.
                                  LogistikJobsTests.M(h, "gvGemarkung").FocusedRowHandle = 0
                                  LogistikJobsTests.Click(h, "bbiAuswahl")
                              End Sub
        Try
            InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_SONSTIGES", 5, False),
                                                      Sub(f)
                                                          LogistikJobsTests.M(f, "xtcMain").SelectedTabPage = LogistikJobsTests.M(f, "xtpMainVollzug")
                                                          Dim v = CType(LogistikJobsTests.M(f, "xtpMainVollzug"), Control).Controls(0), a = LogistikJobsTests.M(v, "ucFlache")
                                                          LogistikJobsTests.M(v, "xtcVollzug").SelectedTabPage = LogistikJobsTests.M(v, "xtpFlache")
                                                          LogistikJobsTests.M(a, "xtcEinsatzflache").SelectedTabPage = LogistikJobsTests.M(a, "xtpFlacheGemarkung")
                                                          ' The picker timer starts just before the click that
                                                          ' opens the picker, so it has nothing to answer
                                                          ' earlier.
                                                          pick.Start()
                                                          LogistikJobsTests.Click(f, "bbiAddWOGem")
                                                          Dim t = CType(LogistikJobsTests.M(a, "gcGemarkung").DataSource, DataTable)
                                                          Assert.True(1 = t.Rows.Count, Messages())
                                                          ' The listed row joins the district name with the
                                                          ' owner's short name from ADR.
                                                          Assert.Equal("Eichwald|Waldbauer", t.Rows(0)("GEMARKUNG") & "|" & t.Rows(0)("WALDBESITZER"))
                                                          ' The same district is added a second time and must
                                                          ' be refused with FE-AD-12.
                                                          LogistikJobsTests.Click(f, "bbiAddWOGem")
                                                          Assert.Contains("FE-AD-12", Messages())
                                                      End Sub)
        Finally
            pick.Dispose()
        End Try
        ' Exactly one stored district row for measure 5 shows that the refused second add wrote
        ' nothing.
        Assert.Equal(1, DorlaVex.C_Data.Table("SELECT ID FROM OBRINO_VOLLZUG_T_GEMARKUNG WHERE ID_OBRINO_KOPF = 5").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_OrdersPage_AnOrderPickedIsListed()
        FiveMeasures()
        Sql("INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ID_ACL, ID_ACL_ORG) VALUES (N'A-1', N'Zaun setzen', 1, 1)")
        Dim pick As New Timer With {.Interval = 200}
        ' The timer stops at once, so only the first picker it sees is answered.
        AddHandler pick.Tick, Sub()
                                  Dim h = Application.OpenForms.OfType(Of CalneRio.F_GridHelp).FirstOrDefault(Function(o) o.Visible)
                                  If h Is Nothing Then Exit Sub
                                  pick.Stop()
                                  ' Single fails the test if the picker holds anything other than
                                  ' exactly one DataGridView; row 0 is the one order seeded.
                                  h.Controls.OfType(Of DataGridView).Single.Rows(0).Selected = True
                                  ' Setting DialogResult on a form shown modally closes it and
                                  ' hands OK back to the code that opened it.
                                  h.DialogResult = DialogResult.OK
                              End Sub
        Try
            InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_SONSTIGES", 5, False),
                                                      Sub(f)
                                                          LogistikJobsTests.M(f, "xtcMain").SelectedTabPage = LogistikJobsTests.M(f, "xtpMainAuftrag")
                                                          pick.Start()
                                                          LogistikJobsTests.Click(f, "bbiAddAuftrag")
                                                          Dim t = CType(LogistikJobsTests.M(CType(LogistikJobsTests.M(f, "xtpMainAuftrag"), Control).Controls(0), "gcAuftrag").DataSource, DataTable)
                                                          Assert.True(1 = t.Rows.Count, Messages())
                                                          Assert.Equal("A-1", t.Rows(0)("NUMMER"))
                                                      End Sub)
        Finally
            pick.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_WorkOrdersPage_NewOrderSaved_ANameInUseRefused()
        FiveMeasures()
        ' An order named AA-1 already exists on measure 5, so saving a new order with that name
        ' must be refused before AA-2 is saved.
        Sql("INSERT INTO OBRINO_AA_KOPF (ID_OBRINO_KOPF, NAME) VALUES (5, N'AA-1')")
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_SONSTIGES", 5, False),
                                                  Sub(f)
                                                      LogistikJobsTests.M(f, "xtcMain").SelectedTabPage = LogistikJobsTests.M(f, "xtpMainArbeitsauftrag")
                                                      Dim a = CType(LogistikJobsTests.M(f, "xtpMainArbeitsauftrag"), Control).Controls(0)
                                                      LogistikJobsTests.Click(f, "bbiNeu")
                                                      LogistikJobsTests.M(a, "uctAuftragName").Value = "AA-1"
                                                      LogistikJobsTests.Click(f, "bbiSpeichern")
                                                      Assert.Contains("FE-MP-01", Messages())
                                                      LogistikJobsTests.M(a, "uctAuftragName").Value = "AA-2"
                                                      LogistikJobsTests.Click(f, "bbiSpeichern")
                                                      Assert.Contains("FE-MP-08", Messages()) ' saved; no print template for the order in a fresh installation
                                                  End Sub)
        ' In id order the table must hold the seeded AA-1 and then AA-2, with no third row from
        ' the refused save.
        Assert.Equal({"5|AA-1", "5|AA-2"}, DorlaVex.C_Data.Table("SELECT ID_OBRINO_KOPF, NAME FROM OBRINO_AA_KOPF ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)))
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_DocumentsPage_AFileAddedIsListed()
        FiveMeasures()
        ' The file is written into the test's directory so that the added document has a known
        ' name.
        Dim file As String = IO.Path.Combine(_dir, "Zaunplan.txt")
        IO.File.WriteAllText(file, "Zaun 120 m")
        ' The object PickFile returns is disposed in Finally, like the picker timers in the other
        ' tests.
        Dim pick = PickFile(file)
        Try
            InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_SONSTIGES", 5, False),
                                                      Sub(f)
                                                          LogistikJobsTests.M(f, "xtcOBRINO").SelectedTabPage = LogistikJobsTests.M(f, "xtpDokumente")
                                                          LogistikJobsTests.Click(f, "bbiDocNeu")
                                                          Dim t = CType(LogistikJobsTests.M(LogistikJobsTests.M(f, "ucDokumente"), "gcDoc").DataSource, DataTable)
                                                          Assert.True(1 = t.Rows.Count, Messages())
                                                          ' The grid lists the document by its file name
                                                          ' alone, without the directory.
                                                          Assert.Equal("Zaunplan.txt", t.Rows(0)("DOKUMENT"))
                                                      End Sub)
        Finally
            pick.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_HarvestExecutionPage_ListsTheMeasuresTimberEntries()
        FiveMeasures()
        ' Measure 1 gets two entries (10 + 6 = 16 pieces, 12.5 + 7.5 = 20 m³). One more entry
        ' belongs to measure 2 and one to no measure, and neither may be counted.
        Sql("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb Nord', 1)",
            "INSERT INTO HAB (ID_HAB_KOPF, ID_OBRINO_KOPF, STK, KUBATUR) VALUES (1, 1, 10, 12.5), (1, 1, 6, 7.5), (1, 2, 3, 3.0), (1, NULL, 1, 1.0)")
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_HOLZEINSCHLAG", 1, False),
                                                  Sub(f)
                                                      LogistikJobsTests.M(f, "xtcMain").SelectedTabPage = LogistikJobsTests.M(f, "xtpMainVollzug")
                                                      Dim p = CType(LogistikJobsTests.M(CType(LogistikJobsTests.M(f, "xtpMainVollzug"), Control).Controls(0), "xtpPlan"), Control).Controls(0)
                                                      Dim t = CType(LogistikJobsTests.M(LogistikJobsTests.M(p, "ucGridHolzlisten"), "gcHolzlisten").DataSource, DataTable)
                                                      Assert.True(1 = t.Rows.Count, Messages())
                                                      ' One grid row for the list "Hieb Nord" shows that
                                                      ' measure 1's two entries are summed per list into
                                                      ' 16 pieces and 20 m³.
                                                      Assert.Equal("Hieb Nord|16|20", t.Rows(0)("LISTE") & "|" & t.Rows(0)("STK") & "|" & CDec(t.Rows(0)("KUBATUR")).ToString("0"))
                                                      ' The grid's Kubatur total must equal the same 20
                                                      ' over all listed rows.
                                                      Assert.Equal(20D, LogistikJobsTests.M(LogistikJobsTests.M(p, "ucGridHolzlisten"), "Kubatur"))
                                                  End Sub)
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_HeadPage_ReleasedAndLockedStored_LockedRefusesEdit()
        FiveMeasures()
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_SONSTIGES", 5, False),
                                                  Sub(f)
                                                      LogistikJobsTests.M(f, "xtcOBRINO").SelectedTabPage = LogistikJobsTests.M(f, "xtpKopf")
                                                      ' Release is set first and lock after it, and
                                                      ' release must still be checked once the lock is on.
                                                      LogistikJobsTests.Click(f, "tgsFreigabe")
                                                      LogistikJobsTests.Click(f, "tgsGesppert")
                                                      Assert.True(CType(LogistikJobsTests.M(f, "tgsFreigabe"), DevExpress.XtraBars.BarCheckItem).Checked, Messages())
                                                      LogistikJobsTests.Click(f, "bbiBearbeiten") ' locked: edit and release are off
                                                      ' Once locked, clicking edit leaves both saving and
                                                      ' the release toggle disabled.
                                                      Assert.False(CType(LogistikJobsTests.M(f, "bbiSpeichern"), DevExpress.XtraBars.BarItem).Enabled)
                                                      Assert.False(CType(LogistikJobsTests.M(f, "tgsFreigabe"), DevExpress.XtraBars.BarItem).Enabled)
                                                  End Sub)
        ' The CASE yields 1 only when both the release date and the lock date were stored.
        Dim r = DorlaVex.C_Data.Table("SELECT ID_USERS_FREIGABE, ID_USERS_GESPERRT, CASE WHEN DATUM_FREIGABE IS NULL OR DATUM_GESPERRT IS NULL THEN 0 ELSE 1 END FROM OBRINO_KOPF WHERE ID = 5").Rows(0)
        ' "1|1|1" means user 1 released and locked the measure, and both dates are set.
        Assert.Equal("1|1|1", r(0) & "|" & r(1) & "|" & r(2))
    End Sub

End Class
