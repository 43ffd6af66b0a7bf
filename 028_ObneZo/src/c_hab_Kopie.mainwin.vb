Imports DorlaVex

Partial Public Class c_hab_Kopie

    ''' <summary>
    ''' Copies a header with all its timber entries (the main window's copy of a HAB list row; written
    ''' from that caller): the header as Kopie_HAB_KOPF_Only copies it, then each entry into the new
    ''' header. Returns the new header's ID (0: nothing copied).
    ''' </summary>
    Public Function Kopie_HAB_KOPF(pIdHabKopf As Integer, pParentForm As Form) As Integer
        If pIdHabKopf = 0 Then Return 0
        Dim lNewId As Integer = Kopie_HAB_KOPF_Only(pIdHabKopf)
        For Each lRow As DataRow In C_Data.Table("SELECT ID FROM HAB WHERE ID_HAB_KOPF = @ID", C_Data.ParBindInt32("@ID", pIdHabKopf)).Rows
            Dim d = Changes() : d("ID_HAB_KOPF") = lNewId
            CopyRow("HAB", CInt(lRow("ID")), d)
        Next
        Return lNewId
    End Function

End Class
