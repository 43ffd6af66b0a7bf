' Builds the invoice part of a report column catalogue by appending GeneratorColumn definitions to
' alRech. Each definition pairs an SQL select expression with the join text it needs, a display
' format, a caption, a parent column ID, an aggregate kind and a group. One query loads the active
' invoice categories, and a first pass over them assembles one grouped pivot subquery keyed by HAB
' row, which the base column 499999 carries. A second pass adds the invoice-head, address,
' free-field and goods-line columns of each category, whose expressions and joins read the aliases
' of that pivot. After the loop, four fixed-ID columns add totals, computed either from the
' accumulated pivot sum or from separate HAB_RECH_DATA subqueries. The parent ID of each column
' names the column whose join text introduces the aliases it reads.
Imports System.Data.Common
Imports LanviVo.C_Comm
Imports CalbeTra.C_CommGl
Imports JalviVia.C_CommGlDx
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports LanreTo.C_CommBase

Namespace WfpNGgen
    Partial Public Class C_GenOld
        ''' <summary>
        ''' Registers the invoice columns of every active invoice category in alRech. bolWaren adds
        ''' the goods-line columns of each category. strAdr limits the address columns to categories
        ''' whose TYP equals it, and an empty strAdr keeps them for all categories. The aliases,
        ''' offsets and join texts built here refer to each other, so a change to one has to be
        ''' followed everywhere it is repeated.
        ''' </summary>
        Protected Shared Sub LoadalRech(bolWaren As Boolean, strAdr As String)
            ' Every key read below through colStrings appears in this list. A
            ' Microsoft.VisualBasic.Collection throws an ArgumentException for a key it does not
            ' hold, so a new caption key has to be added to this list as well.
            Dim colStrings As Collection = LoadColString(1, "44,110,309,307,575,696,698,700,705,723,724,725,726,728,729,884,885,1835,1839,1836,1981,62,63,806,857,702,843,1000,1003,1004,1006,1007,1008,1009,1010,1011,1012,1013,1070,1082,869,1473,1474,111,113,114,118,120,122,710,711,712,1472,2756,2872,3461,848,849,850,851,852,853,845,846,847,2808,2809,2810,2768,1071,854,855,856,680,695,682,683,684,685,735,721,681,734,1556,1557,1550,1546,757,1821,758,328,2806,2807,1072,2492,2494,1525,1528,2278,2682,2683,2684,759,760,686,687,688,689,690,691,692,1817,1818,1819,1820,1530,3536,1794,1342,1343,1344,1345,1346,1347,1348,1349,1350,1351,1352,1353,1354,1355,1356,1357,1358,1359,1360,1361,1362,1363,1364,1365,1366,1367,1368,1369,1370,1371,2798,2799,2800,2801,2802,3464,3535,4160,5173", "")
            ' Suffix for the captions of 500185 and 500186. It tells them apart from 500183 and
            ' 500184, which use the same caption keys 3464 and 3535.
            Dim strWhrSumErlos_Mdfc As String = colStrings("5173")

            ' Loads only categories with IST_RECHNUNG = 1 and UNZULASSIG unset or 0; a NULL
            ' IST_RECHNUNG counts as 0. LANG_RECH falls back from BEZEICHNUNG_RECH to LANG to
            ' KURZ. LV_TYP is the first two characters of KURZ. ORDER BY LDNR fixes iRowAdrKat,
            ' which drives OriginalColumnId, OrigColId2 and the prefix of the first strSum term.
            ' Changing LDNR or adding a category shifts these for every later row, while the
            ' column IDs follow the category ID and stay put.
            Dim dtRech As DataTable = Table("SELECT ID,ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG_RECH , ISNULL(LANG,KURZ)  LANG_ADR , LEFT(KURZ,2) LV_TYP ,TYP,T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,T_KAT_ADRESS.IST_WALDBESITZER,T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
            ' Both accumulators start empty and grow by one fragment per category. Each pivot
            ' fragment begins with a comma and each join fragment with a space, so both can be
            ' appended straight after ID_HAB and after the RK join with no separator logic. With
            ' no categories both stay empty and the resulting SQL text is still well formed.
            Dim arrPreSelectMain As String = "", arrJoinHabData As String = ""
            ' The With block only shortens access to the category rows during the first pass. This
            ' pass writes SQL text and adds no columns. It has to finish before the base column is
            ' created, because strJoinMain must already hold the fragments of every category when
            ' it is passed to that column.
            With dtRech
                ' Categories are visited in the LDNR order of dtRech, so the pivot columns and the
                ' per-category joins appear in the SQL in that order. Their names do not depend on
                ' this order, because they are built from the category ID alone. Reordering LDNR
                ' therefore changes neither RK7 nor MWST7.
                For iRowPreSelect = 0 To .Rows.Count - 1
                    ' Adds one set of four pivot columns per category, named with the category ID.
                    ' For ID 7 they are RK7, ID_T_ME7, PREIS_EINH7 and MENGE7. The joins below,
                    ' the column expressions and strSum read them back as RK.RK7, RK.ID_T_ME7,
                    ' RK.PREIS_EINH7 and RK.MENGE7, so every one of these names must change
                    ' together. The derived table is grouped by ID_HAB, so each of the four values
                    ' is reduced with MAX on its own. When one HAB row sits on several invoice
                    ' lines of the same category, each value may come from a different line. The
                    ' quantity follows the unit of the invoice line: the first set flag in the
                    ' order FM, RM, ATTO, SRM, MWH, TRANSP, LUTRO picks the matching HAB quantity.
                    ' A unit with none of these flags falls back to HAB.MENGE, and a missing unit
                    ' gives NULL.
                    arrPreSelectMain += String.Format(",MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN RECH_HOLZ_HAB.ID_RECH_KOPF ELSE NULL END) AS RK{0},MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN RECH_HOLZ.ID_T_ME          ELSE NULL END) AS ID_T_ME{0},MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN RECH_HOLZ.PREIS_EINH       ELSE NULL END) AS PREIS_EINH{0},MAX(CASE WHEN RECH_KOPF.ID_T_KAT_ADRESS = {0} THEN (CASE WHEN T_ME.ID IS NULL THEN NULL WHEN T_ME.FM   =1 THEN HAB.KUBATUR WHEN T_ME.RM   =1 THEN HAB.MENGE_RM WHEN T_ME.ATTO =1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM  =1 THEN HAB.MENGE_SRM WHEN T_ME.MWH  =1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO ELSE HAB.MENGE END)          ELSE NULL END) AS MENGE{0}", .Rows(iRowPreSelect)("ID"))
                    ' Per-category joins that hang off the pivoted row: RK7 is the invoice head,
                    ' RECH_ME7 its unit and MWST7 the VAT of that invoice. The VAT is summed per
                    ' ID_RECH_KOPF inside the subquery, so several VAT lines give one row and do
                    ' not multiply the HAB rows. Columns with an empty join text, such as offsets
                    ' 7 and 15, rely on these aliases.
                    arrJoinHabData += String.Format(" LEFT JOIN RECH_KOPF RK{0} ON RK{0}.ID = RK.RK{0} LEFT JOIN T_ME RECH_ME{0} ON RECH_ME{0}.ID = RK.ID_T_ME{0} LEFT JOIN (SELECT ID_RECH_KOPF,SUM(PREIS) AS PREIS FROM RECH_MWST GROUP BY ID_RECH_KOPF) MWST{0} ON MWST{0}.ID_RECH_KOPF = RK{0}.ID", .Rows(iRowPreSelect)("ID"))
                Next
            End With
            ' The derived table RK is grouped by RECH_HOLZ_HAB.ID_HAB, so it gives at most one row
            ' per HAB row and the LEFT JOIN does not multiply HAB rows. HAB rows without an
            ' invoice line get NULL in every pivot column. The per-category joins come after RK
            ' because they read RK.RK{id} and RK.ID_T_ME{id}. The text expects the outer query to
            ' have HAB in scope under that name. With no categories, the derived table selects
            ' only ID_HAB.
            Dim strJoinMain As String = " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" + arrPreSelectMain + " FROM RECH_HOLZ_HAB LEFT JOIN RECH_HOLZ ON RECH_HOLZ.ID = RECH_HOLZ_HAB.ID_RECH_HOLZ LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME LEFT JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB GROUP BY RECH_HOLZ_HAB.ID_HAB) RK ON RK.ID_HAB = HAB.ID" + arrJoinHabData
            ' Signed sum of the per-category amounts, filled in the loop and read by 500012 and
            ' 500013.
            Dim strSum As String = ""
            ' iCol is set once to the base column ID and never changed afterwards. The
            ' invoice-head columns, the goods anchor at offset 81, the first-payment-date column
            ' and the totals 500012, 500013, 500183 and 500185 all pass it as their parent.
            Dim iCol As Integer

            ' ID of the base column that carries strJoinMain. The invoice-head columns pass it as
            ' their sixth argument, pointing at the column whose join text introduces the aliases
            ' they read. Address columns pass iIdAdrKat the same way, and free fields pass
            ' iIdAdrKatNoti.
            iCol = 499999
            ' Base column with an empty expression and caption. Its only content is strJoinMain,
            ' which holds the RK pivot and all RK{id}, RECH_ME{id} and MWST{id} joins.
            alRech.Add(New GeneratorColumn(iCol,
                                           "",
                                           "",
                                           strJoinMain,
                                           "", 0, "", New StringsColumn("Basis")) With {.OriginalColumnId = 4999, .OrigColId2 = iCol})

            ' Column IDs are alRech_ColumnID + category ID * alAdrKat_FieldCount + offset. The
            ' offsets used run from 0 to 183, leaving out 12, 13, 50 and 72 to 80.
            ' alAdrKat_FieldCount therefore has to stay above 183, or the IDs of neighbouring
            ' categories overlap. OriginalColumnId (5000 + row index * 300 + offset) and
            ' OrigColId2 use the row index in LDNR order instead of the category ID. For category
            ' ID 7 in row 2, the number column gets OriginalColumnId 5600. Only the columns at
            ' offsets 0 to 49 set these two properties.
            For iRowAdrKat = 0 To dtRech.Rows.Count - 1
                ' Outgoing-invoice categories show data only when AllowAusgangRechData allows it;
                ' all other categories always do. When it is false, each column is still added
                ' with the same ID, caption and join text, and only the expression turns into
                ' NULL.
                Dim bolMainData As Boolean = True
                ' The flag is compared with True, so only a category marked as outgoing asks for
                ' permission. For a category whose flag is false, bolMainData keeps its default of
                ' True, and every expression below stays the real SQL text.
                If dtRech.Rows(iRowAdrKat)("IST_AUSGANGSRECHNUNG") = True Then
                    ' AllowAusgangRechData is called once for each outgoing category and once more
                    ' after the loop for the totals. Within one category, the answer picks between
                    ' the real expression and NULL for every column added in this iteration.
                    bolMainData = AllowAusgangRechData()
                End If

                ' Alias of this category's invoice head, equal to the pivot column name RK{id} and
                ' to the alias joined in arrJoinHabData. For ID 7 it is RK7, and every joined
                ' alias below carries it as a prefix, as in RK7_ADR.
                Dim strIdAdrKat As String = "RK" & dtRech.Rows(iRowAdrKat)("ID")
                ' Group tags built from LV_TYP. A KURZ starting with AB gives (READRAB) for the
                ' address group and (REWAB) for the goods group, so categories sharing the first
                ' two characters of KURZ get the same tag.
                Dim strGroupNrRech As String = "(READR" & dtRech.Rows(iRowAdrKat)("LV_TYP").ToString + ")"
                ' A KURZ of AB12 gives LV_TYP AB and the tags (READRAB) and (REWAB). A NULL KURZ
                ' makes LEFT return NULL, and ToString on DBNull gives an empty string, so the
                ' tags become (READR) and (REW). Each tag is used twice: inside the header text
                ' and as the group key passed to GroupColumn.
                Dim strGroupZahlbed As String = "(REW" & dtRech.Rows(iRowAdrKat)("LV_TYP").ToString + ")"
                ' Group headers for the address and goods columns. Those columns' own captions
                ' hold no category name, so this header, which includes LANG_RECH, is what tells
                ' the categories apart.
                Dim colNrRech As StringsColumn = StringsColumn.GroupColumn(colStrings("2872") & "-" & dtRech.Rows(iRowAdrKat)("LANG_RECH").ToString & " " & strGroupNrRech, strGroupNrRech)
                ' Both headers are built for every category. colZahlbed is used only inside the
                ' bolWaren block, and colNrRech only inside the two strAdr blocks, so a call with
                ' bolWaren false and a non-matching strAdr leaves both unused for that category.
                Dim colZahlbed As StringsColumn = StringsColumn.GroupColumn(colStrings("3461") & "-" & dtRech.Rows(iRowAdrKat)("LANG_RECH").ToString & " " & strGroupZahlbed, strGroupZahlbed)

                'Base
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 0,
                                               If(bolMainData, strIdAdrKat & ".NUMMER", "NULL"),
                                               "", "",
                                               dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("696"),
                                               iCol,
                                               "",
                                               GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 0, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 0})
                ' Each lookup is joined under an alias prefixed with strIdAdrKat, so the same
                ' table can be joined once per category in one query.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 1,
                                               If(bolMainData, strIdAdrKat & "_T_RECHNUNGSART.LANG", "NULL"),
                                               "",
                                               " LEFT JOIN T_RECHNUNGSART " & strIdAdrKat & "_T_RECHNUNGSART ON " & strIdAdrKat & "_T_RECHNUNGSART.ID = " & strIdAdrKat & ".ID_T_RECHNUNGSART",
                                               dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("700"),
                                               iCol,
                                               "",
                                               GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 1, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 1})
                ' Invoice date of the head, shown as day, month and four-digit year. The year,
                ' month and quarter columns that follow all derive from the same DATUM_RECH, so a
                ' NULL invoice date leaves all four empty. For the first category row,
                ' OriginalColumnId is 5002.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 2,
                                                       If(bolMainData, strIdAdrKat & ".DATUM_RECH", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("698"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 2, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 2})
                ' YEAR returns the year of DATUM_RECH as an integer. When no invoice of this
                ' category is linked to the HAB row, the pivot value RK{id} is NULL. The RK{id}
                ' join then finds no head, and the year is NULL as well.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 3,
                                                       If(bolMainData, "YEAR(" & strIdAdrKat & ".DATUM_RECH)", "NULL"),
                                                       "0x",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("884"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 3, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 3})
                ' MONTH returns 1 to 12, so an invoice from March gives 3. The format 0 prints the
                ' number without decimals, and for the second category row OriginalColumnId is
                ' 5304.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 4,
                                                       If(bolMainData, "MONTH(" & strIdAdrKat & ".DATUM_RECH)", "NULL"),
                                                       "0",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("885"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 4, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 4})
                ' Column 5 carries the ADR join for the invoice customer and the ADR_WB join
                ' behind it. The address columns at offsets 16 to 38, 49, 133 to 135, 137 and 138
                ' read these aliases and pass iIdAdrKat. This column is added outside the strAdr
                ' check, so it exists whenever those columns do. Its caption is empty.
                Dim iIdAdrKat As Integer = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 5
                ' The ADR_WB part of this join text reads the _ADR alias introduced just before
                ' it, so the two joins must stay in this order inside the string. For category 7
                ' the text joins RK7_ADR on RK7.ID_ADR_KU and then RK7_ADR_WB on RK7_ADR.ID.
                alRech.Add(New GeneratorColumn(iIdAdrKat,
                                               If(bolMainData, strIdAdrKat & "_ADR.KURZBEZEICHNUNG", "NULL"),
                                               "",
                                               " LEFT JOIN ADR " & strIdAdrKat & "_ADR ON " & strIdAdrKat & "_ADR.ID = " & strIdAdrKat & ".ID_ADR_KU LEFT JOIN ADR_WB " & strIdAdrKat & "_ADR_WB ON " & strIdAdrKat & "_ADR_WB.ID_ADR = " & strIdAdrKat & "_ADR.ID", "",
                                               iCol,
                                               "",
                                               GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 5, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 5})

                ' Contract number of the invoice head, reached through ID_VERTRAG_KOPF under the
                ' alias RK{id}_VERTRAG_KOPF. It is NULL when the head has no contract, and also
                ' when no invoice of this category is linked to the HAB row.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 6,
                                                       If(bolMainData, strIdAdrKat & "_VERTRAG_KOPF.NUMMER", "NULL"),
                                                       "",
                                                       " LEFT JOIN VERTRAG_KOPF " & strIdAdrKat & "_VERTRAG_KOPF ON " & strIdAdrKat & "_VERTRAG_KOPF.ID = " & strIdAdrKat & ".ID_VERTRAG_KOPF",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("729"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 6, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 6})
                ' RECH_ME{id} is joined in the base column's text, so this column has no join of
                ' its own.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 7,
                                                           If(bolMainData, "RECH_ME" & dtRech.Rows(iRowAdrKat)("ID") & ".KURZ", "NULL"),
                                                           "",
                                                           "",
                                                           dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("723"),
                                                           iCol,
                                                           "",
                                                           GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 7, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 7})
                ' Quantity in the unit of the invoice line, as picked in the pivot. It is NULL for
                ' HAB rows without an invoice of this category.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 8,
                                                           If(bolMainData, "RK.MENGE" & dtRech.Rows(iRowAdrKat)("ID"), "NULL"),
                                                           "0.000",
                                                           "",
                                                           dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("575"),
                                                           iCol,
                                                           "SUM",
                                                           GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 8, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 8})
                ' Line amount = quantity * unit price; for example, 12.5 * 40.00 = 500.00. It is
                ' NULL when either side is NULL.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 9,
                                                           If(bolMainData, "RK.MENGE" & dtRech.Rows(iRowAdrKat)("ID") & "*RK.PREIS_EINH" & dtRech.Rows(iRowAdrKat)("ID"), "NULL"),
                                                           "0.00",
                                                           "",
                                                           dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("725"),
                                                           iCol,
                                                           "SUM",
                                                           GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 9, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 9})
                ' Unit price from the pivot; for category 7 the expression is RK.PREIS_EINH7. Its
                ' aggregate argument is empty, while the quantity and amount columns beside it
                ' pass SUM. Column 9 multiplies this same pivot value by the quantity.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 10,
                                                           If(bolMainData, "RK.PREIS_EINH" & dtRech.Rows(iRowAdrKat)("ID"), "NULL"),
                                                           "0.00",
                                                           "",
                                                           dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("724"),
                                                           iCol,
                                                           "",
                                                           GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 10, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 10})
                ' Revenue per cubic metre over the grouped rows, SUM(amount) / SUM(HAB.KUBATUR).
                ' For example, amounts of 1200 and 800 on 25 and 15 m³ give 2000 / 40 = 50.00. The
                ' CASE avoids a division by zero when the cubic metres sum to 0, and a NULL sum
                ' also ends in NULL. The denominator counts every HAB row in the group, including
                ' rows without an invoice of this category, whose NULL amount SUM skips.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 11,
                                                           If(bolMainData, "CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(RK.MENGE" & dtRech.Rows(iRowAdrKat)("ID") & "*RK.PREIS_EINH" & dtRech.Rows(iRowAdrKat)("ID") & ")/SUM(HAB.KUBATUR) END", "NULL"),
                                                           "0.00",
                                                           "",
                                                           dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("1835"),
                                                           iCol,
                                                           "AVGHEI",
                                                           GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 11, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 11})
                ' Builds the signed net amount of all categories, with one ISNULL term per
                ' category so that a missing invoice counts as 0 and does not turn the whole sum
                ' NULL. The first term gets the prefix 0* when IST_KALK_AUSSCHLIESSEN is set, no
                ' prefix for an outgoing invoice, and -1* otherwise. Each later term is joined
                ' with +0* when IST_KALK_AUSSCHLIESSEN is set, otherwise with + for an outgoing
                ' category and - for any other category. With category 3
                ' outgoing and category 5 incoming, the result is
                ' ISNULL(RK.MENGE3*RK.PREIS_EINH3,0)-ISNULL(RK.MENGE5*RK.PREIS_EINH5,0). The term
                ' is added even when bolMainData is false; the totals that read strSum are gated
                ' by bolMainDataMainGesamt instead.
                strSum = strSum & IIf(strSum = "", IIf(dtRech.Rows(iRowAdrKat)("IST_KALK_AUSSCHLIESSEN"), "0*", IIf(dtRech.Rows(iRowAdrKat)("IST_AUSGANGSRECHNUNG"), "", "-1*")), IIf(dtRech.Rows(iRowAdrKat)("IST_KALK_AUSSCHLIESSEN"), "+0*", IIf(dtRech.Rows(iRowAdrKat)("IST_AUSGANGSRECHNUNG"), "+", "-"))) & "ISNULL(RK.MENGE" & dtRech.Rows(iRowAdrKat)("ID") & "*RK.PREIS_EINH" & dtRech.Rows(iRowAdrKat)("ID") & ",0)"
                ' Gross price stored on the invoice head. Every HAB row linked to the same invoice
                ' joins the same RK{id} head, so the value repeats on each of those rows. This
                ' column passes no aggregate.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 14,
                                                       If(bolMainData, strIdAdrKat & ".BRUTTOPREIS", "NULL"),
                                                       "0.00",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("1839"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 14, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 14})
                ' MWST{id} holds the VAT summed over all RECH_MWST lines of the invoice, joined in
                ' the base column's text.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 15,
                                                       If(bolMainData, "MWST" & dtRech.Rows(iRowAdrKat)("ID") & ".PREIS", "NULL"),
                                                       "0.00",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("726") & "-" & colStrings("725"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 15, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 15})
                ' Address columns are added only when no address type is requested or the
                ' category's TYP matches it. DBNull.ToString gives an empty string, so a NULL TYP
                ' never matches a non-empty strAdr.
                If strAdr = "" Or strAdr = dtRech.Rows(iRowAdrKat)("TYP").ToString Then
                    ' Number of the customer address. Like the other address columns, it names
                    ' iIdAdrKat as its parent, the column whose join text brings in RK{id}_ADR. It
                    ' is placed in the colNrRech group rather than GrUni_RechnungKopf. For the
                    ' first category row, OriginalColumnId is 5016.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 16,
                                                           If(bolMainData, strIdAdrKat & "_ADR.NUMMER", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1000"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 16, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 16})

                    ' Short name of the customer address with a caption. It has the same
                    ' expression that column 5 carries without a caption; for category 7, both
                    ' read RK7_ADR.KURZBEZEICHNUNG.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 17,
                                                           If(bolMainData, strIdAdrKat & "_ADR.KURZBEZEICHNUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1003"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 17, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 17})
                    ' Company name of the customer address. The address fields from here to the
                    ' VAT code read plain ADR columns, or lookups that hang off RK{id}_ADR. They
                    ' are NULL whenever the head has no ID_ADR_KU or no invoice of this category
                    ' exists for the HAB row.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 18,
                                                           If(bolMainData, strIdAdrKat & "_ADR.FIRMA", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1004"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 18, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 18})
                    ' First name of the customer address, read straight from the _ADR alias with
                    ' no join of its own. Its OriginalColumnId for the first category row is 5019.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 19,
                                                           If(bolMainData, strIdAdrKat & "_ADR.VORNAME", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1006"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 19, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 19})
                    ' NAME of the customer address. The parent and group are the same as for the
                    ' first-name column; only the caption key differs.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 20,
                                                           If(bolMainData, strIdAdrKat & "_ADR.NAME", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1007"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 20, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 20})
                    ' Street of the customer address, shown as stored with no format string.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 21,
                                                           If(bolMainData, strIdAdrKat & "_ADR.STRASSE", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1008"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 21, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 21})
                    ' Postal code of the customer address, read as stored with no format string.
                    ' Its parent iIdAdrKat ensures that the _ADR join is present.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 22,
                                                           If(bolMainData, strIdAdrKat & "_ADR.PLZ", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1009"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 22, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 22})
                    ' Town of the customer address, read from RK{id}_ADR.ORT.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 23,
                                                           If(bolMainData, strIdAdrKat & "_ADR.ORT", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1010"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 23, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 23})
                    ' ORTTEIL of the customer address, with the caption key 869 that the key list
                    ' at the top includes for it.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 24,
                                                           If(bolMainData, strIdAdrKat & "_ADR.ORTTEIL", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("869"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 24, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 24})
                    ' Country lookup. Its join reads RK{id}_ADR.ID_T_NATIONEN, so it depends on
                    ' the ADR join of column 5, which its parent iIdAdrKat names. Without that
                    ' join in the query, the alias RK{id}_ADR would be unknown to this ON clause.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 25,
                                                           If(bolMainData, strIdAdrKat & "_T_NATIONEN.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_NATIONEN " & strIdAdrKat & "_T_NATIONEN ON " & strIdAdrKat & "_T_NATIONEN.ID = " & strIdAdrKat & "_ADR.ID_T_NATIONEN",
                                                           colStrings("1011"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 25, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 25})
                    ' State lookup through ID_T_BUNDESLAND under the alias RK{id}_T_BUNDESLAND,
                    ' for category 7 RK7_T_BUNDESLAND. Like the country lookup, it reads the _ADR
                    ' alias from column 5.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 26,
                                                           If(bolMainData, strIdAdrKat & "_T_BUNDESLAND.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_BUNDESLAND " & strIdAdrKat & "_T_BUNDESLAND ON " & strIdAdrKat & "_T_BUNDESLAND.ID = " & strIdAdrKat & "_ADR.ID_T_BUNDESLAND",
                                                           colStrings("1012"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 26, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 26})
                    ' Lookup of T_LANDKREIS through ID_T_LANDKREIS, built like the country and
                    ' state lookups above. It shows LANG and is NULL when the address has no
                    ' entry.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 27,
                                                           If(bolMainData, strIdAdrKat & "_T_LANDKREIS.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_LANDKREIS " & strIdAdrKat & "_T_LANDKREIS ON " & strIdAdrKat & "_T_LANDKREIS.ID = " & strIdAdrKat & "_ADR.ID_T_LANDKREIS",
                                                           colStrings("1013"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 27, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 27})
                    ' T_ZAHLART is joined twice for the address, under _AUSGANGSRECH and
                    ' _EINGANGSRECH, and once more for the invoice head at offset 39. The three
                    ' aliases have to stay distinct.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 28,
                                                           If(bolMainData, strIdAdrKat & "_T_ZAHLART_AUSGANGSRECH.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_ZAHLART " & strIdAdrKat & "_T_ZAHLART_AUSGANGSRECH ON " & strIdAdrKat & "_T_ZAHLART_AUSGANGSRECH.ID = " & strIdAdrKat & "_ADR.ID_T_ZAHLART_AUSGANGSRECH",
                                                           colStrings("1473"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 28, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 28})
                    ' Payment type for incoming invoices from the customer address, the second of
                    ' the two address payment-type aliases. For category 7 the alias is
                    ' RK7_T_ZAHLART_EINGANGSRECH.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 29,
                                                           If(bolMainData, strIdAdrKat & "_T_ZAHLART_EINGANGSRECH.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_ZAHLART " & strIdAdrKat & "_T_ZAHLART_EINGANGSRECH ON " & strIdAdrKat & "_T_ZAHLART_EINGANGSRECH.ID = " & strIdAdrKat & "_ADR.ID_T_ZAHLART_EINGANGSRECH",
                                                           colStrings("1474"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 29, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 29})
                    ' NL_GUID_WEBFIRMA of the customer address, shown as stored, with no lookup
                    ' and no format.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 30,
                                                           If(bolMainData, strIdAdrKat & "_ADR.NL_GUID_WEBFIRMA", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("111"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 30, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 30})
                    ' T_KONTO is joined twice, for the debtor account and the creditor account, so
                    ' the two aliases have to stay distinct.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 31,
                                                           If(bolMainData, strIdAdrKat & "_T_KONTO_DEBITOR.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KONTO " & strIdAdrKat & "_T_KONTO_DEBITOR ON " & strIdAdrKat & "_T_KONTO_DEBITOR.ID = " & strIdAdrKat & "_ADR.ID_KONTO_DEBITOR",
                                                           colStrings("113"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 31, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 31})
                    ' Creditor account number through ID_KONTO_KREDITOR under the alias
                    ' RK{id}_T_KONTO_KREDITOR. Its OriginalColumnId for the first category row is
                    ' 5032.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 32,
                                                           If(bolMainData, strIdAdrKat & "_T_KONTO_KREDITOR.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KONTO " & strIdAdrKat & "_T_KONTO_KREDITOR ON " & strIdAdrKat & "_T_KONTO_KREDITOR.ID = " & strIdAdrKat & "_ADR.ID_KONTO_KREDITOR",
                                                           colStrings("114"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 32, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 32})
                    ' SKONTOTAGE1 of the customer address, shown without a number format.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 33,
                                                           If(bolMainData, strIdAdrKat & "_ADR.SKONTOTAGE1", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("118"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 33, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 33})
                    ' SKONTOTAGE2 of the customer address, read next to SKONTOTAGE1 with the same
                    ' parent and group.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 34,
                                                           If(bolMainData, strIdAdrKat & "_ADR.SKONTOTAGE2", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("120"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 34, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 34})
                    ' NETTOTAGE of the customer address, shown without a number format.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 35,
                                                           If(bolMainData, strIdAdrKat & "_ADR.NETTOTAGE", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("122"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 35, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 35})
                    ' STEUERNUMMER of the customer address, read as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 36,
                                                           If(bolMainData, strIdAdrKat & "_ADR.STEUERNUMMER", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("710"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 36, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 36})
                    ' UID_NUMMER of the customer address, read as stored with no lookup.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 37,
                                                           If(bolMainData, strIdAdrKat & "_ADR.UID_NUMMER", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("711"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 37, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 37})
                    ' KURZ from T_MWST through the address's ID_T_MWST, joined as RK{id}_T_MWST.
                    ' The goods-line column at offset 100 joins the same table as
                    ' RK{id}_WAREN_T_MWST, so the two aliases do not clash. This is the last
                    ' address column that sets OriginalColumnId in this block.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 38,
                                                           If(bolMainData, strIdAdrKat & "_T_MWST.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_MWST " & strIdAdrKat & "_T_MWST ON " & strIdAdrKat & "_T_MWST.ID = " & strIdAdrKat & "_ADR.ID_T_MWST",
                                                           colStrings("712"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 38, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 38})
                    ' Columns added only for categories with IST_WALDBESITZER set. Both read
                    ' _ADR_WB from column 5's join, and offsets 133 and 134 stay unused for all
                    ' other categories.
                    If dtRech.Rows(iRowAdrKat)("IST_WALDBESITZER") Then
                        ' T_EIGENTUMSART reached through the ADR_WB record. When the address has
                        ' no ADR_WB row, ID_T_EIGENTUMSART is NULL and the lookup yields NULL.
                        ' This pair sets no OriginalColumnId or OrigColId2, unlike the address
                        ' columns from 16 to 38.
                        alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 133,
                                                           If(bolMainData, strIdAdrKat & "_T_EIGENTUMSART_WB.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_EIGENTUMSART " & strIdAdrKat & "_T_EIGENTUMSART_WB ON " & strIdAdrKat & "_T_EIGENTUMSART_WB.ID = " & strIdAdrKat & "_ADR_WB.ID_T_EIGENTUMSART",
                                                           colStrings("309"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech))
                        ' T_MITGLIEDSART reached through ADR_WB.ID_T_MITGLIEDSART, joined as
                        ' RK{id}_T_MITGLIEDSART_WB. It shows KURZ.
                        alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 134,
                                                           If(bolMainData, strIdAdrKat & "_T_MITGLIEDSART_WB.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_MITGLIEDSART " & strIdAdrKat & "_T_MITGLIEDSART_WB ON " & strIdAdrKat & "_T_MITGLIEDSART_WB.ID = " & strIdAdrKat & "_ADR_WB.ID_T_MITGLIEDSART",
                                                           colStrings("307"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech))
                    End If
                    ' Second ADR join, reached through ADR_WB.ID_ADR_WBFBG under its own alias
                    ' _WBFBG. Column 136 reads the same alias, so it passes this column's ID.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 135,
                                                           If(bolMainData, strIdAdrKat & "_WBFBG.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN ADR " & strIdAdrKat & "_WBFBG ON " & strIdAdrKat & "_WBFBG.ID = " & strIdAdrKat & "_ADR_WB.ID_ADR_WBFBG",
                                                           colStrings("44") & " " & colStrings("721"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech))
                    ' Short name of the _WBFBG address. Its parent is written out as the ID
                    ' formula of column 135 rather than held in a variable, so this formula has to
                    ' match the one used when 135 is added.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 136,
                                                       If(bolMainData, strIdAdrKat & "_WBFBG.KURZBEZEICHNUNG", "NULL"),
                                                       "",
                                                       "",
                                                       colStrings("44"),
                                                       alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 135,
                                                       "",
                                                       colNrRech))
                    ' The yes and no texts from colStringUni are written into the SQL as string
                    ' literals, so the report shows text instead of the bit. Any value other than
                    ' 1, including NULL on rows without an invoice of this category, shows the
                    ' second text.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 137,
                                                           If(bolMainData, "(CASE WHEN " & strIdAdrKat & "_ADR.IST_KLEINMENGEN=1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("110"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech))
                    ' Column 138 carries the ADR_FREE join, and that join reads _ADR.ID, so the
                    ' column points at iIdAdrKat. The free fields 139 to 167, and the first column
                    ' of each RELTABLE triple, point at 138 instead.
                    Dim iIdAdrKatNoti As Integer = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 138
                    ' First free date of the address, and the carrier of the ADR_FREE join. The
                    ' join matches on ID_ADR, so each ADR_FREE row of the address yields its own
                    ' result row. It sets no OriginalColumnId.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 138,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREIDATUM1", "NULL"),
                                                           "dd.MM.yyyy",
                                                           " LEFT JOIN ADR_FREE " & strIdAdrKat & "_ADR_FREE ON " & strIdAdrKat & "_ADR_FREE.ID_ADR = " & strIdAdrKat & "_ADR.ID",
                                                           colStrings("1342"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech))
                    ' Second free date of the address. It reads RK{id}_ADR_FREE, which column 138
                    ' joins, and names that column through iIdAdrKatNoti.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 139,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREIDATUM2", "NULL"),
                                                           "dd.MM.yyyy",
                                                           "",
                                                           colStrings("1343"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Third free date of the address, shown as day, month and four-digit year. It
                    ' is NULL when the address has no ADR_FREE row.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 140,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREIDATUM3", "NULL"),
                                                           "dd.MM.yyyy",
                                                           "",
                                                           colStrings("1344"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Fourth free date of the address, with the same parent and group as the other
                    ' ADR_FREE dates.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 141,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREIDATUM4", "NULL"),
                                                           "dd.MM.yyyy",
                                                           "",
                                                           colStrings("1345"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Fifth and last free date of the address. The numeric free fields follow.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 142,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREIDATUM5", "NULL"),
                                                           "dd.MM.yyyy",
                                                           "",
                                                           colStrings("1346"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' First free number, formatted 0, so a stored 3.7 is displayed as 4. The value
                    ' in the query stays unrounded; only the display rounds.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 143,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM1", "NULL"),
                                                           "0",
                                                           "",
                                                           colStrings("1347"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Second free number, shown as a whole number like the first.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 144,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM2", "NULL"),
                                                           "0",
                                                           "",
                                                           colStrings("1348"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Third free number, shown with the format 0.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 145,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM3", "NULL"),
                                                           "0",
                                                           "",
                                                           colStrings("1349"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Fourth free number, shown with the format 0.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 146,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM4", "NULL"),
                                                           "0",
                                                           "",
                                                           colStrings("1350"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Fifth free number, the last one shown without decimals.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 147,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM5", "NULL"),
                                                           "0",
                                                           "",
                                                           colStrings("1351"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free numbers 6 to 10 use four decimals, so a stored 1.5 shows as 1.5000.
                    ' Numbers 1 to 5 show whole numbers.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 148,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM6", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("1352"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Seventh free number, formatted with four decimals.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 149,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM7", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("1353"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Eighth free number, formatted with four decimals.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 150,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM8", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("1354"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Ninth free number, formatted with four decimals.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 151,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM9", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("1355"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Tenth free number, the last numeric ADR_FREE field.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 152,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREINUM10", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("1356"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' First free text of the address. Texts 1 to 5 sit here, and texts 6 to 10
                    ' follow after the five flag columns.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 153,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT1", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1357"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Second free text of the address, read as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 154,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT2", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1358"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Third free text of the address, read as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 155,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT3", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1359"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Fourth free text of the address, read as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 156,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT4", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1360"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Fifth free text of the address; the flag columns come next.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 157,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT5", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1361"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free flag 1, turned into the yes or no text in SQL, as IST_KLEINMENGEN is.
                    ' An address without an ADR_FREE row shows the second text, because the
                    ' compared value is NULL and the CASE falls through to ELSE.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 158,
                                                           If(bolMainData, "(CASE WHEN " & strIdAdrKat & "_ADR_FREE.FREIBIT1 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1362"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free flag 2, built with the same CASE pattern and the same two texts as flag
                    ' 1.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 159,
                                                           If(bolMainData, "(CASE WHEN " & strIdAdrKat & "_ADR_FREE.FREIBIT2 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1363"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free flag 3; only a stored 1 shows the first text.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 160,
                                                           If(bolMainData, "(CASE WHEN " & strIdAdrKat & "_ADR_FREE.FREIBIT3 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1364"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free flag 4; only a stored 1 shows the first text.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 161,
                                                           If(bolMainData, "(CASE WHEN " & strIdAdrKat & "_ADR_FREE.FREIBIT4 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1365"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free flag 5, the last flag column before the remaining free texts.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 162,
                                                           If(bolMainData, "(CASE WHEN " & strIdAdrKat & "_ADR_FREE.FREIBIT5 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1366"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free text 6. The ADR_FREE texts 6 to 10 come after the flags, although their
                    ' field names continue the text series.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 163,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT6", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1367"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free text 7 of the address, with parent iIdAdrKatNoti.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 164,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT7", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1368"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free text 8 of the address, with parent iIdAdrKatNoti.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 165,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT8", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1369"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free text 9 of the address, with parent iIdAdrKatNoti.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 166,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT9", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1370"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Free text 10 of the address, the last plain ADR_FREE field before the
                    ' RELTABLE triples.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 167,
                                                           If(bolMainData, strIdAdrKat & "_ADR_FREE.FREITEXT10", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1371"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' Each RELTABLE triple is anchored on its KURZ column. That column holds the
                    ' T_RELTABLE join and points at 138, because the join reads _ADR_FREE. The
                    ' LANG and BESCHREIBUNG columns pass iIdNot, which is reassigned before each
                    ' triple and must be set before the two columns that use it.
                    Dim iIdNot As Integer = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 168
                    ' KURZ column of the first triple. Its join reads
                    ' RK{id}_ADR_FREE.ID_T_RELTABLE1, so it names iIdAdrKatNoti as its parent.
                    ' iIdNot already holds this column's own ID for the two columns that follow.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 168,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE1.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_ADR_RELTABLE1 ON " & strIdAdrKat & "_ADR_RELTABLE1.ID = " & strIdAdrKat & "_ADR_FREE.ID_T_RELTABLE1",
                                                           colStrings("2798") & " " & colStrings("1070"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' LANG of the first RELTABLE entry. It has no join text of its own, so it
                    ' relies on the join carried by column 168 and names it through iIdNot.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 169,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE1.LANG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2798") & " " & colStrings("1071"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))
                    ' BESCHREIBUNG of the first RELTABLE entry, also pointing at column 168. Its
                    ' caption combines caption key 2798 with key 2768.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 170,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE1.BESCHREIBUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2798") & " " & colStrings("2768"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))

                    ' Moves iIdNot to the KURZ column of the second triple before its LANG and
                    ' BESCHREIBUNG columns use it. Without this step, those two would still point
                    ' at column 168, whose join text has no _ADR_RELTABLE2.
                    iIdNot = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 171
                    ' KURZ of the second triple, which carries the _ADR_RELTABLE2 join on
                    ' ID_T_RELTABLE2. Its parent is column 138, because the join reads _ADR_FREE.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 171,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE2.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_ADR_RELTABLE2 ON " & strIdAdrKat & "_ADR_RELTABLE2.ID = " & strIdAdrKat & "_ADR_FREE.ID_T_RELTABLE2",
                                                           colStrings("2799") & " " & colStrings("1070"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' LANG of the second RELTABLE entry, pointing through iIdNot at column 171.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 172,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE2.LANG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2799") & " " & colStrings("1071"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))
                    ' BESCHREIBUNG of the second RELTABLE entry, pointing at column 171.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 173,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE2.BESCHREIBUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2799") & " " & colStrings("2768"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))

                    ' Re-points iIdNot at the KURZ column of the third triple, 174, for the LANG
                    ' and BESCHREIBUNG columns below.
                    iIdNot = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 174
                    ' KURZ of the third triple, with the _ADR_RELTABLE3 join on ID_T_RELTABLE3 and
                    ' parent iIdAdrKatNoti.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 174,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE3.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_ADR_RELTABLE3 ON " & strIdAdrKat & "_ADR_RELTABLE3.ID = " & strIdAdrKat & "_ADR_FREE.ID_T_RELTABLE3",
                                                           colStrings("2800") & " " & colStrings("1070"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' LANG of the third RELTABLE entry, pointing at column 174.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 175,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE3.LANG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2800") & " " & colStrings("1071"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))
                    ' BESCHREIBUNG of the third RELTABLE entry, pointing at column 174.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 176,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE3.BESCHREIBUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2800") & " " & colStrings("2768"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))

                    ' Re-points iIdNot at 177, the KURZ column of the fourth triple.
                    iIdNot = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 177
                    ' KURZ of the fourth triple, which carries the _ADR_RELTABLE4 join on
                    ' ID_T_RELTABLE4.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 177,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE4.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_ADR_RELTABLE4 ON " & strIdAdrKat & "_ADR_RELTABLE4.ID = " & strIdAdrKat & "_ADR_FREE.ID_T_RELTABLE4",
                                                           colStrings("2801") & " " & colStrings("1070"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' LANG of the fourth RELTABLE entry, pointing at column 177.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 178,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE4.LANG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2801") & " " & colStrings("1071"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))
                    ' BESCHREIBUNG of the fourth RELTABLE entry, pointing at column 177.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 179,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE4.BESCHREIBUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2801") & " " & colStrings("2768"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))

                    ' Re-points iIdNot at 180 for the fifth and last triple.
                    iIdNot = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 180
                    ' KURZ of the fifth triple, which carries the _ADR_RELTABLE5 join on
                    ' ID_T_RELTABLE5.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 180,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE5.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_ADR_RELTABLE5 ON " & strIdAdrKat & "_ADR_RELTABLE5.ID = " & strIdAdrKat & "_ADR_FREE.ID_T_RELTABLE5",
                                                           colStrings("2802") & " " & colStrings("1070"),
                                                           iIdAdrKatNoti,
                                                           "",
                                                           colNrRech))
                    ' LANG of the fifth RELTABLE entry, pointing at column 180.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 181,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE5.LANG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2802") & " " & colStrings("1071"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))
                    ' BESCHREIBUNG of the fifth RELTABLE entry. Offset 182 ends the address block,
                    ' which is skipped as a whole when strAdr does not match.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 182,
                                                           If(bolMainData, strIdAdrKat & "_ADR_RELTABLE5.BESCHREIBUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2802") & " " & colStrings("2768"),
                                                           iIdNot,
                                                           "",
                                                           colNrRech))
                End If
                ' Payment type of the invoice head, joined under _T_ZAHLART, an alias apart from
                ' the two address payment types.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 39,
                                                       If(bolMainData, strIdAdrKat & "_T_ZAHLART.KURZ", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_ZAHLART " & strIdAdrKat & "_T_ZAHLART ON " & strIdAdrKat & "_T_ZAHLART.ID = " & strIdAdrKat & ".ID_T_ZAHLART",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("1472"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 39, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 39})
                ' FREMB_BELEG_NR of the invoice head, read directly from RK{id} with the base
                ' column as parent. Unlike the address columns, its caption is prefixed with
                ' LANG_RECH.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 40,
                                                       If(bolMainData, strIdAdrKat & ".FREMB_BELEG_NR", "NULL"),
                                                       "",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("705"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 40, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 40})
                ' Lookup of T_GESCHAEFTSFALL through the head's ID_T_GESCHAEFTSFALL, under the
                ' alias RK{id}_T_GESCHAEFTSFALL. It shows KURZ.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 41,
                                                       If(bolMainData, strIdAdrKat & "_T_GESCHAEFTSFALL.KURZ", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_GESCHAEFTSFALL " & strIdAdrKat & "_T_GESCHAEFTSFALL ON " & strIdAdrKat & "_T_GESCHAEFTSFALL.ID = " & strIdAdrKat & ".ID_T_GESCHAEFTSFALL",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("1082"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 41, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 41})
                ' DATENAME returns the quarter as text, 1 to 4.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 42,
                                                       If(bolMainData, "DATENAME(Quarter," & strIdAdrKat & ".DATUM_RECH)", "NULL"),
                                                       "0",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("2756"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 42, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 42})
                ' DATUM of the invoice head, a separate field from DATUM_RECH, shown with the same
                ' date format.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 43,
                                                       If(bolMainData, strIdAdrKat & ".DATUM", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("62"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 43, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 43})
                ' DATUM_ANDERUNG of the invoice head, shown as day, month and year.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 44,
                                                       If(bolMainData, strIdAdrKat & ".DATUM_ANDERUNG", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("63"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 44, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 44})
                ' DATUM_GESPERRT of the invoice head; it is NULL when the field is unset or no
                ' invoice of this category is linked.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 45,
                                                       If(bolMainData, strIdAdrKat & ".DATUM_GESPERRT", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("806"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 45, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 45})
                ' Lookup of T_LIEFERART through ID_T_LIEFERART under the alias RK{id}_T_LIEFERART.
                ' It shows KURZ.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 46,
                                                       If(bolMainData, strIdAdrKat & "_T_LIEFERART.KURZ", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_LIEFERART " & strIdAdrKat & "_T_LIEFERART ON " & strIdAdrKat & "_T_LIEFERART.ID = " & strIdAdrKat & ".ID_T_LIEFERART",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("857"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 46, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 46})
                ' DATUM_LIEFER of the invoice head, shown with the date format.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 47,
                                                       If(bolMainData, strIdAdrKat & ".DATUM_LIEFER", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("702"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 47, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 47})
                ' DATUM_LEISTBRING of the invoice head. The goods line has its own field of the
                ' same name at offset 103, read from RK{id}_WAREN instead.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 48,
                                                       If(bolMainData, strIdAdrKat & ".DATUM_LEISTBRING", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("843"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 48, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 48})
                ' Same condition as the address block above. The flag column belongs to the
                ' address group, points at iIdAdrKat, and shows the second text for NULL or 0.
                If strAdr = "" Or strAdr = dtRech.Rows(iRowAdrKat)("TYP").ToString Then
                    ' The SQL is built with String.Format: {0} takes the alias prefix, and {1} and
                    ' {2} the two texts. For category 7 it reads RK7_ADR.IST_LOGISTIKKOORDINATOR.
                    ' Offset 49 is the highest offset that sets OriginalColumnId; for the first
                    ' category row it is 5049.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 49,
                                                           If(bolMainData, String.Format("(CASE WHEN {0}_ADR.IST_LOGISTIKKOORDINATOR=1 THEN '{1}' ELSE '{2}' END)", strIdAdrKat, colStringUni("1294"), colStringUni("1295")), "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("2278"),
                                                           iIdAdrKat,
                                                           "",
                                                           colNrRech) With {.OriginalColumnId = 5000 + iRowAdrKat * 300 + 49, .OrigColId2 = alRech_ColumnID + iRowAdrKat * alAdrKat_FieldCount + 49})
                End If

                ' Column 51 carries the RECH_KOPF_FREE join for the invoice head, and the other
                ' invoice free fields, offsets 52 to 71, point at it. None of these columns set
                ' OriginalColumnId.
                Dim iIdNotRech As Integer = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 51
                ' FREITEXT1 of the invoice head, and the carrier of the RECH_KOPF_FREE join, which
                ' matches on ID_RECH_KOPF. Its parent is the base column, because the join reads
                ' RK{id}. These columns use GrUni_RechnungKopfFrei, and their captions keep the
                ' category name.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 51,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREITEXT1", "NULL"),
                                                       "",
                                                       " LEFT JOIN RECH_KOPF_FREE " & strIdAdrKat & "_FREE ON " & strIdAdrKat & "_FREE.ID_RECH_KOPF = " & strIdAdrKat & ".ID",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("848"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' Second free text of the invoice head. It reads RK{id}_FREE through iIdNotRech,
                ' column 51.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 52,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREITEXT2", "NULL"),
                                                       "",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("849"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' Third free text of the invoice head, with parent iIdNotRech.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 53,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREITEXT3", "NULL"),
                                                       "",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("850"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' First free number of the invoice head, shown with two decimals, so a stored 7
                ' shows as 7.00.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 54,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREINUM1", "NULL"),
                                                       "0.00",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("851"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' Second free number of the invoice head, shown with two decimals.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 55,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREINUM2", "NULL"),
                                                       "0.00",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("852"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' Third free number of the invoice head, the last numeric field here.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 56,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREINUM3", "NULL"),
                                                       "0.00",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("853"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' First free date of the invoice head, shown as day, month and four-digit year.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 57,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREIDATUM1", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("845"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' Second free date of the invoice head.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 58,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREIDATUM2", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("846"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' Third free date of the invoice head.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 59,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREIDATUM3", "NULL"),
                                                       "dd.MM.yyyy",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("847"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' FREICHECK1 is shown as the raw stored value. The address flags, in contrast, are
                ' turned into the yes or no text through a CASE.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 60,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREICHECK1", "NULL"),
                                                       "",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("2808"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' FREICHECK2, shown as stored with no text conversion.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 61,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREICHECK2", "NULL"),
                                                       "",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("2809"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' FREICHECK3, the last check field before the three RELTABLE groups.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 62,
                                                       If(bolMainData, strIdAdrKat & "_FREE.FREICHECK3", "NULL"),
                                                       "",
                                                       "",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("2810"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' The KURZ, LANG and BESCHREIBUNG columns of each RELTABLE here repeat the
                ' identical join text for the same alias, so each of them can be chosen alone. A
                ' change to that text has to be made in all three.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 63,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE1.KURZ", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE1 ON " & strIdAdrKat & "_FREE_RELTABLE1.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE1",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("854"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' LANG of the first invoice RELTABLE entry. Its parent is iIdNotRech, because the
                ' join reads RK{id}_FREE.ID_T_RELTABLE1, and the caption adds key 1071 to key 854.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 64,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE1.LANG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE1 ON " & strIdAdrKat & "_FREE_RELTABLE1.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE1",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("854") & " " & colStrings("1071"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' BESCHREIBUNG of the first invoice RELTABLE entry, with the caption key 2768
                ' added to key 854.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 65,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE1.BESCHREIBUNG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE1 ON " & strIdAdrKat & "_FREE_RELTABLE1.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE1",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("854") & " " & colStrings("2768"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' KURZ of the second invoice RELTABLE entry, joined as RK{id}_FREE_RELTABLE2 on
                ' ID_T_RELTABLE2.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 66,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE2.KURZ", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE2 ON " & strIdAdrKat & "_FREE_RELTABLE2.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE2",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("855"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' LANG of the second invoice RELTABLE entry, repeating the join text of column 66.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 67,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE2.LANG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE2 ON " & strIdAdrKat & "_FREE_RELTABLE2.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE2",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("855") & " " & colStrings("1071"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' BESCHREIBUNG of the second invoice RELTABLE entry, with the same join text
                ' again.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 68,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE2.BESCHREIBUNG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE2 ON " & strIdAdrKat & "_FREE_RELTABLE2.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE2",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("855") & " " & colStrings("2768"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' KURZ of the third invoice RELTABLE entry, joined as RK{id}_FREE_RELTABLE3 on
                ' ID_T_RELTABLE3.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 69,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE3.KURZ", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE3 ON " & strIdAdrKat & "_FREE_RELTABLE3.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE3",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("856"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' LANG of the third invoice RELTABLE entry, repeating the join text of column 69.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 70,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE3.LANG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE3 ON " & strIdAdrKat & "_FREE_RELTABLE3.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE3",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("856") & " " & colStrings("1071"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))
                ' BESCHREIBUNG of the third invoice RELTABLE entry. Offset 71 closes the invoice
                ' free fields; offsets 72 to 80 stay unused.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 71,
                                                       If(bolMainData, strIdAdrKat & "_FREE_RELTABLE3.BESCHREIBUNG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_RELTABLE " & strIdAdrKat & "_FREE_RELTABLE3 ON " & strIdAdrKat & "_FREE_RELTABLE3.ID = " & strIdAdrKat & "_FREE.ID_T_RELTABLE3",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("856") & " " & colStrings("2768"),
                                                       iIdNotRech,
                                                       "",
                                                       GrUni_RechnungKopfFrei))

                ' Goods-line columns are added only when bolWaren is set; otherwise offsets 81 to
                ' 132 stay unused.
                If bolWaren Then
                    ' Column 81 carries the RECH_WAREN join, and every other goods column points
                    ' at it through iCo.
                    Dim iCo As Integer = alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 81
                    ' Alias of the goods lines of this invoice, for example RK7_WAREN, and the
                    ' prefix of every goods lookup alias.
                    Dim strJoinRechWare As String = strIdAdrKat & "_WAREN"


                    ' Unit price rounded to two places and cast to numeric(14,2). The price, gross
                    ' and net columns all share it, so the three of them work from the same
                    ' rounded price: 12.345 becomes 12.35. numeric(14,2) holds at most 12 digits
                    ' before the point, so a larger price fails the query with an arithmetic
                    ' overflow.
                    Dim strPriceStoerung As String = "CAST(ROUND(" & strJoinRechWare & ".PREIS_EINH,2) as numeric(14,2))"

                    ' RECH_WAREN is joined on ID_RECH_KOPF, which gives one result row per goods
                    ' line. An invoice with three goods lines repeats the HAB and invoice values
                    ' on three rows.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 81,
                                                           If(bolMainData, strJoinRechWare & ".NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN RECH_WAREN " & strJoinRechWare & " ON " & strJoinRechWare & ".ID_RECH_KOPF = " & strIdAdrKat & ".ID",
                                                           colStrings("680"),
                                                           iCol,
                                                           "",
                                                           colZahlbed))
                    ' KURZ of the goods line. From here on, each goods column passes iCo, column
                    ' 81, because it reads RK{id}_WAREN.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 82,
                                                           If(bolMainData, strJoinRechWare & ".KURZ", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("695"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' LANG of the goods line, shown in the colZahlbed group.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 83,
                                                           If(bolMainData, strJoinRechWare & ".LANG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("682"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' BEZEICHNUNG of the goods line, read as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 84,
                                                           If(bolMainData, strJoinRechWare & ".BEZEICHNUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("683"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' BEMERKUNG of the goods line, read as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 85,
                                                           If(bolMainData, strJoinRechWare & ".BEMERKUNG", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("684"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' Shows the rounded price from strPriceStoerung, not the stored PREIS_EINH.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 86,
                                                           If(bolMainData, strPriceStoerung, "NULL"),
                                                           "#,##0.00",
                                                           "",
                                                           colStrings("685"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' Quantity of the goods line as stored, not converted by unit as the pivot
                    ' quantity at offset 8 is.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 87,
                                                           If(bolMainData, strJoinRechWare & ".MENGE", "NULL"),
                                                           "#,##0.00",
                                                           "",
                                                           colStrings("575"),
                                                           iCo,
                                                           "SUM",
                                                           colZahlbed))
                    ' The two catalogue columns repeat the same join text for the same alias, and
                    ' the text has to stay identical in both. The same holds for the pairs below
                    ' that join T_WAREN_GR, AUFTRAG_KOPF, the T_KLR tables, T_QUASATOR and ADR.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 88,
                                                           If(bolMainData, strJoinRechWare & "_WARENKATALOG.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN WARENKATALOG " & strJoinRechWare & "_WARENKATALOG ON " & strJoinRechWare & "_WARENKATALOG.ID = " & strJoinRechWare & ".ID_WARENKATALOG_NUR_INFO",
                                                           colStrings("735") & " " & colStrings("721"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' LANG of the catalogue entry, with the plain caption key 735, while column 88
                    ' adds key 721 to it. Both name iCo as parent, because their join reads
                    ' RK{id}_WAREN.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 89,
                                                       If(bolMainData, strJoinRechWare & "_WARENKATALOG.LANG", "NULL"),
                                                       "",
                                                       " LEFT JOIN WARENKATALOG " & strJoinRechWare & "_WARENKATALOG ON " & strJoinRechWare & "_WARENKATALOG.ID = " & strJoinRechWare & ".ID_WARENKATALOG_NUR_INFO",
                                                       colStrings("735"),
                                                       iCo,
                                                       "",
                                                       colZahlbed))

                    ' NUMMER from T_WAREN_GR through ID_T_WAREN_GR, under the alias
                    ' RK{id}_WAREN_T_WAREN_GR.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 90,
                                                       If(bolMainData, strJoinRechWare & "_T_WAREN_GR.NUMMER", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_WAREN_GR " & strJoinRechWare & "_T_WAREN_GR ON " & strJoinRechWare & "_T_WAREN_GR.ID = " & strJoinRechWare & ".ID_T_WAREN_GR",
                                                       colStrings("681") & " " & colStrings("721"),
                                                       iCo,
                                                       "",
                                                       colZahlbed))
                    ' LANG from T_WAREN_GR, with the same join text as column 90.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 91,
                                                       If(bolMainData, strJoinRechWare & "_T_WAREN_GR.LANG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_WAREN_GR " & strJoinRechWare & "_T_WAREN_GR ON " & strJoinRechWare & "_T_WAREN_GR.ID = " & strJoinRechWare & ".ID_T_WAREN_GR",
                                                       colStrings("681"),
                                                       iCo,
                                                       "",
                                                       colZahlbed))
                    ' Unit of the goods line under _T_ME, separate from the pivot's RECH_ME{id}.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 92,
                                                       If(bolMainData, strJoinRechWare & "_T_ME.KURZ", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_ME " & strJoinRechWare & "_T_ME ON " & strJoinRechWare & "_T_ME.ID = " & strJoinRechWare & ".ID_T_ME",
                                                       colStrings("723"),
                                                       iCo,
                                                       "",
                                                       colZahlbed))
                    ' Net line amount. The gross amount, price * quantity, is rounded first; then
                    ' the discount percentage is taken off and the result is rounded again. Price
                    ' 12.35, quantity 10.5 and a RABATT of 5.0 give ROUND(129.675,2) = 129.68,
                    ' then 129.68 * 0.95 = 123.196, rounded to 123.20. A NULL RABATT counts as no
                    ' discount, and a NULL price or quantity gives NULL.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 93,
                                                       If(bolMainData, "ROUND(ROUND(" & strPriceStoerung & "*" & strJoinRechWare & ".MENGE,2)*(1-ISNULL(" & strJoinRechWare & ".RABATT,0)/100),2)", "NULL"),
                                                       "#,##0.00",
                                                       "",
                                                       colStrings("734"),
                                                       iCo,
                                                       "SUM",
                                                       colZahlbed))

                    ' NUMMER of AUFTRAG_KOPF through the goods line's ID_AUFTRAG_KOPF. It is NULL
                    ' when the line has no such link.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 94,
                                                           If(bolMainData, strJoinRechWare & "_AUFTRAG_KOPF.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN AUFTRAG_KOPF " & strJoinRechWare & "_AUFTRAG_KOPF ON " & strJoinRechWare & "_AUFTRAG_KOPF.ID = " & strJoinRechWare & ".ID_AUFTRAG_KOPF",
                                                           colStrings("1556"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' NAME of AUFTRAG_KOPF, with the same join text as column 94.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 95,
                                                       If(bolMainData, strJoinRechWare & "_AUFTRAG_KOPF.NAME", "NULL"),
                                                       "",
                                                       " LEFT JOIN AUFTRAG_KOPF " & strJoinRechWare & "_AUFTRAG_KOPF ON " & strJoinRechWare & "_AUFTRAG_KOPF.ID = " & strJoinRechWare & ".ID_AUFTRAG_KOPF",
                                                       colStrings("1557"),
                                                       iCo,
                                                       "",
                                                       colZahlbed))
                    ' NUMMER of T_KLR_PROJEKT through ID_T_KLR_PROJEKT, joined as
                    ' RK{id}_WAREN_T_KLR_PROJEKT.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 96,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_PROJEKT.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_PROJEKT " & strJoinRechWare & "_T_KLR_PROJEKT ON " & strJoinRechWare & "_T_KLR_PROJEKT.ID = " & strJoinRechWare & ".ID_T_KLR_PROJEKT",
                                                           colStrings("1550") & " " & colStrings("721"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' LANG of T_KLR_PROJEKT, with the same join text as column 96.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 97,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_PROJEKT.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_PROJEKT " & strJoinRechWare & "_T_KLR_PROJEKT ON " & strJoinRechWare & "_T_KLR_PROJEKT.ID = " & strJoinRechWare & ".ID_T_KLR_PROJEKT",
                                                           colStrings("1550"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' NUMMER of T_KLR_BETRIEBSNR through ID_T_KLR_BETRIEBSNR.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 98,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_BETRIEBSNR.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_BETRIEBSNR " & strJoinRechWare & "_T_KLR_BETRIEBSNR ON " & strJoinRechWare & "_T_KLR_BETRIEBSNR.ID = " & strJoinRechWare & ".ID_T_KLR_BETRIEBSNR",
                                                           colStrings("1546") & " " & colStrings("721"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' LANG of T_KLR_BETRIEBSNR, with the same join text as column 98.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 99,
                                                       If(bolMainData, strJoinRechWare & "_T_KLR_BETRIEBSNR.LANG", "NULL"),
                                                       "",
                                                       " LEFT JOIN T_KLR_BETRIEBSNR " & strJoinRechWare & "_T_KLR_BETRIEBSNR ON " & strJoinRechWare & "_T_KLR_BETRIEBSNR.ID = " & strJoinRechWare & ".ID_T_KLR_BETRIEBSNR",
                                                       colStrings("1546"),
                                                       iCo,
                                                       "",
                                                       colZahlbed))

                    ' VAT code of the goods line, joined as RK{id}_WAREN_T_MWST. This alias
                    ' differs from the address VAT alias RK{id}_T_MWST, so both can appear in one
                    ' query.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 100,
                                                           If(bolMainData, strJoinRechWare & "_T_MWST.KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_MWST " & strJoinRechWare & "_T_MWST ON " & strJoinRechWare & "_T_MWST.ID = " & strJoinRechWare & ".ID_T_MWST",
                                                           colStrings("726"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' RABATT of the goods line, shown with one decimal, so 5 shows as 5.0. Column
                    ' 93 reads this value as a percentage, where 5.0 takes 5 % off.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 101,
                                                           If(bolMainData, strJoinRechWare & ".RABATT", "NULL"),
                                                           "0.0",
                                                           "",
                                                           colStrings("757"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' Gross line amount, with the same inner rounding as column 93, so column 93
                    ' equals this value less the discount, rounded again.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 102,
                                                           If(bolMainData, "ROUND(" & strPriceStoerung & "*" & strJoinRechWare & ".MENGE,2)", "NULL"),
                                                           "#,##0.00",
                                                           "",
                                                           colStrings("1821"),
                                                           iCo,
                                                           "SUM",
                                                           colZahlbed))

                    ' DATUM_LEISTBRING of the goods line, as opposed to the field of the same name
                    ' on the invoice head at offset 48.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 103,
                                                           If(bolMainData, strJoinRechWare & ".DATUM_LEISTBRING", "NULL"),
                                                           "dd.MM.yyyy",
                                                           "",
                                                           colStrings("758"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' GEMARKUNG from T_GEMARKUNG through ID_T_GEMARKUNG, joined as
                    ' RK{id}_WAREN_T_GEMARKUNG.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 104,
                                                           If(bolMainData, strJoinRechWare & "_T_GEMARKUNG.GEMARKUNG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_GEMARKUNG " & strJoinRechWare & "_T_GEMARKUNG ON " & strJoinRechWare & "_T_GEMARKUNG.ID = " & strJoinRechWare & ".ID_T_GEMARKUNG",
                                                           colStrings("328"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' WO_KURZ of T_QUASATOR through ID_T_QUASATOR. Unlike the NUMMER and LANG
                    ' pairs, this pair draws its captions from two separate keys, 2806 and 2807.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 105,
                                                           If(bolMainData, strJoinRechWare & "_T_QUASATOR.WO_KURZ", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_QUASATOR " & strJoinRechWare & "_T_QUASATOR ON " & strJoinRechWare & "_T_QUASATOR.ID = " & strJoinRechWare & ".ID_T_QUASATOR",
                                                           colStrings("2806"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' WO_LANG of T_QUASATOR, with the same join text as column 105.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 106,
                                                           If(bolMainData, strJoinRechWare & "_T_QUASATOR.WO_LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_QUASATOR " & strJoinRechWare & "_T_QUASATOR ON " & strJoinRechWare & "_T_QUASATOR.ID = " & strJoinRechWare & ".ID_T_QUASATOR",
                                                           colStrings("2807"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' NUMMER of the supplier address through ID_ADR_LIEF, under the alias
                    ' RK{id}_WAREN_ADR_LIEFERANT. The alias is apart from the head's _ADR and the
                    ' goods line's _ADR_KUNDE.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 107,
                                                           If(bolMainData, strJoinRechWare & "_ADR_LIEFERANT.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN ADR " & strJoinRechWare & "_ADR_LIEFERANT ON " & strJoinRechWare & "_ADR_LIEFERANT.ID = " & strJoinRechWare & ".ID_ADR_LIEF",
                                                           colStrings("1072") & " " & colStrings("721"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' KURZBEZEICHNUNG of the supplier address, with the same join text as column
                    ' 107.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 108,
                                                           If(bolMainData, strJoinRechWare & "_ADR_LIEFERANT.KURZBEZEICHNUNG", "NULL"),
                                                           "",
                                                           " LEFT JOIN ADR " & strJoinRechWare & "_ADR_LIEFERANT ON " & strJoinRechWare & "_ADR_LIEFERANT.ID = " & strJoinRechWare & ".ID_ADR_LIEF",
                                                           colStrings("1072"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' NUMMER of T_KLR_KOSTENART through ID_T_KLR_KOSTENART. Its caption key is
                    ' 2492, not a pair built with 721.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 109,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_KOSTENART.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_KOSTENART " & strJoinRechWare & "_T_KLR_KOSTENART ON " & strJoinRechWare & "_T_KLR_KOSTENART.ID = " & strJoinRechWare & ".ID_T_KLR_KOSTENART",
                                                           colStrings("2492"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' LANG of T_KLR_KOSTENART, with caption key 2494 and the same join text as
                    ' column 109.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 110,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_KOSTENART.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_KOSTENART " & strJoinRechWare & "_T_KLR_KOSTENART ON " & strJoinRechWare & "_T_KLR_KOSTENART.ID = " & strJoinRechWare & ".ID_T_KLR_KOSTENART",
                                                           colStrings("2494"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' NUMMER of T_KLR_ERLOSART through ID_T_KLR_ERLOSART, captioned with key 1525
                    ' plus 721.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 111,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_ERLOSART.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_ERLOSART " & strJoinRechWare & "_T_KLR_ERLOSART ON " & strJoinRechWare & "_T_KLR_ERLOSART.ID = " & strJoinRechWare & ".ID_T_KLR_ERLOSART",
                                                           colStrings("1525") & " " & colStrings("721"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' LANG of T_KLR_ERLOSART, with the same join text as column 111.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 112,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_ERLOSART.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_ERLOSART " & strJoinRechWare & "_T_KLR_ERLOSART ON " & strJoinRechWare & "_T_KLR_ERLOSART.ID = " & strJoinRechWare & ".ID_T_KLR_ERLOSART",
                                                           colStrings("1525"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' NUMMER of T_KLR_KOSTENTRAEGER through ID_T_KLR_KOSTENTRAEGER.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 113,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_KOSTENTRAEGER.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_KOSTENTRAEGER " & strJoinRechWare & "_T_KLR_KOSTENTRAEGER ON " & strJoinRechWare & "_T_KLR_KOSTENTRAEGER.ID = " & strJoinRechWare & ".ID_T_KLR_KOSTENTRAEGER",
                                                           colStrings("1528") & " " & colStrings("721"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' LANG of T_KLR_KOSTENTRAEGER, with the same join text as column 113.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 114,
                                                           If(bolMainData, strJoinRechWare & "_T_KLR_KOSTENTRAEGER.LANG", "NULL"),
                                                           "",
                                                           " LEFT JOIN T_KLR_KOSTENTRAEGER " & strJoinRechWare & "_T_KLR_KOSTENTRAEGER ON " & strJoinRechWare & "_T_KLR_KOSTENTRAEGER.ID = " & strJoinRechWare & ".ID_T_KLR_KOSTENTRAEGER",
                                                           colStrings("1528"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' GEWICHT_BRUTTO of the goods line, shown with four decimals, so 1.25 shows as
                    ' 1.2500.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 115,
                                                           If(bolMainData, strJoinRechWare & ".GEWICHT_BRUTTO", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("2682"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' GEWICHT_TARA of the goods line, shown with four decimals.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 116,
                                                           If(bolMainData, strJoinRechWare & ".GEWICHT_TARA", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("2683"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' Net weight is read as stored, not computed from gross weight and tare.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 117,
                                                           If(bolMainData, strJoinRechWare & ".GEWICHT_NETTO", "NULL"),
                                                           "0.0000",
                                                           "",
                                                           colStrings("2684"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' FREIDATUM1 of the goods line, shown as day, month and four-digit year.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 118,
                                                           If(bolMainData, strJoinRechWare & ".FREIDATUM1", "NULL"),
                                                           "dd.MM.yyyy",
                                                           "",
                                                           colStrings("759"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREIDATUM2 of the goods line, shown with the same date format.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 119,
                                                           If(bolMainData, strJoinRechWare & ".FREIDATUM2", "NULL"),
                                                           "dd.MM.yyyy",
                                                           "",
                                                           colStrings("760"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' FREITEXT1 of the goods line, read straight from RK{id}_WAREN.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 120,
                                                           If(bolMainData, strJoinRechWare & ".FREITEXT1", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("686"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREITEXT2 of the goods line.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 121,
                                                           If(bolMainData, strJoinRechWare & ".FREITEXT2", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("687"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREITEXT3 of the goods line.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 122,
                                                           If(bolMainData, strJoinRechWare & ".FREITEXT3", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("688"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREITEXT4 of the goods line.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 123,
                                                           If(bolMainData, strJoinRechWare & ".FREITEXT4", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("689"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREITEXT5 of the goods line; the numeric free fields follow.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 124,
                                                           If(bolMainData, strJoinRechWare & ".FREITEXT5", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("690"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' FREINUM1 of the goods line, shown with two decimals.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 125,
                                                           If(bolMainData, strJoinRechWare & ".FREINUM1", "NULL"),
                                                           "0.00",
                                                           "",
                                                           colStrings("691"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREINUM2 of the goods line, shown with two decimals.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 126,
                                                           If(bolMainData, strJoinRechWare & ".FREINUM2", "NULL"),
                                                           "0.00",
                                                           "",
                                                           colStrings("692"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))

                    ' FREIBIT1 of the goods line is shown as the raw stored value. The ADR_FREE
                    ' flags, in contrast, are turned into the yes or no text.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 127,
                                                           If(bolMainData, strJoinRechWare & ".FREIBIT1", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1817"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREIBIT2 of the goods line, shown as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 128,
                                                           If(bolMainData, strJoinRechWare & ".FREIBIT2", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1818"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREIBIT3 of the goods line, shown as stored.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 129,
                                                           If(bolMainData, strJoinRechWare & ".FREIBIT3", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1819"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' FREIBIT4 of the goods line, the last flag before the goods customer pair.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 130,
                                                           If(bolMainData, strJoinRechWare & ".FREIBIT4", "NULL"),
                                                           "",
                                                           "",
                                                           colStrings("1820"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' The goods line has its own customer through ID_ADR_KU, joined under
                    ' _ADR_KUNDE, apart from the invoice head's _ADR.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 131,
                                                           If(bolMainData, strJoinRechWare & "_ADR_KUNDE.NUMMER", "NULL"),
                                                           "",
                                                           " LEFT JOIN ADR " & strJoinRechWare & "_ADR_KUNDE ON " & strJoinRechWare & "_ADR_KUNDE.ID = " & strJoinRechWare & ".ID_ADR_KU",
                                                           colStrings("3536") & " " & colStrings("721"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                    ' KURZBEZEICHNUNG of the goods customer, with the same join text as column
                    ' 131. This is the last goods column, so when bolWaren is set, offsets 81 to
                    ' 132 are all filled for the category.
                    alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 132,
                                                           If(bolMainData, strJoinRechWare & "_ADR_KUNDE.KURZBEZEICHNUNG", "NULL"),
                                                           "",
                                                           " LEFT JOIN ADR " & strJoinRechWare & "_ADR_KUNDE ON " & strJoinRechWare & "_ADR_KUNDE.ID = " & strJoinRechWare & ".ID_ADR_KU",
                                                           colStrings("3536"),
                                                           iCo,
                                                           "",
                                                           colZahlbed))
                End If

                ' First payment date of the invoice: the earliest DATUM_ZAHL among payments that
                ' have a date and a non-zero BETRAG, so zero-amount entries never set it. Payments
                ' are aggregated per invoice inside the subquery, so several payments still give
                ' one row. An invoice without such a payment shows NULL. Offset 183 is the highest
                ' offset used per category.
                alRech.Add(New GeneratorColumn(alRech_ColumnID + dtRech.Rows(iRowAdrKat)("ID") * alAdrKat_FieldCount + 183,
                                                       If(bolMainData, strIdAdrKat & "_DZ.DATUM_ZAHL", "NULL"),
                                                       "dd.MM.yyyy",
                                                       " LEFT JOIN (SELECT ID_RECH_KOPF,MIN(DATUM_ZAHL) DATUM_ZAHL FROM RECH_ZAHLUNG WHERE DATUM_ZAHL IS NOT NULL AND BETRAG <> 0 GROUP BY ID_RECH_KOPF) " & strIdAdrKat & "_DZ ON " & strIdAdrKat & "_DZ.ID_RECH_KOPF = " & strIdAdrKat & ".ID",
                                                       dtRech.Rows(iRowAdrKat)("LANG_RECH") & "-" & colStrings("4160"),
                                                       iCol,
                                                       "",
                                                       GrUni_RechnungKopf))
            Next

            ' The overall totals depend only on AllowAusgangRechData, whatever the per-category
            ' flags were.
            Dim bolMainDataMainGesamt As Boolean = AllowAusgangRechData()
            ' Overall net amount from strSum. OriginalColumnId and OrigColId2 use the row index
            ' one past the last category, with offset 12, an offset no category column uses. With
            ' 3 categories, OriginalColumnId is 5912.
            alRech.Add(New GeneratorColumn(500012,
                                           If(bolMainDataMainGesamt, strSum, "NULL"),
                                           "0.00",
                                           "",
                                           colStrings("1836"),
                                           iCol,
                                           "SUM",
                                           GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + dtRech.Rows.Count * 300 + 12, .OrigColId2 = alRech_ColumnID + dtRech.Rows.Count * alAdrKat_FieldCount + 12})
            ' Net amount per cubic metre over the grouped rows. An outgoing 1500 and an incoming
            ' 300 on 30 m³ give (1500 - 300) / 30 = 40.00. The result is NULL when the cubic
            ' metres sum to 0 or NULL. Offset 13 gives OriginalColumnId 5913 with 3 categories.
            alRech.Add(New GeneratorColumn(500013,
                                           If(bolMainDataMainGesamt, "CASE WHEN SUM(HAB.KUBATUR) = 0 THEN NULL ELSE SUM(" & strSum & ")/SUM(HAB.KUBATUR) END", "NULL"),
                                           "0.00",
                                           "",
                                           colStrings("1981"),
                                           iCol,
                                           "DELKUB",
                                           GrUni_RechnungKopf) With {.OriginalColumnId = 5000 + dtRech.Rows.Count * 300 + 13, .OrigColId2 = alRech_ColumnID + dtRech.Rows.Count * alAdrKat_FieldCount + 13})

            ' Revenue including deduction and discount per HAB row, computed from HAB_RECH_DATA
            ' and not from the RK pivot. Each record is weighted 0 when its category has
            ' IST_KALK_AUSSCHLIESSEN, +1 for an outgoing invoice and -1 otherwise. It is then
            ' multiplied by the quantity in its unit and by PREIS_EINH + PREIS_EINH_ABSCHLAG +
            ' PREIS_EINH_SKONTO, with NULLs counted as 0. The unit is HAB_RECH_DATA.ID_T_ME, or
            ' the unit of the HAB row when that is NULL. A unit with none of the flags counts only
            ' if it is the HAB row's own unit; otherwise the quantity is NULL and the record drops
            ' out of the SUM. Example: 20 m³ sold at 50.00 with a -2.00 deduction, plus an
            ' incoming record at 10.00, give 20*48 - 20*10 = 760.00. Grouping by HAB.ID keeps it
            ' at one row per HAB row, and the INNER JOINs leave HAB rows without any record NULL
            ' here. Without permission the expression is NULL on every row but still names ERLOS,
            ' so the join text is needed in both cases.
            alRech.Add(New GeneratorColumn(500183,
                                           IIf(bolMainDataMainGesamt, "ERLOS.PREIS_ABSCHLAG", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG END"),
                                           "0.00",
                                           " LEFT JOIN (SELECT HAB.ID,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*HAB_RECH_DATA.PREIS_EINH) PREIS,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*(ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_ABSCHLAG,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_SKONTO,0))) PREIS_ABSCHLAG FROM HAB INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB=HAB.ID INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME) GROUP BY HAB.ID) ERLOS ON ERLOS.ID = HAB.ID",
                                           colStrings("3464"),
                                           iCol,
                                           "SUM",
                                           GrUni_RechnungKopf))
            ' Per-row value per cubic metre, read from the ERLOS alias that 500183 joins, which is
            ' why it passes 500183. 760.00 on 20 m³ gives 38.00, and the result is NULL when
            ' KUBATUR is NULL or 0. Without permission the CASE always returns NULL while still
            ' naming ERLOS.
            alRech.Add(New GeneratorColumn(500184,
                                           IIf(bolMainDataMainGesamt, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS.PREIS_ABSCHLAG/HAB.KUBATUR END"),
                                           "0.00",
                                           "",
                                           colStrings("3535"),
                                           500183,
                                           "SUM",
                                           GrUni_RechnungKopf))

            ' Same as 500183, except that each record's amount is divided by HAB_RECH_DATA.KURS,
            ' with a NULL or 0 rate treated as 1. For example, 960.00 at a rate of 1.2 becomes
            ' 800.00. It is joined under its own alias ERLOS_KURS so that it can stand next to
            ' ERLOS in one query.
            alRech.Add(New GeneratorColumn(500185,
                                           IIf(bolMainDataMainGesamt, "ERLOS_KURS.PREIS_ABSCHLAG", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG END"),
                                           "0.00",
                                           " LEFT JOIN (SELECT HAB.ID,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*HAB_RECH_DATA.PREIS_EINH/CASE WHEN ISNULL(HAB_RECH_DATA.KURS,0) = 0 THEN 1 ELSE HAB_RECH_DATA.KURS END) PREIS,SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)*(ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_ABSCHLAG,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_SKONTO,0))/ CASE WHEN ISNULL(HAB_RECH_DATA.KURS,0) = 0 THEN 1 ELSE HAB_RECH_DATA.KURS END ) PREIS_ABSCHLAG FROM HAB INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB=HAB.ID INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME) GROUP BY HAB.ID) ERLOS_KURS ON ERLOS_KURS.ID = HAB.ID",
                                           colStrings("3464") & " " & strWhrSumErlos_Mdfc,
                                           iCol,
                                           "SUM",
                                           GrUni_RechnungKopf))
            ' Per-cubic-metre value of 500185, reading ERLOS_KURS from its join, hence parent
            ' 500185. The handling of zero and NULL matches 500184.
            alRech.Add(New GeneratorColumn(500186,
                                           IIf(bolMainDataMainGesamt, "CASE WHEN ISNULL(HAB.KUBATUR,0) = 0 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG/HAB.KUBATUR END", "CASE WHEN 1=1 THEN NULL ELSE ERLOS_KURS.PREIS_ABSCHLAG/HAB.KUBATUR END"),
                                           "0.00",
                                           "",
                                           colStrings("3535") & " " & strWhrSumErlos_Mdfc,
                                           500185,
                                           "SUM",
                                           GrUni_RechnungKopf))

        End Sub

    End Class

End Namespace
