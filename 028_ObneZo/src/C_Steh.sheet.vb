' Members of C_Steh that its callers (F_StehProtokol, C_Imp_Steh) use and no part held, written from those callers.
Imports DorlaVex
Imports LanviVo

Partial Public Class C_Steh

    ''' <summary>1 when protocol numbers are unique per organisation (option STEH_NR_UNQ_OVER = "ACL"), 0 when per database.</summary>
    Public Shared Function UniqNameChecking() As Integer
        Return If(C_Optionen.GetText("STEH_NR_UNQ_OVER") = "ACL", 1, 0)
    End Function

    ''' <summary>True when no other protocol head (ID other than pIdKopf) holds the number, within the organisation when UniqNameChecking is 1.</summary>
    Public Shared Function CheckUqnNummer(ByVal pNummer As String, ByVal pIdAclOrg As Object, ByVal pIdKopf As Integer) As Boolean
        Dim strSQL As String = "SELECT COUNT(ID) FROM STEH_PROTOKOLL_KOPF WHERE NUMMER = @pNummer AND ID <> @pId"
        Dim Par As New List(Of Microsoft.Data.SqlClient.SqlParameter) From {
            C_Data.ParBindNVarCh("pNummer", 20, pNummer), C_Data.ParBindInt32("pId", pIdKopf)}
        If UniqNameChecking() = 1 Then
            strSQL &= " AND ISNULL(ID_ACL_ORG,0) = @pIdAclOrg"
            Par.Add(C_Data.ParBindInt32("pIdAclOrg", CInt("0" & pIdAclOrg.ToString)))
        End If
        Return CInt(C_Data.Table(strSQL, Par.ToArray()).Rows(0)(0)) = 0
    End Function

    ''' <summary>
    ''' Recalculates the volume of every tree row of the head from the tariff table: tariff volume of the head's growth
    ''' region, the row's species and diameter class, times count times the head's correction factor, rounded to 2
    ''' decimals (as F_StehProtokol's calcKubatur for one row); a row without a tariff gets 0.
    ''' </summary>
    Public Shared Sub CalcKorrKubatur(ByVal pIdKopf As Integer)
        C_Data.ExecuteSQL("UPDATE STEH_PROTOKOLL SET KUBATUR = ISNULL((SELECT ROUND(T.KUBATUR * STEH_PROTOKOLL.STUCK * K.KORR_FAKTOR, 2)" &
                          " FROM STEH_PROTOKOLL_KOPF K" &
                          " INNER JOIN TSP_STEH_WR_HA_TARIFNR W ON W.ID_T_STEH_WUCHSREGION = K.ID_T_STEH_WUCHSREGION" &
                          " INNER JOIN TSP_STEH_TARIFTABELLE T ON T.TARIF_NR = W.TARIF_NR" &
                          " WHERE K.ID = STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF AND W.ID_T_HOLZART = STEH_PROTOKOLL.ID_T_HOLZART" &
                          " AND T.ID_T_STEH_BHD_STUFEN = STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN), 0)" &
                          " WHERE ID_STEH_PROTOKOLL_KOPF = @pId", {C_Data.ParBindInt32("pId", pIdKopf)})
    End Sub

End Class
