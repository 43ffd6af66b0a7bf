' Computes a rail distance between two stations, and after a CIM header changes, runs its update
' procedure. When the incoterm matrix option is on, it also fills in the missing contract and
' customer on that header's billing rows. UpdateCIMVermarktung first calls the configurable stored
' procedure, then reads the header's contract. It then builds the candidate contract for each
' address category and the categories the matrix allows, and writes each match back row by row.
' Both methods are shared, keep no state, and do all database work through C_Data.
Imports C_Dal = SoltaRo.DALLogistik

Public Class C_CIMComm
    Public Shared Function CalculateKM(ByVal IDFrom As Integer, ByVal IDTo As Integer) As String
        ' The zone distance is preferred over the station-pair distance. Zones are ordered low to
        ' high, so a trip from zone 5 to zone 3 looks up ZONE_FROM 3 and ZONE_TO 5. The pair
        ' lookup keeps its direction. IDFrom must be an existing station, since Rows(0) is read
        ' unchecked. If neither distance exists, DBNull.ToString returns an empty string.
        Dim dtKM As String = C_Dal.C_Data.Table(" SELECT ISNULL(TSP_BAHN_ZONE.KM,TSP_BAHN_DIUM.KM) FROM T_BAHN_STATION TBS_FROM LEFT JOIN T_BAHN_STATION TBS_TO ON TBS_TO.ID = " & IDTo & " LEFT JOIN TSP_BAHN_ZONE ON TSP_BAHN_ZONE.ZONE_FROM = CASE WHEN TBS_TO.ZONE_NR>TBS_FROM.ZONE_NR THEN TBS_FROM.ZONE_NR ELSE TBS_TO.ZONE_NR END AND TSP_BAHN_ZONE.ZONE_TO = CASE WHEN TBS_TO.ZONE_NR>TBS_FROM.ZONE_NR THEN TBS_TO.ZONE_NR ELSE TBS_FROM.ZONE_NR END  LEFT JOIN TSP_BAHN_DIUM ON TSP_BAHN_DIUM.ID_T_BAHN_STATION_FROM = TBS_FROM.ID AND TSP_BAHN_DIUM.ID_T_BAHN_STATION_TO = TBS_TO.ID WHERE TBS_FROM.ID =" & IDFrom).Rows(0)(0).ToString
        Return dtKM
    End Function
    Public Shared Sub UpdateCIMVermarktung(ByVal ID_Kopf As Integer, ByVal strAction As String)
        Dim dr As String = C_LogistikDLL.OptionenGetText("SQLspCIM_VERM_UPD")
        ' An empty option falls back to the built-in procedure name.
        If dr = "" Then dr = "wfp_CIM_VERMARKTUNG_UPD"
        C_Dal.C_Data.Table(dr, New Microsoft.Data.SqlClient.SqlParameter() {C_Dal.C_Data.ParBindInt32("pID_KOPF", ID_Kopf),
                C_Dal.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                               C_Dal.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                        C_Dal.C_Data.ParBindNVarCh("pACTION", 50, strAction)})
        'MATRIX Start
        Dim blnEnabled As Boolean = False
        Dim dtIncotermMatrix As DataTable = C_Dal.C_Data.Table("SELECT NUMBER_VALUE FROM OPTIONEN  WHERE PROPERTY_NAME ='INCOTERM_MATRIX'")
        If dtIncotermMatrix.Rows.Count > 0 Then
            ' The matrix is on only when the option text is exactly "1".
            blnEnabled = dtIncotermMatrix.Rows(0).Item("NUMBER_VALUE").ToString = "1"
        End If
        dtIncotermMatrix = Nothing
        If blnEnabled Then
            Dim intID_VERTRAG As Integer = 0
            ' Prefixing "0" keeps the SQL valid, and SQL reads 05 as 5.
            Dim dtCIM_KOPF As DataTable = C_Dal.C_Data.Table("SELECT ID_VERTRAG_KOPF FROM CIM_KOPF WHERE ID=0" & ID_Kopf)
            If dtCIM_KOPF.Rows.Count > 0 Then
                ' The string "0" plus the ID converts to Integer, so an empty ID_VERTRAG_KOPF
                ' gives "0", which is 0 and skips the matrix step.
                intID_VERTRAG = "0" & dtCIM_KOPF.Rows(0).Item("ID_VERTRAG_KOPF").ToString
            End If
            dtCIM_KOPF = Nothing
            If intID_VERTRAG <> 0 Then
                Dim strSQL_VERTRAG_KUNDE As String = ""
                ' For each address category, this finds the highest open, released contract linked
                ' to this contract through VERTRAG_KOPF_KV, where exactly one exists. It adds the
                ' contract itself and joins each result to its customer address.
                strSQL_VERTRAG_KUNDE = "SELECT A.ID_T_KAT_ADRESS,A.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER VKNR," & _
                "ADR.ID AS ADR_ID,ADR.NUMMER AS ADR_NUMMER,ADR.KURZBEZEICHNUNG FROM " & _
                "(SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,MAX(VERTRAG_KOPF.ID) ID_VERTRAG_KOPF " & _
                "FROM VERTRAG_KOPF_KV INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF " & _
                "AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL  WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & intID_VERTRAG & " " & _
                "GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS HAVING COUNT(VERTRAG_KOPF.ID_T_KAT_ADRESS) = 1 " & _
                "UNION ALL " & _
                "SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,VERTRAG_KOPF.ID FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & intID_VERTRAG & ") A " & _
                "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = A.ID_VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU"
                Dim dtVERTRAG_KUNDE As DataTable = C_Dal.C_Data.Table(strSQL_VERTRAG_KUNDE)
                'MATRIX
                strSQL_VERTRAG_KUNDE = "SELECT A.ID,MAIN.ID_T_LIEFERART,MAIN.ID_T_KAT_ADRESS,ISNULL(A.PFLICHT,0) PFLICHT,ISNULL(A.NOT_VISIBLE,0) AS NOT_VISIBLE FROM " & _
                "(SELECT T_LIEFERART.ID ID_T_LIEFERART,T_KAT_ADRESS.ID ID_T_KAT_ADRESS FROM T_LIEFERART LEFT JOIN T_KAT_ADRESS ON 1=1 WHERE " & _
                "ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1 " & _
                "AND T_KAT_ADRESS.IST_WALDBESITZER = 0 AND T_LIEFERART.IST_VK = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN " & _
                " 1  ELSE T_LIEFERART.IST_VK  END AND T_LIEFERART.IST_EK = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN T_LIEFERART.IST_EK ELSE  1 " & _
                "END GROUP BY T_LIEFERART.ID,T_KAT_ADRESS.ID) MAIN LEFT JOIN " & _
                "TSP_LIEFERART_KAT_ADRESS_INC_MATRIX A ON A.ID_T_LIEFERART = MAIN.ID_T_LIEFERART AND A.ID_T_KAT_ADRESS = MAIN.ID_T_KAT_ADRESS"
                ' The matrix query pairs every allowed delivery type with billing categories. This
                ' wraps it to keep the categories visible for this contract's delivery type, plus
                ' the contract's own category.
                strSQL_VERTRAG_KUNDE = "SELECT T.ID_T_KAT_ADRESS FROM VERTRAG_KOPF KOPF INNER JOIN (" & strSQL_VERTRAG_KUNDE & ") T ON T.ID_T_LIEFERART = KOPF.ID_T_LIEFERART AND T.NOT_VISIBLE = 0" & _
                " AND KOPF.ID = " & intID_VERTRAG & " GROUP BY T.ID_T_KAT_ADRESS " & _
                "UNION ALL SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & intID_VERTRAG
                Dim dtVERTRAG_KU_ADRESS As DataTable = C_Dal.C_Data.Table(strSQL_VERTRAG_KUNDE)

                ' Only this header's rows still missing both address and contract are filled, so
                ' rows already set stay unchanged.
                Dim dtCIM_RECH_DATA As DataTable = C_Dal.C_Data.Table("SELECT CRD.ID, CRD.ID_T_KAT_ADRESS FROM CIM_RECH_DATA CRD  WHERE CRD.ID_ADR IS NULL AND CRD.ID_VERTRAG_KOPF IS NULL AND CRD.ID_CIM_KOPF = 0" & ID_Kopf)
                For i As Integer = 0 To dtCIM_RECH_DATA.Rows.Count - 1
                    ' A row is filled only if the matrix allows its category.
                    If dtVERTRAG_KU_ADRESS.Select("ID_T_KAT_ADRESS = " & dtCIM_RECH_DATA.Rows(i).Item("ID_T_KAT_ADRESS")).Length <> 0 Then
                        Dim dr2() As DataRow = dtVERTRAG_KUNDE.Select("ID_T_KAT_ADRESS = " & dtCIM_RECH_DATA.Rows(i).Item("ID_T_KAT_ADRESS"))
                        ' The first candidate row for the category supplies the contract and
                        ' customer.
                        If dr2 IsNot Nothing AndAlso dr2.Length > 0 Then
                            ' Empty values from the LEFT JOINs are written as NULL, not as empty
                            ' text.
                            strSQL_VERTRAG_KUNDE = "UPDATE CIM_RECH_DATA SET  " &
                            " ID_USERS_ANDERUNG = " & C_LogistikDLL.ID_USER & " " & _
                            ",DATUM_ANDERUNG = GETDATE() " & _
                            ",CIM_RECH_DATA.ID_VERTRAG_KOPF = " & If(dr2(0).Item("ID_VERTRAG_KOPF").ToString = "", " NULL", dr2(0).Item("ID_VERTRAG_KOPF")) & " " & _
                            ",CIM_RECH_DATA.ID_ADR          = " & If(dr2(0).Item("ADR_ID").ToString = "", " NULL", dr2(0).Item("ADR_ID")) & _
                            " WHERE CIM_RECH_DATA.ID =0" & dtCIM_RECH_DATA.Rows(i).Item("ID").ToString
                            C_Dal.C_Data.ExecuteSQL(strSQL_VERTRAG_KUNDE)
                        End If
                    End If
                Next
                dtCIM_RECH_DATA = Nothing
            End If
        End If
    End Sub
End Class
