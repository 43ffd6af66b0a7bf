' Tests LanviVo's session services (node rights, messages from MELDUNGEN, licence seats, options,
' form positions, record locks and required-field checks) against the ObneZoTest database. The
' constructor gives each test instance its own temp folder, binds the shared C_Data to the test
' database and makes the seeded user 1 the current user, so rights and locks are checked for that
' user. Tests that show message boxes run their step through WithMessageLog and read back what was
' shown. Dispose closes the connection and clears both folder variables before the folder is
' deleted.
Imports System.IO
Imports DorlaVex
Imports LanviVo
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' LanviVo's session rights on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class LanviVoTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "lanvivo-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        ' Unlike the constructor in the LanreTo tests, this one leaves the schema variable set
        ' until Dispose.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        C_Data.CloseConnection()
        ' Any connection left by an earlier test is closed before the shared C_Data is bound to
        ' this test's connection string.
        C_Data.Instance(_connStr)
        ' The seeded administrator, whose central organisation is at level 0.
        C_SharedData.ID_User = 1
        C_SharedData.ID_USER_VERTRETER = 0
    End Sub

    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test binaries to the first folder that holds db/01_schema.sql.
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub Rights_LevelAndUserRowsDecideTogether()
        ' Without the seed administrator's rights rows (db/11_rights_gis.sql).
        C_Data.ExecuteSQL("DELETE FROM ACL_TREEVIEW")
        C_Data.ExecuteSQL("DELETE FROM USERS_TREEVIEW")
        ' ADR is open to level 0 and closed to level 1; RECH is the reverse, and it has no user
        ' row at all.
        C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0, LESEN_1, SCHREIBEN_1) VALUES ('ADR', 1, 1, 0, 0)")
        C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0, LESEN_1, SCHREIBEN_1) VALUES ('RECH', 0, 0, 1, 1)")
        C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, 'ADR', 1, 0)")

        ' Level 0 may write ADR, but the user row allows reading only.
        Assert.True(C_Rights.IsNodeVisible("ADR"))
        Assert.True(C_Rights.IsNodeReadOnly("ADR"))
        ' Once the user row allows writing as well, both the level and the user row allow it, and
        ' ADR is no longer read-only.
        C_Data.ExecuteSQL("UPDATE USERS_TREEVIEW SET SCHREIBEN = 1 WHERE TREEVIEW = 'ADR'")
        Assert.False(C_Rights.IsNodeReadOnly("ADR"))

        ' RECH is open to level 1 only.
        Assert.False(C_Rights.IsNodeVisible("RECH"))
        Assert.True(C_Rights.IsNodeReadOnly("RECH"))
    End Sub

    <Fact>
    Public Sub Rights_WithoutRows_ReadOnlyExceptLockedNodes_AndNoneWithoutLevel()
        ' Without the seed administrator's rights rows (db/11_rights_gis.sql).
        C_Data.ExecuteSQL("DELETE FROM ACL_TREEVIEW")
        C_Data.ExecuteSQL("DELETE FROM USERS_TREEVIEW")
        ' With both tables empty, WALDPFLEGEVERTRAGE is still visible but read-only, while
        ' LOSVORGABE and COCKPIT_UMSATZ, the locked nodes of the test's name, are hidden.
        Assert.True(C_Rights.IsNodeVisible("WALDPFLEGEVERTRAGE"))
        Assert.True(C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE"))
        Assert.False(C_Rights.IsNodeVisible("LOSVORGABE"))
        Assert.False(C_Rights.IsNodeVisible("COCKPIT_UMSATZ"))

        ' A user whose central organisation has no level has no rights.
        C_Data.ExecuteSQL("UPDATE ACL SET ID_ACL_0 = NULL")
        ' The same node that was visible above is now hidden.
        Assert.False(C_Rights.IsNodeVisible("WALDPFLEGEVERTRAGE"))
    End Sub

    Private Function WithMessageLog(action As Action) As String
        ' The log path is in OBNEZO_MESSAGEBOX_LOG only while action runs, and the Finally clears
        ' it even if action throws; if no log was written, the result is the empty string.
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        Try
            action()
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    <Fact>
    Public Sub Meldung_ShowsTheTextOfItsCodeFromMELDUNGEN()
        C_Data.ExecuteSQL("INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'IN-VO-07', N'Los {0} gespeichert', N'Los {0} gespeichert')")
        Dim result As MsgBoxResult
        ' The part in braces after the code fills {0}: IN-VO-07{12} gives Los 12 gespeichert,
        ' logged under the code indented by three spaces.
        Dim shown As String = WithMessageLog(Sub() result = C_MssgBox.Meldung("IN-VO-07{12}"))
        Assert.Equal(MsgBoxResult.Ok, result)
        Assert.Contains("   IN-VO-07" & Environment.NewLine & "Los 12 gespeichert", shown)
    End Sub

    <Fact>
    Public Sub LockOnLizenz_RefusesAModuleWithoutLicence()
        ' {1} takes the module name and {2} its seat count, so with no licence rows HOLZ is shown
        ' with 0.
        C_Data.ExecuteSQL("INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'FE-GL-29', N'{1}: {2} Lizenzen', N'{1}: {2} Lizenzen')")
        ' The seats are loaded before the check.
        C_SharedData.LizenzFill()
        Dim granted As Boolean = True
        Dim shown As String = WithMessageLog(Sub() granted = C_Lock.LockOn_Lizenz("HOLZ"))
        Assert.False(granted)
        Assert.Contains("HOLZ: 0 Lizenzen", shown)
        ' A refused module leaves no licence lock row behind.
        Assert.Equal(0, CInt(C_Data.Table("SELECT COUNT(*) FROM LOCK_USERS WHERE ID_LIZENZ_MODULE IS NOT NULL").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Position_FormPositionAndSizeSavedAndRestored()
        ' With StartPosition Manual the form keeps the Location it is given, so the restored point
        ' can be compared exactly; the second form shares only its Name with the first.
        Using f As New DevExpress.XtraEditors.XtraForm With {.Name = "F_PosTest", .StartPosition = FormStartPosition.Manual}
            f.Location = New Point(120, 80)
            f.Size = New Size(400, 300)
            C_Position.SaveFormDX(f)
        End Using
        Using f As New DevExpress.XtraEditors.XtraForm With {.Name = "F_PosTest", .StartPosition = FormStartPosition.Manual}
            C_Position.LoadFormDX(f)
            Assert.Equal(New Point(120, 80), f.Location)
            Assert.Equal(New Size(400, 300), f.Size)
        End Using
    End Sub

    <Fact>
    Public Sub LizenzFill_WithoutLicenceRows_GivesNoSeats_AndABadKeyGivesNone()
        C_SharedData.LizenzFill()
        ' With no licence rows, BASIS has no seats and no id.
        Assert.Equal(0, C_SharedData.Lizenz("BASIS"))
        Assert.Equal(0, C_SharedData.LizenzId("BASIS"))

        ' A row with five seats but an invalid key: the seats stay 0, the id is the row's 1, and
        ' the fill has set MODULE_KEY to NULL.
        C_Data.ExecuteSQL("INSERT INTO LIZENZ_MODULE (MODULE, MODULE_KEY, ANZAHL) VALUES ('BASIS', 'not-a-key', 5)")
        C_SharedData.LizenzFill()
        Assert.Equal(0, C_SharedData.Lizenz("BASIS"))
        Assert.Equal(1, C_SharedData.LizenzId("BASIS"))
        Assert.True(IsDBNull(C_Data.Table("SELECT MODULE_KEY FROM LIZENZ_MODULE").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Optionen_WrittenValuesReadBack_AndAMissingOneIsEmpty()
        ' Text and number options are written under one property name and read back under the same
        ' name.
        C_Optionen.SetText("DEMO_CLIENT", "NRW")
        C_Optionen.SetNumber("CHECK_SETTINGS_ON_START", 7)
        Assert.Equal("NRW", C_Optionen.GetText("DEMO_CLIENT"))
        Assert.Equal(7, C_Optionen.GetNumber("CHECK_SETTINGS_ON_START"))
        Assert.Equal("", C_Optionen.GetText("NO_SUCH_OPTION"))
    End Sub

    <Fact>
    Public Sub Lock_OwnLockOpensAgain_AndLockOffReleasesIt()
        ' Counts the lock rows that user 1 holds on address 42.
        Dim count As Func(Of Integer) = Function() CInt(C_Data.Table("SELECT COUNT(*) FROM LOCK_USERS WHERE ID_USERS = 1 AND ID_ADR = 42").Rows(0)(0))
        Assert.True(C_Lock.LockOn("ID_ADR", 42, False))
        Assert.Equal(1, count())
        ' The same user opens the record again without a second lock row.
        Assert.True(C_Lock.LockOn("ID_ADR", 42, False))
        Assert.Equal(1, count())
        ' One LockOff removes the row even after two LockOn calls, so locks are not counted up.
        C_Lock.LockOff("ID_ADR", 42)
        Assert.Equal(0, count())
    End Sub

    <Fact>
    Public Sub Lock_HeldByAUserWithoutSession_IsReleasedAndTaken()
        ' A second user, id 2 after the seeded administrator, holds the lock on address 42.
        C_Data.ExecuteSQL("INSERT INTO USERS (KURZ) VALUES ('OTHER')")
        C_Data.ExecuteSQL("INSERT INTO LOCK_USERS (ID_USERS, ID_ADR) VALUES (2, 42)")
        ' sp_who2 lists no session of user 2: its lock is stale, goes, and user 1 locks the record.
        Assert.True(C_Lock.LockOn("ID_ADR", 42, False))
        ' Exactly one lock row remains, and it belongs to user 1.
        Dim holders As DataTable = C_Data.Table("SELECT ID_USERS FROM LOCK_USERS WHERE ID_ADR = 42")
        Assert.Equal(1, holders.Rows.Count)
        Assert.Equal(1, CInt(holders.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub RequiredCheck_EmptyFieldsInAPanelAndBesideIt_ShowOneMessage()
        C_Data.ExecuteSQL("INSERT INTO MELDUNGEN (NUMMER, TEXT, TEXT_GB) VALUES (N'FE-GL-49', N'{0} fehlt', N'{0} fehlt')")
        ' The form is shown so that its editors really are visible, because WinForms reports
        ' Visible False for any control whose parent has not been shown.
        Using f As New Form(), gc As New DevExpress.XtraEditors.GroupControl()
            Dim inner As New Panel()
            inner.Controls.Add(New ObraBex.ucText With {.Name = "txtName", .ValueCaption = "Name", .ValueRequired = True})
            ' Both editors are required and left empty: txtName inside a nested panel and txtOrt
            ' directly in the group.
            gc.Controls.AddRange({inner, New ObraBex.ucText With {.Name = "txtOrt", .ValueCaption = "Ort", .ValueRequired = True}})
            f.Controls.Add(gc)
            f.Show()
            Dim ok As Boolean = True
            Dim shown As String = WithMessageLog(Sub() ok = C_Layout.RequiredCheckDX("", gc))
            Assert.False(ok)
            ' Two empty fields give exactly one FE-GL-49 message, matched by its indented code
            ' line.
            Assert.Single(System.Text.RegularExpressions.Regex.Matches(shown, "   FE-GL-49" & Environment.NewLine))
        End Using
    End Sub

End Class
