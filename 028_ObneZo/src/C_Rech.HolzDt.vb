' Builds the row set for an invoice's HAB lines. It assembles a SELECT from caller-chosen column
' ids, replaces the base FROM fragment with a derived TMP query that settles quantity, unit, unit
' price and VAT per HAB, and loads the result sorted by its key columns. The rows are then folded
' into a report table: either one line per row or, with grouping on, one line per run of equal
' keys, plus subtotal lines per group level and a closing grand total. A second pass fills PREIS,
' carries it into the subtotals, and inserts a priced line for each RECH_HOLZ_ABSCHLAG entry right
' after its owning line. RECH_HOLZ_ABSCHLAG_KOPF headers that match no line are deleted through
' stored procedures.
Imports System.Linq.Dynamic.Core
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.CodeParser
Imports DevExpress.Office.Utils
Imports DevExpress.XtraReports.Wizards
Imports DevExpress.XtraRichEdit.Layout
Imports Microsoft.Data.SqlClient
Imports LanviVo.C_Translate
Imports CalbeTra
Imports CalbeTra.C_Convert
Imports CalbeTra.C_Format
Imports ValvaLia.C_Messages
Imports DorlaVex
Imports DorlaVex.C_Data
Imports CalneRio.C_Translate
Imports WfpNGgen.C_Gen
Imports WfpNGinter


