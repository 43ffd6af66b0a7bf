Imports System.IO
Imports System.Reflection
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' The start of the main program (028 AppMgr, F_Login, C_Login) on a fresh stand-in database made from db/ (seed user
''' ADMIN, password Forst-Start1, no licence key). Message boxes go to a log file (OBNEZO_MESSAGEBOX_LOG).
''' </summary>
Public Class ObneZoStartTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "obnezostart-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoStart;Integrated Security=True"
    Private ReadOnly _log As String

    Public Sub New()
        Directory.CreateDirectory(_dir)
        _log = Path.Combine(_dir, "messages.txt")
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DorlaVex.C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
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

    Private Shared Function Ctl(f As Object, name As String) As Object
        Return f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>Runs ObneZo.exe (no argument: its ini file beside the program) until until() holds or it ends; closes
    ''' the windows whose title starts with closeTitle as a user would. The ini file that was there is put back.</summary>
    Private Function RunExe(ini As String, closeTitle As String, until As Func(Of Boolean)) As Boolean
        Dim exe As String = GetType(ObneZo.F_Login).Assembly.Location
        Dim iniPath As String = Path.Combine(Path.GetDirectoryName(exe), "ObneZo_ini.xml")
        Dim before As String = If(File.Exists(iniPath), File.ReadAllText(iniPath), Nothing)
        If ini IsNot Nothing Then File.WriteAllText(iniPath, ini) Else If before IsNot Nothing Then File.Delete(iniPath)
        Dim psi As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("OBNEZO_DB_DIR") = _dir
        psi.EnvironmentVariables("OBNEZO_MESSAGEBOX_LOG") = _log
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim reached As Boolean = False
        Try
            Using p As Process = Process.Start(psi)
                Dim t As DateTime = DateTime.Now
                While Not p.WaitForExit(500) AndAlso DateTime.Now < t.AddSeconds(120)
                    If until() Then reached = True : Exit While
                    If closeTitle IsNot Nothing Then X11Windows.CloseWindows(closeTitle)
                End While
                If Not p.HasExited Then p.Kill()
                Return reached OrElse until()
            End Using
        Finally
            If File.Exists(iniPath) Then File.Copy(iniPath, Path.Combine(_dir, "ObneZo_ini.xml"), True) : File.Delete(iniPath)
            If before IsNot Nothing Then File.WriteAllText(iniPath, before)
        End Try
    End Function

    <Fact>
    Public Sub FirstStart_WritesTheIniDefaultKeys()
        ' No ini file yet: the start writes its default keys before it looks for a connection (FilterViewMode last).
        Dim written As String = Path.Combine(_dir, "ObneZo_ini.xml")
        Dim exeIni As String = Path.Combine(Path.GetDirectoryName(GetType(ObneZo.F_Login).Assembly.Location), "ObneZo_ini.xml")
        Assert.True(RunExe(Nothing, Nothing, Function() File.Exists(exeIni) AndAlso File.ReadAllText(exeIni).Contains("FilterViewMode")))

        Dim ini As String = File.ReadAllText(written)
        For Each key As String In {"wfpLanguage", "WfpSkin", "SQLCommandTimeOut", "SQLIsolationLevel", "ErrorHandling", "PathTempFiles", "PreviewRow", "FilterViewMode"}
            Assert.Contains(key, ini)
        Next
        Assert.Equal("DE", CyvaTra.C_XML.IniXmlConfigKey("wfpLanguage", written))
        Assert.Equal("30", CyvaTra.C_XML.IniXmlConfigKey("SQLCommandTimeOut", written))
    End Sub

    <Fact>
    Public Sub StartPath_ReachesTheLogin_AndWithoutALicenceKeyNoMainWindow()
        ' The ini names the fresh database: the start connects, reads its options and shows the login (closed here as a
        ' user would). No licence key: the seed user could not get past the licence check, so the main window never shows.
        Dim ini As String = "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings><connectionStrings>" &
            "<add name=""ConnectionMSSQL"" providerName=""System.Data.SqlClient"" connectionString=""" & _connStr & """ /></connectionStrings></configuration>"
        Dim closed As Integer = 0
        RunExe(ini, Nothing, Function()
                                 closed += X11Windows.CloseWindows("")
                                 Return False
                             End Function)

        Assert.True(closed >= 1, "the login did not show")
        Assert.False(File.Exists(_log), "a message was shown: " & If(File.Exists(_log), File.ReadAllText(_log), ""))
        Using c As New SqlConnection(_connStr)
            c.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL", c)
                Assert.Equal(0L, CLng(cmd.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Login_WithAWrongPassword_IsRefused()
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", _log)
        DorlaVex.C_Data.CloseConnection()
        DorlaVex.C_Data.Instance(_connStr)
        Dim user As Integer = LanviVo.C_SharedData.ID_User, acl As Integer = LanviVo.C_SharedData.ID_ACL
        Try
            LanviVo.C_SharedData.ID_User = 0
            LanviVo.C_SharedData.ID_ACL = 0
            Dim ok As Boolean
            Using f As New ObneZo.F_Login()
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        Dim name = Ctl(f, "uchUserName"), pw = Ctl(f, "txtPassword"), org = Ctl(f, "ucOrg")
                        name.Value = "ADMIN" : name.ValueID = "1"
                        org.ValueID = "1" : org.Value = "Zentrale"
                        pw.ValueLock = False : pw.Value = "falsch"
                        CType(Ctl(f, "bOK"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                        f.Close()
                    End Sub))
                ok = f.Run(True)
            End Using

            Assert.False(ok)
            Assert.Equal(0, LanviVo.C_SharedData.ID_User)
            Assert.True(File.Exists(_log), "no message")
            Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM USERS WHERE DATUM_LETZTEANMELDUNG IS NOT NULL").Rows.Count)
        Finally
            LanviVo.C_SharedData.ID_User = user
            LanviVo.C_SharedData.ID_ACL = acl
        End Try
    End Sub

End Class
