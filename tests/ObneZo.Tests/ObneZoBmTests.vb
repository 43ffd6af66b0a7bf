Imports System.IO
Imports Xunit

''' <summary>
''' 028's time recording on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoBmTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-bm-")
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
