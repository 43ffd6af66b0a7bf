' Integration tests for the DorlaVex data layer against a freshly built SQL Server database. The
' constructor creates a temp folder for each test, passes it and the db/ schema folder through
' environment variables, and opens one connection so the database exists; only then does it bind
' C_Data to it, and Dispose undoes all of this. The C_ConnStr tests write an empty XML config
' file, save a connection string into it and read it back, once through the F_ConnectionString
' dialog, whose OK is clicked by reflection. The C_Data tests run plain, parameterised and
' stored-procedure calls and a rolled-back transaction against the rows the db/ scripts create,
' and check the error text given for a missing database.
Imports System.IO
Imports System.Reflection
Imports DorlaVex
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' C_ConnStr and C_Data on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class DorlaVexTests
    Implements IDisposable

    ''' <summary>
    ''' A new Guid in N format (32 hex digits, no hyphens) gives each instance its own folder; xUnit
    ''' builds a new instance for every test, so every test starts in a folder of its own.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "dorlavex-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The local default instance (Data Source=.) with Windows authentication; the same string goes
    ''' to C_Data and to the connection check test.
    ''' </summary>
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    ''' <summary>
    ''' Order matters: the folder and both variables must exist before the first open, and C_Data is
    ''' bound only after the database exists.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_dir)
        ' The database location is read from this variable, so it must be set before any
        ' connection opens.
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        ' The stand-in makes the missing database from db/ at its first open.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        ' Opening and closing one connection only triggers the database's creation; no command
        ' runs here.
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        ' The schema folder is set just around that first open and is cleared before C_Data
        ' connects.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        ' Any connection C_Data still holds from an earlier test is closed first; Instance then
        ' binds it to this test's string, so every C_Data call below reaches ObneZoTest.
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
    End Sub

    Private Shared Function RepoDbFolder() As String
        ' The search starts in the folder the test binaries run from and walks up one parent at a
        ' time to the first folder holding db/01_schema.sql; with no such ancestor, Parent ends as
        ' Nothing and the loop throws.
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The connection is closed before the folder is deleted with all its contents, and the
        ' variable is cleared so the next test sets its own folder.
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub ConnStr_SaveAndLoad_KeepsTheConnectionInTheIniFile()
        ' Each ConnStr test writes a config file with an empty connectionStrings section into the
        ' test folder, so no real file is read.
        Dim ini As String = Path.Combine(_dir, "ObneZo.ini")
        File.WriteAllText(ini, "<?xml version=""1.0""?><configuration><connectionStrings></connectionStrings></configuration>")
        ' IniFilePath and ConnectionIndex are shared settings used by both ConnStr_Save and
        ' ConnStr_Load, so they are set before either call; index 0 is the first entry.
        C_ConnStr.IniFilePath = ini
        C_ConnStr.ConnectionIndex = 0

        C_ConnStr.ConnStr_Save("Data Source=srv;Initial Catalog=Forst;Integrated Security=True")

        Dim loaded As String = C_ConnStr.ConnStr_Load(False)
        ' Load returns the saved string with MultipleActiveResultSets=true and Encrypt=false
        ' appended; GetDBName and GetServerName read the Initial Catalog and Data Source values
        ' back out of it.
        Assert.Equal("Data Source=srv;Initial Catalog=Forst;Integrated Security=True;MultipleActiveResultSets=true;Encrypt=false", loaded)
        Assert.Equal("Forst", C_ConnStr.GetDBName(loaded))
        Assert.Equal("srv", C_ConnStr.GetServerName(loaded))
    End Sub

    <Fact>
    Public Sub ConnStr_SaveWithApplicationName_KeepsTheSqlLogin()
        Dim ini As String = Path.Combine(_dir, "ObneZo.ini")
        File.WriteAllText(ini, "<?xml version=""1.0""?><configuration><connectionStrings></connectionStrings></configuration>")
        C_ConnStr.IniFilePath = ini
        C_ConnStr.ConnectionIndex = 0

        ' The GIS and report programs save the connection string they are started with, which names the application.
        C_ConnStr.ConnStr_Save("Data Source=srv;Initial Catalog=Forst;Integrated Security=False;User ID=hans;Password=x;Application Name=ObneZoMap1")

        ' On load the Application Name part is gone, while Integrated Security=False, the user and
        ' the password are kept and the same two options are appended as in the test above.
        Assert.Equal("Data Source=srv;Initial Catalog=Forst;Integrated Security=False;User ID=hans;Password=x;MultipleActiveResultSets=true;Encrypt=false", C_ConnStr.ConnStr_Load(False))
    End Sub

    <Fact>
    Public Sub ConnectionDialog_Ok_ChecksAndSavesTheConnection()
        Dim ini As String = Path.Combine(_dir, "ObneZo.ini")
        File.WriteAllText(ini, "<?xml version=""1.0""?><configuration><connectionStrings></connectionStrings></configuration>")
        C_ConnStr.IniFilePath = ini
        C_ConnStr.ConnectionIndex = 0
        Dim expected As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True;MultipleActiveResultSets=true;Encrypt=false"

        Using f As New F_ConnectionString(False)
            ' bbiOK is a non-public instance property, so reflection fetches the bar item;
            ' clicking it from the Shown handler answers the dialog as soon as it is displayed.
            Dim ok = CType(f.GetType().GetProperty("bbiOK", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem)
            AddHandler f.Shown, Sub() ok.PerformClick()
            ' Run gets the server and database of _connStr and must return True once OK has
            ' checked the connection; GetConnectionString then holds the string with the two
            ' appended options.
            Assert.True(f.Run(".", "ObneZoTest", True, "", ""))
            Assert.Equal(expected, f.GetConnectionString)
        End Using
        ' The same string read back from the config file shows that OK also saved it.
        Assert.Equal(expected, C_ConnStr.ConnStr_Load(False))
    End Sub

    <Fact>
    Public Sub Data_ReadsWritesAndReturnsTheNewId()
        ' The USERS row with ID 1 and KURZ ADMIN comes from the db/ scripts.
        Assert.Equal("ADMIN", C_Data.Table("SELECT TOP 1 KURZ FROM dbo.USERS WHERE ID = 1").Rows(0)(0))

        ' Both values are bound as NVARCHAR parameters, of lengths 20 and 100.
        C_Data.ExecuteSQL("INSERT INTO ACL (KURZ, ACL, UNZULASSIG) VALUES (@KURZ, @ACL, 0)",
                          {C_Data.ParBindNVarCh("KURZ", 20, "NORD"), C_Data.ParBindNVarCh("ACL", 100, "Revier Nord")})
        ' One batch inserts and then selects SCOPE_IDENTITY(), whose decimal result is turned into
        ' a Long below; N'Revier ' + N'Süd' is joined on the server, which checks that the umlaut
        ' survives in the Unicode column.
        Dim newId = C_Data.Table("INSERT INTO ACL (KURZ, ACL, UNZULASSIG) VALUES (N'SUED', N'Revier ' + N'Süd', 0); SELECT SCOPE_IDENTITY() AS ID").Rows(0)("ID")

        ' Worked ids: the db/ scripts leave one ACL row, the parameterised insert adds the second
        ' and this batch the third, so the new id and the final count are both 3.
        Assert.Equal(3L, CLng(newId))
        ' The id is appended to the SQL text as a number.
        Assert.Equal("Revier Süd", C_Data.Table("SELECT ACL FROM ACL WHERE ID = " & newId).Rows(0)("ACL"))
        Assert.Equal(3L, CLng(C_Data.Table("SELECT COUNT(*) FROM ACL").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Data_RolledBackTransaction_LeavesTheTableAsItWas()
        ' BeginTransaction returns True when it starts a transaction; the update and insert below
        ' run inside it through the usual C_Data calls.
        Assert.True(C_Data.BeginTransaction())
        C_Data.ExecuteSQL("UPDATE USERS SET NAME = 'Geändert' WHERE ID = 1")
        C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, UNZULASSIG) VALUES ('TMP', 0)")
        Assert.True(C_Data.TransactionIsActive)
        C_Data.Rollback()

        ' After Rollback no transaction is active, and USERS holds only its one scripted row under
        ' its original name; both the inserted row and the new name are gone.
        Assert.False(C_Data.TransactionIsActive)
        Dim users As DataTable = C_Data.Table("SELECT NAME FROM USERS")
        Assert.Equal(1, users.Rows.Count)
        Assert.Equal("Administrator", users.Rows(0)("NAME"))
    End Sub

    <Fact>
    Public Sub Data_StoredProcedure_SelectsTheUserById()
        ' The new user gets ID 2, next to the scripted ID 1.
        C_Data.ExecuteSQL("INSERT INTO USERS (KURZ, UNZULASSIG) VALUES ('ZWEI', 0)")

        ' Table, given a procedure name and parameters, calls wfp_USERS_SEL: id 2 yields just that
        ' row, and Nothing as the id yields both rows.
        Dim one As DataTable = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", 2)})
        Dim all As DataTable = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", Nothing)})

        Assert.Equal(1, one.Rows.Count)
        Assert.Equal("ZWEI", one.Rows(0)("KURZ"))
        Assert.Equal(2, all.Rows.Count)
    End Sub

    <Fact>
    Public Sub CheckConnectString_DatabaseNotThere_GivesSqlErrorText()
        ' 4060 is SQL Server's error number for a database that can't be opened; the message is
        ' built from SQL Fehler, the number in brackets and the server's text.
        Dim result = C_Data.CheckConnectString("Data Source=.;Initial Catalog=NoSuchDb;Integrated Security=True")

        Assert.False(result.Success)
        Assert.Equal("SQL Fehler (4060): Cannot open database ""NoSuchDb"" requested by the login. The login failed.", result.ErrorMessage)
        ' A valid string checked afterwards still succeeds.
        Assert.True(C_Data.CheckConnectString(_connStr).Success)
    End Sub
End Class
