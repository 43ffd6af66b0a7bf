Imports System.IO
Imports DorlaVex
Imports Xunit

''' <summary>
''' c_hab_Kopie on a fresh stand-in database (made from db/) in a temp folder: a timber entry copied into
''' another header, lot and pile keeps its own columns and takes the new ones.
''' </summary>
Public Class ObneZoHabKopieTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "obnezo-habkopie-" & Guid.NewGuid().ToString("N"))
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
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub KopieHab_CopiesTheEntryIntoTheOtherHeaderLotAndPile()
        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME) VALUES ('Hieb 1')")
        C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART) VALUES (1, 'H-7', 3)")
        Dim kopie As New Global.ObneZo.c_hab_Kopie()

        Dim idKopf = kopie.Kopie_HAB_KOPF_Only(1)
        Dim idNeu = kopie.Kopie_HAB("1", CStr(idKopf), 0, 0, "0")

        Dim row = C_Data.Table("SELECT ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_LOS_KOPF FROM HAB WHERE ID = " & idNeu).Rows(0)
        Assert.NotEqual(1, idNeu)
        Assert.Equal(idKopf, CInt(row("ID_HAB_KOPF")))
        Assert.Equal("H-7", CStr(row("NUMMER")))
        Assert.True(IsDBNull(row("ID_T_HABART")) AndAlso IsDBNull(row("ID_LOS_KOPF")))
        Assert.Equal("Hieb 1", CStr(C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & idKopf).Rows(0)(0)))
    End Sub
End Class
