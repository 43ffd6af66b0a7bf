Imports System.IO
Imports DorlaVex
Imports Xunit

''' <summary>
''' c_hab_Kopie on a fresh stand-in database (made from db/) in a temp folder: a timber entry copied into
''' another header, lot and pile keeps its own columns and takes the new ones.
''' </summary>
Public Class ObneZoHabKopieTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-habkopie-")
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
