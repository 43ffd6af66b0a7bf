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

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "lanreto-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
    End Sub

    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    Private Shared Sub AddRule(treeview As String, modul As String, feld As String, eingabe As Boolean, plicht As Boolean)
        C_Data.ExecuteSQL("INSERT INTO EINST_FELD_EING_PLICHT (TREEVIEW, MODULE, FELD, EINGABE, PLICHT) VALUES (@T, @M, @F, @E, @P)",
                          {C_Data.ParBindNVarCh("T", 100, treeview), C_Data.ParBindNVarCh("M", 100, modul), C_Data.ParBindNVarCh("F", 100, feld),
                           C_Data.ParBindBit("E", eingabe), C_Data.ParBindBit("P", plicht)})
    End Sub

    <Fact>
    Public Sub RefreshEingabePlicht_LocksAndRequiresTheFieldsOfTheForm()
        AddRule("ADR", "xtpAdresse", "txtName", False, True)
        AddRule("ADR", "xtpAdresse", "txtVorname", True, False)
        AddRule("ADR", "xtpAdresse", "mteOrt", False, True)
        AddRule("ADR", "xtpAdresse", "txtFehlt", False, True)
        AddRule("ADR", "xtpBank", "txtBank", False, False)

        Using host As New Panel()
            Dim txtName As New ObraBex.ucText With {.Name = "txtName"}
            Dim txtVorname As New ObraBex.ucText With {.Name = "txtVorname"}
            Dim mteOrt As New ObraBex.MidetorTextEdit With {.Name = "mteOrt"}
            Dim inner As New Panel()
            inner.Controls.Add(txtName)
            host.Controls.AddRange({inner, txtVorname, mteOrt})

            Dim fields As ArrayList = C_Controls.RefreshEingabePlicht(host.Controls, "ADR", "xtpAdresse")

            ' Found in the nested panel too; the Midetor editor takes the rule but is not listed; a missing control is skipped.
            Assert.Equal(2, fields.Count)
            Assert.True(txtName.ValueLock)
            Assert.True(txtName.ValueRequired)
            Assert.False(txtVorname.ValueLock)
            Assert.False(txtVorname.ValueRequired)
            Assert.True(mteOrt.ValueLock)
            Assert.True(mteOrt.ValueRequired)
            Assert.True(C_Controls.IsLocked(fields, "txtName"))
            Assert.False(C_Controls.IsLocked(fields, "txtVorname"))
            Assert.False(C_Controls.IsLocked(fields, "mteOrt"))
            Assert.False(C_Controls.IsLocked(Nothing, "txtName"))
        End Using
    End Sub

    <Fact>
    Public Sub AutoRefresh_RaisesTheIntervalToThirtySecondsAndShowsTheCountdown()
        Dim button As New DevExpress.XtraBars.BarButtonItem With {.Caption = "Aktualisieren"}
        Using m As New C_AutoRefreshManager(button, True, 10)
            Assert.Equal(30, m.IntervalSeconds)
            m.Start()
            Assert.Equal("Aktualisieren" & ControlChars.NewLine & "(in 00:30)", button.Caption)
            m.Stop()
            Assert.Equal("Aktualisieren", button.Caption)
        End Using
        ' An interval of 0 turns it off; a hidden button runs no countdown either.
        Using m As New C_AutoRefreshManager(button, True, 0)
            Assert.False(m.IsEnabled)
        End Using
        button.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Using m As New C_AutoRefreshManager(button, True, 120)
            m.Start()
            Assert.Equal("Aktualisieren", button.Caption)
        End Using
    End Sub
End Class
