Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The main window on a fresh stand-in database, opened behind the licence check as c_mdiRun.RunF_Main_Ribb opens it
''' after the login: user 1 of organisation 1, the modules' seats as C_SharedData.LizenzFill holds them after a valid key.
''' </summary>
Public MustInherit Class MainWindowTest
    Inherits FreshDatabaseTest

    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Protected Sub New(ByVal pDirPrefix As String)
        MyBase.New(pDirPrefix)
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        SoltaRo.C_LogistikDLL.SetConnectionString = _connStr
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.isLayout_2_0 = True
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        LanreTo.C_AppSettings.LoadSettings(False)
        ' The user's import folders (the user form sets them; a fresh installation has none, and the import nodes say so).
        For Each col In {"PFAD_STEH", "PFAD_ELDAT", "PFAD_JALVEVIA", "PFAD_MOBILNG", "PFAD_WFP", "PFAD_VERTRAG"}
            Directory.CreateDirectory(Path.Combine(_dir, col))
            DorlaVex.C_Data.ExecuteSQL("UPDATE USERS SET " & col & " = @P WHERE ID = 1", {DorlaVex.C_Data.ParBindNVarCh("P", 500, Path.Combine(_dir, col))})
        Next
        Directory.CreateDirectory(Path.Combine(_dir, "PFAD_CIM_IMP"))
        LanviVo.C_Optionen.SetText("PFAD_CIM_IMP", Path.Combine(_dir, "PFAD_CIM_IMP"))
        Seats()
    End Sub

    ''' <summary>Behind the check: every module that the navigation asks for has seats, as a valid key gives them.</summary>
    Friend Shared Sub Seats()
        Dim seats As New DataTable
        For Each c In {"MODULE", "CAP", "ANZAHL", "MODULE_KEY", "MODULE_ID"}
            seats.Columns.Add(c)
        Next
        For Each m In {"AUFTRAGS", "BASIS", "BELEG", "BEV_SERVICE", "FOERDERUNG", "FREIOBJEKTE", "HAB", "HOLZVERTRAGE", "HOLZVERTRAGE_ABR", "IMP_XML", "KLR", "LAGER",
                       "LOGISTIK", "LOHN", "MAILVERSAND", "PLAN_BETRIEB", "PLAN_MASSNAHME", "QGIS", "RECHFA", "RECHFA_ABR", "RECHFA_ARTIKEL", "STEH", "TAPI", "WPF"}
            seats.Rows.Add(m, m, 5, "valid", 0)
        Next
        GetType(LanviVo.C_SharedData).GetField("_LizenzTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, seats)
    End Sub

    Public Overrides Sub Dispose()
        GetType(LanviVo.C_SharedData).GetField("_LizenzTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        If File.Exists(_iniBefore) Then CyvaTra.C_XML.IniXmlConfigOpen(_iniBefore)
        MyBase.Dispose()
    End Sub

    ''' <summary>A left click of the mouse on the row pRow of the grid (where the grid shows it).</summary>
    Friend Shared Sub ClickRow(ByVal pGrid As DevExpress.XtraGrid.GridControl, ByVal pRow As Integer)
        Dim y = Enumerable.Range(0, pGrid.Height).First(Function(v) pGrid.MainView.CalcHitInfo(New Drawing.Point(5, v)).RowHandle = pRow)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pGrid, {New MouseEventArgs(MouseButtons.Left, 1, 5, y, 0)})
    End Sub

    ''' <summary>Opens the main window and runs pWalk on it once it is shown; what fails is returned, one line each.</summary>
    Friend Shared Function InMainWindow(ByVal pWalk As Func(Of Global.ObneZo.F_Main_Ribb, List(Of String))) As List(Of String)
        Dim failures As New List(Of String)
        Dim f As New Global.ObneZo.F_Main_Ribb()
        AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
            Sub()
                Try
                    failures.AddRange(pWalk(f))
                Catch ex As Exception
                    failures.Add(ex.ToString)
                End Try
                f.Close()
            End Sub))
        Application.Run(f)
        Return failures
    End Function

End Class

''' <summary>Every node of the main window, walked.</summary>
Public Class ObneZoMainWalkTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-walk-")
        LanviVo.C_SharedData.PathPrintTemp = _dir ' the print folder (AppMgr sets it from the option AUSDRUCK_TEMP)
    End Sub

    Public Overrides Sub Dispose()
        LanviVo.C_SharedData.PathPrintTemp = ""
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs pStep; what it throws or the messages it shows is a failure of pWhat. With pAnswers, a message of the program's own
    ''' (one with its message id: nothing selected, a question, a licence) is its answer, not a failure.
    ''' </summary>
    Private Sub Try_(ByVal pWhat As String, ByVal pStep As Action, ByVal pFailures As List(Of String), Optional ByVal pAnswers As Boolean = False)
        Messages()
        Try
            pStep()
            Application.DoEvents()
        Catch ex As Exception
            Dim inner As Exception = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
            pFailures.Add(pWhat & ": " & inner.Message.Replace(Environment.NewLine, " ").Replace(vbLf, " ") & " @ " & inner.StackTrace.Split(CChar(vbLf)).FirstOrDefault(Function(l) Not l.Contains(" DevExpress.") AndAlso Not l.Contains(" System.") AndAlso Not l.Contains(" Microsoft.") AndAlso Not l.Contains(" Mono.")))
        End Try
        Dim shown As String = Messages()
        If pAnswers AndAlso Text.RegularExpressions.Regex.IsMatch(shown, "\b[A-Z]{2}-[A-Z0-9]{2}-\d+\b") AndAlso Not shown.Contains("SQL") Then Return
        If shown <> "" Then pFailures.Add(pWhat & ": " & shown.Replace(Environment.NewLine, " | "))
    End Sub

    ''' <summary>Every node of every navigation group, with a step that focuses it (its group made active first).</summary>
    Private Function NodesOf(ByVal f As Global.ObneZo.F_Main_Ribb, ByVal pFailures As List(Of String)) As List(Of Tuple(Of String, Action))
        Dim result As New List(Of Tuple(Of String, Action))
        Dim nbc = DirectCast(GetType(Global.ObneZo.F_Main_Ribb).GetProperty("nbc", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevExpress.XtraNavBar.NavBarControl)
        For Each g As DevExpress.XtraNavBar.NavBarGroup In nbc.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup).ToList
            Try_(g.Tag & " (group)", Sub() nbc.ActiveGroup = g, pFailures)
            If g.ControlContainer Is Nothing OrElse g.ControlContainer.Controls.Count = 0 Then Continue For
            Dim tl = TryCast(g.ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList)
            If tl Is Nothing Then Continue For
            Dim add As Action(Of DevExpress.XtraTreeList.Nodes.TreeListNodes) = Nothing
            add = Sub(ns)
                      For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In ns
                          result.Add(Tuple.Create(CStr(g.Tag & "/" & n.Tag), New Action(Sub()
                                                                                      If nbc.ActiveGroup IsNot g Then nbc.ActiveGroup = g
                                                                                      tl.FocusedNode = n
                                                                                  End Sub)))
                          add(n.Nodes)
                      Next
                  End Sub
            add(tl.Nodes)
        Next
        Return result
    End Function

    <Fact>
    Public Sub EveryNodeOfEveryGroup_FillsTheGridWithoutAnError()
        Dim nodes As New List(Of String)
        Dim failures = InMainWindow(
            Function(f)
                Dim l As New List(Of String)
                For Each n In NodesOf(f, l)
                    nodes.Add(n.Item1)
                    Try_(n.Item1, n.Item2, l)
                Next
                Return l
            End Function)
        Assert.True(nodes.Count > 20, "nodes walked: " & String.Join(", ", nodes))
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
    End Sub

    ''' <summary>
    ''' The items the ribbon shows now: visible and enabled, and in a shown page group (of a shown page) or in the menu of a
    ''' shown item there; an item in no page group (status bar, toolbar) always.
    ''' </summary>
    Private Shared Function ShownItems(ByVal f As Global.ObneZo.F_Main_Ribb) As HashSet(Of DevExpress.XtraBars.BarItem)
        Dim inGroups As New HashSet(Of DevExpress.XtraBars.BarItem), shown As New HashSet(Of DevExpress.XtraBars.BarItem)
        Dim expand As Action(Of IEnumerable(Of DevExpress.XtraBars.BarItem), HashSet(Of DevExpress.XtraBars.BarItem)) = Nothing
        expand = Sub(links, into)
                     For Each it In links.Where(Function(x) x IsNot Nothing AndAlso into.Add(x) AndAlso (into Is inGroups OrElse x.Visible)).ToList
                         Dim box = TryCast(it, DevExpress.XtraBars.BarCustomContainerItem)
                         If box IsNot Nothing Then expand(box.ItemLinks.Concat(box.LinksPersistInfo.Select(Function(p) p.Item)), into)
                         Dim menu = TryCast(it, DevExpress.XtraBars.BarButtonItem)?.DropDownControl
                         If menu IsNot Nothing Then expand(menu.ItemLinks, into)
                     Next
                 End Sub
        For Each g In GetType(Global.ObneZo.F_Main_Ribb).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Select(Function(fi) TryCast(fi.GetValue(f), DevExpress.XtraBars.Ribbon.RibbonPageGroup)).Where(Function(x) x IsNot Nothing)
            expand(g.ItemLinks, inGroups)
            If g.Visible AndAlso (g.Page Is Nothing OrElse g.Page.Visible) Then expand(g.ItemLinks, shown)
        Next
        Dim all = GetType(Global.ObneZo.F_Main_Ribb).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Select(Function(fi) TryCast(fi.GetValue(f), DevExpress.XtraBars.BarItem)).Where(Function(x) x IsNot Nothing)
        Return New HashSet(Of DevExpress.XtraBars.BarItem)(all.Where(Function(x) x.Visible AndAlso x.Enabled AndAlso (shown.Contains(x) OrElse Not inGroups.Contains(x))))
    End Function

    ''' <summary>Items whose job does not run yet, with what stops it (the README names them); they are clicked, their failures not counted.</summary>
    Private Shared ReadOnly Pending As New Dictionary(Of String, String) From {
        {"bbiExportToPDF", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"},
        {"bbiExportToHTML", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"},
        {"bbiExportToMHT", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"},
        {"bbiExportToXLS", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"},
        {"bbiExportToXLSX", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"},
        {"bbiExportToRTF", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"},
        {"bbiExportToText", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"},
        {"bbiExportToCSV", "the file is written (SettingsJobsTests); opening it with the desktop's program (C_PrintXtra.OpenFile): Mono's shell execute hands no document to an opener"}}

    ''' <summary>
    ''' Every item of the ribbon (and so of the grid's menu, which repeats the ribbon's groups), clicked once on the first node
    ''' that shows it, the address node first with a row of it focused: each opens its form, runs its action or answers with its
    ''' message (nothing selected, a question, a licence), with no error. A dialog it opens is cancelled, a form disposed again
    ''' (its own closing checks are its job's tests'). Left out: the item that ends the program, and the HTML preview's switch
    ''' (the address preview reads the members' fee tables, ADR_BEITRAEGE and others, not in db/; once on, it stays on for the
    ''' items after it).
    ''' </summary>
    <Fact>
    Public Sub EveryRibbonItem_OnItsNode_OpensItsFormOrRunsItsAction()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'HUBER', N'Huber', N'Freiburg')")
        Dim clicked As New List(Of String)
        Dim failures = InMainWindow(
            Function(f)
                Dim l As New List(Of String)
                Dim closeOthers = Sub()
                                      For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot f AndAlso x.Visible AndAlso x.GetType.Name <> "WaitForm" AndAlso x.GetType IsNot GetType(Form)).ToList
                                          If o.GetType.Name = "DialogForm" AndAlso FreshDatabaseTest.ListingFolder(o) Then Continue For
                                          If o.Modal Then o.DialogResult = DialogResult.Cancel Else o.Dispose()
                                      Next
                                  End Sub
                Dim closer As New Timer With {.Interval = 500}
                AddHandler closer.Tick, Sub() closeOthers()
                closer.Start()
                Dim items = GetType(Global.ObneZo.F_Main_Ribb).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                    Where(Function(fi) GetType(DevExpress.XtraBars.BarItem).IsAssignableFrom(fi.FieldType) AndAlso fi.Name <> "_bbiClose" AndAlso fi.Name <> "_bciHtmlPreview").
                    Select(Function(fi) Tuple.Create(fi.Name.TrimStart("_"c), DirectCast(fi.GetValue(f), DevExpress.XtraBars.BarItem))).Where(Function(t) t.Item2 IsNot Nothing).ToList
                For Each n In NodesOf(f, New List(Of String)).OrderBy(Function(t) If(t.Item1.Contains("/ADR_"), 0, 1))
                    Try_(n.Item1, n.Item2, New List(Of String)) ' the nodes themselves: EveryNodeOfEveryGroup_FillsTheGridWithoutAnError
                    Dim shown = ShownItems(f)
                    For Each it In items.Where(Function(t) shown.Contains(t.Item2) AndAlso Not clicked.Contains(t.Item1)).ToList
                        clicked.Add(it.Item1)
                        Dim itemFailures As New List(Of String)
                        Try_(n.Item1 & " " & it.Item1, Sub() it.Item2.PerformClick(), itemFailures, True)
                        closeOthers()
                        If Not Pending.ContainsKey(it.Item1) Then l.AddRange(itemFailures)
                    Next
                Next
                closer.Stop()
                Return l
            End Function)
        Assert.True(clicked.Count > 100, "items clicked: " & String.Join(", ", clicked))
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
    End Sub

    ''' <summary>
    ''' A click on a row of the address list as the mouse gives it (the grid's mouse down, up and click at a point of that row):
    ''' the row is focused and the main window's click handler (the row's notices) runs without an error.
    ''' </summary>
    <Fact>
    Public Sub AddressList_ClickOnARow_FocusesItWithoutAnError()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'HUBER', N'Huber', N'Freiburg')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'MAIER', N'Maier', N'Basel')")
        Dim focused As Integer = -1
        Dim failures = InMainWindow(
            Function(f)
                Dim l As New List(Of String)
                Try_("GR_ADR/ADR_ALL", NodesOf(f, l).First(Function(n) n.Item1 = "GR_ADR/ADR_ALL").Item2, l)
                Dim gc = DirectCast(LogistikJobsTests.M(f, "gcLV"), DevExpress.XtraGrid.GridControl)
                Dim gv = DirectCast(LogistikJobsTests.M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                Dim y = Enumerable.Range(0, gc.Height).First(Function(py) gv.CalcHitInfo(New Drawing.Point(5, py)).RowHandle = 1)
                Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 5, y, 0)
                Try_("click on row 1", Sub()
                                           For Each m In {"OnMouseDown", "OnMouseUp", "OnClick"}
                                               GetType(Control).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(gc, {mouse})
                                           Next
                                       End Sub, l)
                focused = gv.FocusedRowHandle
                Return l
            End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Equal(1, focused)
    End Sub

End Class
