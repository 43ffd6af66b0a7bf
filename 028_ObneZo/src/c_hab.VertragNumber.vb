' Assigns contract prices to HAB billing rows and creates the next document number for HAB, BM and
' POLTER records. SetVertragArray reads unbilled billing rows that have a contract and asks the
' user once whether to reprice every row or only rows without a price; the answer is remembered
' through its ByRef status argument. It then walks the rows grouped by contract, calls the c_rech
' helpers for each group and writes the results back with batched SQL that joins the temporary
' table #VERTPR. The GetNewNumber overloads try a stored procedure for HAB and POLTER and
' otherwise derive the next number from the last stored one through C_GenNr.
Imports Microsoft.Data
Imports DorlaVex
Imports LanviVo
Imports ValvaLia

Partial Public Class c_hab

    ''' <summary>
    ''' Returns False when an earlier call was cancelled (status 3) or no row qualifies, and True
    ''' once all contract groups are written. statusMsgBos carries the choice between calls: 1
    ''' reprices every row, 2 reprices only rows whose price is 0 or null, and any other value
    ''' prompts the user and stores 1, 2 or 3. strWhereHAB is appended as it stands after AND, so it
    ''' must be a complete SQL condition. If MeForm is Nothing, no wait form is shown.
    ''' </summary>
    Public Shared Function SetVertragArray(ByRef MeForm As Form, strWhereHAB As String, ByRef statusMsgBos As Integer,
                                           aktionName As String) As Boolean
        ' A cancel from an earlier call ends every later call at once, before any query runs.
        If statusMsgBos = 3 Then
            Return False
        End If
        ' Fetches the texts read below by their keys: 927 and 928 label the Yes and No buttons,
        ' and 311 is the wait form text.
        Dim lngArrLngPrim = WfpLocCore.C_Loc.LoadColString(2, "311,927,928", "")


        ' Selects billing rows that have a contract and are not yet on a non-cancelled invoice for
        ' the same address category and HAB. VA is 1 when the contract's address category allows
        ' other prices and the contract has at least one VERTRAG_ABRECH row. Sorting by contract
        ' keeps each contract's rows together, and the group detection in the loop depends on
        ' that. Null prices come back as 0.
        Dim strSQL As String = "SELECT HAB_RECH_DATA.ID_VERTRAG_KOPF,HAB.ID AS ID_HAB,ISNULL(HAB_RECH_DATA.PREIS_EINH,0) AS PREIS_EINH, HAB_RECH_DATA.ID," &
            "VERTRAG_KOPF.ID_ADR_KU,VERTRAG_KOPF.IST_EINHEIT_ALS_VERRECH," &
            "(CASE WHEN T_KAT_ADRESS.IST_VERTRAG_PREIS_SONSTIGE = 1 AND P.ID_VERTRAG_KOPF IS NOT NULL THEN 1 ELSE 0 END) AS VA," &
            "HAB_RECH_DATA.ID_T_ME " &
            "FROM HAB INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID " &
            "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HAB_RECH_DATA.ID_VERTRAG_KOPF " &
            "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
            "LEFT JOIN (SELECT ID_VERTRAG_KOPF FROM VERTRAG_ABRECH GROUP BY ID_VERTRAG_KOPF) P ON P.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " &
            "LEFT JOIN (SELECT RECH_KOPF.ID_T_KAT_ADRESS,RECH_HOLZ_HAB.ID_HAB FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF WHERE RECH_KOPF.DATUM_STORNO IS NULL GROUP BY RECH_KOPF.ID_T_KAT_ADRESS,RECH_HOLZ_HAB.ID_HAB) R ON R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS AND R.ID_HAB = HAB_RECH_DATA.ID_HAB " &
            "WHERE R.ID_HAB IS NULL AND HAB_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL AND " &
            strWhereHAB &
            " ORDER BY HAB_RECH_DATA.ID_VERTRAG_KOPF,ISNULL(HAB_RECH_DATA.PREIS_EINH,0)"
        Dim isPerPreisAktion As Boolean
        Dim dtTmp As DataTable = C_Data.Table(strSQL)
        Dim arrHabAllesKpl As New ArrayList
        Dim vertrKopfId As Integer = 0
        Dim arrHabId As New ArrayList
        Dim arrHabDataId As New ArrayList
        ' An empty result returns before the user is asked, so statusMsgBos stays unchanged.
        If dtTmp.Rows.Count = 0 Then Return False
        If statusMsgBos = 1 Then
            isPerPreisAktion = True
        ElseIf statusMsgBos = 2 Then
            isPerPreisAktion = False
        Else
            C_MssgBox.textYes = lngArrLngPrim("927")
            C_MssgBox.textNo = lngArrLngPrim("928")
            ' Cancelling or closing the box stores 3 and returns before the temporary table is
            ' created.
            Select Case C_MssgBox.Meldung("SI-GL-21", ucMssgBoxTyp.YESNOCANC, "", "")
                Case MsgBoxResult.Yes
                    isPerPreisAktion = True
                    statusMsgBos = 1
                Case MsgBoxResult.No
                    isPerPreisAktion = False
                    statusMsgBos = 2
                Case Else
                    statusMsgBos = 3
                    Return False
            End Select
        End If

        If MeForm IsNot Nothing Then
            WaitFormDialog.ShowForm(MeForm, lngArrLngPrim("311"), "Dateninitialisierung...") '311
        End If


        ' Created once per call and dropped at the end. Each contract group empties it before use.
        strSQL = "CREATE TABLE #VERTPR (ID_HAB int,ID_VERTRAG_PREIS int,PREIS numeric(8,2),ID_T_ME int)"
        C_Data.ExecuteSQL(strSQL)

        For i As Integer = 0 To dtTmp.Rows.Count - 1
            If MeForm IsNot Nothing Then WaitFormDialog.SetWaitFormDescription(lngArrLngPrim("311") & "    " & (i + 1) & "/" & dtTmp.Rows.Count)
            ' Example with status 2: a row priced 12.5 is skipped and a row priced 0 is collected.
            ' With status 1, both rows are collected.
            If isPerPreisAktion OrElse dtTmp.Rows(i)("PREIS_EINH") = 0 Then
                arrHabId.Add(dtTmp.Rows(i)("ID_HAB").ToString)
                arrHabDataId.Add(dtTmp.Rows(i)("ID").ToString)
            End If
            ' A group ends at the last row or when the next row belongs to another contract. For
            ' contracts 5, 5, 7 this fires at the second row (processing contract 5) and at the
            ' third row (processing contract 7). A group with no collected row is skipped, but it
            ' still resets the lists below.
            If (i = dtTmp.Rows.Count - 1) OrElse (dtTmp.Rows(i)("ID_VERTRAG_KOPF").ToString <> dtTmp.Rows(i + 1)("ID_VERTRAG_KOPF").ToString) Then
                If arrHabId.Count > 0 Then
                    ' arrHabAllesKpl is rebuilt only when the contract differs from the one loaded
                    ' before. vertrKopfId starts at 0, so the first group always loads.
                    If vertrKopfId <> dtTmp.Rows(i)("ID_VERTRAG_KOPF") Then
                        vertrKopfId = dtTmp.Rows(i)("ID_VERTRAG_KOPF")
                        arrHabAllesKpl = New ArrayList
                        c_rech.UpdateVertrag_Preis2(vertrKopfId, arrHabAllesKpl)
                    End If
                    ' strMenge starts as 1, and its value after UpdateVertrag_Menge is written as
                    ' ID_VERTRAG_MENGEN for the collected rows.
                    Dim strMenge As String = "1"
                    c_rech.UpdateVertrag_Menge(vertrKopfId, "HAB.ID = HAB_RECH_DATA.ID_HAB", strMenge)
                    ' The collected IDs go in as one comma-separated string, which the database
                    ' function Split turns into rows.
                    strSQL = "UPDATE HAB_RECH_DATA SET HAB_RECH_DATA.ID_VERTRAG_MENGEN = " & strMenge & " " &
                                    "FROM HAB_RECH_DATA INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB " &
                                    "WHERE HAB_RECH_DATA.ID IN (SELECT ID FROM Split('" &
                                    Join(arrHabDataId.ToArray, ",") & "') A)"
                    C_Data.ExecuteSQL(strSQL)
                    ' Emptying #VERTPR keeps rows from the previous contract group out of the
                    ' joins below.
                    C_Data.ExecuteSQL("TRUNCATE TABLE #VERTPR")
                    c_rech.UpdateVertrag1(dtTmp.Rows(i)("IST_EINHEIT_ALS_VERRECH"), arrHabAllesKpl, Join(arrHabId.ToArray, ","))
                    ' Writes price, unit, address, VAT and currency only for rows that have a
                    ' #VERTPR entry whose price belongs to this contract; other rows keep their
                    ' values. The exchange rate is the contract's own rate if set. Otherwise it is
                    ' the sales or purchase rate, chosen by IST_AUSGANGSRECHNUNG, from the newest
                    ' rate record valid today, then from the newest record of that currency, and
                    ' finally 1.
                    strSQL = "UPDATE HAB_RECH_DATA Set ID_T_ME = ISNULL(A.ID_T_ME,HAB_RECH_DATA.ID_T_ME), PREIS_EINH = A.PREIS," &
                                "ID_ADR = ISNULL(VERTRAG_KOPF.ID_ADR_KU,HAB_RECH_DATA.ID_ADR)," &
                                "ID_VERTRAG_PREIS = A.ID_VERTRAG_PREIS," &
                                "DATUM_PREISFINDUNG = CASE WHEN A.ID_VERTRAG_PREIS IS NULL THEN NULL ELSE GETDATE() END," &
                                "ID_T_MWST = ISNULL(VERTRAG_PREIS.ID_T_MWST,HAB_RECH_DATA.ID_T_MWST)," &
                                "KURS = ISNULL(CASE WHEN VERTRAG_KOPF.KURS IS NOT NULL THEN VERTRAG_KOPF.KURS WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN TSP_KURS_WAEHRUNG.KURS_VK ELSE TSP_KURS_WAEHRUNG.KURS_EK END,1)," &
                                "ID_T_WAEHRUNG = VERTRAG_KOPF.ID_T_WAEHRUNG " &
                                "FROM HAB_RECH_DATA INNER JOIN #VERTPR A ON A.ID_HAB = HAB_RECH_DATA.ID_HAB " &
                                "INNER JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID = A.ID_VERTRAG_PREIS" & _
                                "  AND HAB_RECH_DATA.ID_VERTRAG_KOPF = VERTRAG_PREIS.ID_VERTRAG " &
                                "INNER JOIN VERTRAG_KOPF ON HAB_RECH_DATA.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " &
                                "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                                "LEFT JOIN (SELECT MAX(TSP_KURS_WAEHRUNG.ID) ID,TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG FROM TSP_KURS_WAEHRUNG WHERE CAST(GETDATE() as date) BETWEEN CAST(TSP_KURS_WAEHRUNG.DATUM_VON as date) AND CAST(TSP_KURS_WAEHRUNG.DATUM_BIS as date) GROUP BY TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG) W ON W.ID_T_WAEHRUNG = VERTRAG_KOPF.ID_T_WAEHRUNG " &
                                "LEFT JOIN (SELECT MAX(TSP_KURS_WAEHRUNG.ID) ID,TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG FROM TSP_KURS_WAEHRUNG GROUP BY TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG) W_LAST ON W_LAST.ID_T_WAEHRUNG = VERTRAG_KOPF.ID_T_WAEHRUNG " &
                                "LEFT JOIN TSP_KURS_WAEHRUNG ON TSP_KURS_WAEHRUNG.ID = ISNULL(W.ID,W_LAST.ID)" &
                                " WHERE HAB_RECH_DATA.ID IN (SELECT ID FROM Split('" & Join(arrHabDataId.ToArray, ",") & "') A)"
                    ' With this option set to 1, collected rows that got no #VERTPR entry lose
                    ' their price, price link and pricing date instead of keeping old values.
                    If C_Optionen.GetNumber("VERTRAG_PREIS_LEER") = 1 Then 'Alles Löschen wo kein Preis gefunden wurde
                        strSQL &= vbNewLine & "UPDATE HAB_RECH_DATA Set PREIS_EINH = NULL," &
                                "ID_VERTRAG_PREIS = NULL," &
                                "DATUM_PREISFINDUNG = NULL " &
                                "FROM HAB_RECH_DATA INNER JOIN VERTRAG_KOPF ON HAB_RECH_DATA.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " &
                                "LEFT JOIN #VERTPR A ON A.ID_HAB = HAB_RECH_DATA.ID_HAB " &
                                "WHERE A.ID_HAB IS NULL AND HAB_RECH_DATA.ID IN (SELECT ID FROM Split('" & Join(arrHabDataId.ToArray, ",") & "') A)"
                    End If
                    ' VA is a contract-level flag, so reading it from the group's last row covers
                    ' the whole group. The insert adds one billing row per HAB for each
                    ' VERTRAG_ABRECH address category linked to the found price, skipping pairs
                    ' that already exist. The update then sets unit, price and address on those
                    ' rows and clears their contract link; with status 2, only rows whose price is
                    ' 0 or null get the new unit and price.
                    If dtTmp.Rows(i)("VA") = 1 Then ' einzelne Abrechnungen auflängen
                        strSQL &= vbNewLine &
                                    " INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG)" & vbNewLine &
                                    " SELECT #VERTPR.ID_HAB,VERTRAG_ABRECH.ID_T_KAT_ADRESS," & C_SharedData.ID_User & "," & C_SharedData.ID_User & " FROM #VERTPR" &
                                    " INNER JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID = #VERTPR.ID_VERTRAG_PREIS" &
                                    " INNER JOIN VERTRAG_ABRECH ON VERTRAG_ABRECH.ID_VERTRAG_KOPF = VERTRAG_PREIS.ID_VERTRAG" &
                                    " INNER JOIN VERTRAG_ABRECH_PREIS ON VERTRAG_ABRECH_PREIS.ID_VERTRAG_ABRECH = VERTRAG_ABRECH.ID AND VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS = VERTRAG_PREIS.ID" &
                                    " LEFT JOIN HAB_RECH_DATA ON  HAB_RECH_DATA.ID_HAB = #VERTPR.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = VERTRAG_ABRECH.ID_T_KAT_ADRESS WHERE HAB_RECH_DATA.ID IS NULL" & vbNewLine &
                                    " UPDATE HAB_RECH_DATA SET ID_T_ME     = " & IIf(isPerPreisAktion, "VERTRAG_ABRECH_PREIS.ID_T_ME", "CASE WHEN ISNULL(HAB_RECH_DATA.PREIS_EINH,0) = 0 THEN VERTRAG_ABRECH_PREIS.ID_T_ME ELSE HAB_RECH_DATA.ID_T_ME END") &
                                    ",PREIS_EINH = " & IIf(isPerPreisAktion, "VERTRAG_ABRECH_PREIS.PREIS", "CASE WHEN ISNULL(HAB_RECH_DATA.PREIS_EINH,0) = 0 THEN VERTRAG_ABRECH_PREIS.PREIS ELSE HAB_RECH_DATA.PREIS_EINH END") &
                                    ",ID_ADR = ISNULL(VERTRAG_ABRECH.ID_ADR,HAB_RECH_DATA.ID_ADR),ID_VERTRAG_KOPF = NULL" &
                                    " FROM #VERTPR" &
                                    " INNER JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID = #VERTPR.ID_VERTRAG_PREIS" &
                                    " INNER JOIN VERTRAG_ABRECH ON VERTRAG_ABRECH.ID_VERTRAG_KOPF = VERTRAG_PREIS.ID_VERTRAG" &
                                    " INNER JOIN VERTRAG_ABRECH_PREIS ON VERTRAG_ABRECH_PREIS.ID_VERTRAG_ABRECH = VERTRAG_ABRECH.ID AND VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS = VERTRAG_PREIS.ID" &
                                    " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #VERTPR.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = VERTRAG_ABRECH.ID_T_KAT_ADRESS"
                    End If
                    ' All statements of the group run in one call, in the order they were built:
                    ' main update, optional clearing, then the VA insert and update.
                    C_Data.ExecuteSQL(strSQL)
                End If
                ' Reset after every group end, whether or not the group was processed, so IDs
                ' never carry over to the next contract.
                arrHabId = New ArrayList
                arrHabDataId = New ArrayList
            End If
        Next
        ' Lists the HAB of every selected row, including rows not repriced under status 2. A HAB
        ' with several billing rows can appear more than once.
        Dim strHabID As String = ""
        For Each row As DataRow In dtTmp.Rows
            strHabID &= If(strHabID = "", "", ",") & row("ID_HAB").ToString
        Next
        Fill_HabZertifikateEK("", "", "", strHabID, aktionName)

        ' On the normal path the wait form closes first, and then #VERTPR is dropped.
        If MeForm IsNot Nothing Then WaitFormDialog.CloseForm()
        strSQL = "DROP TABLE #VERTPR"
        C_Data.ExecuteSQL(strSQL)
        Return True
    End Function

#Region "Form Edit"
    ''' <summary>
    ''' Builds the next number from the last one stored. For HAB this is the name of the newest
    ''' HAB_KOPF in the current ACL, for BM the newest released BM_KOPF in that ACL, and for POLTER
    ''' the newest POLTER number under pIdHabKopf. If no record exists, an empty string is passed to
    ''' GenerateNextNumber.
    ''' </summary>
    Public Shared Function GetNewNumber(ByVal pTyp As String, ByVal pIdHabKopf As Integer) As String
        GetNewNumber = ""
        Dim strSQL As String = ""
        Dim strNummerLast As String = ""
        Select Case pTyp
            Case "HAB"
                ' Letzte nummer suchen
                strSQL = "SELECT NAME FROM HAB_KOPF WHERE ID In (Select MAX(ID) FROM HAB_KOPF WHERE ID_ACL = " & C_SharedData.ID_ACL & ")"

            Case "BM" '26.04.2023
                strSQL = "SELECT NAME FROM BM_KOPF WHERE ID In (Select MAX(ID) FROM BM_KOPF WHERE DATUM_FREIGABE IS NOT NULL And ID_ACL = " & C_SharedData.ID_ACL & ")"

            Case "POLTER"
                Dim strProc As String = "cust_wfp_POLTER_NUMMER_SEL"
                Dim arrPars() As SqlClient.SqlParameter = {
                    C_Data.ParBindInt32("pID_HAB_KOPF", pIdHabKopf),
                    C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                    C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
                Dim dtResProc As DataTable = C_Data.Table(strProc, arrPars)
                ' A non-empty value from the procedure is returned as it is, without going through
                ' C_GenNr.
                If dtResProc.Rows.Count > 0 AndAlso dtResProc.Rows(0)(0).ToString <> "" Then
                    Return dtResProc.Rows(0)(0).ToString
                End If
                dtResProc = Nothing
                ' Reached only when the procedure returned no row or an empty value. The highest
                ' ID decides which number counts as last, not the number's own value.
                strSQL = "SELECT NUMMER FROM POLTER WHERE ID In (Select MAX(ID) FROM POLTER WHERE ID_HAB_KOPF = " & pIdHabKopf & ")"
        End Select

        ' Letzte Nummer hohlen
        Dim dtTableTmp As DataTable = C_Data.Table(strSQL)
        If dtTableTmp.Rows.Count > 0 Then
            strNummerLast = dtTableTmp.Rows(0)(0).ToString
        End If
        dtTableTmp = Nothing

        ' Nächste Nummer berechnen
        Dim objClass As New C_GenNr(pTyp)
        strNummerLast = objClass.GenerateNextNumber(strNummerLast)

        ' Rückgabe
        Return strNummerLast
    End Function
    ''' <summary>
    ''' For HAB, asks a stored procedure first and returns its result if it is not empty. Otherwise,
    ''' and for every other type, falls back to the two-argument overload with HAB_KOPF id 0, which
    ''' only the POLTER branch uses.
    ''' </summary>
    Public Shared Function GetNewNumber(ByVal Typ As String) As String
        If Typ = "HAB" Then
            Dim strProc As String = "cust_wfp_HAB_KOPF_NAME_SEL"
            Dim arrPars() As SqlClient.SqlParameter = {
                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
            Dim dtResProc As DataTable = C_Data.Table(strProc, arrPars)
            If dtResProc.Rows.Count > 0 AndAlso dtResProc.Rows(0)(0).ToString <> "" Then
                Return dtResProc.Rows(0)(0).ToString
            End If
            dtResProc = Nothing
        End If
        Return GetNewNumber(Typ, 0)
    End Function
#End Region
End Class
