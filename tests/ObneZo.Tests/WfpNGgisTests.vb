Imports System.IO
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' 011_WfpNGgis (WfpNGgis.exe) run as the GIS desktop's layer action starts it: one argument
''' ID_GEO_POSITION=..|ID_USERS=..|ID_ACL=..|ID_WPV_KOPF=..|ID_ADR=..|CONN_STR=..., on a fresh stand-in database with
''' rows the test inserts. Message boxes go to a log file (OBNEZO_MESSAGEBOX_LOG) instead of waiting for a user.
''' </summary>
Public Class WfpNGgisTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "wfpnggis-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=WfpGisTest;Integrated Security=True"
    Private ReadOnly _log As String

    Public Sub New()
        Directory.CreateDirectory(_dir)
        _log = Path.Combine(_dir, "messages.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Private Sub Exec(sql As String)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
    End Sub

    ''' <summary>Runs the program with these arguments; gives its exit code and how many windows titled
    ''' closeTitle... were closed (as a user would) while it ran.</summary>
    Private Function Run(closeTitle As String, ParamArray args As String()) As Tuple(Of Integer, Integer)
        Dim psi As New ProcessStartInfo("mono") With {.UseShellExecute = False}
        psi.Arguments = """" & GetType(WfpNGgis.F_Main).Assembly.Location & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))
        psi.EnvironmentVariables("OBNEZO_DB_DIR") = _dir
        psi.EnvironmentVariables("OBNEZO_MESSAGEBOX_LOG") = _log
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim closed As Integer = 0
        Using p As Process = Process.Start(psi)
            While closeTitle IsNot Nothing AndAlso Not p.WaitForExit(500)
                closed += X11Windows.CloseWindows(closeTitle)
            End While
            Assert.True(p.WaitForExit(120000), "the program did not end")
            Return Tuple.Create(p.ExitCode, closed)
        End Using
    End Function

    <Fact>
    Public Sub NoArgument_ShowsItsMessageAndEnds()
        Dim r = Run(Nothing)

        Assert.Equal(0, r.Item1)
        Dim text As String = File.ReadAllText(_log)
        Assert.Contains("Fehler: Ungültige Eingabeparameter", text)
        Assert.Contains("Anzahl Eingabeparameter: 0", text)
    End Sub

    <Fact>
    Public Sub ValidArgument_ParsesConnectsAndShowsTheTiles()
        ' A position in a forest site whose owner is an address: F_Main shows its tiles (closed here as a user would).
        Exec("INSERT INTO ADR (KURZ, NAME) VALUES (N'HUBER', N'Huber')")
        Exec("INSERT INTO GEO_POSITION (GEO) VALUES (NULL)")
        Exec("INSERT INTO T_QUASATOR (KURZ, ID_ADR_WB) VALUES (N'Q1', 1)")
        Exec("INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR, ID_GEO_POSITION) VALUES (1, 1)")

        Dim r = Run("ObneZo GIS", "ID_GEO_POSITION=1|ID_USERS=1|ID_ACL=1|ID_WPV_KOPF=NULL|ID_ADR=NULL|CONN_STR=" & _connStr)

        Assert.Equal(0, r.Item1)
        Assert.True(r.Item2 >= 1, "F_Main did not show")
        Assert.False(File.Exists(_log), "a message was shown")
    End Sub

    ''' <summary>A forest owner's address (1), a position (1) in its forest site Q1 and in the district Eichwald.</summary>
    Private Sub PositionOfAnOwner()
        Exec("INSERT INTO ADR (NUMMER, KURZ, NAME, KURZBEZEICHNUNG) VALUES (N'77', N'HUBER', N'Huber', N'Huber Wald')")
        Exec("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'WB', N'Waldbesitzer', N'WALDB')")
        Exec("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        Exec("INSERT INTO GEO_POSITION (GEO) VALUES (NULL)")
        Exec("INSERT INTO T_QUASATOR (KURZ, ID_ADR_WB) VALUES (N'Q1', 1)")
        Exec("INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR, ID_GEO_POSITION) VALUES (1, 1)")
        Exec("INSERT INTO T_GEMARKUNG (GEMARKUNG) VALUES (N'Elsewhere')")
        Exec("INSERT INTO T_GEMARKUNG (GEMARKUNG) VALUES (N'Eichwald')")
        Exec("INSERT INTO T_GEMARKUNG_GEO (ID_T_GEMARKUNG, ID_GEO_POSITION) VALUES (2, 1)")
    End Sub

    ''' <summary>As AppMgr after its login: the connection, the seed user (ADMIN: its rights come with db/) and
    ''' organisation, the licence (no key).</summary>
    Private Sub InSession(body As Action)
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", _log)
        DorlaVex.C_Data.CloseConnection()
        DorlaVex.C_Data.Instance(_connStr)
        Dim user As Integer = LanviVo.C_SharedData.ID_User, acl As Integer = LanviVo.C_SharedData.ID_ACL
        Try
            LanviVo.C_SharedData.ID_User = 1
            LanviVo.C_SharedData.ID_ACL = 1
            LanviVo.C_SharedData.LizenzFill()
            JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
            body()
        Finally
            LanviVo.C_SharedData.ID_User = user
            LanviVo.C_SharedData.ID_ACL = acl
            DorlaVex.C_Data.CloseConnection()
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try
    End Sub

    ''' <summary>F_Main on position 1 as AppMgr runs it, the tile (or button) clicked as a user would, then F_Main closed;
    ''' gives the action it returns and the address it hands back.</summary>
    Private Function Click(control As String, ByRef adr As String) As String
        Using f As New WfpNGgis.F_Main()
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Dim c = CType(f.Controls.Find(control, True).Single(), Windows.Forms.Button)
                    Assert.True(c.Enabled, control & " is disabled")
                    c.PerformClick()
                    f.Close()
                End Sub))
            Return f.Run("1", adr, "")
        End Using
    End Function

    ''' <summary>Runs start; the first form of type T that shows is read by look and closed as a user would.</summary>
    Private Function Opened(Of T As Windows.Forms.Form)(start As Action, look As Func(Of T, String)) As String
        Dim seen As String = Nothing
        Dim tm As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim w = Windows.Forms.Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                If w Is Nothing OrElse Not w.Visible Then Exit Sub
                                tm.Stop()
                                seen = look(w)
                                w.Close()
                            End Sub
        tm.Start()
        start()
        tm.Dispose()
        Return seen
    End Function

    Private Shared Sub AppMgrRun(name As String, ParamArray args As Object())
        GetType(WfpNGgis.F_Main).Assembly.GetType("WfpNGgis.AppMgr").GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, args)
    End Sub

    ''' <summary>The tile answers with the licence message (no key) and leaves F_Main without an action; then what
    ''' AppMgr starts for the tile's action (run, given the address F_Main hands back) opens the form of type T, read by look.</summary>
    Private Function TileOpens(Of T As Windows.Forms.Form)(tile As String, run As Action(Of String), look As Func(Of T, String)) As String
        PositionOfAnOwner()
        ' The forms' map names the entry assembly, which ZenroRaTests gives the runner's domain.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
        Dim seen As String = Nothing
        InSession(Sub()
                      Dim adr As String = ""
                      Assert.Null(Click(tile, adr))
                      Assert.Contains("FE-GL-95", File.ReadAllText(_log))
                      Assert.Equal("1", adr)
                      seen = Opened(Of T)(Sub() run(adr), look)
                  End Sub)
        Return seen
    End Function

    <Fact>
    Public Sub AddressTile_OpensTheOwnersAddress()
        Dim shown = TileOpens(Of CalneRio.F_Adresse)("tiADR", Sub(adr) AppMgrRun("RunAdr", "1", adr),
            Function(f) CStr(GetType(CalneRio.F_Adresse).GetField("IdAdr", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
        Assert.Equal("1", shown)
    End Sub

    <Fact>
    Public Sub ForestSiteTile_OpensThePositionsSite()
        Dim shown = TileOpens(Of CalneRio.F_A_T_QUASATOR)("tiQuasator", Sub(adr) AppMgrRun("RunWO", "1"), Function(f) Focused(f, "gvQuasator", "KURZ"))
        Assert.Equal("Q1", shown)
    End Sub

    <Fact>
    Public Sub DistrictTile_OpensThePositionsDistrict()
        Dim shown = TileOpens(Of CalneRio.F_A_T_GEMARKUNG)("tiGemarkung", Sub(adr) AppMgrRun("RunGEM", "1"), Function(f) Focused(f, "gvGemarkung", "GEMARKUNG"))
        Assert.Equal("Eichwald", shown)
    End Sub

    <Fact>
    Public Sub DistrictTile_ThePositionsAreaAssignedAgain_IsRefused()
        ' The district opened on the position that is its area already: assigning the position to it again is refused.
        Dim shown = TileOpens(Of CalneRio.F_A_T_GEMARKUNG)("tiGemarkung", Sub(adr) AppMgrRun("RunGEM", "1"),
            Function(f)
                CType(f.GetType().GetProperty("bbiQGISFlaeche", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                Return File.ReadAllText(_log)
            End Function)
        Assert.Contains("FE-SD-07", shown)
    End Sub

    Private Shared Function Focused(f As Windows.Forms.Form, view As String, field As String) As String
        Dim gv = CType(f.GetType().GetProperty(view, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), DevExpress.XtraGrid.Views.Grid.GridView)
        Return CStr(gv.GetFocusedRowCellValue(field))
    End Function

    <Fact>
    Public Sub InfoButton_OpensTheAboutBox()
        PositionOfAnOwner()
        Dim shown As String = Nothing
        InSession(Sub() shown = Opened(Of CalneRio.F_About)(Sub() Click("sbInfo", ""), Function(f) f.Name))
        Assert.Equal("F_About", shown)
        Assert.False(File.Exists(_log), "a message was shown")
    End Sub

    <Fact>
    Public Sub ContractTile_AnswersWithTheLicenceMessage_AndTheContractOfThePositionOpens()
        ' A forest site on the position, a contract whose plan names that site: the contract the tile leads to.
        Exec("INSERT INTO ADR (NUMMER, KURZ, NAME, KURZBEZEICHNUNG) VALUES (N'77', N'HUBER', N'Huber', N'Huber Wald')")
        Exec("INSERT INTO GEO_POSITION (GEO) VALUES (NULL)")
        Exec("INSERT INTO T_QUASATOR (KURZ, ID_ADR_WB) VALUES (N'Q1', 1)")
        Exec("INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR, ID_GEO_POSITION) VALUES (1, 1)")
        Exec("INSERT INTO WPV_KOPF (NUMMER, ID_ADR) VALUES (N'WPV-9', 1)")
        Exec("INSERT INTO WPV_PLAN (ID_WPV_KOPF) VALUES (1)")
        Exec("INSERT INTO WPV_PLAN_T_QUASATOR (ID_WPV_PLAN, ID_T_QUASATOR) VALUES (1, 1)")
        ' Another owner's contract, on no site of the position.
        Exec("INSERT INTO ADR (NUMMER, KURZ, NAME, KURZBEZEICHNUNG) VALUES (N'78', N'MEIER', N'Meier', N'Meier Forst')")
        Exec("INSERT INTO WPV_KOPF (NUMMER, ID_ADR) VALUES (N'WPV-10', 2)")
        InSession(Sub()
                      ' The tile, clicked as a user would: without a licence key it shows the licence message and stays open.
                      Assert.Null(Click("tiWPV", ""))
                      Dim afterTile As String = File.ReadAllText(_log)
                      Assert.Contains("FE-GL-95", afterTile)
                      ' What the tile starts (AppMgr's "WPV" case): the contract found from the position opens.
                      Dim shown = Opened(Of CalneRio.F_Waldpflegevertrag)(Sub() AppMgrRun("RunWPV", "1", ""), Function(w) w.Text)
                      Assert.NotNull(shown)
                      Assert.Contains("(77 - Huber Wald)", shown)
                      Assert.Equal(afterTile, File.ReadAllText(_log))
                  End Sub)
    End Sub
End Class
