' Tests the copying of timber entries and their headers, on a database created for each test. A
' single entry copied into a header that was itself copied alone keeps its number but comes out
' with no kind and no lot. Copying a whole header takes its entries with their kinds and leaves
' the source header's entries in place.
Imports System.IO
Imports DorlaVex
Imports Xunit

''' <summary>
''' c_hab_Kopie on a fresh stand-in database (made from db/) in a temp folder: a timber entry copied into
''' another header, lot and pile keeps its own columns and takes the new ones.
''' </summary>
Public Class ObneZoHabKopieTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' The prefix goes to FreshDatabaseTest.
    ''' </summary>
    Public Sub New()
        MyBase.New("obnezo-habkopie-")
    End Sub

    <Fact>
    Public Sub KopieHab_CopiesTheEntryIntoTheOtherHeaderLotAndPile()
        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME) VALUES ('Hieb 1')")
        C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART) VALUES (1, 'H-7', 3)")
        Dim kopie As New Global.ObneZo.c_hab_Kopie()

        ' Copies only header 1 and returns the new header's ID; its name is checked at the end.
        Dim idKopf = kopie.Kopie_HAB_KOPF_Only(1)
        ' Entry 1 is copied into the new header, whose ID is passed as a string; with zeros for
        ' the remaining arguments the copy ends up with no kind and no lot.
        Dim idNeu = kopie.Kopie_HAB("1", CStr(idKopf), 0, 0, "0")

        Dim row = C_Data.Table("SELECT ID_HAB_KOPF, NUMMER, ID_T_HABART, ID_LOS_KOPF FROM HAB WHERE ID = " & idNeu).Rows(0)
        Assert.NotEqual(1, idNeu)
        Assert.Equal(idKopf, CInt(row("ID_HAB_KOPF")))
        Assert.Equal("H-7", CStr(row("NUMMER")))
        Assert.True(IsDBNull(row("ID_T_HABART")) AndAlso IsDBNull(row("ID_LOS_KOPF")))
        Assert.Equal("Hieb 1", CStr(C_Data.Table("SELECT NAME FROM HAB_KOPF WHERE ID = " & idKopf).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub KopieHabKopf_CopiesTheHeaderWithItsEntriesAndTheirKind()
        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME) VALUES ('Hieb 1')")
        C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART) VALUES (1, 'H-7', 3)")
        C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART) VALUES (1, 'H-8', 4)")

        ' Copies header 1 together with its entries and returns the new header's ID.
        Dim idKopf = New Global.ObneZo.c_hab_Kopie().Kopie_HAB_KOPF(1, Nothing)

        Dim rows = C_Data.Table("SELECT NUMMER, ID_T_HABART FROM HAB WHERE ID_HAB_KOPF = " & idKopf & " ORDER BY NUMMER").Rows
        Assert.NotEqual(1, idKopf)
        Assert.Equal(2, rows.Count)
        Assert.Equal("H-8", CStr(rows(1)("NUMMER")))
        Assert.Equal(4, CInt(rows(1)("ID_T_HABART")))
        ' The source header must still have both of its entries after the copy.
        Assert.Equal(2, CInt(C_Data.Table("SELECT COUNT(*) FROM HAB WHERE ID_HAB_KOPF = 1").Rows(0)(0)))
    End Sub
End Class
