' Tests LanreTo's field rules, auto-refresh countdown, settings loading and pile document storage
' against the ObneZoTest database on the local SQL Server. Each test instance makes its own temp
' folder and puts it, with the repository's db folder, into environment variables before the first
' connection is opened. C_Data is then bound to the test database and is closed again in Dispose.
' The tests insert their own rows through C_Data, call the shared LanreTo members, and check the
' controls, captions, settings or bytes that come back.
Imports System.IO
Imports System.Windows.Forms
Imports DorlaVex
Imports LanreTo
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' LanreTo's input rules (C_Controls) on a fresh stand-in database made from db/, and the refresh countdown.
''' </summary>
Public Class LanreToTests
    Implements IDisposable

    ''' <summary>
    ''' A folder named with a new Guid for each test instance, so repeated runs do not share files;
    ''' Dispose deletes it with everything in it.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "lanreto-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        ' Both variables are set before this first open of the connection, and the schema variable
        ' is cleared again as soon as the open has returned.
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        ' C_Data is used only through shared members, so a connection left over from an earlier
        ' test is closed before C_Data is bound to this test's connection string.
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
    End Sub

    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test binaries one parent at a time until a folder holds
        ' db/01_schema.sql; if no ancestor has it, d becomes Nothing past the root and d.FullName
        ' throws a NullReferenceException.
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The connection is closed before the folder is deleted, and the folder variable is
        ' cleared so that nothing of this instance is left for the next test class.
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' One row of EINST_FELD_EING_PLICHT for control feld under treeview and modul, with EINGABE
    ''' and PLICHT bound as bits; the first test expects EINGABE False to lock the control and
    ''' PLICHT True to make it required.
    ''' </summary>
    Private Shared Sub AddRule(treeview As String, modul As String, feld As String, eingabe As Boolean, plicht As Boolean)
        C_Data.ExecuteSQL("INSERT INTO EINST_FELD_EING_PLICHT (TREEVIEW, MODULE, FELD, EINGABE, PLICHT) VALUES (@T, @M, @F, @E, @P)",
                          {C_Data.ParBindNVarCh("T", 100, treeview), C_Data.ParBindNVarCh("M", 100, modul), C_Data.ParBindNVarCh("F", 100, feld),
                           C_Data.ParBindBit("E", eingabe), C_Data.ParBindBit("P", plicht)})
    End Sub

    <Fact>
    Public Sub RefreshEingabePlicht_LocksAndRequiresTheFieldsOfTheForm()
        ' Four rules for xtpAdresse, one of them for txtFehlt, which has no control, and one for
        ' another module, xtpBank, which the refresh below must not apply.
        AddRule("ADR", "xtpAdresse", "txtName", False, True)
        AddRule("ADR", "xtpAdresse", "txtVorname", True, False)
        AddRule("ADR", "xtpAdresse", "mteOrt", False, True)
        AddRule("ADR", "xtpAdresse", "txtFehlt", False, True)
        AddRule("ADR", "xtpBank", "txtBank", False, False)

        ' txtName sits in a nested panel, so the search has to reach below host's direct controls.
        Using host As New Panel()
            Dim txtName As New ObraBex.ucText With {.Name = "txtName"}
            Dim txtVorname As New ObraBex.ucText With {.Name = "txtVorname"}
            Dim mteOrt As New ObraBex.MidetorTextEdit With {.Name = "mteOrt"}
            Dim inner As New Panel()
            inner.Controls.Add(txtName)
            host.Controls.AddRange({inner, txtVorname, mteOrt})

            Dim fields As ArrayList = C_Controls.RefreshEingabePlicht(host.Controls, "ADR", "xtpAdresse")

            ' Found in the nested panel too; the Midetor editor takes the rule and is listed; a missing control is skipped.
            Assert.Equal(3, fields.Count)
            Assert.True(txtName.ValueLock)
            Assert.True(txtName.ValueRequired)
            Assert.False(txtVorname.ValueLock)
            Assert.False(txtVorname.ValueRequired)
            Assert.True(mteOrt.ValueLock)
            Assert.True(mteOrt.ValueRequired)
            ' IsLocked answers from the returned list, not from the controls, and a Nothing list
            ' gives False.
            Assert.True(C_Controls.IsLocked(fields, "txtName"))
            Assert.False(C_Controls.IsLocked(fields, "txtVorname"))
            Assert.True(C_Controls.IsLocked(fields, "mteOrt"))
            Assert.False(C_Controls.IsLocked(Nothing, "txtName"))
        End Using
    End Sub

    <Fact>
    Public Sub AutoRefresh_RaisesTheIntervalToThirtySecondsAndShowsTheCountdown()
        Dim button As New DevExpress.XtraBars.BarButtonItem With {.Caption = "Aktualisieren"}
        ' An interval of 10 seconds with a visible button; the asserts show it raised to 30, and
        ' the countdown starts at 00:30 on a new line under the caption.
        Using m As New C_AutoRefreshManager(button, True, 10)
            Assert.Equal(30, m.IntervalSeconds)
            m.Start()
            Assert.Equal("Aktualisieren" & ControlChars.NewLine & "(in 00:30)", button.Caption)
            ' Stop puts the plain caption back.
            m.Stop()
            Assert.Equal("Aktualisieren", button.Caption)
        End Using
        ' An interval of 0 turns it off; a hidden button runs no countdown either.
        Using m As New C_AutoRefreshManager(button, True, 0)
            Assert.False(m.IsEnabled)
        End Using
        ' The same button, its caption already restored by Stop, is hidden before the third
        ' manager starts.
        button.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Using m As New C_AutoRefreshManager(button, True, 120)
            m.Start()
            Assert.Equal("Aktualisieren", button.Caption)
        End Using
    End Sub

    <Fact>
    Public Sub AppSettings_ReadsOptionsMailAccountAndUserFromTheDatabase()
        ' Two zoom options, 20 and 12, and a VERSANDMODUL mail account with no user and its port
        ' stored as text.
        C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'GMAP_OVERVIEW_MAP_MAXZOOM', 20), (N'GMAP_SINGLE_MAP_ZOOM', 12)")
        C_Data.ExecuteSQL("INSERT INTO EINST_EMAIL (PROPERTY_NAME, ID_USERS, HOST, PORT, USE_SSL) VALUES (N'VERSANDMODUL', NULL, N'smtp.example.org', N'587', 1)")
        Dim oldUser As Integer = LanviVo.C_SharedData.ID_User
        ' LoadSettings reads the current user's row, so the seeded user 1 is set only for the load
        ' and the earlier value is put back afterwards.
        LanviVo.C_SharedData.ID_User = 1
        C_AppSettings.LoadSettings(False)
        LanviVo.C_SharedData.ID_User = oldUser

        ' A zoom above 17 becomes 17; unset SRID and provider take their defaults.
        Assert.Equal(17, C_AppSettings.GetAppSettings(Of Integer)("GMAP_OVERVIEW_MAP_MAXZOOM"))
        ' Zoom 12 is within the limit and stays as stored.
        Assert.Equal(12, C_AppSettings.GetAppSettings(Of Integer)("GMAP_SINGLE_MAP_ZOOM"))
        Assert.Equal(4326, C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
        Assert.Equal("OpenStreetMapProvider", C_AppSettings.GetAppSettings(Of String)("GMAP_SINGLE_MAP_PROVIDER"))
        ' The VERSANDMODUL account inserted above; its port comes back as the text 587.
        Dim mail = C_AppSettings.SmtpConfigVersandModuleStandard
        Assert.Equal("smtp.example.org", mail.SmtpHost)
        Assert.Equal("587", mail.SmtpPort)
        Assert.True(mail.SmtpSSL)
        ' The user's columns are cached, but not the excluded ones.
        Assert.Equal("Administrator", C_AppSettings.GetAppSettings(Of String)("NAME"))
        Assert.Equal("", C_AppSettings.GetAppSettings(Of String)("KURZ"))
    End Sub

    <Fact>
    Public Sub PolterDocuments_MovedToTheFileSystem_AreFoundThere()
        Dim root As String = Path.Combine(_dir, "dok")
        Directory.CreateDirectory(root)
        ' Documents are moved below this root, which lies inside the test's temp folder, so
        ' Dispose removes them too.
        LanviVo.C_Optionen.SetText("DOK_IN_FILESYSTEM_POLTER", root)
        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Nord', 1)")
        C_Data.ExecuteSQL("INSERT INTO POLTER (NUMMER, GUID, ID_HAB_KOPF) VALUES (N'12', '6f1c2a3b-0000-4000-8000-000000000012', 1)")
        ' One pile, number 12 under HAB_KOPF row 1, with one three-byte document stored in the
        ' database.
        C_Data.ExecuteSQL("INSERT INTO POLTER_DOKUMENTE (ID_POLTER, DOKUMENT, DOKUMENT_FILE) VALUES (1, N'plan.pdf', @F)", {C_Data.ParBindVarBinary("F", New Byte() {1, 2, 3})})
        Using f As New Form()
            ' ConvertFile gets a form as its argument; the form is disposed as soon as the move
            ' returns.
            Call New C_Dok_File_Polter().ConvertFile(f)
        End Using
        ' The stored name gets the pile's prefix, as the file does.
        Assert.Equal(New Byte() {1, 2, 3}, New C_Dok_File_Polter().GetDocumentByte(1))
    End Sub
End Class
