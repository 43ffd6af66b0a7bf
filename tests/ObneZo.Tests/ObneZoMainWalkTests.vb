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
    End Sub

    ''' <summary>Runs pStep; what it throws or the messages it shows is a failure of pWhat.</summary>
    Private Sub Try_(ByVal pWhat As String, ByVal pStep As Action, ByVal pFailures As List(Of String))
        Messages()
        Try
            pStep()
            Application.DoEvents()
        Catch ex As Exception
            Dim inner As Exception = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
            pFailures.Add(pWhat & ": " & inner.Message.Replace(Environment.NewLine, " ").Replace(vbLf, " ") & " @ " & inner.StackTrace.Split(CChar(vbLf)).FirstOrDefault(Function(l) Not l.Contains(" DevExpress.") AndAlso Not l.Contains(" System.") AndAlso Not l.Contains(" Microsoft.") AndAlso Not l.Contains(" Mono.")))
        End Try
        Dim shown As String = Messages()
        If shown <> "" Then pFailures.Add(pWhat & ": " & shown.Replace(Environment.NewLine, " | "))
    End Sub

    <Fact>
    Public Sub EveryNodeOfEveryGroup_FillsTheGridWithoutAnError()
        Dim nodes As New List(Of String)
        Dim failures = InMainWindow(
            Function(f)
                Dim l As New List(Of String)
                Dim nbc = DirectCast(GetType(Global.ObneZo.F_Main_Ribb).GetProperty("nbc", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevExpress.XtraNavBar.NavBarControl)
                For Each g As DevExpress.XtraNavBar.NavBarGroup In nbc.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup).ToList
                    Try_(g.Tag & " (group)", Sub() nbc.ActiveGroup = g, l)
                    If g.ControlContainer Is Nothing OrElse g.ControlContainer.Controls.Count = 0 Then Continue For
                    Dim tl = TryCast(g.ControlContainer.Controls(0), DevExpress.XtraTreeList.TreeList)
                    If tl Is Nothing Then Continue For
                    Dim all As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
                    Dim add As Action(Of DevExpress.XtraTreeList.Nodes.TreeListNodes) = Nothing
                    add = Sub(ns)
                              For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In ns
                                  all.Add(n) : add(n.Nodes)
                              Next
                          End Sub
                    add(tl.Nodes)
                    For Each n In all
                        nodes.Add(g.Tag & "/" & n.Tag)
                        Try_(g.Tag & "/" & n.Tag, Sub() tl.FocusedNode = n, l)
                    Next
                Next
                Return l
            End Function)
        Assert.True(nodes.Count > 20, "nodes walked: " & String.Join(", ", nodes))
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
    End Sub

End Class
