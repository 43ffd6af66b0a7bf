' Re-applies contract prices and contract quantity rules to the wood lines of one invoice.
' UpdateVertrag reads the invoice header and works out which contract heads apply. For each one it
' takes the ordered price rules from UpdateVertrag_Preis2 and runs one SQL batch: it stages the
' invoice's hab rows in #HAB_ID, gives each row the first matching base price, adds surcharges and
' writes the result back to RECH_HOLZ_HAB, then calls SaveCol. Last, UpdateVertrag_Menge turns the
' quantity selections into a CASE expression that sets ID_VERTRAG_MENGEN on every line of the
' invoice.
Imports LanviVo.C_SharedData
Imports DorlaVex
Imports WfpNGgen
Imports WfpNGgen.C_Gen
Partial Public Class C_Rech

    ''' <summary>
    ''' pOnlyNullPreis limits repricing to lines whose unit price is null or zero. bolFromVertrag
    ''' only picks the mode string passed to SaveCol.
    ''' </summary>
    Private Shared Sub UpdateVertrag(ByVal pIdRechKopf As Integer, ByVal pOnlyNullPreis As Boolean, bolFromVertrag As Boolean)

        Dim strSql As String = "SELECT RECH_KOPF.ID_VERTRAG_KOPF,RECH_KOPF.IST_VERTRAEGE_BEIBEHALTEN FROM RECH_KOPF WHERE RECH_KOPF.ID = " & pIdRechKopf
        Dim tab As DataTable = C_Data.Table(strSql)
        ' Prefixing "0" turns a DBNull contract id into 0 instead of failing the conversion: 42
        ' becomes "042", which gives 42, and null becomes "0", which gives 0.
        Dim intIdVK As Integer = "0" & tab.Rows(0).Item("ID_VERTRAG_KOPF").ToString
        Dim bolIstVertraegeBeibehalten As Boolean = tab.Rows(0).Item("IST_VERTRAEGE_BEIBEHALTEN")

        tab = Nothing
        ' Counts non-subtotal lines that still have no unit price. It is only used when
        ' pOnlyNullPreis is set, to skip the work if nothing is unpriced.
        strSql = "SELECT RECH_HOLZ.ID FROM RECH_HOLZ INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID WHERE SUBTOTAL = 0 AND RECH_HOLZ.ID_RECH_KOPF = " & pIdRechKopf & " AND ISNULL(RECH_HOLZ.PREIS_EINH,0) = 0"
        ' Integer Or Boolean is nonzero when there is a contract id or the kept-contracts flag is
        ' set. With id 0 and the flag False the pricing part is skipped, but the quantity part
        ' below still runs.
        If intIdVK Or bolIstVertraegeBeibehalten Then
            ' A nonzero Rows.Count converts to True, so with pOnlyNullPreis the block runs only if
            ' at least one unpriced line exists.
            If pOnlyNullPreis = False OrElse C_Data.Table(strSql).Rows.Count Then

                Dim alVerrtragskopf As New ArrayList
                ' With kept contracts, each hab may carry its own contract in HAB_RECH_DATA for
                ' the invoice's address. GROUP BY yields each distinct contract head once.
                If bolIstVertraegeBeibehalten = True Then
                    strSql = "SELECT HAB_RECH_DATA.ID_VERTRAG_KOPF FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HAB_RECH_DATA.ID_VERTRAG_KOPF WHERE RECH_KOPF.ID = " & pIdRechKopf & " GROUP BY HAB_RECH_DATA.ID_VERTRAG_KOPF"
                    Dim tabVK As DataTable = C_Data.Table(strSql)
                    For i As Integer = 0 To tabVK.Rows.Count - 1
                        alVerrtragskopf.Add(tabVK.Rows(i).Item("ID_VERTRAG_KOPF"))

                    Next
                    tabVK = Nothing
                Else
                    ' Otherwise only the header's own contract is priced.
                    alVerrtragskopf.Add(intIdVK)
                End If

                ' Everything below, including SaveCol and dropping #HAB_ID, runs once per contract
                ' head.
                For VkIndex As Integer = 0 To alVerrtragskopf.Count - 1
                    Dim alPreis As New ArrayList

                    ' Vertragswerte Preis
                    UpdateVertrag_Preis2(alVerrtragskopf.Item(VkIndex), alPreis)

                    'Checken ob Einheit geändert werden kann
                    Dim bolIstEinheitAlsVerrech As Boolean = C_Data.Table("Select VERTRAG_KOPF.IST_EINHEIT_ALS_VERRECH FROM VERTRAG_KOPF WHERE ID = " & alVerrtragskopf.Item(VkIndex)).Rows(0).Item("IST_EINHEIT_ALS_VERRECH")

                    ' Hab Selektion für die Preise
                    strSql = "CREATE TABLE #HAB_ID (ID_RECH_HOLZ_HAB int,ID_HAB int,ID_VERTRAG_PREIS int,VERTRAG_PREIS numeric(8,2),ID_T_ME int)" & vbCrLf & _
                            "INSERT INTO #HAB_ID  (ID_RECH_HOLZ_HAB,ID_HAB,ID_T_ME) "
                    ' With kept contracts, only habs whose HAB_RECH_DATA row names the current
                    ' contract head are staged. So with several contracts each batch touches only
                    ' its own habs.
                    If bolIstVertraegeBeibehalten Then
                        strSql = strSql &
                      "SELECT RECH_HOLZ_HAB.ID,RECH_HOLZ_HAB.ID_HAB,RECH_HOLZ.ID_T_ME " &
                      "FROM RECH_KOPF " &
                      "INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID_RECH_KOPF = RECH_KOPF.ID " &
                      "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID " &
                      "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_VERTRAG_KOPF = " & alVerrtragskopf.Item(VkIndex) &
                       " WHERE RECH_KOPF.ID = " & pIdRechKopf & IIf(pOnlyNullPreis, " AND ISNULL(RECH_HOLZ.PREIS_EINH,0) = 0", "")

                    Else

                        ' A single header contract stages every hab row of the invoice.
                        strSql = strSql &
                      "SELECT RECH_HOLZ_HAB.ID,RECH_HOLZ_HAB.ID_HAB,RECH_HOLZ.ID_T_ME " &
                      "FROM RECH_KOPF " &
                      "INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID_RECH_KOPF = RECH_KOPF.ID " &
                      "INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID" &
                       " WHERE RECH_KOPF.ID = " & pIdRechKopf & IIf(pOnlyNullPreis, " AND ISNULL(RECH_HOLZ.PREIS_EINH,0) = 0", "")

                    End If
                    ' Surcharge updates are collected separately and appended after all base-price
                    ' updates. Each surcharge is then added to a price that the base rules have
                    ' already set.
                    Dim strUpdPreis As String = ""
                    For i As Integer = 0 To alPreis.Count - 1
                        ' Index 3 is IST_ZU_ABSCHLAG, 4 the price, 5 the unit, 1 the FROM text and
                        ' 2 the converted selection, as packed by UpdateVertrag_Preis2.
                        If alPreis.Item(i).Item(3) = True Then
                            ' A surcharge without a price produces no statement.
                            If IsDBNull(alPreis.Item(i).Item(4)) = False Then

                                ' Replace turns a decimal comma into a valid SQL literal, so
                                ' "12,50" becomes "12.50".
                                ' Einheit nur überschreiben, wenn sicher kein_Vertrag
                                strUpdPreis = strUpdPreis & vbCrLf & "UPDATE #HAB_ID SET VERTRAG_PREIS = VERTRAG_PREIS + " & alPreis.Item(i).Item(4).ToString.Replace(",", ".") & " FROM " & alPreis.Item(i).Item(1) & " INNER JOIN #HAB_ID ON #HAB_ID.ID_HAB = HAB.ID" &
                                    IIf(alPreis.Item(i).Item(2) = "", "", " AND (" & alPreis.Item(i).Item(2) & ")") &
                                    IIf(bolIstEinheitAlsVerrech = False AndAlso IsDBNull(alPreis.Item(i).Item(4)) = False AndAlso IsDBNull(alPreis.Item(i).Item(5)) = False, " AND #HAB_ID.ID_T_ME = " & alPreis.Item(i).Item(5), "")

                            End If
                        Else
                            ' The ID_VERTRAG_PREIS IS NULL condition lets the first matching rule
                            ' in ORDNUNG order win, because later rules skip rows that are already
                            ' priced. When the contract bills in its own unit, ID_T_ME is
                            ' overwritten. Otherwise the rule only matches rows already in its
                            ' unit, as in the surcharge branch above.
                            strSql = strSql & vbCrLf &
                                    "UPDATE #HAB_ID SET ID_VERTRAG_PREIS = " & alPreis.Item(i).Item(0) & ",VERTRAG_PREIS = " & IIf(IsDBNull(alPreis.Item(i).Item(4)), "NULL", alPreis.Item(i).Item(4).ToString.Replace(",", ".")) &
                                   IIf(bolIstEinheitAlsVerrech, ",ID_T_ME = " & IIf(IsDBNull(alPreis.Item(i).Item(4)) Or IsDBNull(alPreis.Item(i).Item(5)), "NULL", alPreis.Item(i).Item(5)), "") &
                                    " FROM " & alPreis.Item(i).Item(1) & " INNER JOIN #HAB_ID ON #HAB_ID.ID_HAB = HAB.ID AND #HAB_ID.ID_VERTRAG_PREIS IS NULL" & IIf(alPreis.Item(i).Item(2) = "", "", " AND (" & alPreis.Item(i).Item(2) & ")") &
                                    IIf(bolIstEinheitAlsVerrech = False AndAlso IsDBNull(alPreis.Item(i).Item(4)) = False AndAlso IsDBNull(alPreis.Item(i).Item(5)) = False, " AND #HAB_ID.ID_T_ME = " & alPreis.Item(i).Item(5), "")


                        End If
                    Next
                    ' The surcharge statements go after the base-price statements.
                    strSql = strSql & strUpdPreis

                    ' Copies the staged price id and price back to the real hab rows. Rows that
                    ' matched no rule receive NULL for both.
                    strSql = strSql & vbCrLf & "UPDATE RECH_HOLZ_HAB Set RECH_HOLZ_HAB.ID_VERTRAG_PREIS = #HAB_ID.ID_VERTRAG_PREIS,RECH_HOLZ_HAB.VERTRAG_PREIS = #HAB_ID.VERTRAG_PREIS FROM RECH_HOLZ_HAB INNER JOIN #HAB_ID ON #HAB_ID.ID_RECH_HOLZ_HAB = RECH_HOLZ_HAB.ID"
                    ' Create, fill, price and write-back all go to the database as one batch.
                    C_Data.ExecuteSQL(strSql)

                    If bolIstVertraegeBeibehalten = False Then
                        ' Checks whether the contract's address has IST_VERTRAG_PREIS_SONSTIGE set
                        ' and whether the contract has any VERTRAG_ABRECH rows.
                        strSql = "SELECT VERTRAG_KOPF.ID FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS " &
                            "ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_VERTRAG_PREIS_SONSTIGE = 1 INNER JOIN (SELECT ID_VERTRAG_KOPF FROM VERTRAG_ABRECH GROUP BY ID_VERTRAG_KOPF) P ON P.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID WHERE VERTRAG_KOPF.ID = " & alVerrtragskopf.Item(VkIndex)
                        If C_Data.Table(strSql).Rows.Count > 0 Then
                            ' #UPDRHH collects this invoice's habs whose assigned contract price
                            ' appears in a settlement price. It also needs a settlement address
                            ' for which no invoice already holds that hab, which the LEFT JOIN to
                            ' RECH_KOPF with ID IS NULL ensures.
                            strSql = "SELECT RECH_HOLZ_HAB.ID_HAB,VERTRAG_ABRECH.ID_T_KAT_ADRESS INTO #UPDRHH " &
                                "FROM RECH_HOLZ_HAB " &
                                "INNER JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID = RECH_HOLZ_HAB.ID_VERTRAG_PREIS " &
                                "INNER JOIN VERTRAG_ABRECH ON VERTRAG_ABRECH.ID_VERTRAG_KOPF = VERTRAG_PREIS.ID_VERTRAG " &
                                "INNER JOIN VERTRAG_ABRECH_PREIS ON VERTRAG_ABRECH_PREIS.ID_VERTRAG_ABRECH = VERTRAG_ABRECH.ID AND VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS = VERTRAG_PREIS.ID " &
                                "LEFT JOIN RECH_HOLZ_HAB RHH ON RHH.ID_HAB = RECH_HOLZ_HAB.ID_HAB LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RHH.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS = VERTRAG_ABRECH.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID IS NULL AND RECH_HOLZ_HAB.ID_RECH_KOPF = " & pIdRechKopf & " GROUP BY RECH_HOLZ_HAB.ID_HAB,VERTRAG_ABRECH.ID_T_KAT_ADRESS" & vbCrLf &
                                " INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG)" & vbCrLf &
                                " SELECT #UPDRHH.ID_HAB,#UPDRHH.ID_T_KAT_ADRESS," & ID_User & "," & ID_User & " FROM #UPDRHH LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPDRHH.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = #UPDRHH.ID_T_KAT_ADRESS WHERE HAB_RECH_DATA.ID IS NULL" & vbCrLf &
                                " UPDATE HAB_RECH_DATA SET ID_T_ME = VERTRAG_ABRECH_PREIS.ID_T_ME,PREIS_EINH = VERTRAG_ABRECH_PREIS.PREIS,ID_ADR = ISNULL(VERTRAG_ABRECH.ID_ADR,HAB_RECH_DATA.ID_ADR),ID_VERTRAG_KOPF = NULL " &
                                "FROM RECH_HOLZ_HAB " &
                                "INNER JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID = RECH_HOLZ_HAB.ID_VERTRAG_PREIS " &
                                "INNER JOIN VERTRAG_ABRECH ON VERTRAG_ABRECH.ID_VERTRAG_KOPF = VERTRAG_PREIS.ID_VERTRAG INNER JOIN VERTRAG_ABRECH_PREIS ON VERTRAG_ABRECH_PREIS.ID_VERTRAG_ABRECH = VERTRAG_ABRECH.ID AND VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS = VERTRAG_PREIS.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = VERTRAG_ABRECH.ID_T_KAT_ADRESS INNER JOIN #UPDRHH ON #UPDRHH.ID_HAB = HAB_RECH_DATA.ID_HAB AND #UPDRHH.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS " &
                                "WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = " & pIdRechKopf & " DROP TABLE #UPDRHH"
                            ' Inserts the missing HAB_RECH_DATA rows and then fills them with the
                            ' settlement unit and price. The address falls back to the existing
                            ' value and the contract link is cleared.
                            C_Data.ExecuteSQL(strSql)

                        End If
                    End If
                    Dim alCol As New ArrayList
                    ' CONFIG_HOLZ holds "columns|co2 flag|drop-null value", with the columns
                    ' separated by semicolons.
                    Dim strSplit() As String = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & pIdRechKopf).Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
                    ' Pads the array to three entries, so a config without "|" leaves entries 1
                    ' and 2 as Nothing rather than out of range.
                    ReDim Preserve strSplit(2)
                    ' Empty entries, for example from a trailing ";", are skipped.
                    Dim strCol() As String = Split(strSplit(0), ";")
                    For i As Integer = 0 To UBound(strCol)
                        If Not strCol(i) = "" Then alCol.Add(strCol(i))
                    Next
                    Dim bolCo2 As Boolean
                    Dim intDropNull As Integer
                    If Not IsNothing(strSplit(1)) Then bolCo2 = (strSplit(1).ToString = "1")
                    ' The "0" prefix gives "05" and so 5 for "5", and 0 for an empty part.
                    If Not IsNothing(strSplit(2)) Then intDropNull = "0" & strSplit(2).ToString
                    ' The mode string tells SaveCol whether the call came from the contract side.
                    C_Rech.SaveCol(pIdRechKopf, alCol, bolCo2, intDropNull, IIf(bolFromVertrag, "FROMVERTRAG", "VERTRAG_PREIS"))

                    ' Dropped at the end of each pass so the next contract head can create #HAB_ID
                    ' again.
                    C_Data.ExecuteSQL("DROP TABLE #HAB_ID")

                Next

            End If
        End If

        ' MENGEN

        Dim strWhere As String = 1

        ' strWhere is seeded with "1" because UpdateVertrag_Menge does nothing for an empty
        ' string. The correlation clause ties each selection to the current RECH_HOLZ_HAB row.
        ' Only the header contract intIdVK is used, even when contracts are kept.
        UpdateVertrag_Menge(intIdVK, "HAB.ID = RECH_HOLZ_HAB.ID_HAB", strWhere)

        ' Sets every line of the invoice, whether or not it was repriced. With no quantity rules
        ' this writes NULL.
        strSql = "UPDATE RECH_HOLZ_HAB Set RECH_HOLZ_HAB.ID_VERTRAG_MENGEN = " & strWhere & " FROM RECH_KOPF INNER JOIN RECH_HOLZ On RECH_HOLZ.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID WHERE RECH_KOPF.ID = " & pIdRechKopf
        C_Data.ExecuteSQL(strSql)



    End Sub
    ''' <summary>
    ''' pStrMengeByRef is both input and output: an empty string on entry means skip, and on exit it
    ''' holds a SQL expression that yields a VERTRAG_MENGEN id.
    ''' </summary>
    Public Shared Sub UpdateVertrag_Menge(ByVal pIdVertragKopf As Integer, ByVal pStrWhere As String, ByRef pStrMengeByRef As String)

        If pStrMengeByRef = "" Then Exit Sub
        pStrMengeByRef = ""
        Dim strWhere As String
        ' ORDNUNG gives the WHEN order, and CASE takes the first true branch.
        Dim tabMenge As DataTable = C_Data.Table("Select ID,SELEKTION_NG FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & pIdVertragKopf & " ORDER BY ORDNUNG")
        For i As Integer = 0 To tabMenge.Rows.Count - 1
            strWhere = tabMenge.Rows(i).Item("SELEKTION_NG").ToString
            ' A rule with no selection becomes "When 1=1", which matches everything, so later
            ' rules are never reached.
            If strWhere = "" Then
                pStrMengeByRef = pStrMengeByRef & " When 1=1 Then " & tabMenge.Rows(i).Item("ID")
                Continue For
            End If
            ' The selection is converted against the RECH_HDS FROM text, with the caller's
            ' correlation clause as the starting WHERE.
            Dim strFrom As String = GetFrom(TypGen("RECH_HDS"), 39, "")
            Dim strWhereNG As String = pStrWhere
            C_Sel.KonvToSQL(strWhere, "RECH_HDS", strFrom, strWhereNG)
            ' For rules 7 and 9, where 9 has no selection, the result is "(Case When EXISTS(...)
            ' Then 7 When 1=1 Then 9 Else NULL End)".
            pStrMengeByRef = pStrMengeByRef & " When EXISTS(Select HAB.ID " & " FROM " & strFrom & " WHERE " & strWhereNG & ") Then " & tabMenge.Rows(i).Item("ID")
        Next
        tabMenge = Nothing

        ' No quantity rules gives the literal NULL.
        If pStrMengeByRef = "" Then
            pStrMengeByRef = "NULL"
        Else
            pStrMengeByRef = "(Case " & pStrMengeByRef & " Else NULL End)"
        End If


    End Sub
    ''' <summary>
    ''' Appends one six-element array per price rule of the contract, in ORDNUNG order, to pAlPreis
    ''' without clearing it first. The FROM text must expose HAB, because the callers join #HAB_ID
    ''' on HAB.ID.
    ''' </summary>
    Public Shared Sub UpdateVertrag_Preis2(ByVal pIdVertragKopf As Integer, ByRef pAlPreis As ArrayList)

        Dim strWhere As String
        ' SUMPREIS is aliased PREIS, so element 4 holds the summed price.
        Dim tabPreis As DataTable = C_Data.Table("Select VERTRAG_PREIS.ID,VERTRAG_PREIS.SELEKTION_NG,VERTRAG_PREIS.ID_T_ME,VERTRAG_PREIS.IST_ZU_ABSCHLAG,VERTRAG_PREIS.SUMPREIS AS PREIS " &
                                                 " FROM VERTRAG_PREIS WHERE VERTRAG_PREIS.ID_VERTRAG = " & pIdVertragKopf & " ORDER BY VERTRAG_PREIS.ORDNUNG")
        Dim stfrom, strWhereNG As String

        For i As Integer = 0 To tabPreis.Rows.Count - 1
            strWhere = tabPreis.Rows(i).Item("SELEKTION_NG").ToString
            stfrom = C_Gen.GetFrom(TypGen("RECH_HDS"), 39, "")
            strWhereNG = ""
            If Not strWhere = "" Then C_Sel.KonvToSQL(strWhere, "RECH_HDS", stfrom, strWhereNG)
            ' Index 2 stays empty when the rule has no selection, so callers add no extra join
            ' condition.
            pAlPreis.Add(New Object() {tabPreis.Rows(i).Item("ID"), stfrom, strWhereNG, tabPreis.Rows(i).Item("IST_ZU_ABSCHLAG"), tabPreis.Rows(i).Item("PREIS"), tabPreis.Rows(i).Item("ID_T_ME")})
        Next
        tabPreis = Nothing

    End Sub
End Class
