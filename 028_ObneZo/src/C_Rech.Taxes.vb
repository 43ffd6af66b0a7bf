' Recalculates the RECH_ABSCHLAG rows of one RECH_KOPF record and writes each row's PREIS and
' PREIS_GRUND back to the database. MakeTaxes makes three passes over the rows in LINE order.
' First it syncs each row's RECH_ABSCHLAG_HAB links to the HAB records of the invoice. Then it
' sums quantities and prices per row from those links. Finally it derives each row's amount from
' its MENGE_AUS mode, its WERT and any earlier rows it references. A running list of results and a
' running gross sum carry state from row to row, so row order decides what each row can see, and
' MakeMwst runs only after every row is written.
Imports Microsoft.Data.SqlClient
Imports WfpNGgen

Partial Public Class C_Rech

    Public Shared Sub MakeTaxes(ByVal pIdRechKopf As Integer)
        Dim mSQL As String
        Dim mDs As DataTable
        ' 1-based position of the row being processed in the last pass; it indexes mErgArr (minus
        ' one) and is the upper bound for WERT_LINE references.
        Dim mRowsCount As Integer = 0
        Dim mWarenpreisNo As Decimal = 0
        Dim mCalcSumme As Decimal = 0
        ' True means the header prices are net; only when False does the ART_PREIS path strip VAT
        ' from goods prices.
        Dim mN As Boolean = True
        Dim mViewDef As String
        Dim mWhereDef As String
        ' Running gross base for SUMME rows: it starts as wood plus goods and grows by the result
        ' of each row flagged IST_BRUTTO_CALC.
        Dim mBruttoSumme As Decimal
        Dim mDt As DataTable
        ' Holds one formatted result string per processed row, in loop order; WERT_LINE numbers
        ' index into it.
        Dim mErgArr As ArrayList
        ' Decimal places setting for HAB quantities; the value 3 lets cubic quantities keep their
        ' precision in PREIS_GRUND.
        Dim mMengeRunden As Byte
        Dim mIstKubik As Boolean
        Dim mMengeBase As Decimal
        Dim mBasisCheck As Boolean
        Dim mPreisMwst As Decimal


        'Preise laden
        mDs = DorlaVex.C_Data.Table("Select NETTOPREIS_HOLZ,NETTOPREIS_WAREN,ISNULL(IST_NETTO,0) IST_NETTO FROM RECH_KOPF WHERE ID = " & pIdRechKopf.ToString())
        ' If no header row or several match, the wood and goods totals stay 0 and the net flag
        ' stays True.
        If mDs.Rows.Count = 1 Then
            ' A NULL price leaves its total at 0.
            If IsDBNull(mDs.Rows(0)("NETTOPREIS_HOLZ")) = False Then mCalcSumme = mDs.Rows(0)("NETTOPREIS_HOLZ")
            If IsDBNull(mDs.Rows(0)("NETTOPREIS_WAREN")) = False Then mWarenpreisNo = mDs.Rows(0)("NETTOPREIS_WAREN")
            ' ISNULL in the query turns a missing flag into 0, so such a header is treated as
            ' gross.
            mN = mDs.Rows(0)("IST_NETTO")
        End If
        mDs = Nothing

        '********************************************************************
        'Prozente der einzelnen Zeilen berücksichtigen
        '********************************************************************
        'Holz
        mViewDef = ""
        mWhereDef = ""
        'Warenpreis Berechnung
        mBruttoSumme = mCalcSumme + mWarenpreisNo
        ' The LEFT JOIN leaves the type flags NULL for a row without a type.
        mSQL = "Select RECH_ABSCHLAG.ID,RECH_ABSCHLAG.SUBSET_DEF," &
               "ISNULL(T_ABSCHLAG_TYP.IST_SELEKTION,0) IST_SELEKTION," &
               "T_ABSCHLAG_TYP.IST_CUST_SP,T_ABSCHLAG_TYP.MENGE_AUS " &
               "FROM RECH_ABSCHLAG " &
               "LEFT JOIN T_ABSCHLAG_TYP On T_ABSCHLAG_TYP.ID = RECH_ABSCHLAG.ID_T_ABSCHLAG_TYP " &
               "WHERE RECH_ABSCHLAG.ID_RECH_KOPF = " & pIdRechKopf.ToString() & " ORDER BY RECH_ABSCHLAG.LINE"
        mDs = DorlaVex.C_Data.Table(mSQL)
        For t As Integer = 0 To mDs.Rows.Count - 1
            ' The filter strings are reset per row because they are passed to KonvToSQL and tested
            ' afterwards, so a row without a subset must not inherit the previous row's filter.
            mViewDef = ""
            mWhereDef = ""
            ' ART_PREIS rows are priced from goods, not HAB records, so their links are cleared.
            If mDs.Rows(t)("MENGE_AUS").ToString() <> "ART_PREIS" Then
                If mDs.Rows(t)("SUBSET_DEF").ToString() <> "" Then C_Sel.KonvToSQL(mDs.Rows(t)("SUBSET_DEF").ToString(), "HAB", mViewDef, mWhereDef)
                ' Only a filtered row without IST_CUST_SP gets the filtered link set;
                ' custom-procedure rows fall through to the selection or delete branches.
                If mViewDef <> "" AndAlso Not mDs.Rows(t)("IST_CUST_SP") Then
                    mViewDef = C_Gen.GetFrom("HAB", 39, mViewDef)
                    ' The batch syncs the links rather than rebuilding them: it gathers matching
                    ' HAB IDs of this invoice in a temp table, deletes links outside that set and
                    ' inserts only missing ones, so existing link rows survive; NOCOUNT keeps row
                    ' counts out of the result.
                    mSQL = "Set NOCOUNT On" & vbCrLf &
                           "CREATE TABLE #MAKE_TAX (ID int)" & vbCrLf &
                           "INSERT INTO #MAKE_TAX  (ID) Select HAB.ID FROM " &
                           mViewDef & " WHERE HAB.ID In (Select ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " &
                           pIdRechKopf.ToString() & ")" &
                           If(mWhereDef = "", "", " And (" & mWhereDef & ")") & vbCrLf &
                           "DELETE FROM RECH_ABSCHLAG_HAB" &
                           " FROM RECH_ABSCHLAG_HAB" &
                           " LEFT JOIN #MAKE_TAX A On A.ID = RECH_ABSCHLAG_HAB.ID_HAB" &
                           " WHERE A.ID Is NULL And RECH_ABSCHLAG_HAB.ID_RECH_ABSCHLAG = " &
                           mDs.Rows(t)("ID") & vbCrLf &
                           "INSERT INTO RECH_ABSCHLAG_HAB (ID_RECH_ABSCHLAG,ID_HAB)" &
                           " Select " & mDs.Rows(t)("ID") & ",A.ID" &
                           " FROM #MAKE_TAX A" &
                           " LEFT JOIN RECH_ABSCHLAG_HAB On A.ID = RECH_ABSCHLAG_HAB.ID_HAB And RECH_ABSCHLAG_HAB.ID_RECH_ABSCHLAG = " &
                           mDs.Rows(t)("ID") &
                           " WHERE RECH_ABSCHLAG_HAB.ID Is NULL" & vbCrLf &
                           "DROP TABLE #MAKE_TAX"
                Else
                    ' A row flagged IST_SELEKTION without a usable filter links to every HAB
                    ' record on the invoice, using the same sync pattern.
                    If mDs.Rows(t)("IST_SELEKTION") Then
                        mSQL = "Set NOCOUNT On" & vbCrLf &
                               "CREATE TABLE #MAKE_TAX (ID int)" & vbCrLf &
                               "INSERT INTO #MAKE_TAX (ID) Select ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " &
                               pIdRechKopf.ToString() & vbCrLf &
                               "DELETE FROM RECH_ABSCHLAG_HAB" &
                               " FROM RECH_ABSCHLAG_HAB" &
                               " LEFT JOIN #MAKE_TAX A On A.ID = RECH_ABSCHLAG_HAB.ID_HAB" &
                               " WHERE A.ID Is NULL And RECH_ABSCHLAG_HAB.ID_RECH_ABSCHLAG = " &
                               mDs.Rows(t)("ID") & vbCrLf &
                               "INSERT INTO RECH_ABSCHLAG_HAB (ID_RECH_ABSCHLAG,ID_HAB)" &
                               " Select " & mDs.Rows(t)("ID") & ",A.ID" &
                               " FROM #MAKE_TAX A" &
                               " LEFT JOIN RECH_ABSCHLAG_HAB On A.ID = RECH_ABSCHLAG_HAB.ID_HAB And RECH_ABSCHLAG_HAB.ID_RECH_ABSCHLAG = " &
                               mDs.Rows(t)("ID") &
                               " WHERE RECH_ABSCHLAG_HAB.ID Is NULL" & vbCrLf &
                               "DROP TABLE #MAKE_TAX"
                    Else
                        ' Otherwise the row keeps no HAB links.
                        mSQL = "DELETE FROM RECH_ABSCHLAG_HAB WHERE ID_RECH_ABSCHLAG = " & mDs.Rows(t)("ID")
                    End If
                End If
            Else
                mSQL = "DELETE FROM RECH_ABSCHLAG_HAB WHERE ID_RECH_ABSCHLAG = " & mDs.Rows(t)("ID")
            End If
            DorlaVex.C_Data.ExecuteSQL(mSQL)
        Next
        mDs = Nothing

        'Daten Holz und Zusatzprodukte holen
        mSQL = "Select RECH_ABSCHLAG_HAB.ID_RECH_ABSCHLAG,SUM(HAB.KUBATUR) As KUBATUR,SUM(HAB.STK) As STK,COUNT(HAB.ID) As CNT," &
               "SUM(HAB.MENGE_RM) As MENGE_RM,SUM(HAB.MENGE_SRM) As MENGE_SRM,SUM(HAB.MENGE_LUTRO) As MENGE_LUTRO," &
               "SUM(HAB.MENGE_ATTO) As MENGE_ATTO,SUM(HAB.MENGE_MWH) As MENGE_MWH,SUM(HAB.MENGE_TRANSP) As MENGE_TRANSP," &
               "SUM(RECH_HOLZ.PREIS_EINH*(Case " &
               "When T_ME.FM=1 Then HAB.KUBATUR When T_ME.RM=1 Then HAB.MENGE_RM When T_ME.ATTO=1 Then HAB.MENGE_ATTO " &
               "When T_ME.SRM=1 Then HAB.MENGE_SRM When T_ME.MWH=1 Then HAB.MENGE_MWH When T_ME.TRANSP=1 Then HAB.MENGE_TRANSP " &
               "When T_ME.LUTRO=1 Then HAB.MENGE_LUTRO " &
               "When T_ME.ID=HAB.ID_T_ME Then HAB.MENGE Else NULL End)) As PREIS," &
               "(Case When MIN(RECH_HOLZ.ID_T_MWST) = MAX(RECH_HOLZ.ID_T_MWST) Then MAX(RECH_HOLZ.ID_T_MWST) Else NULL End) As ID_T_MWST " &
               "FROM RECH_HOLZ_HAB " &
               "INNER JOIN RECH_ABSCHLAG_HAB On RECH_ABSCHLAG_HAB.ID_HAB = RECH_HOLZ_HAB.ID_HAB INNER JOIN HAB On HAB.ID = RECH_ABSCHLAG_HAB.ID_HAB " &
               "LEFT JOIN RECH_HOLZ On  RECH_HOLZ.ID = RECH_HOLZ_HAB.ID_RECH_HOLZ " &
               "LEFT JOIN T_ME On T_ME.ID = RECH_HOLZ.ID_T_ME " &
               "WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = " & pIdRechKopf.ToString() &
               " GROUP BY RECH_ABSCHLAG_HAB.ID_RECH_ABSCHLAG"
        ' Yields one row per RECH_ABSCHLAG ID with summed quantities of its linked HAB records on
        ' this invoice; rows without links get no entry. PREIS multiplies each unit price by the
        ' quantity picked by the first matching unit flag in the CASE, and a HAB matching none
        ' contributes NULL, which SUM skips. ID_T_MWST is filled only when all linked wood rows
        ' share one VAT ID.
        Dim mDsMeSum As DataTable = DorlaVex.C_Data.Table(mSQL)
        'Prozente berechnen
        mSQL = "Select RECH_ABSCHLAG.ID,RECH_ABSCHLAG.SUBSET_DEF,RECH_ABSCHLAG.ID_T_ABSCHLAG,RECH_ABSCHLAG.WERT,RECH_ABSCHLAG.WERT_LINE," &
               "T_ABSCHLAG_TYP.MENGE_AUS,T_ABSCHLAG_TYP.IST_PROZENT,RECH_ABSCHLAG.BASISWERT_VON,RECH_ABSCHLAG.BASISWERT_BIS," &
               "ISNULL(T_ABSCHLAG_TYP.IST_BRUTTO_CALC,0) As IST_BRUTTO_CALC,T_ABSCHLAG_TYP.IST_CUST_SP " &
               "FROM RECH_ABSCHLAG LEFT JOIN T_ABSCHLAG_TYP On T_ABSCHLAG_TYP.ID = RECH_ABSCHLAG.ID_T_ABSCHLAG_TYP " &
               "WHERE RECH_ABSCHLAG.ID_RECH_KOPF = " & pIdRechKopf.ToString() & " ORDER BY RECH_ABSCHLAG.LINE"
        ' mErgArr grows strictly in step with mRowsCount, so entry i-1 holds the result of row i.
        mErgArr = New ArrayList()
        ' An option value of 0 counts as unset and becomes 3.
        mMengeRunden = IIf(LanviVo.C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL") = 0, 3, LanviVo.C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL"))
        mDt = DorlaVex.C_Data.Table(mSQL)
        For t As Integer = 0 To mDt.Rows.Count - 1
            '****************************************************************************************
            '***************************************Additionen***************************************
            '****************************************************************************************
            mIstKubik = False
            mMengeBase = 0D
            ' WERT is rounded to two decimals through a formatted string; a NULL WERT counts as 0.
            If IsDBNull(mDt.Rows(t)("WERT")) = False Then mMengeBase = CDec(CalbeTra.c_format.to_string(mDt.Rows(t)("WERT"), "0.00"))
            mRowsCount = mRowsCount + 1
            ' Empty when the row has no linked HAB records, which leaves quantity bases at 0.
            Dim mRowsBasis() As DataRow = mDsMeSum.Select("ID_RECH_ABSCHLAG = " & mDt.Rows(t)("ID").ToString())
            Dim mAbschlagMenge As Decimal = 0
            Select Case mDt.Rows(t)("MENGE_AUS").ToString()
                Case ""
                    'nur wenn auf einer Reihe mind. ein holz enthalten ist wird der Preis berechnet
                    If mDt.Rows(t)("SUBSET_DEF").ToString() = "" Then
                        mAbschlagMenge = mMengeBase
                    ElseIf mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("CNT")) = False AndAlso mRowsBasis(0)("CNT") > 0 Then
                        mAbschlagMenge = mMengeBase
                    End If
                    ' With no MENGE_AUS, WERT is a fixed amount that applies when there is no
                    ' subset or the subset has a HAB record; setting the factor to 1 makes WERT 50
                    ' give 50.00, or 0.50 if IST_PROZENT.
                    mMengeBase = 1D
                Case "FM"
                    ' The cubic flag only changes how PREIS_GRUND is rounded.
                    mIstKubik = True
                    If mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("KUBATUR")) = False Then mAbschlagMenge = mRowsBasis(0)("KUBATUR")
                Case "STK"
                    If mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("STK")) = False Then mAbschlagMenge = mRowsBasis(0)("STK")
                Case "RM"
                    If mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("MENGE_RM")) = False Then mAbschlagMenge = mRowsBasis(0)("MENGE_RM")
                Case "LUTRO"
                    If mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("MENGE_LUTRO")) = False Then mAbschlagMenge = mRowsBasis(0)("MENGE_LUTRO")
                Case "ATTO"
                    If mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("MENGE_ATTO")) = False Then mAbschlagMenge = mRowsBasis(0)("MENGE_ATTO")
                Case "MWH"
                    If mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("MENGE_MWH")) = False Then mAbschlagMenge = mRowsBasis(0)("MENGE_MWH")
                Case "TRANSP"
                    If mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("MENGE_TRANSP")) = False Then mAbschlagMenge = mRowsBasis(0)("MENGE_TRANSP")
                Case "SRM"
                    If (mRowsBasis.Length > 0) AndAlso (IsDBNull(mRowsBasis(0)("MENGE_SRM")) = False) Then mAbschlagMenge = mRowsBasis(0)("MENGE_SRM")
                Case "ART_PREIS"
                    'über den Fadokumente der Zusatzartikelpreis der einzelnen Pos.
                    If mDt.Rows(t)("SUBSET_DEF").ToString() = "" Then
                        ' Without a subset the base is the header's goods net price.
                        mAbschlagMenge = mWarenpreisNo
                    Else
                        ' With a subset the goods lines of this invoice are filtered and summed
                        ' per VAT rate, so each rate's VAT can be removed separately.
                        mViewDef = C_Gen.GetFrom("RECH", 114, "")
                        mWhereDef = "RECH_KOPF.ID = " & pIdRechKopf.ToString()
                        C_Sel.KonvToSQL(mDt.Rows(t)("SUBSET_DEF").ToString(), "RECHFADOC", mViewDef, mWhereDef)
                        mAbschlagMenge = 0D
                        'Getrennte MwSt berücksichtigung bei Brutto berechnung
                        mSQL = "Select RECH_WAREN.ID_T_MWST,T_MWST.PROZENT," & C_Gen.GetColumn("RECH", 114, True, False) &
                               " As PREIS FROM " & mViewDef & " WHERE " & mWhereDef &
                               " GROUP BY RECH_WAREN.ID_T_MWST,T_MWST.PROZENT"
                        Dim mDsZusatzProdukte As DataTable = DorlaVex.C_Data.Table(mSQL)
                        For m As Integer = 0 To mDsZusatzProdukte.Rows.Count - 1
                            If IsDBNull(mDsZusatzProdukte.Rows(m)("PREIS")) = False Then
                                mAbschlagMenge = mAbschlagMenge + mDsZusatzProdukte.Rows(m)("PREIS")
                                'wenn Brutto berechnung muss die Mwst rausgerechnet werden
                                If mN = False AndAlso
                                   IsDBNull(mDsZusatzProdukte.Rows(m)("PROZENT")) = False AndAlso
                                   mDsZusatzProdukte.Rows(m)("PROZENT") <> 0 Then
                                    ' Removes the VAT share from a gross price, since dividing by
                                    ' 100/PROZENT + 1 equals multiplying by PROZENT/(100+PROZENT);
                                    ' for 119.00 at 19 percent, 119 / 6.263 is about 19.00,
                                    ' leaving 100.00.
                                    mPreisMwst =
                                        CalbeTra.c_format.to_string(
                                            CalbeTra.c_format.to_decimal(mDsZusatzProdukte.Rows(m)("PREIS")) /
                                            ((100 / CalbeTra.c_format.to_decimal(mDsZusatzProdukte.Rows(m)("PROZENT"))) + 1),
                                            "0.00")
                                    mAbschlagMenge = mAbschlagMenge - mPreisMwst
                                End If
                            End If
                        Next
                        mDsZusatzProdukte = Nothing
                    End If
                Case "HOLZ_PREIS"
                    If mDt.Rows(t)("SUBSET_DEF").ToString() = "" Then
                        mAbschlagMenge = mCalcSumme
                    ElseIf mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("PREIS")) = False Then
                        ' With a subset the base is the price sum of its linked HAB records.
                        mAbschlagMenge = mRowsBasis(0)("PREIS")
                    End If
                Case "ZW_PREIS"
                    If mDt.Rows(t)("SUBSET_DEF").ToString() = "" Then
                        mAbschlagMenge = mCalcSumme
                    ElseIf mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("PREIS")) = False Then
                        mAbschlagMenge = mRowsBasis(0)("PREIS")
                    End If
                    ' ZW_PREIS adds the header goods price on top of the wood base.
                    mAbschlagMenge = mAbschlagMenge + mWarenpreisNo
                Case "SUMME"
                    ' The running gross sum already includes results of earlier IST_BRUTTO_CALC
                    ' rows.
                    mAbschlagMenge = mBruttoSumme
                Case "RECH_PREIS"
                    If mDt.Rows(t)("SUBSET_DEF").ToString() = "" Then
                        mAbschlagMenge = mCalcSumme
                    ElseIf mRowsBasis.Length > 0 AndAlso IsDBNull(mRowsBasis(0)("CNT")) = False AndAlso mRowsBasis(0)("CNT") > 0 Then
                        ' Here a subset only gates the base: when it has HAB records the full
                        ' header wood price is used, not the subset's price sum.
                        mAbschlagMenge = mCalcSumme
                    End If
                    mAbschlagMenge = mAbschlagMenge + mWarenpreisNo
                ' Unknown modes leave the base at 0.
                Case Else

            End Select

            If mDt.Rows(t)("WERT_LINE").ToString() <> "" Then
                ' A RECH_PREIS row whose subset has no HAB records keeps only the goods price and
                ' ignores its references, as long as the header has a wood price.
                If mDt.Rows(t)("MENGE_AUS").ToString() = "RECH_PREIS" AndAlso
                   mDt.Rows(t)("SUBSET_DEF").ToString() <> "" AndAlso
                   (mRowsBasis.Length = 0 OrElse
                    IsDBNull(mRowsBasis(0)("CNT")) OrElse
                    mRowsBasis(0)("CNT") = 0) AndAlso mCalcSumme <> 0 Then
                    mAbschlagMenge = mWarenpreisNo
                Else
                    Dim mArrLine() As String = Split(mDt.Rows(t)("WERT_LINE").ToString(), ",")
                    ' For SUMME, listed lines replace the gross sum rather than adding to it.
                    If (mDt.Rows(t)("MENGE_AUS").ToString() = "SUMME") And (mDt.Rows(t)("WERT_LINE").ToString() <> "") Then mAbschlagMenge = 0
                    For m As Integer = LBound(mArrLine) To UBound(mArrLine)
                        ' Only numbers pointing at rows already processed count, and they are loop
                        ' positions, not LINE values; on the fourth row "1,3,5" adds the results
                        ' of rows 1 and 3 and skips 5.
                        If IsNumeric(mArrLine(m)) AndAlso CInt(mArrLine(m)) > 0 AndAlso CInt(mArrLine(m)) < mRowsCount Then
                            mAbschlagMenge = mAbschlagMenge + mErgArr(mArrLine(m) - 1)
                        End If
                    Next
                End If
            End If

            'prozente berechnung
            Dim mBruttoAbschlagBasis As Decimal = 0D
            If mDt.Rows(t)("MENGE_AUS").ToString() = "SUMME" Then
                ' The pre-percentage base is kept for PREIS_GRUND, because for SUMME the
                ' percentage is applied to the base itself and the range check then tests the
                ' result; base 2000 with WERT 5 as percentage gives 100.00.
                mBruttoAbschlagBasis = mAbschlagMenge
                '*** Abschlagsbasis immer Ohne Mwst(da einfacher abzweigen für kommerz)
                mAbschlagMenge = CalbeTra.c_format.to_string(mAbschlagMenge * IIf(mDt.Rows(t)("IST_PROZENT"), (mMengeBase / 100), 1), "0.00")
            End If
            'Basiswert prüfen
            If mDt.Rows(t)("BASISWERT_VON").ToString() = "" AndAlso
               mDt.Rows(t)("BASISWERT_BIS").ToString() = "" Then
                ' With no bounds every base passes; bounds are inclusive and a single bound checks
                ' only its side.
                mBasisCheck = True
            ElseIf mDt.Rows(t)("BASISWERT_VON").ToString() <> "" AndAlso
                   mDt.Rows(t)("BASISWERT_BIS").ToString() <> "" Then
                mBasisCheck = (mDt.Rows(t)("BASISWERT_VON") <= mAbschlagMenge) And (CDbl(mDt.Rows(t)("BASISWERT_BIS").ToString()) >= Convert.ToDouble(mAbschlagMenge))
            ElseIf mDt.Rows(t)("BASISWERT_VON").ToString() <> "" Then
                mBasisCheck = (mDt.Rows(t)("BASISWERT_VON") <= mAbschlagMenge)
            ElseIf mDt.Rows(t)("BASISWERT_BIS").ToString() <> "" Then
                mBasisCheck = CDbl(mDt.Rows(t)("BASISWERT_BIS").ToString()) >= Convert.ToDouble(mAbschlagMenge)
            End If
            '*************************************************
            If mDt.Rows(t)("MENGE_AUS").ToString() = "SUMME" Then
                ' A row failing its range check records 0 but still stores its base; SUMME then
                ' restores the pre-percentage base for PREIS_GRUND.
                mErgArr.Add(IIf(mBasisCheck, CalbeTra.c_format.to_string(mAbschlagMenge, "0.00"), "0"))
                mAbschlagMenge = mBruttoAbschlagBasis
            Else
                ' Result is WERT times base, divided by 100 for percentages; 12.5 m³ at WERT 4
                ' gives 50.00, and base 1000 at 3 percent gives 30.00.
                mErgArr.Add(IIf(mBasisCheck, CalbeTra.c_format.to_string((mMengeBase * mAbschlagMenge) / IIf(mDt.Rows(t)("IST_PROZENT"), 100, 1), "0.00"), "0"))
            End If
            'Prozente addieren für Brutto
            If mDt.Rows(t)("IST_BRUTTO_CALC") Then mBruttoSumme = mBruttoSumme + CDbl(mErgArr(mRowsCount - 1))
            'Runden der Menge mit Zahlen hinter dem Komma
            If mIstKubik = False OrElse mMengeRunden <> 3 Then mAbschlagMenge = CalbeTra.c_format.to_string(mAbschlagMenge, "0.00")
            ' IST_BRUTTO_CALC rows have just added their result to the gross sum, so only later
            ' SUMME rows see it. PREIS_GRUND is rounded to two decimals unless the row is cubic
            ' with the option at 3. Commas become dots because the values are culture-formatted
            ' text but must be SQL numeric literals.
            mSQL = "UPDATE RECH_ABSCHLAG Set PREIS = " & mErgArr(mRowsCount - 1).Replace(",", ".") & ",PREIS_GRUND = " &
                   mAbschlagMenge.ToString().Replace(",", ".") & " WHERE ID = " & mDt.Rows(t)("ID").ToString()
            DorlaVex.C_Data.ExecuteSQL(mSQL)
            ' Rows flagged IST_CUST_SP pass their ID to the stored procedure after their own
            ' update and before the next row is calculated.
            If mDt.Rows(t)("IST_CUST_SP") Then
                DorlaVex.C_Data.ExecuteSQL("cust_wfp_RECH_ABSCHLAG", {DorlaVex.C_Data.ParBindInt32("pIdRechAbschlag", mDt.Rows(t)("ID"))})
            End If
        Next
        mDt = Nothing
        ' Runs once, after every row's PREIS has been written.
        MakeMwst(pIdRechKopf)
    End Sub
End Class
