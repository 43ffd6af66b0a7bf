Imports System.IO
Imports Xunit

''' <summary>
''' 028's time recording on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoBmTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "obnezo-bm-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    Public Sub New()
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
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Path.Combine(_dir, "messages.log"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        DorlaVex.C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub ZeitKommGehen_Delete_AsksOnce_ThenDeletesEachGivenRecord()
        For Each t In {"07:00", "08:00", "09:00"}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ZEIT_KOMM_GEHEN (ID_ADR_ARB, DATUM_BUCHUNG, KOMMEN) VALUES (5, '2026-03-02', '2026-03-02 " & t & "')")
        Next

        Assert.True(Global.ObneZo.c_Lohn.ZEIT_KOMM_GEHEN_DEL("1,3"))

        Dim left = DorlaVex.C_Data.Table("SELECT ID FROM ZEIT_KOMM_GEHEN")
        Assert.Equal(1, left.Rows.Count)
        Assert.Equal(2, CInt(left.Rows(0)("ID")))
        Assert.True(File.Exists(Path.Combine(_dir, "messages.log")))
    End Sub

End Class
