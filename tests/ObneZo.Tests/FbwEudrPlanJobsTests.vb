' UI tests that open the EUDR statement form and the forest measures' form through the main tree
' view's Neu and Bearbeiten handlers. They drive the forms' private controls by reflection through
' M and Click, then check the rows written to the database. WhenShown starts a timer that waits
' for a visible form of a given type, runs steps on it, closes it and keeps any exception, so a
' form shown modally inside a handler can be worked from within its own message loop. InForm adds
' a loop for forms shown without waiting, plus a second timer that closes and records the
' program's message boxes. The constructor sets the shared user, ACL, language, connection and a
' fresh XML settings file before any form opens, Dispose restores the settings path, and Sql
' inserts the rows each form needs beforehand.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Forest planning: the EUDR statement form and the measures' other pages, opened as the main window
''' opens them, on rows the tests make, on a fresh stand-in database.
''' </summary>
Public Class FbwEudrPlanJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' Taken as the instance is built, before the constructor changes it, so Dispose can put the
    ''' shared path back for later tests.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        MyBase.New("fbw-jobs2-")
        ' RunClassConstructor makes ZenroRaTests' shared constructor run now, if it hasn't run
        ' yet, before any form here opens.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
        ' Everything the forms read from shared state is set here: the connection string, German
        ' texts, user and ACL id 1, and an XML settings file with an empty appSettings section,
        ' opened before any form can read it.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        ' The settings path is restored before the base class disposes.
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A property is looked up first and a field of the same name, public or not, is the fallback;
    ''' with neither, GetField gives Nothing and the call throws. The result is an Object, so member
    ''' calls on it such as .Value are resolved at run time.
    ''' </summary>
    Private Shared Function M(o As Object, n As String) As Object
        Dim ty = o.GetType(), fl = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = ty.GetProperty(n, fl)
        Return If(p IsNot Nothing, p.GetValue(o), ty.GetField(n, fl).GetValue(o))
    End Function

    Private Shared Sub Click(o As Object, n As String)
        ' The named member must be a DevExpress BarItem; PerformClick raises its click as a user's
        ' would.
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    Private Shared Sub Sql(ParamArray s() As String)
        ' Statements run one by one in the order given, each as its own command.
        For Each x In s
            DorlaVex.C_Data.ExecuteSQL(x)
        Next
    End Sub

    ''' <summary>Once a form of type T shows (opened by what runs next), pSteps runs on it and it is closed; the function returned
    ''' gives what failed. pEndLoop: the loop that shows it is the test's own.</summary>
    Private Function WhenShown(Of T As Form)(pSteps As Action(Of T), Optional pEndLoop As Func(Of Boolean) = Nothing) As Func(Of Exception)
        ' failure is shared between the Tick handler and the returned function.
        Dim failure As Exception = Nothing
        ' A Windows Forms timer ticks on the UI thread, and only while a message loop runs: either
        ' a modal form's own loop or the Application.Run in InForm.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                   If f Is Nothing Then Exit Sub
                                   ' Stopping first keeps the steps from running twice on the same
                                   ' form while they pump messages.
                                   timer.Stop()
                                   ' Exceptions are captured rather than thrown, since a throw
                                   ' inside a Tick handler would reach the message loop instead of
                                   ' the test.
                                   Try
                                       pSteps(f)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   ' A closing error is kept only when the steps themselves
                                   ' succeeded, so the first failure is the one reported.
                                   Try
                                       f.Close()
                                   Catch ex As Exception
                                       If failure Is Nothing Then failure = ex
                                   End Try
                                   ' A form still visible after Close is disposed, so that neither
                                   ' ShowDialog nor the test's loop is left waiting on it.
                                   If f.Visible Then f.Dispose()
                                   ' pEndLoop tells whether the opener had already returned, which
                                   ' means the form was shown without waiting and the
                                   ' Application.Run in InForm is the loop to end.
                                   If pEndLoop IsNot Nothing AndAlso pEndLoop() Then Application.ExitThread()
                               End Sub
        timer.Start()
        ' Callers call this once the form has been handled: it disposes the timer so polling
        ' stops, and returns the captured exception or Nothing; a second call returns the same
        ' value.
        Return Function()
                   timer.Dispose()
                   Return failure
               End Function
    End Function

    ''' <summary>pOpen opens a form of type T (as the main window does); pSteps runs on it once it is shown, then it is closed.</summary>
    Private Sub InForm(Of T As Form)(pOpen As Action, pSteps As Action(Of T))
        ' A box of the project's own (ucMssgBox) is answered with OK as a user does, and fails the test.
        Dim boxes As New List(Of String)
        ' Polls five times a second for any visible message box, records its label text and closes
        ' it; because it runs on the same UI thread, it works inside a modal form's loop as well.
        Dim box As New Timer With {.Interval = 200}
        AddHandler box.Tick, Sub()
                                 For Each b In Application.OpenForms.OfType(Of ObraBex.MsgBoxForm)().Where(Function(o) o.Visible).ToList()
                                     boxes.Add(M(b, "LabelControl1").Text)
                                     b.Close()
                                 Next
                             End Sub
        box.Start()
        Dim returned As Boolean
        ' returned is False while pOpen runs, so a form shown modally inside it is handled without
        ' ending any loop. Worked case: a modeless form is still open when pOpen returns,
        ' Application.Run starts, and the tick handles and closes the form, sees True and ends the
        ' loop.
        Dim failed = WhenShown(pSteps, Function() returned)
        Try
            pOpen()
        Catch ex As Exception
            ' The watcher's timer is disposed before the opening error is wrapped and rethrown
            ' with the collected messages.
            failed()
            Throw New Exception("opening; messages: " & Messages(), ex)
        End Try
        returned = True
        ' The loop starts only while a form of type T is still open; a form shown modally has
        ' already been handled and closed inside pOpen.
        If Application.OpenForms.OfType(Of T)().Any() Then Application.Run()
        box.Dispose()
        ' The form's own failure is thrown before the message boxes are checked, so it takes
        ' precedence over an unexpected box.
        Dim failure = failed()
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
        ' Any box recorded during the run fails the test here, its text in the list.
        Assert.Empty(boxes)
    End Sub

    ''' <summary>The EUDR node's Neu: the statement's own (not a represented operator's) picked in F_EUDR_Neu, then the new
    ''' statement's F_EUDR, in edit mode.</summary>
    Private Sub InNewStatement(pSteps As Action(Of CalneRio.F_EUDR))
        ' The chooser's watcher is created inside pOpen, just before tsb_Neu, so it is already
        ' running when the chooser shows; with no pEndLoop, it never ends a loop.
        Dim neu As Func(Of Exception) = Nothing
        InForm(Of CalneRio.F_EUDR)(Sub()
                                       neu = WhenShown(Of CalneRio.F_EUDR_Neu)(
                                           Sub(n)
                                               ' The Selbst tile is clicked, then the Button inside
                                               ' nbNext moves on to the new statement's F_EUDR.
                                               CType(M(n, "tiSelbst"), DevExpress.XtraEditors.TileItem).PerformItemClick()
                                               CType(M(M(n, "nbNext"), "Button"), Button).PerformClick()
                                           End Sub)
                                       ' Id 0 asks the EUDR node for a new statement.
                                       Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "EUDR", 0)
                                   End Sub, pSteps)
        ' The chooser's own failure is checked only after the statement form is done.
        If neu() IsNot Nothing Then Throw neu()
    End Sub

    ''' <summary>A product row typed into the statement's products' grid.</summary>
    Private Shared Sub NewProduct(k As Object, pNhm As String, pText As String, pKg As Object)
        ' The product grid is reached through the header control passed in as k.
        Dim gv = CType(M(k, "gvProdukt"), DevExpress.XtraGrid.Views.Grid.GridView)
        ' The new row takes the focus, so FocusedRowHandle addresses it for all three cells.
        gv.AddNewRow()
        LogistikJobsTests.TypeInCell(gv, gv.FocusedRowHandle, "NHM_NUMMER", pNhm)
        LogistikJobsTests.TypeInCell(gv, gv.FocusedRowHandle, "BESCHREIBUNG", pText)
        ' Convert.ToString turns 25000D into 25000 and DBNull.Value into an empty string, which is
        ' how the refusal test leaves the mass empty.
        LogistikJobsTests.TypeInCell(gv, gv.FocusedRowHandle, "MASSE_KG", Convert.ToString(pKg))
    End Sub

    <Fact>
    Public Sub F_EUDR_NewStatementWithAProduct_Saved_OpenedAgain_Changed()
        ' A name and one product are entered and saved; the assertion expects the save button to
        ' be disabled once saving has succeeded.
        InNewStatement(Sub(f)
                           Dim k = M(f, "ucEudrKopf")
                           M(k, "uctName").Value = "EUDR-2026-1"
                           NewProduct(k, "4403", "Fichte Stammholz", 25000D)
                           Click(f, "bbiSpeichern")
                           Assert.False(CType(M(f, "bbiSpeichern"), DevExpress.XtraBars.BarItem).Enabled, Messages())
                       End Sub)
        ' Bearbeiten on node EUDR with id 1 reopens the statement just saved; bbiBearbeiten is
        ' clicked before the mass in row 0 is changed.
        InForm(Of CalneRio.F_EUDR)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "EUDR", 1, False),
                                   Sub(f)
                                       Dim k = M(f, "ucEudrKopf")
                                       Assert.Equal("EUDR-2026-1", M(k, "uctName").Value)
                                       Click(f, "bbiBearbeiten")
                                       M(k, "gvProdukt").SetRowCellValue(0, "MASSE_KG", 24000D)
                                       Click(f, "bbiSpeichern")
                                   End Sub)
        ' The inner joins return one row only if the statement, its operator type and a single
        ' product were all saved; OPERATOR is the WERT of the type the Selbst tile chose.
        Dim r = DorlaVex.C_Data.Table("SELECT K.NAME, T.WERT, P.NHM_NUMMER, P.BESCHREIBUNG, P.MASSE_KG FROM EUDR_KOPF K INNER JOIN T_OPERATOR_TYPE T ON T.ID = K.ID_T_OPERATOR_TYPE INNER JOIN EUDR_PRODUKT P ON P.ID_EUDR_KOPF = K.ID")
        Assert.True(1 = r.Rows.Count, Messages())
        ' Formatting with "0" drops any decimal places the column stores, so 24000 reads as 24000
        ' and shows that the second save replaced the first mass of 25000.
        Assert.Equal("EUDR-2026-1|OPERATOR|4403|Fichte Stammholz|24000", String.Join("|", r.Rows(0)(0), r.Rows(0)(1), r.Rows(0)(2), r.Rows(0)(3), CDec(r.Rows(0)(4)).ToString("0")))
    End Sub

    <Fact>
    Public Sub F_EUDR_ProductWithoutItsMass_IsRefused()
        ' The product is given no mass, so its cell stays empty.
        InNewStatement(Sub(f)
                           NewProduct(M(f, "ucEudrKopf"), "4403", "Fichte Stammholz", DBNull.Value)
                           Click(f, "bbiSpeichern")
                           ' The refusal is recognised by its message code among the collected
                           ' messages; the save button still being enabled shows the form is still
                           ' editing, and Abbrechen then closes it without saving.
                           Assert.Contains("FE-GL-35", Messages())
                           Assert.True(CType(M(f, "bbiSpeichern"), DevExpress.XtraBars.BarItem).Enabled)
                           Click(f, "bbiAbbrechen")
                       End Sub)
        ' No product row may reach the database.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM EUDR_PRODUKT").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_PlanPage_CarePlanSaved()
        ' A measure type marked only as care and a measure head using it, both with id 1, are what
        ' the OBRINO_PFLEGE node opens.
        Sql("INSERT INTO T_OBRINO_MASSNAHMEN (KURZ, LANG, IST_HOLZEINSCHLAG, IST_PFLEGE, IST_PFLANZUNG, IST_KAEFER, IST_SONSTIGES) VALUES (N'JP', N'Jungbestandspflege', 0, 1, 0, 0, 0)",
            "INSERT INTO OBRINO_KOPF (NAME, ID_T_OBRINO_MASSNAHMEN, ID_ACL, ID_ACL_ORG, DATUM) VALUES (N'PF-Nord', 1, 1, 1, GETDATE())")
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_PFLEGE", 1, False),
                                                  Sub(f)
                                                      ' The plan tab is selected before edit mode is
                                                      ' switched on; the tab's first child control is the
                                                      ' plan page that holds uctPflegeArt.
                                                      M(f, "xtcOBRINO").SelectedTabPage = M(f, "xtpPlan")
                                                      Click(f, "bbiBearbeiten")
                                                      M(CType(M(f, "xtpPlan"), Control).Controls(0), "uctPflegeArt").Value = "Freischneiden"
                                                      Click(f, "bbiSpeichern")
                                                  End Sub)
        ' Exactly one care plan row is expected, tied to head 1 and holding the typed kind.
        Dim r = DorlaVex.C_Data.Table("SELECT ID_OBRINO_KOPF, ART FROM OBRINO_PLAN_PFLEGE")
        Assert.True(1 = r.Rows.Count, Messages())
        Assert.Equal("1|Freischneiden", String.Join("|", r.Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub F_EUDR_CimPage_ShowsTheStatementsNotes()
        ' Two CIM rows exist, but only CIM 2 is linked to statement 1, so the page must filter by
        ' statement.
        Sql("INSERT INTO EUDR_KOPF (NAME, ID_T_OPERATOR_TYPE, ID_ACL, ID_ACL_ORG) VALUES (N'EUDR-2026-2', 1, 1, 1)",
            "INSERT INTO CIM_KOPF (NUMMER, ID_ACL, ID_ACL_ORG) VALUES (N'CIM-1', 1, 1)",
            "INSERT INTO CIM_KOPF (NUMMER, ID_ACL, ID_ACL_ORG) VALUES (N'CIM-2', 1, 1)",
            "INSERT INTO CIM_KOPF_EUDR_KOPF (ID_EUDR_KOPF, ID_CIM_KOPF) VALUES (1, 2)")
        InForm(Of CalneRio.F_EUDR)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "EUDR", 1, False),
                                   Sub(f)
                                       ' The CIM page's grid data source is read directly; its
                                       ' first column must hold 2, the id of the linked row, and
                                       ' not 1.
                                       Dim t = CType(M(M(f, "ucDataCIM"), "gcData").DataSource, DataTable)
                                       Assert.True(1 = t.Rows.Count, Messages())
                                       Assert.Equal(2, CInt(t.Rows(0)(0)))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub F_EUDR_ProducersGeoCell_AClickOnItsButton_AddsAPointToTheProducersMap()
        Sql("INSERT INTO EUDR_KOPF (NAME, ID_T_OPERATOR_TYPE, ID_ACL, ID_ACL_ORG) VALUES (N'EUDR-2026-4', 1, 1, 1)",
            "INSERT INTO EUDR_PRODUKT (ID_EUDR_KOPF, NHM_NUMMER, BESCHREIBUNG, MASSE_KG) VALUES (1, N'4403', N'Fichte Stammholz', 25000)",
            "INSERT INTO EUDR_PRODUKT_PRODUZENT (ID_EUDR_PRODUKT, NAME, ID_T_NATIONEN) VALUES (1, N'Waldbauer', 1)")
        ' Calls Control's protected OnMouseClick, OnMouseDown or OnMouseUp by reflection with a
        ' left button at pAt, raising the mouse event without real input.
        Dim mouse = Sub(c As Control, pEvent As String, pAt As Drawing.Point)
                        GetType(Control).GetMethod(pEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, pAt.X, pAt.Y, 0)})
                    End Sub
        ' Read inside the form and asserted after the form closes.
        Dim count As Object = Nothing
        InForm(Of CalneRio.F_EUDR)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "EUDR", 1, False),
                                   Sub(f)
                                       ' In the producer's map: Punkt, a click on the map (its name left empty), Speichern.
                                       Dim named = WhenShown(Of CalneRio.F_GMapBeschreibung)(Sub(d) d.DialogResult = DialogResult.OK)
                                       ' All three watchers are running before the cell is
                                       ' clicked, since each form opens within the steps of the
                                       ' one before: F_EUDRMap, then F_GMapEditGeo, then
                                       ' F_GMapBeschreibung.
                                       Dim drawn = WhenShown(Of CalneRio.F_GMapEditGeo)(
                                           Sub(g)
                                               Dim map As Control = M(M(g, "ucMap"), "Map")
                                               ' The map is clicked at its centre, at half its
                                               ' width and half its height.
                                               mouse(map, "OnMouseClick", New Drawing.Point(map.Width \ 2, map.Height \ 2))
                                               Click(g, "bbiSpeichern")
                                           End Sub)
                                       ' btnPoint is clicked through Control's protected OnClick,
                                       ' which raises its Click as a press would.
                                       Dim shown = WhenShown(Of CalneRio.F_EUDRMap)(Sub(mp) GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(M(mp, "btnPoint"), {EventArgs.Empty}))
                                       ' The user's click on the button at the right end of the producer's geo cell.
                                       Dim gc As Control = M(M(f, "ucEudrKopf"), "gcProduktProducent")
                                       Dim gv = CType(M(M(f, "ucEudrKopf"), "gvProduktProducent"), DevExpress.XtraGrid.Views.Grid.GridView)
                                       ' The value rectangle of row 0's GEO_ANZAHL cell locates
                                       ' the button: for a rectangle with Right 300, Top 40 and
                                       ' Height 20, the point is (295, 50), 5 pixels in from the
                                       ' right edge at mid height.
                                       Dim cell = gv.GetViewInfo().GetGridCellInfo(0, gv.Columns("GEO_ANZAHL")).CellValueRect
                                       Dim at As New Drawing.Point(cell.Right - 5, cell.Top + cell.Height \ 2)
                                       ' A press and a release at the same point make the grid
                                       ' react as it does to a user's click.
                                       mouse(gc, "OnMouseDown", at)
                                       mouse(gc, "OnMouseUp", at)
                                       ' Calling the three functions stops their timers, and the
                                       ' first captured failure, in this order, is rethrown.
                                       For Each failed In {shown(), drawn(), named()}
                                           If failed IsNot Nothing Then Throw failed
                                       Next
                                       ' The cell is read after the map has closed, so it shows
                                       ' the producer's count at that point.
                                       count = gv.GetRowCellValue(0, "GEO_ANZAHL")
                                   End Sub)
        ' One geo object must be saved for producer 1, and the grid must show a count of 1.
        Assert.Equal(1, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM EUDR_PRODUKT_PRODUZENT_GEOOBJEKT WHERE ID_EUDR_PRODUZENT = 1").Rows(0)(0)))
        Assert.Equal(1, CInt(count))
    End Sub

    ''' <summary>An other measures' measure's plan page (ucOBRINO_PlanSonstige) in edit mode; pSteps gets the form and the page.</summary>
    Private Sub InOtherMeasuresPlan(pSteps As Action(Of Form, Control))
        ' A measure type marked only as other measures, one measure with id 1 to plan, and a head
        ' of that type; the page's uchSonstMassnahme is then set to the id "1" as a string, which
        ' picks that measure.
        Sql("INSERT INTO T_OBRINO_MASSNAHMEN (KURZ, LANG, IST_HOLZEINSCHLAG, IST_PFLEGE, IST_PFLANZUNG, IST_KAEFER, IST_SONSTIGES) VALUES (N'ZB', N'Zaunbau', 0, 0, 0, 0, 1)",
            "INSERT INTO T_MASSNAHME (KURZ, LANG, LDNR) VALUES (N'ZA', N'Zaun', 1)",
            "INSERT INTO OBRINO_KOPF (NAME, ID_T_OBRINO_MASSNAHMEN, ID_ACL, ID_ACL_ORG, DATUM) VALUES (N'ZB-Ost', 1, 1, 1, GETDATE())")
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_SONSTIGES", 1, False),
                                                  Sub(f)
                                                      M(f, "xtcOBRINO").SelectedTabPage = M(f, "xtpPlan")
                                                      Click(f, "bbiBearbeiten")
                                                      ' The page is the plan tab's first child control and
                                                      ' is passed to pSteps together with the form.
                                                      Dim p = CType(M(f, "xtpPlan"), Control).Controls(0)
                                                      M(p, "uchSonstMassnahme").ValueID = "1"
                                                      pSteps(f, p)
                                                  End Sub)
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_PlanPage_OtherMeasuresPlanSaved()
        InOtherMeasuresPlan(Sub(f, p)
                                ' Only the target effort is set before saving.
                                M(p, "ucnSonstAufwandSoll").Value = 12.5D
                                Click(f, "bbiSpeichern")
                            End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT ID_OBRINO_KOPF, ID_T_MASSNAHME, AUFWAND_SOLL FROM OBRINO_PLAN_SONSTIGE")
        Assert.True(1 = r.Rows.Count, Messages())
        ' The invariant culture with format "0.0" gives 12.5 whatever the machine's culture, where
        ' a German culture would write a comma.
        Assert.Equal("1|1|12.5", String.Join("|", r.Rows(0)(0), r.Rows(0)(1), CDec(r.Rows(0)(2)).ToString("0.0", Globalization.CultureInfo.InvariantCulture)))
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_PlanPage_MaterialWithoutItsQuantity_IsRefused()
        InOtherMeasuresPlan(Sub(f, p)
                                ' A material row is added to the page's grid with catalogue item 1
                                ' and no quantity.
                                Dim gv = CType(M(M(p, "ucGridMaterial"), "gvMaterial"), DevExpress.XtraGrid.Views.Grid.GridView)
                                gv.AddNewRow()
                                gv.SetRowCellValue(gv.FocusedRowHandle, "ID_WARENKATALOG", 1)
                                Click(f, "bbiSpeichern")
                                ' The save is refused with its message code and cancelled, so no
                                ' plan row is written.
                                Assert.Contains("FE-G1-39", Messages())
                                Click(f, "bbiAbbrechen")
                            End Sub)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM OBRINO_PLAN_SONSTIGE").Rows.Count)
    End Sub

    <Fact>
    Public Sub UcEUDRKopf_ProductWithAProducerAdded_Saved()
        ' The header row exists with a UUID, and the control loads it through IdKopf, which is set
        ' before Init.
        Sql("INSERT INTO EUDR_KOPF (NAME, UUID, ID_T_OPERATOR_TYPE, ID_ACL, ID_ACL_ORG) VALUES (N'EUDR-2026-6', N'u-6', 1, 1, 1)")
        ' The control sits in a plain form that is shown, so its controls have handles before Init
        ' and ActionEdit run.
        Using f As New Form, k As New CalneRio.ucEUDRKopf With {.IdKopf = 1}
            f.Controls.Add(k)
            f.Show()
            k.Init()
            k.ActionEdit(False)
            NewProduct(k, "4403", "Fichte Stammholz", 25000D)
            Dim gv = CType(M(k, "gvProdukt"), DevExpress.XtraGrid.Views.Grid.GridView), gp = CType(M(k, "gvProduktProducent"), DevExpress.XtraGrid.Views.Grid.GridView)
            ' UpdateCurrentRow commits the new product before row 0 is focused, so the producer is
            ' added under the focused product, as the join below expects.
            gv.UpdateCurrentRow()
            gv.FocusedRowHandle = 0
            gp.AddNewRow()
            gp.SetRowCellValue(gp.FocusedRowHandle, "NAME", "Waldbauer")
            gp.SetRowCellValue(gp.FocusedRowHandle, "ID_T_NATIONEN", 1)
            gp.UpdateCurrentRow()
            ' ActionSave must return 1 here; the join then finds head 1's product with its one
            ' producer.
            Assert.Equal(1, k.ActionSave())
        End Using
        Dim r = DorlaVex.C_Data.Table("SELECT P.ID_EUDR_KOPF, P.NHM_NUMMER, Z.NAME FROM EUDR_PRODUKT P INNER JOIN EUDR_PRODUKT_PRODUZENT Z ON Z.ID_EUDR_PRODUKT = P.ID")
        Assert.True(1 = r.Rows.Count, Messages())
        Assert.Equal("1|4403|Waldbauer", String.Join("|", r.Rows(0).ItemArray))
    End Sub

End Class
