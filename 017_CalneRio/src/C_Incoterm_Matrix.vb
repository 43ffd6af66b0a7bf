' Produces every permitted delivery type paired with each qualifying invoice address category,
' left-joined to stored matrix rows so that pairs with no stored row get PFLICHT and NOT_VISIBLE
' of 0. temp_tbl materializes that result into a named table.
Imports DorlaVex

Public Class C_Incoterm_Matrix
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Outgoing-invoice categories pair only with IST_VK delivery types, and other categories only
    ''' with IST_EK ones; {0} sits before FROM so that an INTO clause fits there.
    ''' </summary>
    Private Shared Function tbl() As String
        Return " SELECT A.ID,MAIN.ID_T_LIEFERART,MAIN.ID_T_KAT_ADRESS,ISNULL(A.PFLICHT,0) PFLICHT,ISNULL(A.NOT_VISIBLE,0) AS NOT_VISIBLE {0} " &
               "FROM (SELECT T_LIEFERART.ID ID_T_LIEFERART,T_KAT_ADRESS.ID ID_T_KAT_ADRESS " &
               "FROM T_LIEFERART LEFT JOIN T_KAT_ADRESS ON 1=1 " &
               "WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1 AND T_KAT_ADRESS.IST_WALDBESITZER = 0 " &
               "AND T_LIEFERART.IST_VK = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN  1  ELSE T_LIEFERART.IST_VK  END AND T_LIEFERART.IST_EK = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN T_LIEFERART.IST_EK ELSE  1 END " &
               "GROUP BY T_LIEFERART.ID,T_KAT_ADRESS.ID) MAIN " &
               "LEFT JOIN TSP_LIEFERART_KAT_ADRESS_INC_MATRIX A ON A.ID_T_LIEFERART = MAIN.ID_T_LIEFERART AND A.ID_T_KAT_ADRESS = MAIN.ID_T_KAT_ADRESS"
    End Function
    Public Shared Sub temp_tbl(ByVal Name As String)
        C_Data.ExecuteSQL(String.Format(tbl, "INTO " & Name))
    End Sub

End Class
