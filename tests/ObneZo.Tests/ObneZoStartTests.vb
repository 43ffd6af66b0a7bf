Imports System.IO
Imports System.Reflection
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' The start of the main program (028 AppMgr, LanreTo C_Password, F_Login, C_Login) on a fresh stand-in database made
''' from db/ (master password Forst-Master1, seed user ADMIN with the password Forst-Start1, no licence key), typed in as a
''' user does (X11Windows). Message boxes go to a log file (OBNEZO_MESSAGEBOX_LOG).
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
    ''' the windows whose title starts with closeTitle as a user would. The ini file that was there is put back. exitCode:
    ''' the program's, where it ended by itself.</summary>
    Private Function RunExe(ini As String, closeTitle As String, until As Func(Of Boolean), Optional ByRef exitCode As Integer = -1) As Boolean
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
                If Not p.HasExited Then p.Kill() Else exitCode = p.ExitCode
                Return reached OrElse until()
            End Using
        Finally
            If File.Exists(iniPath) Then File.Copy(iniPath, Path.Combine(_dir, "ObneZo_ini.xml"), True) : File.Delete(iniPath)
            If before IsNot Nothing Then File.WriteAllText(iniPath, before)
        End Try
    End Function

    ''' <summary>The ini file that names the fresh database.</summary>
    Private Function Ini() As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings><connectionStrings>" &
            "<add name=""ConnectionMSSQL"" providerName=""System.Data.SqlClient"" connectionString=""" & _connStr & """ /></connectionStrings></configuration>"
    End Function

    Private Function Scalar(sql As String) As Long
        Using c As New SqlConnection(_connStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Using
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
    Public Sub StartPath_MasterPasswordAndSeedLogin_ShowTheLicenceDialog_WithoutAKeyNoMainWindow()
        ' The ini names the fresh database (master-password mode, no record of this machine): the start asks for the
        ' master password and stores the machine's record; the login as ADMIN meets the licence check: the licence dialog
        ' on its licence page alone; Bearbeiten, then Abbrechen, and it stays. Closed without a key, the login is refused
        ' (the login stays); closed, the program ends.
        DorlaVex.C_Data.Instance(_connStr)
        Dim login As String = WfpLocCore.C_Loc.LoadColString(0, "156", "DE").Item("156") ' F_Login's title
        Dim [step] As Integer = 0, licence As List(Of String) = Nothing, exitCode As Integer, failed As Boolean = False
        RunExe(Ini(), Nothing, Function()
                                   Select Case [step]
                                       Case 0 : If X11Windows.TypeKeys("Master-Passwort", "Forst-Master1" & vbCr) Then [step] = 1
                                       Case 1 : If X11Windows.Texts(login).Count > 0 Then [step] = 2
                                       Case 2 : If X11Windows.TypeKeys(login, "ADMIN" & vbTab & "Forst-Start1") Then [step] = 3
                                       Case 3 : If X11Windows.Click(login, login) Then [step] = 4 ' its OK button bears the title
                                       Case 4
                                           licence = X11Windows.Texts("Einstellungen")
                                           If licence.Count > 0 AndAlso X11Windows.ClickAt("Einstellungen", 20, 36) Then [step] = 5 ' the ribbon's Bearbeiten
                                       Case 5 : If X11Windows.ClickAt("Einstellungen", 247, 36) Then [step] = 6 ' its Abbrechen
                                       Case 6 : If X11Windows.CloseWindows("Einstellungen") > 0 Then [step] = 7
                                       Case 7 : If X11Windows.Texts("Einstellungen").Count = 0 AndAlso X11Windows.CloseWindows(login) > 0 Then [step] = 8
                                   End Select
                                   failed = failed OrElse [step] >= 5 AndAlso X11Windows.Texts("Fehler").Count > 0 ' the unhandled-exception window
                                   Return failed
                               End Function, exitCode)

        Assert.True([step] = 8 AndAlso Not failed, "at step " & [step] & If(failed, " (unhandled exception)", "") & ", messages: " & File.ReadAllText(_log))
        Assert.Contains("Licence$", licence)
        Assert.DoesNotContain("Allgemein$", licence)
        Assert.Equal(0, exitCode)
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM PASSWORD_DPAPI_KEYS"))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL"))
        ' The one message: this machine has no record yet (then the master password is asked for).
        Assert.Equal({"Fehlermeldung", "DPAPI: Kein Eintrag für diesen Benutzer/PC gefunden. Bitte wenden Sie sich an Ihren Administrator."}, File.ReadAllLines(_log))
    End Sub

    <Fact>
    Public Sub StartPath_AWrongMasterPassword_EndsTheStart()
        ' Refused with its message; no record is stored and the login never shows.
        DorlaVex.C_Data.Instance(_connStr)
        Dim login As String = WfpLocCore.C_Loc.LoadColString(0, "156", "DE").Item("156")
        Dim typed As Boolean = False, loginShown As Boolean = False, exitCode As Integer
        RunExe(Ini(), Nothing, Function()
                                   If Not typed Then typed = X11Windows.TypeKeys("Master-Passwort", "Forst-Falsch1" & vbCr)
                                   loginShown = loginShown OrElse X11Windows.Texts(login).Count > 0
                                   Return False
                               End Function, exitCode)

        Assert.True(typed)
        Assert.False(loginShown)
        Assert.Equal(0, exitCode)
        Assert.Contains("Das eingegebene Master-Passwort ist ungültig.", File.ReadAllText(_log))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM PASSWORD_DPAPI_KEYS"))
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
