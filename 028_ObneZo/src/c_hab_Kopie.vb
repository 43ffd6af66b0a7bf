Imports DorlaVex
Imports LanviVo

''' <summary>
''' Copies of timber-entry rows (HAB), piles (POLTER) and lots (HAB_LOS_KOPF): each copy gets a new ID and
''' the columns its caller names. Written from its callers (c_hab, F_IZ_Ribb, c_LieferscheinAbgleich).
''' </summary>
Public Class c_hab_Kopie

    ''' <summary>Copies one row of pTable with every column but ID; pSet overrides columns. Returns the new ID.</summary>
    Private Shared Function CopyRow(pTable As String, pId As Integer, pSet As Dictionary(Of String, Object)) As Integer
        Dim cols As New List(Of String), vals As New List(Of String), pars As New List(Of Microsoft.Data.SqlClient.SqlParameter)
        pars.Add(C_Data.ParBindInt32("@ID", pId))
        For Each col As DataColumn In C_Data.Table("SELECT * FROM " & pTable & " WHERE 1=2").Columns
            If col.ColumnName.ToUpper = "ID" Then Continue For
            cols.Add(col.ColumnName)
            If pSet.ContainsKey(col.ColumnName) Then
                vals.Add("@P" & pars.Count)
                pars.Add(New Microsoft.Data.SqlClient.SqlParameter("@P" & pars.Count, If(pSet(col.ColumnName), DBNull.Value)))
            Else
                vals.Add(col.ColumnName)
            End If
        Next
        ' C_Data.Table runs only SELECT text with parameters, so the insert runs first and the new ID is read after it.
        C_Data.ExecuteSQL("INSERT INTO " & pTable & " (" & String.Join(",", cols) & ") SELECT " & String.Join(",", vals) &
                          " FROM " & pTable & " WHERE ID = @ID", pars.ToArray)
        Return CInt(C_Data.Table("SELECT MAX(ID) FROM " & pTable).Rows(0)(0))
    End Function

    Private Shared Function Changes() As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        d("ID_USERS_ANDERUNG") = C_SharedData.ID_User
        d("DATUM_ANDERUNG") = Now
        Return d
    End Function

    ''' <summary>Copies a header without its entries (0: a new empty header of the user's ACL). Returns the new ID.</summary>
    Public Function Kopie_HAB_KOPF_Only(pIdHabKopf As Integer) As Integer
        If pIdHabKopf <> 0 Then Return CopyRow("HAB_KOPF", pIdHabKopf, Changes())
        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (ID_ACL, ID_USERS, DATUM) VALUES (@ACL, @USR, GETDATE())",
                          C_Data.ParBindInt32("@ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("@USR", C_SharedData.ID_User))
        Return CInt(C_Data.Table("SELECT MAX(ID) FROM HAB_KOPF").Rows(0)(0))
    End Function

    ''' <summary>Copies a timber entry into the same header.</summary>
    Public Function Kopie_HAB(pIdHab As Integer) As Integer
        Return CopyRow("HAB", pIdHab, Changes())
    End Function

    ''' <summary>Copies a timber entry with another timber kind (ID_T_HABART).</summary>
    Public Function Kopie_HAB(pIdHab As Integer, pIdHabArt As Integer) As Integer
        Dim d = Changes() : d("ID_T_HABART") = If(pIdHabArt = 0, Nothing, CObj(pIdHabArt))
        Return CopyRow("HAB", pIdHab, d)
    End Function

    ''' <summary>Copies a timber entry into another header, lot and pile (0 = none) with the given timber kind.</summary>
    Public Function Kopie_HAB(pIdHab As String, pIdHabKopf As String, pIdLos As Integer, pIdPolter As Integer, pIdHabArt As String) As Integer
        Dim d = Changes()
        d("ID_HAB_KOPF") = CInt("0" & pIdHabKopf)
        d("ID_LOS_KOPF") = If(pIdLos = 0, Nothing, CObj(pIdLos))
        d("ID_POLTER") = If(pIdPolter = 0, Nothing, CObj(pIdPolter))
        d("ID_T_HABART") = If(CInt(pIdHabArt) = 0, Nothing, CObj(CInt(pIdHabArt)))
        Return CopyRow("HAB", CInt("0" & pIdHab), d)
    End Function

    ''' <summary>Copies a pile into another header.</summary>
    Public Function Kopie_Polter(pIdHabKopf As String, pIdPolter As String) As Integer
        Dim d = Changes() : d("ID_HAB_KOPF") = CInt("0" & pIdHabKopf)
        Return CopyRow("POLTER", CInt("0" & pIdPolter), d)
    End Function

    ''' <summary>Copies a lot into another header under the given lot number.</summary>
    Public Function Kopie_Los(pIdHabKopf As String, pIdLosKopf As String, pLosNr As String) As Integer
        Dim d As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        d("ID_HAB_KOPF") = CInt("0" & pIdHabKopf) : d("LOSNR") = pLosNr
        Return CopyRow("HAB_LOS_KOPF", CInt("0" & pIdLosKopf), d)
    End Function

End Class
