' Drives the program's timber-list, lot-preset, notice and pile-map forms through their own
' buttons and fields against a fresh database, then checks the rows left behind. Most tests seed
' rows with SQL first. Each test then opens a form, either through the main window's node actions
' (InMain, InNewHolz) or directly with Run inside Using, and acts on it from a WinForms Timer tick
' or from a BeginInvoke queued on Shown. The forms block the test thread until closed, so
' exceptions raised in those callbacks are caught into a local and rethrown after the dialog
' returns. Field and Type reach non-public controls by reflection and imitate a user typing into a
' field and leaving it.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Timber lists: F_Holz opened from the main window's timber node, on a fresh stand-in database.
''' </summary>
Public Class HabJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' Captured when the instance is built, before the constructor body repoints IniFilePath, so
    ''' that Dispose can put this shared value back and later tests in the same process do not read
    ''' this test's file.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        MyBase.New("obnezo-habjobs-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets them
        LanviVo.C_SharedData.ID_ACL = 1
        ' The file is written with an empty appSettings section before IniXmlConfigOpen opens it,
        ' so the settings start from an existing, empty file in this test's own folder.
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml") ' the user's settings file, as the start opens it
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    ''' <summary>
    ''' The ini path is put back before the base disposes, because the path is a shared static that
    ''' outlives this instance.
    ''' </summary>
    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>The main window's Neu on the timber node; pStep runs on the new list's F_Holz once it is shown.</summary>
    Private Function InNewHolz(ByVal pStep As Action(Of Global.ObneZo.F_Holz)) As Exception
        Return InMain(Of Global.ObneZo.F_Holz)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "HAB", 0), pStep)
    End Function

    ''' <summary>pOpen runs in the main window as its node's action does; pStep runs on the form of type TF once it is shown.</summary>
    Friend Shared Function InMain(Of TF As Form)(ByVal pOpen As Action(Of DevExpress.XtraBars.Ribbon.RibbonForm), ByVal pStep As Action(Of TF)) As Exception
        ' failure keeps the exception from whichever callback threw; opened turns True only once
        ' pOpen has returned.
        Dim failure As Exception = Nothing, opened As Boolean
        ' An empty RibbonForm stands as the main window handed to pOpen, and its ShowDialog
        ' supplies the message loop in which both the opening call and the timer run.
        Dim main As New DevExpress.XtraBars.Ribbon.RibbonForm()
        ' A WinForms Timer ticks on the UI thread every 200 ms, so it can poll for the form while
        ' main's ShowDialog, or a modal form opened inside pOpen, pumps messages.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of TF)().FirstOrDefault(Function(o) o.Visible)
                               ' A modeless form is done with its Shown (which may pump messages) once the opening call returned.
                               If f Is Nothing OrElse Not f.Visible OrElse Not (opened OrElse f.Modal) Then Exit Sub
                               ' The timer stops before pStep, so a step that pumps messages (a
                               ' message box or a dialog) cannot re-enter this handler and run
                               ' pStep a second time.
                               t.Stop()
                               Try
                                   pStep(f)
                                   ' If f is modal, closing it ends its own modal loop, so a pOpen
                                   ' still blocked on it can return.
                                   f.Close()
                                   ' A window whose close its own check refused (an entry left unsaved) is not left to later tests.
                                   If Not f.IsDisposed AndAlso Not f.Modal Then f.Dispose()
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               ' main is closed whether pStep passed or threw, which ends
                               ' ShowDialog below and hands control back to the test.
                               main.Close()
                           End Sub
        ' The open is deferred with BeginInvoke so that it runs after main has finished showing,
        ' inside main's modal loop. The timer starts before pOpen because pOpen may not return
        ' until a modal TF is closed, and then only the timer can reach that form.
        AddHandler main.Shown, Sub() main.BeginInvoke(New Action(
            Sub()
                Try
                    t.Start()
                    pOpen(main)
                    opened = True
                Catch ex As Exception
                    ' When pOpen throws, main is closed so that ShowDialog returns. The timer may
                    ' still be running at that point and is stopped by the Dispose after
                    ' ShowDialog.
                    failure = ex
                    main.Close()
                End Try
            End Sub))
        main.ShowDialog()
        t.Dispose()
        ' Nothing when the opening and the step both succeeded; otherwise the exception, which the
        ' caller wraps and rethrows.
        Return failure
    End Function

    ''' <summary>
    ''' Looks for an instance property first and then an instance field of exactly that name, public
    ''' or not. If neither exists, GetField returns Nothing and the GetValue call throws
    ''' NullReferenceException. Callers that ask for Object get a late-bound result on which they
    ''' can call members such as Value or ValueFillByID directly.
    ''' </summary>
    Friend Shared Function Field(Of T)(o As Object, n As String) As T
        Dim ty = o.GetType()
        Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o), T)
    End Function

    <Fact>
    Public Sub NewList_SaveWithoutName_IsRefused_ThenSavedWithIt()
        ' Both start at values that the assertions reject, so a step that never reaches the lines
        ' that set them fails the test.
        Dim refused As String = "", after As Integer = -1
        Dim failure = InNewHolz(Sub(f)
                                    ' Find searches all nested children, Single demands exactly
                                    ' one match, and Controls(0) takes the user control hosted on
                                    ' that tab page.
                                    Dim tab = f.Controls.Find("xtpKopfdaten", True).Single().Controls(0)
                                    Dim kopf = tab.Controls.Find("xtpKopf", True).Single().Controls(0)
                                    Dim save = Field(Of DevExpress.XtraBars.BarButtonItem)(tab, "bbiSpeichern")
                                    ' The name is emptied before the first save, which must be
                                    ' refused with FE-GL-49 and leave no header row behind.
                                    Field(Of Object)(kopf, "uctName").Value = ""
                                    save.PerformClick()
                                    refused = Messages()
                                    ' The row count is read between the two saves, which shows
                                    ' that the refused save wrote nothing.
                                    after = CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB_KOPF").Rows(0)(0))
                                    Field(Of Object)(kopf, "uctName").Value = "Hieb 7"
                                    save.PerformClick()
                                End Sub)
        ' The form's own exception is kept as the inner exception, so its stack stays visible in
        ' the test result.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-49", refused)
        Assert.Equal(0, after)
        ' Single also checks that the second save wrote exactly one header, and not a second one
        ' next to a header from the first attempt.
        Assert.Equal("Hieb 7", DorlaVex.C_Data.Table("SELECT NAME FROM HAB_KOPF").Rows.Cast(Of DataRow).Single()(0).ToString)
    End Sub

    ''' <summary>Types pText into a form field of the program and leaves it, as the user does.</summary>
    Friend Shared Sub Type(ByVal pField As Object, ByVal pText As String)
        ' The editor is looked up by name under the field wrapper: teValue first, then txtValue.
        ' First throws when neither exists.
        Dim te As Control = CType(pField, Control).Controls.Find("teValue", True).Concat(CType(pField, Control).Controls.Find("txtValue", True)).First()
        te.Text = pText
        ' OnValidating is raised by reflection on the inner editor first and then on the wrapper,
        ' the order in which leaving the field validates them. The Cancel flag of the fresh
        ' CancelEventArgs is not read.
        For Each c As Control In {te, CType(pField, Control)}
            GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New System.ComponentModel.CancelEventArgs()})
        Next
    End Sub

    ''' <summary>A single-stem grade with spruce and quality B; a cubic metre counts one to one; lots and piles named in an entry are made.</summary>
    Friend Shared Sub MasterRows()
        ' On a fresh database each of these rows gets ID 1 in its table. The TSP_ rows, the
        ' ValueFillByID("1") calls and the ID checks in the tests all rely on that.
        For Each q In {"INSERT INTO T_HABART (KURZ, LANG, STANDART) VALUES (N'RH', N'Rundholz', 1)",
                         "INSERT INTO T_ERFASSUNGSART (KURZ, LANG, TYP, EINZELSTAMM_CALC, ID_T_ME_STANDARD, STANDART) VALUES (N'ES', N'Einzelstamm', N'EINZEL', 1, 1, 1)",
                         "INSERT INTO T_ME (KURZ, LANG, FM, ATTO, LUTRO, MWH, RM, SRM, TRANSP, HOLZ) VALUES (N'fm', N'Festmeter', 1, 0, 0, 0, 0, 0, 0, 1)",
                         "INSERT INTO T_HOLZART (KURZ, LANG) VALUES (N'FI', N'Fichte')",
                         "INSERT INTO T_HOLZSORTE (KURZ, LANG, CALC_STKL) VALUES (N'L', N'Langholz', 0)",
                         "INSERT INTO T_GKL (KURZ, LANG) VALUES (N'B', N'Güte B')",
                         "INSERT INTO TSP_ERFASSART_HS (ID_T_ERFASSUNGSART, ID_T_HOLZSORTE) VALUES (1, 1)",
                         "INSERT INTO TSP_HS_HA (ID_T_HOLZSORTE, ID_T_HOLZART) VALUES (1, 1)",
                         "INSERT INTO TSP_HS_GKL (ID_T_HOLZSORTE, ID_T_GKL) VALUES (1, 1)",
                         "INSERT INTO TSP_UFAKT (ID_T_ME, UFAKT, ORDNUNG) VALUES (1, 1, 1)",
                         "INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'HAB_LOS_KOPF_AUTO_INS', 1), (N'POLTER_AUTO_INS', 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' Reloaded after the inserts, so the settings hold the two OPTIONEN values just written
        ' before any form reads them.
        LanreTo.C_AppSettings.LoadSettings(False)
    End Sub

    <Fact>
    Public Sub TimberList_HeaderLotPileAndEntry_SavedChangedAndDeleted()
        MasterRows()
        Dim failure = InNewHolz(Sub(f)
                                    Dim tab = f.Controls.Find("xtpKopfdaten", True).Single().Controls(0)
                                    ' The header is saved before the entry tab is used; the query
                                    ' after the form closes expects it as header 1.
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(tab, "bbiSpeichern").PerformClick()
                                    Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                                    ' The tab is switched by setting the control's
                                    ' SelectedTabPage, as a click on the tab would.
                                    xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                                    Dim hab = xtc.SelectedTabPage.Controls(0)
                                    Dim hds = Field(Of Object)(hab, "ucHDS")
                                    ' bbiNeu starts a new entry, and the editors of that entry
                                    ' live in ucHDS.
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiNeu").PerformClick()
                                    Type(Field(Of Object)(hds, "uctLosKopf"), "L1")
                                    Type(Field(Of Object)(hds, "uctPolter"), "P1")
                                    ' The grade, species and quality combos are filled with ID 1,
                                    ' the rows MasterRows inserted.
                                    Field(Of Object)(hds, "uchHolzsorte").ValueFillByID("1")
                                    Field(Of Object)(hds, "uchHolzart").ValueFillByID("1")
                                    Field(Of Object)(hds, "uchGkl").ValueFillByID("1")
                                    Type(Field(Of Object)(hds, "ucnLaenge"), "20")
                                    Type(Field(Of Object)(hds, "ucnDm"), "35")
                                    ' The entry is saved once at 20 m and then edited to 10 m. The
                                    ' single row read afterwards shows that the edit updated the
                                    ' entry and did not add one.
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiSpeichern").PerformClick()
                                    ' Changed: the stem is 10 m long.
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiBearbeiten").PerformClick()
                                    Type(Field(Of Object)(hds, "ucnLaenge"), "10")
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiSpeichern").PerformClick()
                                End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' The LEFT JOINs keep the entry even when no lot or pile was made; their columns then come
        ' back as DBNull and the comparison below fails on its text.
        Dim t = DorlaVex.C_Data.Table("SELECT HAB_LOS_KOPF.LOSNR, HAB_LOS_KOPF.ID_HAB_KOPF AS LOS_KOPF, POLTER.NUMMER, POLTER.ID_HAB_KOPF AS POLTER_KOPF, HAB.ID_T_HOLZART, HAB.ID_T_HOLZSORTE, HAB.ID_T_GKL, HAB.LAENGE, HAB.DM, HAB.KUBATUR FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER WHERE HAB.ID_HAB_KOPF = 1")
        Dim r = t.Rows.Cast(Of DataRow).Single()
        ' Lot L1 and pile P1 were created from the typed names and both belong to header 1.
        Assert.Equal("L1 1 P1 1", String.Join(" ", r("LOSNR"), r("LOS_KOPF"), r("NUMMER"), r("POLTER_KOPF")))
        Assert.Equal("1 1 1 10 35", String.Join(" ", r("ID_T_HOLZART"), r("ID_T_HOLZSORTE"), r("ID_T_GKL"), CDec(r("LAENGE")).ToString("0.##"), r("DM")))
        ' Worked: 0.7854 * 0.1225 = 0.09621 per metre, times 10 m = 0.962. DM 35 is therefore
        ' taken as centimetres, and the volume follows the edited length; 20 m would have given
        ' 1.924.
        Assert.Equal(0.962D, Math.Round(CDec(r("KUBATUR")), 3)) ' pi / 4 * 0.35 m * 0.35 m * 10 m

        ' The main window's Löschen on the list; the user confirms.
        Dim confirm As New Timer With {.Interval = 200}
        ' tsb_Loschen runs on the test thread, so its confirmation can only be answered from a
        ' tick while the dialog pumps messages. The tick presses sbYes once and stops.
        AddHandler confirm.Tick, Sub()
                                     Dim d = Application.OpenForms.OfType(Of Global.ObneZo.F_DeleteExtended)().FirstOrDefault()
                                     If d Is Nothing OrElse Not d.Visible Then Exit Sub
                                     confirm.Stop()
                                     Field(Of DevExpress.XtraEditors.SimpleButton)(d, "sbYes").PerformClick()
                                 End Sub
        confirm.Start()
        ' The RibbonForm is never shown; it only serves as the main window passed to the delete.
        Using main As New DevExpress.XtraBars.Ribbon.RibbonForm()
            Assert.True(Global.ObneZo.C_Main_TreeView.tsb_Loschen(main, "HAB", "1"))
        End Using
        confirm.Dispose()
        ' Worked: deleting list 1 must also remove its entry, lot and pile, so all four tables
        ' count 0.
        Assert.Equal("0 0 0 0", String.Join(" ", {"HAB_KOPF", "HAB", "HAB_LOS_KOPF", "POLTER"}.Select(Function(n) DorlaVex.C_Data.Table("SELECT COUNT(*) FROM " & n).Rows(0)(0).ToString)))
    End Sub

    <Fact>
    Public Sub SerialChange_OfTheSelectedLists_SetsTheLengthOfEveryEntry()
        MasterRows()
        ' Three lists with their DEF rows. List 1 holds two entries (20 m and 18 m), list 2 one
        ' (10 m) and list 3 one (8 m); only lists 1 and 2 are selected for the change.
        For Each q In {"INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1), (N'Hieb 2', 1), (N'Hieb 3', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1), (2), (3)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART, LAENGE, DM) VALUES (1, N'1', 1, 20, 35), (1, N'2', 1, 18, 30), (2, N'1', 1, 10, 30), (3, N'1', 1, 8, 25)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The main window's serial change of the selected lists 1 and 2: the user goes on with their entries, picks the
        ' length as the field to change, enters 12 m and changes.
        Dim failure As Exception = Nothing
        ' A single timer answers whichever of the three steps is visible on each tick. It keeps
        ' running after success and ends with the Dispose below.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Try
                                   ' ToList takes a snapshot, because a click can open or close
                                   ' forms while the loop runs.
                                   For Each x In Application.OpenForms.OfType(Of Form)().Where(Function(w) w.Visible).ToList()
                                       Select Case x.Name
                                           Case "F_IZ_Ribb"
                                               Field(Of DevExpress.XtraBars.BarButtonItem)(x, "bbiWeiter").PerformClick()
                                           Case "F_ColumnSelect"
                                               Dim uc = Field(Of Object)(x, "UcColumnSelect1")
                                               Dim tl As DevExpress.XtraTreeList.TreeList = uc.tlFields
                                               tl.Selection.Set(tl.FindNodes(Function(nd) CStr(nd.Tag) = "GENCOL64").Single()) ' HAB.LAENGE
                                               Field(Of Button)(uc, "bAppendSelected").PerformClick()
                                               Field(Of DevExpress.XtraBars.BarButtonItem)(x, "bbiSpeichern").PerformClick()
                                           Case "F_HAB_Anderung"
                                               Type(Field(Of Object)(x, "ucnLaenge"), "12")
                                               Field(Of DevExpress.XtraBars.BarButtonItem)(x, "bbiAnderungClose").PerformClick()
                                       End Select
                                   Next
                               Catch ex As Exception
                                   failure = ex
                                   t.Stop()
                               End Try
                           End Sub
        t.Start()
        ' Anderung blocks while its forms are open and returns once the last one has closed, so
        ' its result is read only after the timer has done all three steps.
        Dim changed As Boolean
        Try
            changed = Global.ObneZo.c_hab.Anderung("1,2", "Serienänderung")
        Finally
            t.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.True(changed)
        ' Ordered by ID: both entries of list 1 and the entry of list 2 become 12, and list 3's
        ' entry keeps 8, giving "12 12 12 8".
        Assert.Equal("12 12 12 8", String.Join(" ", DorlaVex.C_Data.Table("SELECT LAENGE FROM HAB ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0.##"))))
    End Sub

    <Fact>
    Public Sub MoveLists_ToTheChosenOrganisationUnit_ButNotOneWithAnEntryInANotice()
        ' Unit 2 (NORD) is a child of unit 1 and is granted to user 1. The only entry, ID 1,
        ' belongs to list 3, and BM_HAB places it in notice 1, so list 3 is the one whose move
        ' must be refused.
        For Each q In {"INSERT INTO ACL (KURZ, ACL, LANG, UNZULASSIG, ID_ACL_0) VALUES (N'NORD', N'2', N'Revier Nord', 0, 1)",
                       "INSERT INTO TSP_USERS_ACL (ID_USERS, ID_ACL) VALUES (1, 2)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1), (N'Hieb 2', 1), (N'Hieb 3', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1), (2), (3)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER) VALUES (3, N'1')",
                       "INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        ' The user picks the unit Nord in the unit choice.
        Dim t As New Timer With {.Interval = 100}
        ' The unit choice is answered each time it shows, with the row whose ID is 2; the timer is
        ' not stopped, so it serves both moves. First throws when no such row is listed.
        AddHandler t.Tick, Sub()
                               Dim g = Application.OpenForms.OfType(Of ObraBex.GridHelp)().FirstOrDefault(Function(o) o.Visible)
                               If g Is Nothing OrElse Not g.Visible Then Exit Sub
                               Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(g, "gvHelp")
                               gv.FocusedRowHandle = Enumerable.Range(0, gv.DataRowCount).First(Function(i) gv.GetDataRow(i)("ID").ToString = "2")
                               Field(Of Button)(g, "bOK").PerformClick()
                           End Sub
        Dim shown As New List(Of String)
        MainWindowTest.Seats()
        Try
            t.Start()
            Dim failures = MainWindowTest.InMainWindow(
                Function(f)
                    ' The timber node of the main window; its lists selected and moved by the ribbon's item.
                    Dim nbc = Field(Of DevExpress.XtraNavBar.NavBarControl)(f, "nbc")
                    ' Finds the navbar group whose tree holds the node tagged HAB, activates that
                    ' group and focuses the node, so gvMain lists the timber lists.
                    For Each g As DevExpress.XtraNavBar.NavBarGroup In nbc.Groups
                        Dim tl = TryCast(g.ControlContainer?.Controls.Cast(Of Control).FirstOrDefault(), DevExpress.XtraTreeList.TreeList)
                        Dim n = tl?.FindNodes(Function(x) CStr(x.Tag) = "HAB").FirstOrDefault()
                        If n Is Nothing Then Continue For
                        nbc.ActiveGroup = g
                        tl.FocusedNode = n
                        Exit For
                    Next
                    Dim gv = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                    ' Two rounds: lists 1 and 2 together, then list 3 alone.
                    For Each ids In {"1,2", "3"}
                        gv.ClearSelection()
                        For i = 0 To gv.DataRowCount - 1
                            ' Commas around both the ID list and the ID make the match exact:
                            ' ",1,2," contains ",1," but would not contain ",11,".
                            If ("," & ids & ",").Contains("," & gv.GetDataRow(i)("ID").ToString & ",") Then gv.SelectRow(i)
                        Next
                        Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiListeVerschieben").PerformClick()
                        ' The messages of each round are kept apart: index 0 for the first move,
                        ' index 1 for the second.
                        shown.Add(Messages())
                    Next
                    Return New List(Of String)
                End Function)
            Assert.Empty(failures)
        Finally
            t.Dispose()
            ' The shared _LizenzTable is set back to Nothing in Finally, so the next test does not
            ' start with the value this main-window run left there.
            GetType(LanviVo.C_SharedData).GetField("_LizenzTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        End Try
        Assert.Contains("SI-HE-23", shown(0))
        Assert.Contains("FE-HE-21", shown(1))
        ' Lists 1 and 2 moved to unit 2, and the refused list 3 stays in unit 1.
        Assert.Equal("2 2 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_ACL FROM HAB_KOPF ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub LotPreset_RefusedWithoutLotNumber_ThenSaved()
        MasterRows()
        ' The main window's Neu on the lot presets: without a lot number refused; then lot L7 for the grade from 5 to 15 m.
        Dim refused As String = "", before As Integer = -1
        Dim failure = InMain(Of Global.ObneZo.F_Losvorgabe)(
            Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "LOSVORGABE", 0),
            Sub(f)
                Dim save = Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiSpeichern")
                ' Shown, the form has begun a new preset.
                Field(Of Object)(f, "uchHolzsorte").ValueFillByID("1")
                save.PerformClick()
                refused = Messages()
                before = CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM LOS_VORGABE").Rows(0)(0))
                Type(Field(Of Object)(f, "uctLos"), "L7")
                Type(Field(Of Object)(f, "ucnLaengeVon"), "5")
                Type(Field(Of Object)(f, "ucnLaengeBis"), "15")
                save.PerformClick()
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-49", refused)
        Assert.Equal(0, before)
        ' Worked: lot L7, grade 1 and ORDNUNG 1, the order the form gave the only preset.
        Assert.Equal("L7 1 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT LOSNR, ID_T_HOLZSORTE, ORDNUNG FROM LOS_VORGABE").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub SerialChangeOfNotices_LockedOnesRefused_ThenTheLockOfTheTickedReleased()
        ' All three notices start locked, because each has a lock date.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_KOPF (NAME, ID_ACL, DATUM_GESPERRT) VALUES (N'BM-1', 1, '2026-01-05'), (N'BM-2', 1, '2026-01-05'), (N'BM-3', 1, '2026-01-05')")
        ' The notices 1 and 3 ticked: a forwarder is refused while they are locked; then their lock is released.
        Dim refused As String = "", failure As Exception = Nothing, changed As Boolean
        ' As the main window's serial item opens it on the notices' node.
        Using f As New Global.ObneZo.F_BM_SerienAnderung()
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        For Each r As DataRow In CType(Field(Of DevExpress.XtraGrid.GridControl)(f, "gcMain").DataSource, DataTable).Rows
                            ' Notices 1 and 3 are ticked by writing AUSWAHL straight into the
                            ' DataTable behind the grid; notice 2 stays unticked.
                            r("AUSWAHL") = CInt(r("ID")) <> 2
                        Next
                        ' The forwarder must be refused with FE-BM-07 while the ticked notices are
                        ' locked; the lock is then reset for the ticked ones.
                        Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiFrachter").PerformClick()
                        refused = Messages()
                        Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiGesperrtReset").PerformClick()
                    Catch ex As Exception
                        failure = ex
                    End Try
                    ' Closing the form, also after a failure, lets Run return.
                    f.Close()
                End Sub))
            ' Run blocks until the form closes, and its result is asserted True after the lock was
            ' released.
            changed = f.Run(LanviVo.C_Rights.IsNodeReadOnly("BM"), "1,2,3")
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-BM-07", refused)
        Assert.True(changed)
        ' Only the ticked notices 1 and 3 lost their lock, so the result is "0 1 0".
        Assert.Equal("0 1 0", String.Join(" ", DorlaVex.C_Data.Table("SELECT CASE WHEN DATUM_GESPERRT IS NULL THEN 0 ELSE 1 END FROM BM_KOPF ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub EldatExport_OfTheSelectedNotice_WritesItsFileWithItsPiles()
        ' One notice for the customer with two entries of list Hieb 1, on piles P-1 and P-2.
        For Each q In {"INSERT INTO ADR (KURZ, NAME, ORT, UNZULASSIG) VALUES (N'KU', N'Säge Süd', N'Ulm', 0)",
                       "INSERT INTO BM_KOPF (NAME, ID_ACL, ID_ADR_KU) VALUES (N'BM-7', 1, 1)",
                       "INSERT INTO HAB_KOPF (NAME) VALUES (N'Hieb 1')",
                       "INSERT INTO POLTER (NUMMER) VALUES (N'P-1'), (N'P-2')",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_POLTER, STK, MENGE) VALUES (1, N'1', 1, 3, 12.5), (1, N'2', 2, 2, 8)",
                       "INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1), (2, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim tempBefore = LanviVo.C_SharedData.WindowsTempPath, failure As Exception = Nothing
        ' A trailing separator is added so that a file name can be appended directly; the previous
        ' value comes back in Finally.
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar ' no export folder set: the file goes there
        Try
            ' The serial change of the notices (as the main window opens it): the notice ticked, its ELDAT export.
            Using f As New Global.ObneZo.F_BM_SerienAnderung()
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        Try
                            ' bbiAlle ticks every listed notice, here the single notice 1, before
                            ' the export.
                            Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiAlle").PerformClick()
                            Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiExportEldat").PerformClick()
                        Catch ex As Exception
                            failure = ex
                        End Try
                        f.Close()
                    End Sub))
                f.Run(LanviVo.C_Rights.IsNodeReadOnly("BM"), "1")
            End Using
        Finally
            LanviVo.C_SharedData.WindowsTempPath = tempBefore
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("IN-G1-11", Messages())
        ' The file name carries the notice name BM-7, and Single requires exactly one matching
        ' file in the folder.
        Dim text = File.ReadAllText(Directory.GetFiles(_dir, "BM_OBNEZO_BM-7_*.eldat").Single())
        ' The export must carry both piles, the list name and the customer name.
        For Each s In {"""P-1""", """P-2""", """Hieb 1""", "Säge Süd"}
            Assert.Contains(s, text)
        Next
    End Sub

    <Fact>
    Public Sub NewNotice_FromTheNode_SavedWithItsCustomerHeaderAndPiles()
        For Each q In {"INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'K', 1)",
                       "INSERT INTO ADR (KURZ, NAME, ORT, UNZULASSIG) VALUES (N'KU', N'Säge Süd', N'Ulm', 0)",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB_KOPF_DEF (ID_HAB_KOPF) VALUES (1)",
                       "INSERT INTO POLTER (NUMMER, ID_HAB_KOPF) VALUES (N'P-1', 1), (N'P-2', 1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_POLTER, STK, MENGE, KUBATUR) VALUES (1, N'1', 1, 3, 12.5, 12.5), (1, N'2', 2, 2, 8, 8)",
                       "INSERT INTO HAB_RECH_DATA (ID_HAB, ID_T_KAT_ADRESS, ID_ADR) VALUES (1, 1, 1), (2, 1, 1)", ' sold to the customer
                       "INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART) VALUES (N'Hiebe', N'10|10;56;40|10;56;40|', N'VIEW_BM_HDS', 1, 1)"} ' the user's tree by list name
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the notice's map control
        ' The wizard: the list's entries added to the notice and on; its header given a free text and saved.
        Dim piles As String = "", seen As New HashSet(Of Form), failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Try
                                   For Each x In Application.OpenForms.OfType(Of Form)().Where(Function(w) w.Visible AndAlso Not seen.Contains(w)).ToList()
                                       Select Case x.Name
                                           Case "F_IZ_Ribb"
                                               seen.Add(x)
                                               Dim tl = Field(Of DevExpress.XtraTreeList.TreeList)(x, "tlIZ")
                                               ' Focuses the first child of the first root node
                                               ' before everything is added and the wizard moves
                                               ' on.
                                               tl.FocusedNode = tl.Nodes(0).Nodes(0)
                                               Field(Of DevExpress.XtraBars.BarButtonItem)(x, "bbiEinfugenAlles").PerformClick()
                                               Field(Of DevExpress.XtraBars.BarButtonItem)(x, "bbiWeiter").PerformClick()
                                           Case "F_VermWizzard"
                                               seen.Add(x)
                                               Dim uc = CType(x, Global.ObneZo.F_VermWizzard).CurrentControl
                                               Field(Of Object)(uc, "uctFreiText1").Value = "Halde Nord"
                                               Field(Of DevExpress.XtraBars.BarButtonItem)(uc, "bbiSpeichern").PerformClick()
                                       End Select
                                   Next
                               Catch ex As Exception
                                   failure = ex
                                   t.Stop()
                               End Try
                           End Sub
        t.Start()
        ' The step runs once the new F_BM is shown after the wizard, and reads the pile numbers
        ' from its pile grid, sorted.
        Dim shown = InMain(Of Global.ObneZo.F_BM)(Sub(main) Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "BM", 0),
                                                Sub(f) piles = String.Join(" ", CType(Field(Of Object)(Field(Of Object)(f, "objPolter"), "gcPolter").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("NUMMER")).OrderBy(Function(n) n)))
        t.Dispose()
        ' The timer's failure wins over the one InMain returned when both are set.
        If failure IsNot Nothing OrElse shown IsNot Nothing Then Throw New Exception("in the form", If(failure, shown))
        Assert.Equal("P-1 P-2", piles)
        ' Worked: customer 1, the free text Halde Nord, and both entries linked to the single
        ' notice.
        Assert.Equal("1 Halde Nord 2", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_ADR_KU, FREITEXT1, (SELECT COUNT(*) FROM BM_HAB WHERE ID_BM_KOPF = BM_KOPF.ID) FROM BM_KOPF LEFT JOIN BM_KOPF_FREE ON BM_KOPF_FREE.ID_BM_KOPF = BM_KOPF.ID").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    ''' <summary>A notice whose pile P-1 (with a stored map) lies at a position; pStep runs on its pile map as F_BM opens it, the pile focused.</summary>
    Friend Shared Function OnPileMap(ByVal pStep As Action(Of Global.ObneZo.F_BM_Map)) As Exception
        ' Notice 1 holds entry 1 on pile P-1; that pile has a geo position and stored map bytes.
        For Each q In {"INSERT INTO BM_KOPF (NAME, ID_ACL) VALUES (N'BM-7', 1)",
                       "INSERT INTO GEO_POSITION (GEO) VALUES ('SRID=4326;POINT (14.45 48.14)')",
                       "INSERT INTO POLTER (NUMMER, ID_GEO_POSITION, BM_KARTE) VALUES (N'P-1', 1, X'FFD8FF')",
                       "INSERT INTO HAB_KOPF (NAME) VALUES (N'Hieb 1')",
                       "INSERT INTO HAB (ID_HAB_KOPF, ID_POLTER, STK, MENGE, KUBATUR) VALUES (1, 1, 3, 12.5, 12.5)",
                       "INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
        Dim failure As Exception = Nothing
        Using f As New Global.ObneZo.F_BM_Map(True)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        ' Row 0, pile P-1, is focused so that the map's buttons act on that pile.
                        Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvItems").FocusedRowHandle = 0
                        pStep(f)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    f.Close()
                End Sub))
            f.Run(1, False)
        End Using
        ' Nothing when the step ran without throwing.
        Return failure
    End Function

    <Fact>
    Public Sub PileMap_DeleteImage_RemovesTheFocusedPilesStoredMap()
        Dim failure = OnPileMap(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiDeleteImage").PerformClick()) ' the user confirms
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("SI-GL-25", Messages())
        ' The stored map is gone and the column reads as DBNull.
        Assert.IsType(Of DBNull)(DorlaVex.C_Data.Table("SELECT BM_KARTE FROM POLTER").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub PileMap_AddPOI_RefusedWithoutAPoint_ThenStoredWithThePile()
        ' In the drawing dialog the user saves first without a point, then clicks the map once, confirms the point's description box and saves.
        Dim refused As String = "", busy As Boolean
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' An input box is taken to be any visible form with an AcceptButton
                               ' and a TextBox. It is checked first on each tick and confirmed.
                               Dim box = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(w) w.Visible AndAlso w.AcceptButton IsNot Nothing AndAlso w.Controls.OfType(Of TextBox).Any())
                               If box IsNot Nothing Then ' the description's input box
                                   box.AcceptButton.PerformClick()
                                   Exit Sub
                               End If
                               Dim d = Application.OpenForms.OfType(Of CalneRio.F_GMapAddGeo)().FirstOrDefault()
                               If busy OrElse d Is Nothing OrElse Not d.Visible Then Exit Sub
                               busy = True
                               ' The first save has no point and must be refused with FE-GM-10.
                               Field(Of DevExpress.XtraBars.BarButtonItem)(d, "bbiSpeichern").PerformClick()
                               refused = Messages()
                               Dim map As Control = Field(Of ZenroRa.ucGMap)(d, "ucMap").Map
                               ' The click is queued with BeginInvoke so that this tick returns;
                               ' the input box the click opens then waits outside the tick, and a
                               ' later tick confirms it.
                               d.BeginInvoke(New Action(Sub() ' the click's input box waits outside this tick
                                                            ' A left mouse-down at the map's centre places the
                                                            ' point, and the second save follows it.
                                                            GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(map, {New MouseEventArgs(MouseButtons.Left, 1, map.Width \ 2, map.Height \ 2, 0)})
                                                            Field(Of DevExpress.XtraBars.BarButtonItem)(d, "bbiSpeichern").PerformClick()
                                                        End Sub))
                           End Sub
        t.Start()
        Dim failure = OnPileMap(Sub(f) Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiAddPOI").PerformClick())
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GM-10", refused)
        ' Exactly one POI row for pile 1, joined to one stored position.
        Assert.Equal("1 POI 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT POLTER_GEO.ID_POLTER, POLTER_GEO.TYP, COUNT(GEO_POSITION.ID) FROM POLTER_GEO LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = POLTER_GEO.ID_GEO_POSITION GROUP BY POLTER_GEO.ID_POLTER, POLTER_GEO.TYP").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub LotPreset_AppliedToAnEntryOfItsLot_AssignsItsCustomer()
        MasterRows()
        ' Lot presets in use; preset L7 (the grade from 5 to 15 m) names customer 1 for the outgoing invoices.
        For Each q In {"INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'LOSVORGABE_VERWENDEN', 1)",
                       "INSERT INTO ADR (NUMMER, NAME, KURZBEZEICHNUNG) VALUES ('200', N'Säge Nord', N'SN')",
                       "INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1)",
                       "INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)",
                       "INSERT INTO LOS_VORGABE (LOSNR, ORDNUNG, ID_T_HOLZSORTE, LAENGE_VON, LAENGE_BIS, ID_ADR) VALUES (N'L7', 1, 1, 5, 15, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
        Dim failure = InNewHolz(Sub(f)
                                    Dim tab = f.Controls.Find("xtpKopfdaten", True).Single().Controls(0)
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(tab, "bbiSpeichern").PerformClick()
                                    Dim xtc = Field(Of DevExpress.XtraTab.XtraTabControl)(f, "xtcMain")
                                    xtc.SelectedTabPage = Field(Of DevExpress.XtraTab.XtraTabPage)(f, "xtpHabdaten")
                                    Dim hab = xtc.SelectedTabPage.Controls(0)
                                    Dim hds = Field(Of Object)(hab, "ucHDS")
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiNeu").PerformClick()
                                    ' Lot L7 with grade 1 and a length of 10 m, within the
                                    ' preset's range of 5 to 15 m, so the preset applies to this
                                    ' entry.
                                    Type(Field(Of Object)(hds, "uctLosKopf"), "L7")
                                    Field(Of Object)(hds, "uchHolzsorte").ValueFillByID("1")
                                    Field(Of Object)(hds, "uchHolzart").ValueFillByID("1")
                                    Type(Field(Of Object)(hds, "ucnLaenge"), "10")
                                    Type(Field(Of Object)(hds, "ucnDm"), "35")
                                    Field(Of DevExpress.XtraBars.BarButtonItem)(hab, "bbiSpeichern").PerformClick()
                                End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        ' Exactly one invoice-data row: entry 1, customer category 1 and address 1, taken from the
        ' preset.
        Assert.Equal("1 1 1", String.Join(" ", DorlaVex.C_Data.Table("SELECT ID_HAB, ID_T_KAT_ADRESS, ID_ADR FROM HAB_RECH_DATA").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

End Class
