Imports System.IO
Imports Xunit

Public Class ObneZoTests

    <Fact>
    Public Sub FirstStart_WritesLastVersionToTheIni_ThenRecordsTheInstalledVersion()
        Dim dir = Path.Combine(Path.GetTempPath(), "obnezo_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Dim ini = Path.Combine(dir, "ObneZo_ini.xml")
        Dim iniBefore = LanviVo.C_SharedData.IniFilePath
        Try
            ' As AppMgr.Main starts: the ini file is made, then the version check reads it.
            LanviVo.C_SharedData.IniFilePath = ini
            CyvaTra.C_XML.IniXmlConfigOpen(ini)
            Assert.Equal("0.0.0.0", Global.ObneZo.C_Reinstall.ReadLastVersion())
            Assert.Equal("0.0.0.0", CyvaTra.C_XML.IniXmlConfigKey("LastVersion", ini))
            Assert.True(Global.ObneZo.C_Reinstall.RunReinstal("0.0.0.0", "1.2.3.4", "ObneZo"))
            Assert.Equal("1.2.3.4", Global.ObneZo.C_Reinstall.ReadLastVersion())
        Finally
            LanviVo.C_SharedData.IniFilePath = iniBefore
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class

''' <summary>
''' A fresh stand-in database (made from db/) in a temp folder, opened as DorlaVex's connection; the stand-in message box
''' writes to messages.log there instead of blocking.
''' </summary>
Public MustInherit Class FreshDatabaseTest
    Implements IDisposable

    Protected ReadOnly _dir As String
    Protected ReadOnly _connStr As String

    Protected Sub New(ByVal pDirPrefix As String, Optional ByVal pCatalog As String = "ObneZoTest")
        _dir = Path.Combine(Path.GetTempPath(), pDirPrefix & Guid.NewGuid().ToString("N"))
        _connStr = "Data Source=.;Initial Catalog=" & pCatalog & ";Integrated Security=True"
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Path.Combine(d.FullName, "db"))
        Using c As New Microsoft.Data.SqlClient.SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        DorlaVex.C_Data.CloseConnection()
        DorlaVex.C_Data.Instance(_connStr)
        ObtaTro.C_RepSharedData.CloseSqlConnection() ' the reports' and logistics' own connections still name an earlier test's database
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr ' as the program's start sets the reports' connection
        SoltaRo.C_LogistikDLL.CloseSqlConnection()
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Path.Combine(_dir, "messages.log"))
        ' Each test is a fresh start of the program: windows that earlier tests left in the window list don't count
        ' against its cap of open windows.
        CalbeTra.c_mdi.alMDI.Clear()
        ' Nor does it know the message texts that C_Loc cached from an earlier test's database (a text not found is cached too).
        DirectCast(GetType(WfpLocCore.C_Loc).GetField("colMeldung", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Microsoft.VisualBasic.Collection).Clear()
    End Sub

    ''' <summary>Whether the file dialog pDialog still lists its folder: Mono's listing thread ends with a call on the dialog, which must still stand.</summary>
    Friend Shared Function ListingFolder(ByVal pDialog As Windows.Forms.Form) As Boolean
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim vfs = GetType(Windows.Forms.FileDialog).GetField("vfs", flags).GetValue(LogistikJobsTests.M(pDialog, "owner"))
        Dim worker = TryCast(vfs.GetType().GetField("worker", flags).GetValue(vfs), Threading.Thread)
        Return worker IsNot Nothing AndAlso worker.IsAlive
    End Function

    ''' <summary>Answers the file dialog pDialog with pFile, as its Open or Save button leaves it, once it has listed its folder; False while it still lists.</summary>
    Friend Shared Function AnswerFileDialog(ByVal pDialog As Windows.Forms.Form, ByVal pFile As String) As Boolean
        If ListingFolder(pDialog) Then Return False
        Dim o = LogistikJobsTests.M(pDialog, "owner"), flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        GetType(Windows.Forms.FileDialog).GetField("fileNames", flags).SetValue(o, New String() {pFile})
        GetType(Windows.Forms.FileDialog).GetField("disable_form_closed_event", flags).SetValue(o, True)
        pDialog.DialogResult = Windows.Forms.DialogResult.OK
        Return True
    End Function

    ''' <summary>Answers the next file dialog with pFile, as its Open or Save button leaves it (the caller disposes the timer).</summary>
    Protected Shared Function PickFile(pFile As String) As Windows.Forms.Timer
        Dim pick As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler pick.Tick, Sub()
                                  Dim d = Windows.Forms.Application.OpenForms.OfType(Of Windows.Forms.Form)().FirstOrDefault(Function(w) w.Visible AndAlso w.GetType().Name = "DialogForm")
                                  If d IsNot Nothing AndAlso AnswerFileDialog(d, pFile) Then pick.Stop()
                              End Sub
        pick.Start()
        Return pick
    End Function

    ''' <summary>The messages shown since the last call (the message log, emptied).</summary>
    Protected Function Messages() As String
        Dim log As String = Path.Combine(_dir, "messages.log")
        If Not File.Exists(log) Then Return ""
        Dim text As String = File.ReadAllText(log)
        File.Delete(log)
        Return text.Trim
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' A wait form the test's program left shown (the stand-in nests a ShowForm that comes while one is shown, as the
        ' Outlook import's one a mail) is closed with the test: a later test's window would open modeless beside it.
        While DevExpress.XtraSplashScreen.SplashScreenManager.DefaultSplashForm IsNot Nothing
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End While
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        DorlaVex.C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

End Class

''' <summary>
''' The main window's jobs on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoMainWindowTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-main-")
    End Sub

    <Fact>
    Public Sub AddressExchange_ExportsToTheFolder_AndTheImportUpdatesTheAddress()
        Dim exchange As String = Path.Combine(_dir, "exchange")
        Dim strOut As String = ""
        ' No exchange folder set: nothing is exported.
        Assert.False(Global.ObneZo.C_Imp_Exp.SyncADR_Export("1", strOut))

        Directory.CreateDirectory(exchange)
        LanviVo.C_Optionen.SetText("PFAD_ADR_EXP_IMP", exchange)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (KURZ, NAME, ORT) VALUES (N'MUSTER', N'Muster', N'Freiburg')")
        Assert.True(Global.ObneZo.C_Imp_Exp.SyncADR_Export("1", strOut))
        Assert.Equal(Path.Combine(exchange, "Export"), Path.GetDirectoryName(strOut))
        Assert.Equal(Today.ToString("dd.MM.yyyy"), LanviVo.C_Optionen.GetText("LAST_ADR_EXPORT"))

        ' The other installation's file comes back: the address with that ID is updated.
        DorlaVex.C_Data.ExecuteSQL("UPDATE ADR SET ORT = N'Basel' WHERE ID = 1")
        Directory.CreateDirectory(Path.Combine(exchange, "Import"))
        File.Copy(strOut, Path.Combine(exchange, "Import", Path.GetFileName(strOut)))
        Dim strList As String = ""
        Assert.True(Global.ObneZo.C_Imp_Exp.SyncADR_Import(Nothing, strList, ""))
        Assert.Equal("1", strList)
        Assert.Equal("Freiburg", DorlaVex.C_Data.Table("SELECT ORT FROM ADR WHERE ID = 1").Rows(0)(0).ToString)
        Assert.True(File.Exists(Path.Combine(exchange, "Import", "Done", Path.GetFileName(strOut))))
    End Sub

    <Fact>
    Public Sub Upgrade_OffersTheNewestPackage()
        ' The upgrade folder holds the packages of versions 0.2.0.0 and 0.1.10.0; the newest is offered.
        Dim upgrade As String = Path.Combine(_dir, "upgrade")
        Directory.CreateDirectory(upgrade)
        File.WriteAllText(Path.Combine(upgrade, "ObneZo_0_2_0_0.zip"), "")
        File.WriteAllText(Path.Combine(upgrade, "ObneZo_0_1_10_0.zip"), "")
        LanviVo.C_Optionen.SetNumber("UPGRADE_VERSION", 1)
        LanviVo.C_Optionen.SetText("UPGRADE_PATH", upgrade)
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MELDUNGEN (NUMMER, TEXT) VALUES (N'SI-G1-11', N'Version {0} installieren?')")
        Assert.True(New Global.ObneZo.C_Upgrade().CheckNewVersion(False))
        Assert.Contains("Version [0.2.0.0] installieren?", Messages())
    End Sub

End Class