Partial Public Class C_Rech
    ''' <summary>
    ''' Returns a table whose first columns follow pAlId in order, then MENGE, ME, PREIS_EINH,
    ''' PREIS, ID_T_ME, ID_T_MWST, LEVELOFGROUP, WRITEID and the two ABSCHLAG ids. LEVELOFGROUP is 0
    ''' for item lines, 1 to pNumberOfGroups for subtotals and -1 for the grand total.
    ''' pAlFormatByRef is replaced with one format string per pAlId entry, in the same order as the
    ''' columns. The first pNumberOfGroups columns act as the group levels.
    ''' </summary>
    Private Shared Function GenHolzDt(ByVal pIIdRechKopf As Integer, ByVal pAlId As System.Collections.ArrayList, ByVal pGrouping As Boolean,
                                    ByVal pNumberOfGroups As Integer, ByRef pAlFormatByRef As System.Collections.ArrayList, ByVal pTypGenDt As String) As System.Data.DataTable
    Dim dtReturn As System.Data.DataTable = Nothing

    ' Seeds the FROM clause with the base fragment for id 39. The same fragment is searched for
    ' again at the Replace below, so it must survive the later GetFrom calls unchanged.
    Dim strFrom As String = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("RECH_HDS"), 39, "")
    Dim strCols As String = ""
    Dim strColsFillData As String = ""
    ' Holds one Boolean per selected column. True marks a key column, which is copied from the row
    ' and compared for group breaks; False marks a column that is summed into the accumulators.
    Dim alFillData As New ArrayList
    pAlFormatByRef = New ArrayList

    For i As Integer = 0 To pAlId.Count - 1
        Dim strFormatByRef = ""
        Dim strColumn As String = GetColumn(TypGen("RECH_HDS"), pAlId(i), False, False, strFormatByRef)
        ' Columns are aliased COL1, COL2 and so on, in order. The break check and the copy loops
        ' below address columns by index, and that index must line up with alFillData.
        strCols &= IIf(strCols = "", "", ",") & strColumn & " AS COL" & i + 1
        pAlFormatByRef.Add(strFormatByRef)
        strFrom = GetFrom(TypGen("RECH_HDS"), pAlId(i), strFrom)
        ' Id 259 is always a key column. Any other id is a key column only when GetColumn, called
        ' with both flags set, yields a non-empty expression.
        If pAlId(i) = 259 Then
            alFillData.Add(True)
        Else
            Dim strFormatDummy As String = ""
            alFillData.Add(CStr(GetColumn(WfpNGgen.C_Gen.TypGen("RECH_HDS"), pAlId(i), True, True, strFormatDummy)) <> "")
        End If
        ' Key columns are recorded by 1-based ordinal for ORDER BY. For example, keys at positions
        ' 0 and 2 give "1,3".
        If CBool(alFillData(alFillData.Count - 1)) Then strColsFillData &= IIf(strColsFillData = "", "", ",") & i + 1
    Next

    Dim intReplaceTemp As Integer = 0

    ' A type of the form PREISAUSRECHKOPF followed by a number carries the id of another RECH_KOPF
    ' whose line prices are used. For example, "PREISAUSRECHKOPF123" yields intReplaceTemp 123 and
    ' the type PREISAUSRECHKOPF; the remainder must convert with CInt.
    If Mid(pTypGenDt, 1, 16) = "PREISAUSRECHKOPF" Then
        intReplaceTemp = CInt(Mid(pTypGenDt, 17))
        pTypGenDt = Mid(pTypGenDt, 1, 16)
    End If

    ' TMP gives one row per RECH_HOLZ_HAB of the invoice. ID_T_ME and PREIS_EINH come from the
    ' first source present: the contract price from #HAB_ID, a temp table the VERTRAG modes expect
    ' on the connection (ranked first for FROMVERTRAG or when RECH_PREIS_VERTRAG_LADEN is 1,
    ' otherwise after HAB_RECH_DATA); then RECH_HOLZ (skipped for PREISAUSRECHKOPF); then
    ' HAB_RECH_DATA; then AUS; otherwise HAB's own unit. MENGE reads the HAB column matching the
    ' flag of a unit chosen by a similar chain, for example FM gives KUBATUR. An AUS price is
    ' reduced by PREISKALK_FIXBETRAG, so 80 minus 5 gives 75, except for IST_VERMITTLUNG cases
    ' when VERMITTLUNG_PREISE is 1.
    Dim strReplaceByRech As String = "(SELECT RECH_HOLZ_HAB.ID_HAB,(CASE" &
                                     IIf(pTypGenDt = "VERTRAG_PREIS" OrElse pTypGenDt = "FROMVERTRAG", " WHEN RECH_HOLZ_HAB.ID_VERTRAG_PREIS IS NOT NULL THEN (CASE WHEN T_ME3.FM=1 THEN HAB.KUBATUR WHEN T_ME3.RM=1 THEN HAB.MENGE_RM WHEN T_ME3.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME3.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME3.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME3.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME3.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME3.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)", "") &
                                     IIf(pTypGenDt = "PREISAUSRECHKOPF", "", " WHEN RECH_HOLZ.ID IS NOT NULL THEN (CASE WHEN T_ME0.FM=1 THEN HAB.KUBATUR WHEN T_ME0.RM=1 THEN HAB.MENGE_RM WHEN T_ME0.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME0.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME0.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME0.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME0.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME0.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)") &
                                     " WHEN HAB_RECH_DATA.ID_T_ME IS NOT NULL" & IIf(pTypGenDt = "PREISAUSRECHKOPF", " AND HAB_RECH_DATA.PREIS_EINH IS NOT NULL", "") & " THEN (CASE WHEN T_ME2.FM=1 THEN HAB.KUBATUR WHEN T_ME2.RM=1 THEN HAB.MENGE_RM WHEN T_ME2.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME2.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME2.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME2.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME2.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME2.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" &
                                     IIf(pTypGenDt = "PREISAUSRECHKOPF", " WHEN AUS.ID_T_ME IS NOT NULL THEN (CASE WHEN T_ME4.FM=1 THEN HAB.KUBATUR WHEN T_ME4.RM=1 THEN HAB.MENGE_RM WHEN T_ME4.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME4.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME4.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME4.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME4.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME4.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)", "") &
                                     " ELSE (CASE WHEN T_ME1.FM=1 THEN HAB.KUBATUR WHEN T_ME1.RM=1 THEN HAB.MENGE_RM WHEN T_ME1.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME1.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME1.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME1.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME1.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME1.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)" &
                                     " END) AS MENGE" &
                                     "," & "(CASE" &
                                     IIf(pTypGenDt = "FROMVERTRAG" Or (pTypGenDt = "VERTRAG_PREIS" AndAlso LanviVo.C_Optionen.GetNumber("RECH_PREIS_VERTRAG_LADEN") = 1), " WHEN RECH_HOLZ_HAB.ID_VERTRAG_PREIS IS NOT NULL THEN ISNULL(#HAB_ID.ID_T_ME,RECH_HOLZ.ID_T_ME)", "") &
                                     IIf(pTypGenDt = "PREISAUSRECHKOPF", "", " WHEN RECH_HOLZ.ID IS NOT NULL THEN RECH_HOLZ.ID_T_ME") &
                                     " WHEN HAB_RECH_DATA.ID_T_ME IS NOT NULL" & IIf(pTypGenDt = "PREISAUSRECHKOPF", " AND HAB_RECH_DATA.PREIS_EINH IS NOT NULL", "") & " THEN T_ME2.ID" &
                                     IIf(pTypGenDt = "VERTRAG_PREIS" AndAlso LanviVo.C_Optionen.GetNumber("RECH_PREIS_VERTRAG_LADEN") = 0, " WHEN RECH_HOLZ_HAB.ID_VERTRAG_PREIS IS NOT NULL THEN ISNULL(#HAB_ID.ID_T_ME,RECH_HOLZ.ID_T_ME)", "") &
                                     IIf(pTypGenDt = "PREISAUSRECHKOPF", " WHEN AUS.ID_T_ME IS NOT NULL THEN AUS.ID_T_ME", "") &
                                     " ELSE HAB.ID_T_ME END) AS ID_T_ME" &
                                     "," & "(CASE" &
                                     IIf(pTypGenDt = "FROMVERTRAG" Or (pTypGenDt = "VERTRAG_PREIS" AndAlso LanviVo.C_Optionen.GetNumber("RECH_PREIS_VERTRAG_LADEN") = 1), " WHEN RECH_HOLZ_HAB.ID_VERTRAG_PREIS IS NOT NULL THEN #HAB_ID.VERTRAG_PREIS", "") &
                                     IIf(pTypGenDt = "PREISAUSRECHKOPF", "", " WHEN RECH_HOLZ.ID IS NOT NULL THEN RECH_HOLZ.PREIS_EINH") &
                                     " WHEN HAB_RECH_DATA.PREIS_EINH IS NOT NULL THEN HAB_RECH_DATA.PREIS_EINH" &
                                     IIf(pTypGenDt = "VERTRAG_PREIS" AndAlso LanviVo.C_Optionen.GetNumber("RECH_PREIS_VERTRAG_LADEN") = 0, " WHEN RECH_HOLZ_HAB.ID_VERTRAG_PREIS IS NOT NULL THEN #HAB_ID.VERTRAG_PREIS", "") &
                                     IIf(pTypGenDt = "PREISAUSRECHKOPF", " WHEN AUS.PREIS_EINH IS NOT NULL THEN " & If(LanviVo.C_Optionen.GetNumber("VERMITTLUNG_PREISE") = 1, " CASE WHEN T_GESCHAEFTSFALL.IST_VERMITTLUNG = 1 THEN AUS.PREIS_EINH ELSE AUS.PREIS_EINH-ISNULL(HAB_KOPF.PREISKALK_FIXBETRAG,0) END", "AUS.PREIS_EINH-ISNULL(HAB_KOPF.PREISKALK_FIXBETRAG,0)"), "") &
                                     " ELSE NULL END) AS PREIS_EINH" &
                                     "," & "(CASE" &
                                     IIf(pTypGenDt = "VERTRAG_PREIS" OrElse pTypGenDt = "FROMVERTRAG", " WHEN VERTRAG_PREIS.ID_T_MWST IS NOT NULL THEN ISNULL(HAB_RECH_DATA.ID_T_MWST,VERTRAG_PREIS.ID_T_MWST)", "") &
                                     " WHEN RECH_HOLZ.ID_T_MWST IS NOT NULL THEN RECH_HOLZ.ID_T_MWST" &
                                     " WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 0 AND T_KAT_ADRESS.IST_WALDBESITZER = 0 THEN ADRMWST.ID" &
                                     " WHEN T_GESCHAEFTSFALL.IST_HANDEL = 1 AND T_NATIONEN_ACL.EU = 1 AND T_NATIONEN_KU.EU = 1 AND T_NATIONEN_ACL.ID <> T_NATIONEN_KU.ID AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN MWST0.ID" &
                                     " WHEN HSMWST.ID IS NULL THEN ADRMWST.ID" &
                                     " WHEN ISNULL(ADRMWST.PROZENT,0) > ISNULL(HSMWST.PROZENT,0) THEN HSMWST.ID ELSE ADRMWST.ID END) " & " AS ID_T_MWST" &
                                     " FROM RECH_KOPF" &
                                     " LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL" &
                                     " LEFT JOIN (SELECT TOP 1 CHARINDEX(';uchWaldbesitzer;',';'+MODEL+';') AS WPOS FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1) A ON 1=1" &
                                     " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
                                     " LEFT JOIN ACL ON ACL.ID = RECH_KOPF.ID_ACL" &
                                     " LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                     " LEFT JOIN RECH_HOLZ ON  RECH_HOLZ.ID = RECH_HOLZ_HAB.ID_RECH_HOLZ" &
                                     " LEFT JOIN T_ME T_ME0 ON T_ME0.ID = RECH_HOLZ.ID_T_ME" &
                                     " LEFT JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB" &
                                     " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF" &
                                     " LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF" &
                                     " LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF" &
                                     " LEFT JOIN T_ME T_ME1 ON T_ME1.ID = HAB.ID_T_ME" &
                                     " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS" &
                                     " LEFT JOIN T_ME T_ME2 ON T_ME2.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME)" &
                                     " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB,MAX(HAB_RECH_DATA.ID_ADR) ID_ADR" &
                                     " FROM RECH_HOLZ_HAB" &
                                     " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB " &
                                     " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =  HAB_RECH_DATA.ID_T_KAT_ADRESS And T_KAT_ADRESS.IST_WALDBESITZER = 1" &
                                     " WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = " & pIIdRechKopf &
                                     " GROUP BY RECH_HOLZ_HAB.ID_HAB) WB ON WB.ID_HAB = RECH_HOLZ_HAB.ID_HAB" &
                                     " LEFT JOIN ADR ON ADR.ID = (CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN (CASE WHEN T_GESCHAEFTSFALL.IST_VERMITTLUNG = 1 THEN (CASE WHEN WB.ID_ADR IS NOT NULL THEN WB.ID_ADR WHEN ISNULL(A.WPOS,0) = 0 THEN HAB_KOPF_DEF.ID_ADR_WB ELSE HAB_LOS_KOPF.ID_ADR_WB END) ELSE ACL.ID_ADR END) ELSE RECH_KOPF.ID_ADR_KU END)" &
                                     " LEFT JOIN T_MWST ADRMWST ON ADRMWST.ID = ADR.ID_T_MWST" &
                                     " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE" &
                                     " LEFT JOIN T_MWST HSMWST ON HSMWST.ID = T_HOLZSORTE.ID_T_MWST" &
                                     " LEFT JOIN ADR ADR_ACL ON ADR_ACL.ID = ACL.ID_ADR" &
                                     " LEFT JOIN T_NATIONEN T_NATIONEN_ACL ON T_NATIONEN_ACL.ID = ADR_ACL.ID_T_NATIONEN " &
                                     " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = RECH_KOPF.ID_ADR_KU" &
                                     " LEFT JOIN T_NATIONEN T_NATIONEN_KU ON T_NATIONEN_KU.ID = ADR_KU.ID_T_NATIONEN" &
                                     " LEFT JOIN (SELECT MIN(ID) AS ID FROM T_MWST WHERE PROZENT = 0 AND UNZULASSIG=0) MWST0 ON 1=1" &
                                     IIf(pTypGenDt = "VERTRAG_PREIS" OrElse pTypGenDt = "FROMVERTRAG", " LEFT JOIN #HAB_ID ON #HAB_ID.ID_RECH_HOLZ_HAB = RECH_HOLZ_HAB.ID LEFT JOIN VERTRAG_PREIS On VERTRAG_PREIS.ID = RECH_HOLZ_HAB.ID_VERTRAG_PREIS LEFT JOIN T_ME T_ME3 ON T_ME3.ID = VERTRAG_PREIS.ID_T_ME", "") &
                                     IIf(pTypGenDt = "PREISAUSRECHKOPF", " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB, RECH_HOLZ.ID_T_ME,RECH_HOLZ.PREIS_EINH FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID = RECH_HOLZ_HAB.ID_RECH_HOLZ WHERE RECH_KOPF.ID = " & CStr(intReplaceTemp) & ") AUS ON AUS.ID_HAB = HAB.ID LEFT JOIN T_ME T_ME4 ON T_ME4.ID = AUS.ID_T_ME", "") &
                                     " WHERE RECH_KOPF.ID = " & pIIdRechKopf & ") TMP" &
                                     " INNER JOIN HAB ON HAB.ID = TMP.ID_HAB" &
                                     " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF" &
                                     " LEFT JOIN T_ME TMP_ME ON TMP_ME.ID = TMP.ID_T_ME"

    ' Substitutes the TMP query, joined back to HAB, HAB_KOPF and TMP_ME; Replace leaves strFrom
    ' unchanged if the fragment is absent. In TMP, ID_T_MWST takes the contract VAT first, then
    ' the RECH_HOLZ VAT. Categories with neither IST_AUSGANGSRECHNUNG nor IST_WALDBESITZER take
    ' the address VAT. Outgoing IST_HANDEL cases between two different EU nations take the
    ' lowest-id zero-percent T_MWST. Without a T_HOLZSORTE rate the address VAT is used; otherwise
    ' the lower of the two rates wins, so 19 against 7 picks the T_HOLZSORTE one.
    strFrom = Replace(strFrom, WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("RECH_HDS"), 39, ""), strReplaceByRech)

    ' Ten fixed columns follow the selected ones. PREIS, LEVELOFGROUP, WRITEID and the ABSCHLAG
    ' ids are placeholders that are filled while the report is built.
    strCols &= IIf(strCols = "", "", ",") & "TMP.MENGE,TMP_ME.KURZ AS ME,TMP.PREIS_EINH,CAST(NULL as numeric(10,2)) AS PREIS,TMP.ID_T_ME,TMP.ID_T_MWST,CAST(0 as int) AS LEVELOFGROUP,CAST(TMP.ID_HAB As nvarchar(20)) AS WRITEID," &
                          "CAST(NULL as int) AS ID_RECH_HOLZ_ABSCHLAG_KOPF,CAST(NULL as int) AS ID_RECH_HOLZ_ABSCHLAG"
    ' Flags cover the first six fixed columns in order. MENGE and PREIS are summed, while ME,
    ' PREIS_EINH, ID_T_ME and ID_T_MWST are keys, so rows that differ in unit, unit price or VAT
    ' never merge. The last four columns get no flag, so every loop over alFillData skips them.
    alFillData.Add(False)
    alFillData.Add(True)
    alFillData.Add(True)
    alFillData.Add(False)
    alFillData.Add(True)
    alFillData.Add(True)
    strColsFillData &= IIf(strColsFillData = "", "", ",") & "TMP_ME.KURZ,TMP.PREIS_EINH,TMP.ID_T_ME,TMP.ID_T_MWST"

    ' Sorting by every key column places rows with equal keys next to each other. The break check
    ' below depends on this, because it only compares each row with the next one.
    Dim strSql As String = "SELECT " & strCols & " FROM " & strFrom &
                           IIf(strColsFillData = "", "", " ORDER BY " & strColsFillData)

    ' Returns one row per RECH_HOLZ_ABSCHLAG_KOPF used by this invoice. The lowest ID_HAB among
    ' its lines serves as the anchor for finding its report line.
    Dim dtAbschlagKopf As System.Data.DataTable = C_Data.Table(" SELECT MIN(ID_HAB) AS ID_HAB,ID_RECH_HOLZ_ABSCHLAG_KOPF FROM RECH_HOLZ_HAB WHERE RECH_HOLZ_HAB.ID_RECH_KOPF =  " & CStr(pIIdRechKopf) & " GROUP BY ID_RECH_HOLZ_ABSCHLAG_KOPF HAVING ID_RECH_HOLZ_ABSCHLAG_KOPF Is Not NULL")
    Dim strGroup As String = ""
    Dim dtOneRow As System.Data.DataTable = C_Data.Table(strSql)

    Dim datRpt As New DataTable
    Dim datGroup As New DataTable
    Dim datLine As DataRow
    ' Both tables copy the query's schema, so their column positions match dtOneRow and
    ' alFillData.
    For j As Integer = 0 To dtOneRow.Columns.Count - 1
        datRpt.Columns.Add(dtOneRow.Columns(j).ColumnName, dtOneRow.Columns(j).DataType)
        datGroup.Columns.Add(dtOneRow.Columns(j).ColumnName, dtOneRow.Columns(j).DataType)
    Next

    ' Creates pNumberOfGroups + 2 accumulator rows: row 0 sums the pending item line, rows 1 to
    ' pNumberOfGroups hold each group level, and the last row holds the grand total. With 2
    ' groups, that is rows 0 to 3.
    For j As Integer = 0 To pNumberOfGroups + 1
        datGroup.Rows.Add(datGroup.NewRow)
    Next

    For k As Integer = 0 To dtOneRow.Rows.Count - 1
        ' Units are tracked only for rows with a non-zero MENGE. Each accumulator keeps a comma
        ' list of the units it has seen, and a second, different unit clears its ID_T_ME. Row 0 is
        ' skipped when grouping is off, because item lines then come straight from the query row.
        If Not IsDBNull(dtOneRow.Rows(k)("MENGE")) AndAlso dtOneRow.Rows(k)("MENGE") <> 0 Then
            For i As Integer = IIf(pGrouping, 0, 1) To datGroup.Rows.Count - 1
                If IsDBNull(datGroup.Rows(i)("ME")) Then
                    datGroup.Rows(i)("ME") = dtOneRow.Rows(k)("ME").ToString
                    datGroup.Rows(i)("ID_T_ME") = dtOneRow.Rows(k)("ID_T_ME").ToString
                Else
                    If InStr(String.Concat(",", datGroup.Rows(i)("ME").ToString, ","), String.Concat(",", dtOneRow.Rows(k)("ME").ToString, ",")) = 0 Then
                        datGroup.Rows(i)("ME") = datGroup.Rows(i)("ME").ToString & IIf(IsDBNull(datGroup.Rows(i)("ME")), "", ",") & dtOneRow.Rows(k)("ME").ToString
                        datGroup.Rows(i)("ID_T_ME") = DBNull.Value
                    End If
                End If
            Next
        End If

        ' intIndex becomes the position of the first key column whose value differs from the next
        ' row's. Strings are compared after RTrim, and null against a value counts as a change. On
        ' the last row it is the first key column, so every open level closes. It stays -1 while
        ' all keys match.
        Dim intIndex As Integer = -1
        For i As Integer = 0 To alFillData.Count - 1
            ' Non-null values of summed columns are added to every active accumulator.
            If CBool(alFillData(i)) = False Then
                If Not IsDBNull(dtOneRow.Rows(k)(i)) Then
                    For l As Integer = IIf(pGrouping, 0, 1) To datGroup.Rows.Count - 1
                        If IsDBNull(datGroup.Rows(l)(i)) Then
                            datGroup.Rows(l)(i) = dtOneRow.Rows(k)(i)
                        Else
                            datGroup.Rows(l)(i) += dtOneRow.Rows(k)(i)
                        End If
                    Next
                End If
            Else
                If intIndex = -1 Then
                    If k = dtOneRow.Rows.Count - 1 Then
                        intIndex = i
                    Else
                        If Not IsDBNull(dtOneRow.Rows(k)(i)) And IsDBNull(dtOneRow.Rows(k + 1)(i)) Then
                            intIndex = i
                        ElseIf IsDBNull(dtOneRow.Rows(k)(i)) And Not IsDBNull(dtOneRow.Rows(k + 1)(i)) Then
                            intIndex = i
                        ElseIf Not IsDBNull(dtOneRow.Rows(k)(i)) AndAlso Not IsDBNull(dtOneRow.Rows(k + 1)(i)) Then
                            If dtOneRow.Columns(i).DataType Is GetType(System.String) Then
                                If RTrim(dtOneRow.Rows(k)(i).ToString) <> RTrim(dtOneRow.Rows(k + 1)(i).ToString) Then
                                    intIndex = i
                                End If
                            ElseIf dtOneRow.Rows(k)(i) <> dtOneRow.Rows(k + 1)(i) Then
                                intIndex = i
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' WRITEID collects the ID_HAB of each row merged into the pending line, as a comma list.
        strGroup &= IIf(strGroup = "", "", ",") & dtOneRow.Rows(k)("WRITEID").ToString
        ' Without grouping, a line is written for every row; with grouping, only where a key
        ' changes.
        If pGrouping = False OrElse intIndex >= 0 Then
            datLine = datRpt.NewRow
            For i As Integer = 0 To alFillData.Count - 1
                ' Key columns come from the current row, which matches the merged rows on them.
                ' Sums come from accumulator 0, which is then cleared for the next line.
                If pGrouping = False OrElse CBool(alFillData(i)) = True Then
                    datLine(i) = dtOneRow.Rows(k)(i)
                Else
                    datLine(i) = datGroup.Rows(0)(i)
                    datGroup.Rows(0)(i) = DBNull.Value
                End If
            Next

            datLine("WRITEID") = strGroup
            datLine("LEVELOFGROUP") = 0

            ' The first header whose anchor ID_HAB appears among this line's ids is attached and
            ' removed from the list. Each header therefore goes to at most one line, and the ones
            ' left over matched none.
            For l As Integer = 0 To dtAbschlagKopf.Rows.Count - 1
                If InStr(String.Concat(",", strGroup, ","), "," & dtAbschlagKopf.Rows(l)("ID_HAB") & ",") Then
                    datLine("ID_RECH_HOLZ_ABSCHLAG_KOPF") = dtAbschlagKopf.Rows(l)("ID_RECH_HOLZ_ABSCHLAG_KOPF")
                    dtAbschlagKopf.Rows.Remove(dtAbschlagKopf.Rows(l))
                    Exit For
                End If
            Next

            datRpt.Rows.Add(datLine)

            strGroup = ""
            ' Subtotals are written innermost first: a break at position p closes levels
            ' pNumberOfGroups down to p + 1. With 2 groups, a break at position 0 writes level 2
            ' then level 1; at position 1, only level 2; at position 2 or later, none.
            If intIndex <> -1 And intIndex <= pNumberOfGroups Then
                For i As Integer = pNumberOfGroups - 1 To intIndex Step -1
                    datLine = datRpt.NewRow
                    For j As Integer = 0 To alFillData.Count - 1
                        Select Case datGroup.Columns(j).ColumnName
                            Case "MENGE"
                                ' MENGE and ME appear only when the level saw a single unit, since
                                ' a comma in ME means mixed units. Both are reset either way.
                                If InStr(datGroup.Rows(i + 1)("ME").ToString, ",") = 0 Then
                                    datLine(j) = datGroup.Rows(i + 1)(j)
                                End If
                                datGroup.Rows(i + 1)("MENGE") = DBNull.Value
                                Continue For
                            Case "ME"
                                If InStr(datGroup.Rows(i + 1)("ME").ToString, ",") = 0 Then
                                    datLine(j) = datGroup.Rows(i + 1)("ME")
                                    datLine("ID_T_ME") = datGroup.Rows(i + 1)("ID_T_ME")
                                End If
                                datGroup.Rows(i + 1)("ME") = DBNull.Value
                                datGroup.Rows(i + 1)("ID_T_ME") = DBNull.Value
                                Continue For
                        End Select
                        ' A level-n subtotal repeats only the key columns at positions below n, as
                        ' its labels. Its other key columns stay empty.
                        If CBool(alFillData(j)) = True Then
                            If j <= i Then datLine(j) = dtOneRow.Rows(k)(j)
                        Else
                            datLine(j) = datGroup.Rows(i + 1)(j)
                            datGroup.Rows(i + 1)(j) = DBNull.Value
                        End If
                    Next
                    datLine("LEVELOFGROUP") = i + 1
                    datRpt.Rows.Add(datLine)
                Next
            End If
        End If
    Next
    '   auf die Netzpreise im Summary sollen die abschlag aufschlag addiert werden
    If datRpt.Rows.Count <> 0 Then
        ' The grand total line reads the last accumulator under the same single-unit rule and
        ' leaves every key column empty.
        datLine = datRpt.NewRow
        For i As Integer = 0 To alFillData.Count - 1
            Select Case datGroup.Columns(i).ColumnName
                Case "MENGE"
                    If InStr(datGroup.Rows(pNumberOfGroups + 1)("ME").ToString, ",") = 0 Then
                        datLine(i) = datGroup.Rows(pNumberOfGroups + 1)(i)
                    End If
                    datGroup.Rows(pNumberOfGroups + 1)("MENGE") = DBNull.Value
                    Continue For
                Case "ME"
                    If InStr(datGroup.Rows(pNumberOfGroups + 1)("ME").ToString, ",") = 0 Then
                        datLine(i) = datGroup.Rows(pNumberOfGroups + 1)("ME")
                        datLine("ID_T_ME") = datGroup.Rows(pNumberOfGroups + 1)("ID_T_ME")
                    End If
                    datGroup.Rows(pNumberOfGroups + 1)("ME") = DBNull.Value
                    datGroup.Rows(pNumberOfGroups + 1)("ID_T_ME") = DBNull.Value
                    Continue For
            End Select
            If CBool(alFillData(i)) <> True Then
                datLine(i) = datGroup.Rows(pNumberOfGroups + 1)(i)
                datGroup.Rows(pNumberOfGroups + 1)(i) = DBNull.Value
            End If
        Next
        ' Marks the grand total for the pricing pass, which reads it from the last accumulator.
        datLine("LEVELOFGROUP") = -1
        datRpt.Rows.Add(datLine)
    End If

    dtOneRow = Nothing
    ' Deletes every header that no line claimed, removing its RECH_HOLZ_ABSCHLAG rows before the
    ' RECH_HOLZ_ABSCHLAG_KOPF itself.
    For k As Integer = dtAbschlagKopf.Rows.Count - 1 To 0 Step -1
        C_Data.Table("wfp_RECH_HOLZ_ABSCHLAG_DEL", New SqlParameter() {C_Data.ParBindInt32("pID_RECH_HOLZ_ABSCHLAG_KOPF", dtAbschlagKopf.Rows(k)("ID_RECH_HOLZ_ABSCHLAG_KOPF").ToString)})
        C_Data.Table("wfp_RECH_HOLZ_ABSCHLAG_KOPF_DEL", New SqlParameter() {C_Data.ParBindInt32("pID", dtAbschlagKopf.Rows(k)("ID_RECH_HOLZ_ABSCHLAG_KOPF").ToString)})
    Next

    ' Only the pricing pass fills PREIS, so every accumulator starts that pass from null.
    For i As Integer = 0 To pNumberOfGroups + 1
        datGroup.Rows(i)("PREIS") = DBNull.Value
    Next

    ' A While loop is used because ABSCHLAG lines are inserted into datRpt while it is being
    ' walked.
    Dim intRow As Integer = 0
    While intRow <= datRpt.Rows.Count - 1
        Dim strPreisGruppe As String = ""
        If datRpt.Rows(intRow)("LEVELOFGROUP") = 0 Then
            ' An item line's PREIS is MENGE times PREIS_EINH, formatted with "0.00" and added to
            ' every accumulator; for example, 12.5 times 40 gives 500.00. Lines lacking either
            ' value get no PREIS and add nothing.
            If IsNumeric(datRpt.Rows(intRow)("MENGE")) And IsNumeric(datRpt.Rows(intRow)("PREIS_EINH")) Then
                strPreisGruppe = to_string(CDbl(datRpt.Rows(intRow)("MENGE")) * CDbl(datRpt.Rows(intRow)("PREIS_EINH")), "0.00")
                For i As Integer = 0 To pNumberOfGroups + 1
                    datGroup.Rows(i)("PREIS") = IIf(IsDBNull(datGroup.Rows(i)("PREIS")), 0, datGroup.Rows(i)("PREIS")) + CDbl(strPreisGruppe)
                Next
            End If
        Else
            Select Case CInt(datRpt.Rows(intRow)("LEVELOFGROUP"))
                Case -1
                    strPreisGruppe = to_string(datGroup.Rows(datGroup.Rows.Count - 1)("PREIS").ToString, "0.00")
                ' A level-n subtotal reads accumulator n, then clears accumulators n through
                ' pNumberOfGroups, which leaves the grand total intact. Inner levels are written
                ' first, so outer levels still hold their sums when they are reached.
                Case Else
                    strPreisGruppe = to_string(datGroup.Rows(datRpt.Rows(intRow)("LEVELOFGROUP"))("PREIS"), "0.00")

                    For l As Integer = datRpt.Rows(intRow)("LEVELOFGROUP") To datGroup.Rows.Count - 2
                        datGroup.Rows(l)("PREIS") = DBNull.Value
                    Next
            End Select
        End If

        ' An empty result, as for a line without both operands, leaves PREIS null.
        If strPreisGruppe = "" Then
            datRpt.Rows(intRow)("PREIS") = DBNull.Value
        Else
            datRpt.Rows(intRow)("PREIS") = CDbl(strPreisGruppe)
        End If

        ' An item line with a RECH_HOLZ_ABSCHLAG_KOPF gets one inserted line per
        ' RECH_HOLZ_ABSCHLAG, in ID order, placed directly after it.
        If datRpt.Rows(intRow)("LEVELOFGROUP") = 0 AndAlso datRpt.Rows(intRow)("ID_RECH_HOLZ_ABSCHLAG_KOPF").ToString <> "" Then
            Dim dblPreis As Decimal = 0
            Dim dblMenge As Decimal = 0
            If datRpt.Rows(intRow)("PREIS").ToString <> "" Then dblPreis = datRpt.Rows(intRow)("PREIS")
            If datRpt.Rows(intRow)("MENGE").ToString <> "" Then dblMenge = datRpt.Rows(intRow)("MENGE")

            Dim dt As DataTable = C_Data.Table(" SELECT ID,WERT,WERT_TYP,BEZEICHNUNG FROM RECH_HOLZ_ABSCHLAG WHERE ID_RECH_HOLZ_ABSCHLAG_KOPF = " & datRpt.Rows(intRow)("ID_RECH_HOLZ_ABSCHLAG_KOPF").ToString & " ORDER BY ID")
            For i As Integer = 0 To dt.Rows.Count - 1
                datLine = datRpt.NewRow
                ' WERT_TYP 1 is a fixed amount, 2 a percentage of the line's PREIS, and 3 an
                ' amount per unit of MENGE. For example, WERT 5 on PREIS 200 gives 10.00 for type
                ' 2, and WERT 0.5 on MENGE 30 gives 15.00 for type 3. Other types leave PREIS
                ' empty.
                Select Case dt.Rows(i)("WERT_TYP")
                    Case 1
                        datLine("PREIS") = to_string(dt.Rows(i)("WERT"), "0.00")
                    Case 2
                        datLine("PREIS") = to_string(dt.Rows(i)("WERT") * dblPreis / 100, "0.00")
                    Case 3
                        datLine("PREIS") = to_string(dt.Rows(i)("WERT") * dblMenge, "0.00")
                End Select
                datLine("LEVELOFGROUP") = 0
                datLine("ID_RECH_HOLZ_ABSCHLAG") = dt.Rows(i)("ID")
                datRpt.Rows.InsertAt(datLine, intRow + 1 + i)

                ' Each priced ABSCHLAG line is added to every accumulator, so the following
                ' subtotals and the grand total include it.
                If datLine("PREIS").ToString <> "" Then
                    For j As Integer = 0 To pNumberOfGroups + 1
                        datGroup.Rows(j)("PREIS") = IIf(IsDBNull(datGroup.Rows(j)("PREIS")), 0, datGroup.Rows(j)("PREIS")) + datLine("PREIS")
                    Next
                End If
            Next
            ' Skips past the inserted lines. They have LEVELOFGROUP 0 but no MENGE, so pricing
            ' them again would overwrite their PREIS with null.
            intRow += dt.Rows.Count
            dt = Nothing
        End If
        intRow += 1
    End While

    dtReturn = datRpt

    Return dtReturn
End Function
End Class
