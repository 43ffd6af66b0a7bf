' Builds the FROM and JOIN text of an SQL query rooted at the invoice header table RECH_KOPF,
' adding the join that a given column id needs. Each id maps to one join text. When that join's ON
' clause refers to a table that another id brings in, pStrFrom is first replaced by GetFrom's
' result for that prerequisite id, so joins come out in dependency order; for example HAB_KOPF
' needs HAB, which needs RECH_HOLZ_HAB. Ids outside the fixed cases are looked up in column lists
' that are loaded on first use and carry their own join text. A join is appended only when its
' exact text is not already present, so the result can be passed back in for the next column. When
' enabled, an alternative generator can supply the whole result instead.
Imports LanviVo
Imports DevExpress.Utils
Namespace WfpNGgen
Partial Public Class C_Gen_Rech
    Inherits C_GenOld
#Region "GetFrom"
    ''' <summary>
    ''' pId selects the join. pStrFrom is the FROM text collected so far, and the method returns it
    ''' with the new join appended. pTyp is only passed on to the prerequisite calls and to
    ''' Demo_GetFrom. pStrFrom is ByVal, so the reassignments below change only the local copy that
    ''' is finally returned. pBasicTableByRef is an output that carries the root table name back to
    ''' the caller.
    ''' </summary>
    Public Shared Overloads Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim bln_ID_RECH_KOPF_ISNotNull As Boolean
        Dim strLeftJoin As String = ""
        ' This is set before anything else, so the caller has the root table name even when
        ' Demo_GetFrom answers and the method returns early. The same variable is also passed on
        ' to Demo_GetFrom.
        pBasicTableByRef = "RECH_KOPF"
        Dim DemString As String

        ' When the alternative generator is enabled, a non-empty result from Demo_GetFrom is
        ' returned unchanged and none of the cases below run. An empty string means it has nothing
        ' for this id, and the mapping below takes over.
        If useNewGenerator Then
            DemString = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If DemString <> "" Then
                Return DemString
            End If
        End If

        ' Each case puts the join for pId into strLeftJoin. When that join needs a table from
        ' another id, the case first replaces pStrFrom with the text for that id. Ids that share a
        ' table use the very same literal, because the final check recognises an existing join
        ' only by its exact text. A table that is joined in several roles gets one alias per role,
        ' such as USERS_AND or USERS_GESPERRT, so several columns can share one FROM without alias
        ' clashes.
        Select Case pId
            ' This is an INNER JOIN, not a LEFT JOIN. Invoices with no RECH_KOPF_FREE row drop out
            ' of the result as soon as any of these ids is used. Id 3 is also the prerequisite of
            ' the free-field table lookups further down.
            Case 3, 30, 31, 32, 33, 34, 35, 36, 37, 38, 52, 53, 54, 330, 331, 332, 333, 334, 335, 336, 337
                strLeftJoin = " INNER JOIN RECH_KOPF_FREE ON RECH_KOPF_FREE.ID_RECH_KOPF = RECH_KOPF.ID"
            ' Ids 4 and 5 produce the identical ACL join text. If the caller passes the first
            ' result back in for the second id, the join therefore appears only once.
            Case 4, 5
                strLeftJoin = " LEFT JOIN ACL ON ACL.ID = RECH_KOPF.ID_ACL "
            ' USERS is joined here under its own name. The change, lock, release and cancellation
            ' users below each use a separate alias, so any of them can be combined with this one.
            Case 6
                strLeftJoin = " LEFT JOIN USERS ON USERS.ID = RECH_KOPF.ID_USERS"
            Case 8
                strLeftJoin = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = RECH_KOPF.ID_USERS_ANDERUNG"
            Case 11
                strLeftJoin = " LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = RECH_KOPF.ID_USERS_GESPERRT"
            Case 13
                strLeftJoin = " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = RECH_KOPF.ID_USERS_FREIGABE"
            Case 20, 21
                strLeftJoin = " LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = RECH_KOPF.ID_T_RECHNUNGSART "
            ' ADR joined under its own name is the customer address. Id 75 depends on this exact
            ' join because its ADR_WB join refers to ADR.ID.
            Case 22, 59, 60, 79
                strLeftJoin = " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU "
            Case 26, 58, 65
                strLeftJoin = " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS "
            Case 39, 46, 49 ' Freie Spezial 1
                ' The T_RELTABLE1 join reads RECH_KOPF_FREE, so the free-field join of id 3 must
                ' already be in pStrFrom. Slots 2 to 5 below, with ids 40 to 51 and 338 to 343,
                ' follow the same pattern with their own aliases.
                pStrFrom = GetFrom(pTyp, 3, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = RECH_KOPF_FREE.ID_T_RELTABLE1 "
            Case 40, 47, 50 ' Freie Spezial 2
                pStrFrom = GetFrom(pTyp, 3, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = RECH_KOPF_FREE.ID_T_RELTABLE2 "
            Case 41, 48, 51 ' Freie Spezial 3 
                pStrFrom = GetFrom(pTyp, 3, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = RECH_KOPF_FREE.ID_T_RELTABLE3 "
            Case 44, 45
                strLeftJoin = " LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL "
            Case 55
                strLeftJoin = " LEFT JOIN T_ZAHLART  ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART "
            Case 56
                strLeftJoin = " LEFT JOIN T_WAEHRUNG  ON T_WAEHRUNG.ID = RECH_KOPF.ID_T_WAEHRUNG "
            Case 64
                ' Derived table S holds one row per invoice. Subquery B sums each invoice's
                ' payments and finds its latest payment date; with no payments, ISNULL falls back
                ' to today at midnight. S1 and S2 keep a discounted gross amount only while its
                ' discount date is on or after that reference date. S3 keeps the full gross amount
                ' while the net date is empty or not yet passed. Example: DATUM_SKONTO1 on the
                ' 10th and a last payment on the 8th give S1 = BRUTTOPREIS_SKONTO1; a last payment
                ' on the 12th gives NULL.
                strLeftJoin = " LEFT JOIN (SELECT RECH_KOPF.ID" _
                    & ",(CASE WHEN RECH_KOPF.DATUM_SKONTO1 >= ISNULL(B.MAXDATUM_ZAHL,CONVERT(datetime, CONVERT(date, getdate()))) THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE NULL END) AS S1" _
                    & ",(CASE WHEN RECH_KOPF.DATUM_SKONTO2 >= ISNULL(B.MAXDATUM_ZAHL,CONVERT(datetime, CONVERT(date, getdate()))) THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE NULL END) AS S2" _
                    & ",(CASE WHEN RECH_KOPF.DATUM_NETTO IS NULL OR RECH_KOPF.DATUM_NETTO >= ISNULL(B.MAXDATUM_ZAHL,CONVERT(datetime, CONVERT(date, getdate()))) THEN RECH_KOPF.BRUTTOPREIS         ELSE NULL END) AS S3" _
                    & ",B.MAXDATUM_ZAHL,B.BETRAG" _
                    & " FROM RECH_KOPF" _
                    & " LEFT JOIN (SELECT ID_RECH_KOPF,MAX(DATUM_ZAHL) AS MAXDATUM_ZAHL,SUM(BETRAG) AS BETRAG FROM RECH_ZAHLUNG GROUP BY ID_RECH_KOPF) B ON B.ID_RECH_KOPF = RECH_KOPF.ID) S ON S.ID = RECH_KOPF.ID"
            Case 66
                strLeftJoin = " LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = RECH_KOPF.ID_T_NETTOTAGE"
            Case 69
                ' DZ gives the earliest payment date per invoice. It counts only payments that
                ' have a date and a non-zero amount, so an invoice whose payments are all zero
                ' gets NULL.
                strLeftJoin = " LEFT JOIN (SELECT ID_RECH_KOPF,MIN(DATUM_ZAHL) DATUM_ZAHL" _
                    & " FROM RECH_ZAHLUNG WHERE DATUM_ZAHL IS NOT NULL AND BETRAG <> 0 GROUP BY ID_RECH_KOPF) DZ ON DZ.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 72, 73
                ' RA splits each invoice's RECH_ABSCHLAG prices into ISTER, where ERLOESRELEVANT =
                ' 1, and NOTER, which takes every other value including NULL. A side with no rows
                ' sums to NULL, not 0. Example: rows of 5 and 7, both revenue-relevant, give ISTER
                ' 12 and NOTER NULL.
                strLeftJoin = " LEFT JOIN (SELECT RECH_ABSCHLAG.ID_RECH_KOPF,SUM(CASE WHEN RECH_ABSCHLAG.ERLOESRELEVANT = 1 THEN RECH_ABSCHLAG.PREIS ELSE NULL END) ISTER,SUM(CASE WHEN RECH_ABSCHLAG.ERLOESRELEVANT = 1 THEN NULL ELSE RECH_ABSCHLAG.PREIS END) NOTER" _
                    & " FROM RECH_ABSCHLAG GROUP BY RECH_ABSCHLAG.ID_RECH_KOPF) RA ON RA.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 74
                ' RK_REF maps an invoice ID to text taken from the cancellation references. The
                ' first branch gives an invoice that points elsewhere via ID_RECH_KOPF_STORNO_REF
                ' the NUMMER of the invoice it points at. The second branch gives a referenced
                ' invoice all referring numbers: FOR XML PATH joins them and STUFF removes the
                ' leading comma and space. Example: invoices numbered A1 and A2 both refer to
                ' invoice 10, so ID 10 gets 'A1, A2'. The group of rows without a reference has a
                ' NULL ID and matches no invoice.
                strLeftJoin = " LEFT JOIN ( SELECT RK_REF2.ID,RK_REF3.NUMMER FROM RECH_KOPF RK_REF2 INNER JOIN RECH_KOPF RK_REF3 ON RK_REF3.ID = RK_REF2.ID_RECH_KOPF_STORNO_REF" _
                   & " UNION ALL" _
                   & " SELECT RK_REF2.ID_RECH_KOPF_STORNO_REF,STUFF((SELECT ', ' + LTRIM(RTRIM(M.NUMMER)) FROM RECH_KOPF M   WHERE M.ID_RECH_KOPF_STORNO_REF = RK_REF2.ID_RECH_KOPF_STORNO_REF FOR XML PATH('')), 1, 2, '')" _
                   & " FROM (SELECT RK_REF1.ID_RECH_KOPF_STORNO_REF FROM RECH_KOPF RK_REF1 GROUP BY RK_REF1.ID_RECH_KOPF_STORNO_REF) RK_REF2) RK_REF ON RK_REF.ID = RECH_KOPF.ID"
            Case 75
                ' ADR_WB is reached through ADR.ID, so the customer address join of id 22 goes in
                ' first.
                pStrFrom = GetFrom(pTyp, 22, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID"
            Case 76, 77
                ' Id 75 itself pulls in id 22. The resulting chain is ADR, then ADR_WB, then a
                ' second ADR under the alias ADR_WBFBG.
                pStrFrom = GetFrom(pTyp, 75, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = ADR_WB.ID_ADR_WBFBG"
            Case 80
                strLeftJoin = " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF"
            Case 81
                strLeftJoin = " LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID = RECH_KOPF.ID_ANGEBOT_KOPF_AUS"
            Case 82
                strLeftJoin = " LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = RECH_KOPF.ID_USERS_STORNO"
            ' RECH_WAREN has one row per invoice line, so once it is joined each invoice repeats
            ' once per line. Invoices without lines stay, with NULL line columns. Id 100 is the
            ' prerequisite for every line-based lookup below.
            Case 100, 101, 102, 103, 104, 105, 107, 125, 127, 128, 129, 409, 410, 411, 412, 413, 414, 415, 416, 417, 418, 419, 470, 471, 472, 905  ' Ware
                strLeftJoin = " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 106, 124 ' Ware  / Mwst
                ' T_MWST is joined through the line's tax key, so it needs the line join of id
                ' 100. Id 106 is in turn a prerequisite of 114.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_MWST ON T_MWST.ID = RECH_WAREN.ID_T_MWST"
            Case 114, 126
                ' These ids have no join of their own. They need both the tax join of 106 and the
                ' unit join of 112, and strLeftJoin stays empty, so the result is just the
                ' combined prerequisite text. The second call receives the text produced by the
                ' first.
                pStrFrom = GetFrom(pTyp, 106, pStrFrom)
                pStrFrom = GetFrom(pTyp, 112, pStrFrom)
            Case 110, 111 ' Warengruppe
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_WAREN_GR ON RECH_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID"
            Case 112, 113 ' waren/waren_T_ME
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                ' The alias WAREN_T_ME keeps this unit join apart from the T_ME joins for the
                ' catalog, HAB, delivery notes and KLR, which use their own aliases.
                strLeftJoin = " LEFT JOIN T_ME WAREN_T_ME ON RECH_WAREN.ID_T_ME = WAREN_T_ME.ID"
            Case 115, 116, 117 ' Auftrag in Ware
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = RECH_WAREN.ID_AUFTRAG_KOPF"
            Case 118, 119, 120 ' KLRProjekt
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = RECH_WAREN.ID_T_KLR_PROJEKT"
            Case 121, 122, 123 ' KLRBetriebsnr
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = RECH_WAREN.ID_T_KLR_BETRIEBSNR"
            Case 130  ' Gemarkung
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_GEMARKUNG WAREN_T_GEMARKUNG ON WAREN_T_GEMARKUNG.ID = RECH_WAREN.ID_T_GEMARKUNG"
            Case 131, 134, 135 ' Waren_Quasator 
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_QUASATOR WAREN_T_QUASATOR ON WAREN_T_QUASATOR.ID = RECH_WAREN.ID_T_QUASATOR"
            Case 132
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                ' ADR gets one alias per line role, WAREN_ADR_LIEFERANT here and WAREN_ADR_KUNDE
                ' for 475, so neither clashes with the unaliased customer ADR of id 22.
                strLeftJoin = " LEFT JOIN ADR WAREN_ADR_LIEFERANT ON WAREN_ADR_LIEFERANT.ID = RECH_WAREN.ID_ADR_LIEF"
            Case 133
                ' Loads the labels stored under the keys 1123, 1124 and 1125 from C_Loc. They are
                ' placed as SQL string literals in the TYP expression below.
                Dim tab As Collection = WfpLocCore.C_Loc.LoadColString(2, "1123,1124,1125", "")
                ' RECH_TYP gives each invoice one label. For an invoice without DATUM_STORNO, it
                ' counts RECH_WAREN and RECH_HOLZ rows: both present gives label 1125, only
                ' RECH_HOLZ gives 1123, only RECH_WAREN gives 1124, and neither gives NULL. A
                ' cancelled invoice gets the same choice, made from whether NETTOPREIS_HOLZ and
                ' NETTOPREIS_WAREN are non-null. Replace doubles each single quote, so a label
                ' such as O'B becomes the literal 'O''B' and stays one string.
                strLeftJoin = " LEFT JOIN (  SELECT RECH_KOPF.ID ID_RECH_KOPF," _
& " CASE WHEN RECH_KOPF.DATUM_STORNO IS NULL THEN" _
& " case when ISNULL(W.CNT,0) > 0 and ISNULL(H.CNT,0) > 0 then " _
& " '" & tab.Item("1125").ToString.Replace("'", "''") & "' " _
& " when ISNULL(H.CNT,0) > 0 then " _
& " '" & tab.Item("1123").ToString.Replace("'", "''") & "' " _
& " when ISNULL(w.CNT,0) > 0 then " _
& " '" & tab.Item("1124").ToString.Replace("'", "''") & "' " _
& " else null end " _
& " ELSE CASE WHEN RECH_KOPF.NETTOPREIS_HOLZ IS NOT NULL AND RECH_KOPF.NETTOPREIS_WAREN IS NOT NULL THEN" _
& " '" & tab.Item("1125").ToString.Replace("'", "''") & "'" _
& " WHEN RECH_KOPF.NETTOPREIS_HOLZ IS NOT NULL then " _
& " '" & tab.Item("1123").ToString.Replace("'", "''") & "' " _
& " WHEN RECH_KOPF.NETTOPREIS_WAREN IS NOT NULL THEN" _
& " '" & tab.Item("1124").ToString.Replace("'", "''") & "' ELSE NULL END END TYP" _
& " FROM RECH_KOPF " _
& " LEFT JOIN (SELECT COUNT(ID) CNT ,ID_RECH_KOPF FROM RECH_WAREN GROUP BY  ID_RECH_KOPF) W ON W.ID_RECH_KOPF = RECH_KOPF.ID " _
& " LEFT JOIN (SELECT COUNT(ID) CNT ,ID_RECH_KOPF " _
& " FROM RECH_HOLZ GROUP BY  ID_RECH_KOPF) H ON H.ID_RECH_KOPF = RECH_KOPF.ID ) " _
& " RECH_TYP ON RECH_TYP.ID_RECH_KOPF =  RECH_KOPF.ID "

            Case 137 'Kostenträger
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = RECH_WAREN.ID_T_KLR_KOSTENTRAEGER"
            ' WARENKATALOG is reached through the line's ID_WARENKATALOG_NUR_INFO, so it needs id
            ' 100. Id 108 from this list is the prerequisite that the catalog lookups below call
            ' with.
            Case 108, 109, 138, 140, 141, 143, 144, 162, 163, 164, 165, 166, 167, 168, 169, 170, 171, 172, 173, 174, 175, 176, 177, 189, 194
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN WARENKATALOG ON RECH_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID"
            Case 139 '  Warenkatalog / Warengruppe
                ' The chain here is 139, then 108, then 100. The catalog group alias therefore
                ' comes after the line and catalog joins.
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_WAREN_GR WARENKATALOG_T_WAREN_GR ON WARENKATALOG.ID_T_WAREN_GR = WARENKATALOG_T_WAREN_GR.ID"
            Case 142  ' Warenkatalog / Mwst
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_MWST WARENKATALOG_T_MWST ON WARENKATALOG_T_MWST.ID = WARENKATALOG.ID_T_MWST "
            ' The price categories go through 142 rather than 108. Since 142 itself pulls in 108,
            ' WARENKATALOG is present as well.
            Case 145, 146, 147, 148 ' Warenkatalog_preise A
                pStrFrom = GetFrom(pTyp, 142, pStrFrom)
                ' The category filter sits in the ON clause, so a catalog entry without an A price
                ' keeps its row, with NULL price columns. Each A price row of one entry gives its
                ' own row. PB, PC and PD below do the same for categories B, C and D.
                strLeftJoin = " LEFT JOIN WARENKATALOG_PREISE PA ON PA.ID_WARENKATALOG = WARENKATALOG.ID And PA.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'A')"
            Case 149, 150, 151, 152 ' Warenkatalog_preise B
                pStrFrom = GetFrom(pTyp, 142, pStrFrom)
                strLeftJoin = " LEFT JOIN WARENKATALOG_PREISE PB ON PB.ID_WARENKATALOG = WARENKATALOG.ID And PB.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'B')"
            Case 153, 154, 155, 156 ' Warenkatalog_preise C
                pStrFrom = GetFrom(pTyp, 142, pStrFrom)
                strLeftJoin = " LEFT JOIN WARENKATALOG_PREISE PC ON PC.ID_WARENKATALOG = WARENKATALOG.ID And PC.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'C')"
            Case 157, 158, 159, 160 ' Warenkatalog_preise D
                pStrFrom = GetFrom(pTyp, 142, pStrFrom)
                strLeftJoin = " LEFT JOIN WARENKATALOG_PREISE PD ON PD.ID_WARENKATALOG = WARENKATALOG.ID And PD.ID_T_KAT_PREISE IN (SELECT ID FROM T_KAT_PREISE WHERE KURZ = 'D')"
            Case 161 ' Warenkatalog_t_me
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ME WARENKATALOG_T_ME ON WARENKATALOG.ID_T_ME = WARENKATALOG_T_ME.ID "
            Case 178 ' WARENKATALOG_T_KLR_KOSTENTRAEGER
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                ' The WARENKATALOG_ prefix keeps this apart from the line-level
                ' T_KLR_KOSTENTRAEGER join of id 137. Both can be present in the same FROM.
                strLeftJoin = " LEFT JOIN T_KLR_KOSTENTRAEGER WARENKATALOG_T_KLR_KOSTENTRAEGER ON " _
                        & " WARENKATALOG_T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER "
            Case 179, 180
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR WARENKATALOG_ADR_LIEF ON " _
                        & " WARENKATALOG_ADR_LIEF.ID = WARENKATALOG.ID_ADR_LIEF "
            Case 181, 182
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_KOSTENART WARENKATALOG_T_KLR_KOSTENART ON" _
                        & " WARENKATALOG_T_KLR_KOSTENART.ID = WARENKATALOG.ID_T_KLR_KOSTENART "
            Case 183, 184
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_ERLOSART WARENKATALOG_T_KLR_ERLOSART ON" _
                        & " WARENKATALOG_T_KLR_ERLOSART.ID = WARENKATALOG.ID_T_KLR_ERLOSART "
            Case 185, 186
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KONTO WARENKATALOG_T_KONTO_ERLOS ON" _
                        & " WARENKATALOG_T_KONTO_ERLOS.ID = WARENKATALOG.ID_T_KONTO_ERLOS "
            Case 187, 188
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KONTO WARENKATALOG_T_KONTO_AUFWAND ON" _
                        & " WARENKATALOG_T_KONTO_AUFWAND.ID = WARENKATALOG.ID_T_KONTO_AUFWAND "
            Case 190, 191
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN ACL WARENKATALOG_ACL_ORG ON" _
                        & " WARENKATALOG_ACL_ORG.ID = WARENKATALOG.ID_ACL_ORG "
            Case 192, 193
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strLeftJoin = " LEFT JOIN T_QUASATOR WARENKATALOG_QUASATOR ON" _
                        & " WARENKATALOG_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR "

            ' RECH_HOLZ_HAB links the invoice to HAB rows and is the root of the whole HAB family.
            ' Id 239 needs 200, and the HAB_KOPF, HAB_ZUSATZ, lot, delivery note and CIM chains
            ' all start from 239.
            Case 200 ' RECH_HOLZ_HAB
                strLeftJoin = " LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID "
            Case 239, 240, 247, 248, 264, 265, 266, 267, 270, 271, 274, 275, 278 ' HAB Massenabrechung
                ' HAB is joined through the link table, so id 200 goes in first.
                pStrFrom = GetFrom(pTyp, 200, pStrFrom)
                strLeftJoin = " LEFT JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB "
            Case 201, 205, 210, 211, 212, 227, 228, 231
                ' Example chain for HAB_KOPF: 201, then 239, then 200. The text then holds
                ' RECH_HOLZ_HAB, HAB and HAB_KOPF, in that order.
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF "
            Case 202
                ' HAB_KOPF_DEF hangs off HAB_KOPF, so id 201 must come first. Id 202 is in turn
                ' the prerequisite of most header-definition lookups below.
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                strLeftJoin = " LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID"
            Case 203 ' Habkopf_Acl 
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                strLeftJoin = " LEFT JOIN ACL HAB_KOPF_ACL ON HAB_KOPF_ACL.ID = HAB_KOPF.ID_ACL"
            ' These ids read HAB_KOPF_DEF columns directly. They add only the prerequisite chain
            ' of 202 and no join of their own.
            Case 206, 207, 221, 234, 430, 431, 432, 433, 434, 435, 436, 437, 438, 439, 440, 441, 442, 443, 444
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
            Case 420, 421
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                ' The _HK suffix keeps these five T_RELTABLE joins apart from the invoice,
                ' HAB_ZUSATZ, lot, delivery note and CIM ones. Those use other suffixes, so all of
                ' them can share a FROM.
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_HK ON T_RELTABLE1_HK.ID = HAB_KOPF_DEF.ID_T_RELTABLE1"
            Case 422, 423
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_HK ON T_RELTABLE2_HK.ID = HAB_KOPF_DEF.ID_T_RELTABLE2"
            Case 424, 425
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_HK ON T_RELTABLE3_HK.ID = HAB_KOPF_DEF.ID_T_RELTABLE3"
            Case 426, 427
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4_HK ON T_RELTABLE4_HK.ID = HAB_KOPF_DEF.ID_T_RELTABLE4"
            Case 428, 429
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5_HK ON T_RELTABLE5_HK.ID = HAB_KOPF_DEF.ID_T_RELTABLE5"
            Case 209
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_HABART ON T_HABART.ID = HAB.ID_T_HABART"
            Case 213, 235
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                strLeftJoin = " LEFT JOIN T_FWJ ON T_FWJ.ID = HAB_KOPF.ID_T_FWJ"
            Case 214
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                ' HAB_KOPF_DEF_ADR is the address in the header's ID_ADR_WB. It is separate from
                ' the customer ADR of id 22 and from the lot address ADR_LOS.
                strLeftJoin = " LEFT JOIN ADR HAB_KOPF_DEF_ADR ON  HAB_KOPF_DEF_ADR.ID = HAB_KOPF_DEF.ID_ADR_WB"
            Case 215, 236
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ZUGANGSART ON T_ZUGANGSART.ID = HAB_KOPF_DEF.ID_T_ZUGANGSART"
            Case 216, 288
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_VK"
            Case 217, 289
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_EK"
            Case 218, 237
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID = HAB_KOPF_DEF.ID_T_EINSCHLAGSART"
            Case 219
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RUECKEART ON T_RUECKEART.ID = HAB_KOPF_DEF.ID_T_RUECKEART"
            Case 220, 238
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ABFUHR ON T_ABFUHR.ID = HAB_KOPF_DEF.ID_T_ABFUHR"
            Case 222, 287
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_PROJEKT ON T_PROJEKT.ID = HAB_KOPF_DEF.ID_T_PROJEKT"
            Case 223, 279, 280
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN T_OBJEKT ON T_OBJEKT.ID = HAB_KOPF_DEF.ID_T_OBJEKT"
            Case 226
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                ' HAB_LOS_KOPF_CNT counts the lots per HAB_KOPF. A header without lots gets NULL
                ' rather than 0.
                strLeftJoin = " LEFT JOIN (Select HAB_LOS_KOPF.ID_HAB_KOPF, COUNT(HAB_LOS_KOPF.ID) As COUNT_ID FROM HAB_LOS_KOPF GROUP BY HAB_LOS_KOPF.ID_HAB_KOPF) As HAB_LOS_KOPF_CNT ON HAB_LOS_KOPF_CNT.ID_HAB_KOPF = HAB_KOPF.ID "
            Case 229
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS HAB_KOPF_USERS ON HAB_KOPF_USERS.ID = HAB_KOPF.ID_USERS "
            Case 230
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS HAB_KOPF_USERS_AND ON HAB_KOPF_USERS_AND.ID = HAB_KOPF.ID_USERS_ANDERUNG"
            Case 232
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_FREIG ON USERS_FREIG.ID = HAB_KOPF_DEF.ID_USERS_FREIGABE"
            Case 233
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_GESP ON USERS_GESP.ID = HAB_KOPF_DEF.ID_USERS_GESPERRT"
            Case 245
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_HAB ON USERS_HAB.ID = HAB.ID_USERS "
            Case 246
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_AND_HAB ON USERS_AND_HAB.ID = HAB.ID_USERS_ANDERUNG "
            Case 250, 251 ' Hab_Erfassungsart
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART "
            Case 252 ' Hab_KLST
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST "
            Case 254, 255 ' Hab_Farbe
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_FARBE ON T_FARBE.ID = HAB.ID_T_FARBE "
            Case 256 ' Hab_Polter
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER "
            Case 257, 258 ' Hab_t_Holzart
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART "
            Case 259 ' HAbHolzsorte
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE "
            Case 260, 261 ' HAB_GKL
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_GKL ON T_GKL.ID = HAB.ID_T_GKL "
            Case 262, 263 ' HAB_STKl
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL "
            Case 268, 269 ' HAB T_ME
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ME HAB_T_ME ON HAB_T_ME.ID = HAB.ID_T_ME "
            Case 272, 273 ' HAB T_RINDENKENNZ
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = HAB.ID_T_RINDENKENNZ "
            Case 276, 277 ' HAB Kaufnr 
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN KAUFNR ON KAUFNR.ID = HAB.ID_KAUFNR "
            Case 281, 282 ' HAB T_Quasator 
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_QUASATOR HAB_T_QUASATOR ON HAB_T_QUASATOR.ID = HAB.ID_T_QUASATOR "
            Case 283, 284 ' HAB Auftrag 
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN AUFTRAG_KOPF HAB_AUFTRAG ON HAB_AUFTRAG.ID = HAB.ID_AUFTRAG_KOPF "
            Case 285, 286 ' HAB T_KLRPROJEKT 
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_PROJEKT HAB_T_KLR_PROJEKT ON HAB_T_KLR_PROJEKT.ID = HAB.ID_T_KLR_PROJEKT "
            Case 290, 291 ' HAb T_NA
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_NA HAB_T_NA ON HAB_T_NA.ID = HAB.ID_T_NA "
            Case 292, 293 ' HAb T_Kalamitaet
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KALAMITAET HAB_T_KALAMITAET ON HAB_T_KALAMITAET.ID = HAB.ID_T_KALAMITAET "
            Case 300
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                ' BM_HAB is joined on ID_HAB, so each matching BM_HAB row gives its own result
                ' row. Id 300 is the prerequisite of the BM header join.
                strLeftJoin = " LEFT JOIN BM_HAB  ON BM_HAB.ID_HAB = HAB.ID "
            Case 301, 302, 305, 307, 309, 310, 318, 319, 320, 321, 322, 323, 325
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                ' BM_KOPF comes through BM_HAB. Id 301 is the prerequisite that every BM header
                ' lookup from 303 to 326 calls with.
                strLeftJoin = " LEFT JOIN BM_KOPF  ON BM_KOPF.ID = BM_HAB.ID_BM_KOPF "
            Case 303, 304
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN ACL BM_ACL ON BM_ACL.ID = BM_KOPF.ID_ACL "
            Case 306
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS BM_USERS ON BM_USERS.ID = BM_KOPF.ID_USERS"
            Case 308
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS BM_USERS_AND ON BM_USERS_AND.ID = BM_KOPF.ID_USERS_ANDERUNG"
            Case 311
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                ' Each of the four address roles of the BM header gets its own BM_ alias, so they
                ' can be combined with each other and with the invoice's ADR.
                strLeftJoin = " LEFT JOIN ADR BM_ADR_KU ON BM_ADR_KU.ID = BM_KOPF.ID_ADR_KU"
            Case 312
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR BM_ADR_TRANS ON BM_ADR_TRANS.ID = BM_KOPF.ID_ADR_TRANS"
            Case 313
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR BM_ADR_ANSPP_LIEFER ON BM_ADR_ANSPP_LIEFER.ID = BM_KOPF.ID_ADR_ANSPP_LIEFER"
            Case 314
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR BM_ADR_ANSPP ON BM_ADR_ANSPP.ID = BM_KOPF.ID_ADR_ANSPP"
            Case 315
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN VERTRAG_KOPF BM_VERTRAG_KOPF ON BM_VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF"
            Case 316
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN T_LIEFERART BM_T_LIEFERART ON BM_T_LIEFERART.ID = BM_KOPF.ID_T_LIEFERART"
            Case 317
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN T_HABART BM_T_HABART ON BM_T_HABART.ID = BM_KOPF.ID_T_HABART"
            Case 324
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS BM_USERS_GESPERRT ON BM_USERS_GESPERRT.ID = BM_KOPF.ID_USERS_GESPERRT"
            Case 326
                pStrFrom = GetFrom(pTyp, 301, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS BM_USERS_FREIGABE ON BM_USERS_FREIGABE.ID = BM_KOPF.ID_USERS_FREIGABE"
            Case 338, 339, 340 ' Freie-Spezial 4
                pStrFrom = GetFrom(pTyp, 3, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = RECH_KOPF_FREE.ID_T_RELTABLE4 "
            Case 341, 342, 343
                pStrFrom = GetFrom(pTyp, 3, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = RECH_KOPF_FREE.ID_T_RELTABLE5 "
            Case 350, 351, 352, 353
                ' The MODUL filter sits in the ON clause, so only this module's tasks are joined
                ' while invoices without tasks keep their row. The same condition in a WHERE
                ' clause would drop those invoices.
                strLeftJoin = " LEFT JOIN AUFGABE ON AUFGABE.ID_KOPF = RECH_KOPF.ID AND AUFGABE.MODUL='RECHFA' "
            Case 354 'Aufgabe / Erstelle
                ' Both task user lookups join on AUFGABE's user columns, so they need AUFGABE from
                ' id 350.
                pStrFrom = GetFrom(pTyp, 350, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS AUFGABE_USER_ERSTELER ON AUFGABE_USER_ERSTELER.ID = AUFGABE.ID_USERS "
            Case 355 'Aufgabe / Eleveit
                pStrFrom = GetFrom(pTyp, 350, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS AUFGABE_USER ON AUFGABE_USER.ID = AUFGABE.ID_USERS_AUFGABE "
            Case 400, 401 ' Abschlag
                ' This gives one row per down-payment entry, so invoices repeat. Id 400 is the
                ' prerequisite of the type lookup in 402.
                strLeftJoin = " LEFT JOIN RECH_ABSCHLAG ON RECH_ABSCHLAG.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 402 ' Abschlag_T_ABSCHLAG_TYP
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ABSCHLAG_TYP ON T_ABSCHLAG_TYP.ID = RECH_ABSCHLAG.ID_T_ABSCHLAG_TYP"
            Case 403 ' RECH_MWST
                ' This is aggregated: one MWST row per invoice with the summed tax amount, so
                ' unlike id 404 the invoice rows are not repeated.
                strLeftJoin = " LEFT JOIN (SELECT ID_RECH_KOPF,SUM(PREIS) AS PREIS FROM RECH_MWST GROUP BY ID_RECH_KOPF) MWST ON MWST.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 404 ' RECH_MWST
                ' This is not aggregated: each tax entry gives its own row. The rate table is
                ' joined as RMWST to stay apart from the line-level T_MWST of id 106.
                strLeftJoin = " LEFT JOIN RECH_MWST ON RECH_MWST.ID_RECH_KOPF = RECH_KOPF.ID LEFT JOIN T_MWST RMWST ON RMWST.ID = RECH_MWST.ID_T_MWST"
            Case 136 ' Abschlag an dd Rechnung in Wara
                pStrFrom = GetFrom(pTyp, 114, pStrFrom)
                ' WAZR sums, per invoice, the column expression that C_Gen.GetColumn returns for
                ' id 114. It covers lines that refer to a down-payment line and leaves cancelled
                ' invoices out. The inner FROM comes from C_Gen.GetFrom for id 114 and reuses the
                ' names RECH_KOPF and RECH_WAREN. SQL allows this because a derived table has its
                ' own alias scope.
                strLeftJoin = " LEFT JOIN (SELECT RECH_WAREN.ID_RECH_KOPF," & C_Gen.GetColumn("RECH", 114, True, False) & " AS PREIS FROM " & C_Gen.GetFrom("RECH", 114, "") & " WHERE RECH_KOPF.DATUM_STORNO IS NULL " _
                    & " AND RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL GROUP BY RECH_WAREN.ID_RECH_KOPF) WAZR ON WAZR.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 406 ' Preise der Waren korrigieert um die der AD
                ' WAZ is keyed by the down-payment line. For each RECH_WAREN row, it sums the
                ' id-114 expression over lines that refer to that row, counting only non-cancelled
                ' invoices that are not down-payment invoices themselves. Its ON clause uses the
                ' outer RECH_WAREN.ID, which the call with id 114 brings in through 106 and 100.
                pStrFrom = GetFrom(pTyp, 114, pStrFrom)
                ' WAZ2 adds, per invoice, each line's amount to the amount of the down-payment
                ' line it refers to. Both amounts are computed alike: unit price rounded to 2
                ' places and cast to numeric(14,2), times quantity rounded to 2 places, times 1 -
                ' RABATT/100, rounded again. Example with RABATT NULL: unit price 10.004 and
                ' quantity 3 give 10.00 * 3 = 30.00; with a down-payment line of 5.00 * 2 = 10.00,
                ' the sum is 40.00. The INNER JOIN on AZ keeps only lines that refer to a down
                ' payment.
                strLeftJoin = " LEFT JOIN (SELECT RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG," & C_Gen.GetColumn("RECH", 114, True, False) & " AS PREIS FROM " & C_Gen.GetFrom("RECH", 114, "") _
                    & " WHERE RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.IST_ABSCHLAGSZAHLUNG = 0 AND RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL GROUP BY RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG) WAZ ON WAZ.ID_RECH_WAREN_ABSCHLAGSZAHLUNG = RECH_WAREN.ID" _
                  & " LEFT JOIN (SELECT RECH_WAREN.ID_RECH_KOPF,SUM(ROUND(ROUND(CAST(ROUND(RECH_WAREN.PREIS_EINH,2) as numeric(14,2))*RECH_WAREN.MENGE,2)*(1-ISNULL(RECH_WAREN.RABATT,0)/100),2) + ROUND(ROUND(CAST(ROUND(AZ.PREIS_EINH,2) as numeric(14,2))*AZ.MENGE,2)*(1-ISNULL(AZ.RABATT,0)/100),2)) PREIS FROM RECH_KOPF INNER JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = RECH_KOPF.ID INNER JOIN RECH_WAREN AZ ON AZ.ID = RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG LEFT JOIN T_MWST ON T_MWST.ID = RECH_WAREN.ID_T_MWST WHERE RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.IST_ABSCHLAGSZAHLUNG = 0 GROUP BY RECH_WAREN.ID_RECH_KOPF) WAZ2 ON WAZ2.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 408
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                ' AZRW is the down-payment line that a goods line refers to, and AZ is the invoice
                ' that holds it. Lines without a reference get NULL in both.
                strLeftJoin = " LEFT JOIN RECH_WAREN AZRW ON AZRW.ID = RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG LEFT JOIN RECH_KOPF  AZ   ON AZ.ID   = AZRW.ID_RECH_KOPF"
            Case 445, 446
                ' The _HAB free-field tables read HAB_ZUSATZ, so they start from id 455, which
                ' brings HAB_ZUSATZ and HAB.
                pStrFrom = GetFrom(pTyp, 455, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_HAB ON T_RELTABLE1_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE1"
            Case 447, 448
                pStrFrom = GetFrom(pTyp, 455, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_HAB ON T_RELTABLE2_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE2"
            Case 449, 450
                pStrFrom = GetFrom(pTyp, 455, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_HAB ON T_RELTABLE3_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE3"
            Case 451, 452
                pStrFrom = GetFrom(pTyp, 455, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4_HAB ON T_RELTABLE4_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE4"
            Case 453, 454
                pStrFrom = GetFrom(pTyp, 455, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5_HAB ON T_RELTABLE5_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE5"
            Case 455, 456, 457, 458, 459, 460, 461, 462, 463, 464, 465, 466, 467, 468, 469
                ' HAB_ZUSATZ is keyed by ID_HAB, so it needs HAB from id 239.
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN HAB_ZUSATZ ON HAB_ZUSATZ.ID_HAB = HAB.ID"
            Case 473, 474 '          ' QK Kostenart
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_KOSTENART WAREN_T_KLR_KOSTENART ON WAREN_T_KLR_KOSTENART.ID = RECH_WAREN.ID_T_KLR_KOSTENART"
            Case 475, 476
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR WAREN_ADR_KUNDE ON WAREN_ADR_KUNDE.ID = RECH_WAREN.ID_ADR_KU"
            Case 480, 481, 482, 483, 484, 485, 486, 487, 488, 489, 490, 491, 492 ' Polter Free
                ' POLTER comes from id 256 through HAB, and POLTER_FREE hangs off it. Id 480 in
                ' turn feeds the three _POL free-field tables below.
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                strLeftJoin = " LEFT JOIN POLTER_FREE ON POLTER_FREE.ID_POLTER = POLTER.ID"
            Case 493, 494, 495 ' Polter Free Frei T1
                pStrFrom = GetFrom(pTyp, 480, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_POL ON T_RELTABLE1_POL.ID = POLTER_FREE.ID_T_RELTABLE1 "
            Case 496, 497, 498 ' Polter Free Frei t2
                pStrFrom = GetFrom(pTyp, 480, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_POL ON T_RELTABLE2_POL.ID = POLTER_FREE.ID_T_RELTABLE2 "
            Case 499, 500, 501 ' Polter Free Frei t3
                pStrFrom = GetFrom(pTyp, 480, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_POL ON T_RELTABLE3_POL.ID = POLTER_FREE.ID_T_RELTABLE3 "
            Case 511, 531, 536, 537, 538, 541, 542, 543, 544, 545, 546 ' hab / lieferschein_detail
                ' LIEFERSCHEIN_DETAIL is reached from HAB.ID_LIEFERSCHEIN_DETAIL. Id 511 feeds the
                ' delivery note header join of 512, which most of the LK lookups below use.
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN LIEFERSCHEIN_DETAIL  ON LIEFERSCHEIN_DETAIL.ID = HAB.ID_LIEFERSCHEIN_DETAIL "
            Case 512, 513, 514, 523, 534, 556, 557, 558, 559, 563, 564, 565, 566, 567, 568, 570, 574, 581, 582
                ' Example chain for a delivery note supplier (516): 512, then 511, then 239, then
                ' 200.
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = " LEFT JOIN LIEFERSCHEIN  ON LIEFERSCHEIN.ID = LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN "
            Case 516, 517 ' LK / Lieferant
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_LIEFERANT_LK On ADR_LIEFERANT_LK.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT "
            Case 518 ' LK / Einkaufer
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_EINKAUFER_LK ON ADR_EINKAUFER_LK.ID = LIEFERSCHEIN.ID_ADR_EINKAUFER "
            Case 519, 520 'LK / Transporter
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_TRANSPORTER_LK On ADR_TRANSPORTER_LK.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER "
            Case 521, 522 'LK / Lieferung
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_LIEFERUNG_LK On ADR_LIEFERUNG_LK.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG "
            Case 524 'LK / T_ME
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ME T_ME_LK On T_ME_LK.ID =  LIEFERSCHEIN.ID_T_ME "
            Case 526 ' LFSD / T_HOlzsorten
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = " LEFT JOIN T_HOLZSORTE T_HOLZSORTE_LD On T_HOLZSORTE_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE "
            Case 527 'LFSD / T_Holzart
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = " LEFT JOIN T_HOLZART T_HOLZART_LD On T_HOLZART_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_HOLZART "
            Case 528, 555 'LK / Transportauftrag
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN TRANSPORTAUFTRAG On TRANSPORTAUFTRAG.ID =  LIEFERSCHEIN.ID_TRANSPORTAUFTRAG "
            Case 529 'LK / Vertrag
                ' The contract is read from TRANSPORTAUFTRAG, so this goes through 528, which adds
                ' it, rather than straight to 512.
                pStrFrom = GetFrom(pTyp, 528, pStrFrom)
                strLeftJoin = " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_LK On VERTRAG_KOPF_LK.ID =  TRANSPORTAUFTRAG.ID_VERTRAG_KOPF "
            Case 530 ' LFSD / T_ME
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = "  LEFT JOIN T_ME AS T_ME_LD On T_ME_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_ME "
            Case 532, 533 ' Transportmittel
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = " LEFT JOIN T_TRANSPORTMITTEL T_TRANSPORTMITTEL_LD On T_TRANSPORTMITTEL_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL"
            Case 539, 540 'Auftragnummer
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = " LEFT JOIN AUFTRAG_KOPF AUFTRAG_KOPF_LD On AUFTRAG_KOPF_LD.ID =  LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF"
            Case 547 ' lfd_user
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_LD On USERS_LD.ID =  LIEFERSCHEIN_DETAIL.ID_USERS"
            Case 548 ' lfd_user änderung
                pStrFrom = GetFrom(pTyp, 511, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_AND_LD On USERS_AND_LD.ID =  LIEFERSCHEIN_DETAIL.ID_USERS_ANDERUNG"
            Case 550, 551, 552, 553 ' GeoPosition
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN GEO_POSITION GEO_POSITION_LK  ON GEO_POSITION_LK.ID = LIEFERSCHEIN.ID_GEO_POSITION "
            Case 554
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN BEREITSMELDUNG  ON BEREITSMELDUNG.ID = LIEFERSCHEIN.ID_BEREITSMELDUNG "
            Case 560, 561 'LK / Kunde
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_KUNDE_LK On ADR_KUNDE_LK.ID = LIEFERSCHEIN.ID_ADR_KUNDE "
            Case 562
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ "
            Case 569 ' LK / RM
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = "  LEFT JOIN T_ME AS T_ME_RM_LK On T_ME_RM_LK.ID =  LIEFERSCHEIN.ID_T_ME_RM "
            Case 571, 572 'LK / Status
                ' LIEFERSCHEIN_STATUS is computed over all delivery notes in its own scope. Only
                ' its final ON refers to the outer LIEFERSCHEIN, which id 512 provides.
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                ' Per delivery note, this takes the status with the latest Status_Date.
                ' T_JALVEVIA_STATUS.ID 40 is left out both from the candidates and from the MAX. The
                ' inner joins drop notes without a status, and those get NULL through the outer
                ' LEFT JOIN. Two statuses on the same latest date give two rows.
                strLeftJoin = " LEFT JOIN (  SELECT LIEFERSCHEIN.ID ,LAST_STATUS.DATUM AS STATUS_DATUM, T_JALVEVIA_STATUS.LANG " _
    & " STATUS_GER FROM LIEFERSCHEIN LEFT JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID " _
& "LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE ON JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " _
& "INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 " _
 & " INNER JOIN( SELECT LIEFERSCHEIN.ID ,MAX( JALVEVIA_TRANSPORT_DELIVERY_NOTE.Status_Date ) AS DATUM" _
 & " FROM LIEFERSCHEIN" _
& " LEFT JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID" _
& " LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE ON JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID" _
  & " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_T_JALVEVIA_STATUS" _
  & " AND T_JALVEVIA_STATUS.ID <> 40" _
 & " GROUP BY LIEFERSCHEIN.ID) LAST_STATUS" _
 & " ON LAST_STATUS.ID = LIEFERSCHEIN.ID AND LAST_STATUS.DATUM =" _
& " JALVEVIA_TRANSPORT_DELIVERY_NOTE.Status_Date )  LIEFERSCHEIN_STATUS" _
& " On LIEFERSCHEIN_STATUS.ID = LIEFERSCHEIN.ID"

            Case 573
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_STORNO_LK ON USERS_STORNO_LK.ID = LIEFERSCHEIN.ID_USERS_STORNO"
            Case 575, 576 'LK / ERsteller
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_ERSTELLER_LK ON ADR_ERSTELLER_LK.ID= LIEFERSCHEIN.ID_ADR_ERSTELLER "
            Case 577, 578 'LK / Fahrer
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_FAHRER_LK ON ADR_FAHRER_LK.ID = LIEFERSCHEIN.ID_ADR_FAHRER "
            Case 579, 580 'LK / Frachtzahler
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_FRACHTZAHLER_LK ON ADR_FRACHTZAHLER_LK.ID = LIEFERSCHEIN.ID_ADR_FRACHTZAHLER "
            Case 583
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_LK On USERS_LK.ID =  LIEFERSCHEIN.ID_USERS"
            Case 584
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_AND_LK On USERS_AND_LK.ID =  LIEFERSCHEIN.ID_USERS_ANDERUNG"
            Case 585, 586 'ABhold
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_ABHOLADRESSE_LK On ADR_ABHOLADRESSE_LK.ID = LIEFERSCHEIN.ID_ADR_ABHOLADRESSE "
            Case 590, 591, 592, 593 ' LK/ LKW
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                ' LIEFERSCHEIN_WAREN can have several rows per delivery note, each giving its own
                ' result row. Id 590 is the prerequisite of its unit lookup in 594.
                strLeftJoin = " LEFT JOIN LIEFERSCHEIN_WAREN  On LIEFERSCHEIN_WAREN.ID_LIEFERSCHEIN =  LIEFERSCHEIN.ID"
            Case 594
                pStrFrom = GetFrom(pTyp, 590, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ME LIEFERSCHEIN_WAREN_T_ME On LIEFERSCHEIN_WAREN_T_ME.ID =  LIEFERSCHEIN_WAREN.ID_T_ME"

            Case 610 ' LFS JALVEVIA 
                ' The JALVEVIA record is looked up by the outer LIEFERSCHEIN.ID, so the delivery
                ' note header from 512 must be joined first.
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                ' OUTER APPLY with TOP 1 keeps delivery notes without JALVEVIA data, where JALVEVIA_DATA.ID
                ' is NULL. It picks only the record with the newest Status_Date, so the address
                ' joins below see at most one record per note.
                strLeftJoin = " OUTER APPLY (SELECT TOP 1 JALVEVIA.ID " _
                            & " FROM dbo.JALVEVIA_TRANSPORT_DELIVERY_NOTE JALVEVIA  " _
                            & " LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID " _
                            & " WHERE FF.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID " _
                            & " ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA "


            Case 611 ' LFs JALVEVIA Kunde
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                ' Each role alias filters on its own ID_T_JALVEVIA_ADRESS_TYP in the ON clause, so
                ' several roles can be joined at once without mixing. Several addresses of one
                ' type for one record repeat the row.
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1 "
            Case 612 ' LFs JALVEVIA Einkaufer
                ' Like 611, each id from 612 to 622 first calls with 610, because its ON clause
                ' refers to JALVEVIA_DATA, the alias defined only by that OUTER APPLY. Only the
                ' alias and the ID_T_JALVEVIA_ADRESS_TYP value differ between them.
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2 "
            Case 613 ' LFs JALVEVIA Lieferant
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3 "
            Case 614 ' LFs JALVEVIA Subliefernat
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4 "
            Case 615 ' LFs JALVEVIA Ersteller
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5 "
            Case 616 ' LFs JALVEVIA Transporter
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6 "
            Case 617 ' LFs JALVEVIA Fahrer
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7 "
            Case 618 ' LFs JALVEVIA Abholung
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8 "
            Case 619 ' LFs JALVEVIA Log.Kordinator
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9 "
            Case 620 ' LFs JALVEVIA Ansprechpartner
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10 "
            Case 621 ' LFs JALVEVIA Frachtzahler
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11 "
            Case 622 ' LFs JALVEVIA Lieferung
                pStrFrom = GetFrom(pTyp, 610, pStrFrom)
                strLeftJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12 "

            Case 631, 632, 633, 634, 635, 636, 637, 638, 639, 640, 641, 642, 643, 644, 645, 646, 647, 648, 649, 650 ' Freie Spezial Lieferschein
                ' LIEFERSCHEIN_FREE holds the delivery note free fields. Id 631 is the
                ' prerequisite of the LFS_T_RELTABLE joins that follow.
                pStrFrom = GetFrom(pTyp, 512, pStrFrom)
                strLeftJoin = " LEFT JOIN LIEFERSCHEIN_FREE  ON LIEFERSCHEIN_FREE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID"
            Case 651, 652, 653 'Freie spz Tabelle 1
                pStrFrom = GetFrom(pTyp, 631, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE LFS_T_RELTABLE1 ON LFS_T_RELTABLE1.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE1 "
            Case 654, 655, 656 'Freie spz Tabelle 2
                pStrFrom = GetFrom(pTyp, 631, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE LFS_T_RELTABLE2 ON LFS_T_RELTABLE2.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE2 "
            Case 657, 658, 659 'Freie spz Tabelle 3
                pStrFrom = GetFrom(pTyp, 631, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE LFS_T_RELTABLE3 ON LFS_T_RELTABLE3.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE3 "
            Case 660, 661, 662 'Freie spz Tabelle 4
                pStrFrom = GetFrom(pTyp, 631, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE LFS_T_RELTABLE4 ON LFS_T_RELTABLE4.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE4 "
            Case 663, 664, 665 'Freie spz Tabelle 5
                pStrFrom = GetFrom(pTyp, 631, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE LFS_T_RELTABLE5 ON LFS_T_RELTABLE5.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE5 "
            ' Id 249, the lot header join, is part of this list. It is the prerequisite that every
            ' lot lookup from 701 to 740 calls with.
            Case 249, 704, 705, 718, 723, 725, 728, 729, 730, 741, 742, 743, 744, 745, 746, 747, 748, 749, 750, 751, 752, 753, 754, 755, 761, 762, 763, 764, 765
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                strLeftJoin = " LEFT JOIN HAB_LOS_KOPF  ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF"
            Case 701 ' Los / Lieferant
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN ADR ADR_LOS ON HAB_LOS_KOPF.ID_ADR_WB = ADR_LOS.ID"
            Case 702 ' Los / User
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_LOS ON USERS_LOS.ID = HAB_LOS_KOPF.ID_USERS "
            Case 703 '  Los / User änderung
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_AND_LOS ON USERS_AND_LOS.ID = HAB_LOS_KOPF.ID_USERS_ANDERUNG "
            Case 706, 707 '  Los / t_Zugangsart
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                ' The _LOS aliases repeat the HAB_KOPF_DEF lookups of ids 215 to 223 for the lot
                ' header. Distinct names let both sets appear in one FROM.
                strLeftJoin = " LEFT JOIN T_ZUGANGSART T_ZUGANGSART_LOS ON T_ZUGANGSART_LOS.ID = HAB_LOS_KOPF.ID_T_ZUGANGSART"
            Case 708, 709 '  Los / T_Lieferartl
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_VK_LOS  ON T_LIEFERART_VK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_VK"
            Case 710, 711 '  Los / T_Lieferart
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_EK_LOS ON T_LIEFERART_EK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_EK"
            Case 712, 713 '  Los / T_Einschlagsart
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_EINSCHLAGSART  T_EINSCHLAGSART_LOS ON T_EINSCHLAGSART_LOS.ID = HAB_LOS_KOPF.ID_T_EINSCHLAGSART"
            Case 714, 715 '  Los / T_Rueckart
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RUECKEART T_RUECKEART_LOS ON T_RUECKEART_LOS.ID = HAB_LOS_KOPF.ID_T_RUECKEART"
            Case 716, 717 ' Los / T_Ableiferart
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ABFUHR T_ABFUHR_LOS ON T_ABFUHR_LOS.ID = HAB_LOS_KOPF.ID_T_ABFUHR"
            Case 719, 720 '  Los / T_Projekt
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_PROJEKT T_PROJEKT_LOS  ON T_PROJEKT_LOS.ID  = HAB_LOS_KOPF.ID_T_PROJEKT"
            Case 721, 722, 727 '  Los / T_Objekt
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_OBJEKT T_OBJEKT_LOS ON T_OBJEKT_LOS.ID = HAB_LOS_KOPF.ID_T_OBJEKT"
            Case 724 ' Los / USer_freig
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_FREIG_LOS ON USERS_FREIG_LOS.ID = HAB_LOS_KOPF.ID_USERS_FREIGABE "
            Case 726 ' Los / User_gesp
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS USERS_GESP_LOS ON USERS_GESP_LOS.ID = HAB_LOS_KOPF.ID_USERS_GESPERRT "
            Case 731, 732, 756 '  Los / T_reltable 1
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_LOS ON T_RELTABLE1_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE1 "
            Case 733, 734, 757 '  Los / T_reltable 2
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_LOS ON T_RELTABLE2_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE2 "
            Case 735, 736, 758 '  Los / T_reltable 3
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_LOS ON T_RELTABLE3_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE3 "
            Case 737, 738, 759 '  Los / T_reltable 4
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4_LOS ON T_RELTABLE4_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE4 "
            Case 739, 740, 760 '  Los / T_reltable 5
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5_LOS ON T_RELTABLE5_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE5 "
            Case 766, 767 ' Rech_Waren / T_klrTaetigkeit
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = RECH_WAREN.ID_T_KLR_TAETIGKEIT"
            Case 800, 801, 802, 805, 807, 810, 811, 814, 817, 818, 819
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                ' CIM_KOPF comes from HAB.ID_CIM_KOPF. Id 800 is the root of the CIM lookups, the
                ' CIM free fields and, through 835, the waybill joins.
                strLeftJoin = " LEFT JOIN CIM_KOPF  ON CIM_KOPF.ID = HAB.ID_CIM_KOPF "
            Case 803, 804
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN ACL CIM_ACL  ON CIM_ACL.ID = CIM_KOPF.ID_ACL "
            Case 806
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS CIM_USERS ON CIM_USERS.ID = CIM_KOPF.ID_USERS "
            Case 808
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN USERS CIM_USERS_AND ON CIM_USERS_AND.ID = CIM_KOPF.ID_USERS_ANDERUNG "
            Case 809
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN ACL CIM_ACL_ORG  ON CIM_ACL_ORG.ID = CIM_KOPF.ID_ACL_ORG "
            Case 812, 813
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN T_TRANSPORTMITTEL CIM_T_TRANSPORTMITTEL ON CIM_T_TRANSPORTMITTEL.ID = CIM_KOPF.ID_T_TRANSPORTMITTEL "
            Case 815
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN BEREITSMELDUNG CIM_BEREITSMELDUNG ON CIM_BEREITSMELDUNG.ID = CIM_KOPF.ID_BEREITSMELDUNG "
            Case 816
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN ANNAHMESCHEIN CIM_ANNAHMESCHEIN ON CIM_ANNAHMESCHEIN.ID = CIM_KOPF.ID_ANNAHMESCHEIN "
            Case 820
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strLeftJoin = " LEFT JOIN VERTRAG_KOPF CIM_VERTRAG_KOPF ON CIM_VERTRAG_KOPF.ID = CIM_KOPF.ID_VERTRAG_KOPF "
            Case 835
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                ' CIM_STATUS_LAST keeps, per CIM_KOPF, only the status with the highest ID, chosen
                ' by a correlated subquery in the ON clause. The highest ID, not a date, decides
                ' which status counts. Headers without a status get NULL.
                strLeftJoin = " LEFT JOIN CIM_STATUS CIM_STATUS_LAST ON CIM_STATUS_LAST.ID_CIM_KOPF = CIM_KOPF.ID " _
                    & " AND CIM_STATUS_LAST.ID = (SELECT MAX(CIM_STATUS.ID) " _
                    & " FROM CIM_STATUS " _
                    & " WHERE CIM_STATUS.ID_CIM_KOPF = CIM_KOPF.ID) "
            Case 840, 841, 842, 843, 844, 845, 846, 847, 848, 849, 850, 851, 852, 853, 854 ' Frei Spzeziall
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                ' CIM_KOPF_FREE holds the CIM free fields. Id 840 is the prerequisite of the
                ' CIM_T_RELTABLE joins 1 to 5 below.
                strLeftJoin = " LEFT JOIN  CIM_KOPF_FREE ON CIM_KOPF_FREE.ID_CIM_KOPF = CIM_KOPF.ID "
            Case 856, 857, 858 ' Freie Spezial 1
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE1 ON CIM_T_RELTABLE1.ID = CIM_KOPF_FREE.ID_T_RELTABLE1 "
            Case 859, 860, 861 ' Freie Spezial 2
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE2 ON CIM_T_RELTABLE2.ID = CIM_KOPF_FREE.ID_T_RELTABLE2 "
            Case 862, 863, 864 ' Freie Spezial 3 
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE3 ON CIM_T_RELTABLE3.ID = CIM_KOPF_FREE.ID_T_RELTABLE3 "
            Case 865, 866, 867 ' Freie Spezial 4
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE4 ON CIM_T_RELTABLE4.ID = CIM_KOPF_FREE.ID_T_RELTABLE4 "
            Case 868, 869, 870 ' Freie Spezial 5
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE5 ON CIM_T_RELTABLE5.ID = CIM_KOPF_FREE.ID_T_RELTABLE5 "
            Case 891, 892 ' Versandbahnhofs LAnd
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                ' This second prerequisite brings FB_versandbhf through 903, 900, 835 and 800,
                ' because the station lookup below filters on FB_versandbhf.bhfnr. The call
                ' receives the text from the first call, which already holds the CIM_KOPF join.
                pStrFrom = GetFrom(pTyp, 903, pStrFrom)
                ' An aggregate without GROUP BY always gives exactly one row: here the smallest
                ' CIM_EVU_DETAIL ID for the CIM header, or NULL. This OUTER APPLY therefore
                ' neither removes nor repeats rows.
                strLeftJoin = " outer apply (select MIN(CED_MIN.ID) AS ID" _
                           & " FROM CIM_EVU_DETAIL CED_MIN" _
                           & " INNER JOIN CIM_EVU ON CIM_EVU.ID = CED_MIN.ID_CIM_EVU" _
                           & " WHERE CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID) CED_MIN "
                ' T_BAHN_STATION_VERSAND picks the station whose NUMMER equals the waybill's
                ' dispatch station number and that a CIM_EVU_DETAIL of this CIM header also uses.
                ' OUTER APPLY keeps rows without such a station, with a NULL ID. Each matching
                ' detail row gives one result row.
                strLeftJoin = strLeftJoin & " outer apply (select TBS.ID from T_BAHN_STATION TBS" _
                            & " left join CIM_EVU CE on CE.ID_CIM_KOPF = CIM_KOPF.ID" _
                            & " left join CIM_EVU_DETAIL CED on CED.ID_CIM_EVU = CE.ID" _
                            & " WHERE TBS.NUMMER = FB_versandbhf.bhfnr" _
                            & " AND TBS.ID = CED.ID_T_BAHN_STATION) T_BAHN_STATION_VERSAND "

                ' CIM_T_BAHN_STATION is the station row found above, under the alias that ids 893
                ' and 904 join their nation table on.
                strLeftJoin = strLeftJoin & " LEFT JOIN T_BAHN_STATION CIM_T_BAHN_STATION On CIM_T_BAHN_STATION.ID = T_BAHN_STATION_VERSAND.ID "
            Case 900, 901 ' Frachtbrief
                ' The waybill is found through the latest CIM status from id 835, so its ON clause
                ' can read CIM_STATUS_LAST.ID_FB_FRACHTBRIEFE.
                pStrFrom = GetFrom(pTyp, 835, pStrFrom)
                strLeftJoin = " LEFT JOIN FB_frachtbriefe On FB_frachtbriefe.ID = CIM_STATUS_LAST.ID_FB_FRACHTBRIEFE "
            Case 902 ' FB_Empfang
                pStrFrom = GetFrom(pTyp, 900, pStrFrom)
                strLeftJoin = " LEFT JOIN FB_empfangsbhf On FB_empfangsbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID "
            Case 903
                pStrFrom = GetFrom(pTyp, 900, pStrFrom)
                strLeftJoin = " LEFT JOIN FB_versandbhf On FB_versandbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID "
            Case 893, 904
                ' This needs CIM_T_BAHN_STATION, which only the branch for id 891 defines.
                pStrFrom = GetFrom(pTyp, 891, pStrFrom)
                strLeftJoin = " LEFT JOIN T_NATIONEN FB_versandbhf_T_BAHN_NATIONEN  On FB_versandbhf_T_BAHN_NATIONEN.ID = CIM_T_BAHN_STATION.ID_T_NATIONEN"
            Case 906, 907, 908 ' Freies spz Tabelle
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                ' WAREN_RELTABLE1 to 3 read the free-table slots on the invoice line itself, which
                ' is why they need only id 100.
                strLeftJoin = " LEFT JOIN T_RELTABLE WAREN_RELTABLE1 ON WAREN_RELTABLE1.ID = RECH_WAREN.ID_T_RELTABLE1"
            Case 909, 910, 911 ' Freies spz Tabelle
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE WAREN_RELTABLE2 ON WAREN_RELTABLE2.ID = RECH_WAREN.ID_T_RELTABLE2"
            Case 912, 913, 914 ' Freies spz Tabelle
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strLeftJoin = " LEFT JOIN T_RELTABLE WAREN_RELTABLE3 ON WAREN_RELTABLE3.ID = RECH_WAREN.ID_T_RELTABLE3"
            Case 915, 916, 917
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                ' T_GEMEINDE is keyed off POLTER from id 256. Id 915 feeds the federal state join
                ' of 918.
                strLeftJoin = " LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = POLTER.ID_T_GEMEINDE"
            Case 918, 919
                pStrFrom = GetFrom(pTyp, 915, pStrFrom)
                strLeftJoin = " LEFT JOIN T_BUNDESLAND T_GEMEINDE_BUNDESLAND ON T_GEMEINDE_BUNDESLAND.ID = T_GEMEINDE.ID_T_BUNDESLAND "
            Case 920, 921 ' RechKLR Auftrag
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                ' These lookups carry the KLR_ prefix so they can sit next to the line-level joins
                ' of the same tables, such as AUFTRAG_KOPF from 115 or T_KLR_PROJEKT from 118.
                strLeftJoin = " LEFT JOIN AUFTRAG_KOPF KLR_AUFTRAG_KOPF ON KLR_AUFTRAG_KOPF.ID = RECH_KLR.ID_AUFTRAG_KOPF"
            Case 922, 923 ' RechKLR Maschinenbuch
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN MASCHINENBUCH KLR_MASCHINENBUCH ON KLR_MASCHINENBUCH.ID = RECH_KLR.ID_MASCHINENBUCH"
            Case 924, 925, 926, 929, 944
                ' RECH_KLR can have several rows per invoice, each giving its own result row. Id
                ' 924 is the prerequisite for every KLR_ lookup above and below.
                strLeftJoin = " LEFT JOIN RECH_KLR ON RECH_KLR.ID_RECH_KOPF = RECH_KOPF.ID"
            Case 927, 928 ' RECH_KLR / T_ME
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_ME KLR_T_ME ON KLR_T_ME.ID = RECH_KLR.ID_T_ME"
            Case 930, 931 ' RECH_KLR / kostentraeger
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_KOSTENTRAEGER KLR_T_KLR_KOSTENTRAEGER ON KLR_T_KLR_KOSTENTRAEGER.ID = RECH_KLR.ID_T_KLR_KOSTENTRAEGER"
            Case 932, 933 ' KLR / T_Klr_taetikeit
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_TAETIGKEIT KLR_T_KLR_TAETIGKEIT ON KLR_T_KLR_TAETIGKEIT.ID = RECH_KLR.ID_T_KLR_TAETIGKEIT"
            Case 934, 935 ' KLR/ T_Kostenart
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_KOSTENART KLR_T_KLR_KOSTENART ON KLR_T_KLR_KOSTENART.ID = RECH_KLR.ID_T_KLR_KOSTENART"
            Case 936, 937 ' KLR / T_Erlosart
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_ERLOSART KLR_T_KLR_ERLOSART ON KLR_T_KLR_ERLOSART.ID = RECH_KLR.ID_T_KLR_ERLOSART"
            Case 938, 939 ' KLR / T_KLRPrj
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_PROJEKT KLR_T_KLR_PROJEKT ON KLR_T_KLR_PROJEKT.ID = RECH_KLR.ID_T_KLR_PROJEKT"
            Case 940, 941 ' KLR / T_KLR_Erlösgruppe
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_ERLOESGRUPPE KLR_T_KLR_ERLOESGRUPPE ON KLR_T_KLR_ERLOESGRUPPE.ID = RECH_KLR.ID_T_KLR_ERLOESGRUPPE"
            Case 942, 943 ' KLR / T_KLR_Betriebssnr
                pStrFrom = GetFrom(pTyp, 924, pStrFrom)
                strLeftJoin = " LEFT JOIN T_KLR_BETRIEBSNR KLR_T_KLR_BETRIEBSNR ON KLR_T_KLR_BETRIEBSNR.ID = RECH_KLR.ID_T_KLR_BETRIEBSNR"
            ' The ids listed without a body add no join: strLeftJoin stays empty, so the result is
            ' pStrFrom or the root table. Listing them keeps them out of Case Else and its list
            ' lookups.
            Case 1 '           ' nettopreis (in Entwicklung)
            Case 2 '           ' Brutto_preis 
            Case 7 '           ' R_Zahlung1(kommt von der Formel Zahlungsterm)
            Case 9 '           ' R_Zahlung2(kommt von der Formel Zahlungsterm)
            Case 10 '           Gesamt_Falz_Tragzeit
            Case 12 '           Gesamt_Festmass_der_Retourware 
            Case 14 '           Gesamt_Netto_Wertder_Beigabe
            Case 15 '           aktuelles Formular
            Case 16 '           subdokumente
            Case 17 '           Doc_Header(kommt von der alte applib)
            Case 18 '           Doc_Footer(kommt von der alte applib)
            Case 19 '           InrechHolzImEinkaufUndVerkauf 
            Case 23 '           rab_in_Formel 
            Case 24 '           Sperrung_Rabatt_(verk) 
            Case 25 '           Sperrung_Rabatt_(ek)
            Case 27 'Barcode_(einfugen) nicht implementiert 
            Case 28 'aktulle Formular
            Case 42 ' R_Zahlung3(Umgewandelte feld) nicht implementiert 
            Case 43 'R_Zahlung4(Umgewandelte feld) nicht implementiert 
            Case 67 '           ZlgZD1P nicht implementiert  Entfernt
            Case 68 '           ZlgZD2P nicht implementiert Entfernt
            Case 70 'nstat   Tagen Nettostat_(Tagen) nicht implementiert 
            Case 71 ' Computer   Kann im RTF verwenden Computer 
            Case 405 ' RZAId nicht implementiert 
            Case 407 ' ok (wird nur für korrektur_abschlag)

            Case Else
                ' Dynamic columns. The three tests run in this order, so an id that passes the
                ' first is never tested against the later thresholds. Each list is loaded only
                ' while it is empty. An id without a matching entry adds nothing and returns
                ' pStrFrom as it was.
                If pId >= alHabVertrag_ColumnID Then ' Hab_verträge
                    If AlHabVertrag.Count = 0 Then LoadAlHab_VermVertrag()
                    For x As Integer = 0 To AlHabVertrag.Count - 1
                        ' Exit For means only the first entry with this ColId is used. The HAB
                        ' join of id 239 goes in first. The entry's RelationId follows as a
                        ' further prerequisite when it is not 0, and its own SqlJoinTable text
                        ' comes last.
                        If AlHabVertrag(x).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                            If AlHabVertrag(x).RelationId <> 0 Then pStrFrom = GetFrom(pTyp, AlHabVertrag(x).RelationId, pStrFrom)
                            strLeftJoin = strLeftJoin & AlHabVertrag(x).SqlJoinTable
                            Exit For
                        End If
                    Next

                ElseIf pId >= 499999 Then ' Rechnung
                    ' Same scheme for the invoice list: each entry also gets the HAB join of id
                    ' 239 before its optional RelationId and its own join text.
                    If AlRech.Count = 0 Then LoadalRech(False, "")
                    For x As Integer = 0 To AlRech.Count - 1
                        If AlRech(x).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                            If AlRech(x).RelationId <> 0 Then pStrFrom = GetFrom(pTyp, AlRech(x).RelationId, pStrFrom)
                            strLeftJoin = strLeftJoin & AlRech(x).SqlJoinTable
                            Exit For
                        End If
                    Next

                ElseIf pId >= alHAB_ColumnID Then ' Hab
                    ' Loaded on first use like the other two lists. Unlike them, this loop does
                    ' not stop at the first match.
                    If AlHAB.Count = 0 Then LoadAlHab()
                    For x As Integer = 0 To AlHAB.Count - 1
                        If AlHAB(x).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                            ' SqlAddTable is a shared prerequisite. It is placed before
                            ' SqlJoinTable only when neither pStrFrom nor the joins built so far
                            ' already contain it. This
                            ' loop has no Exit For, so later entries with the same ColId are still
                            ' processed.
                            If InStr(pStrFrom & strLeftJoin, AlHAB(x).SqlAddTable) = 0 Then
                                strLeftJoin = strLeftJoin & AlHAB(x).SqlAddTable
                            End If
                            strLeftJoin = strLeftJoin & AlHAB(x).SqlJoinTable
                        End If
                    Next
                End If

        End Select
        ' Without a prerequisite call, the text so far may be empty, and the root table then
        ' starts the FROM text. Example: id 6 with empty input gives 'RECH_KOPF LEFT JOIN USERS ON
        ' USERS.ID = RECH_KOPF.ID_USERS'.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        If bln_ID_RECH_KOPF_ISNotNull Then Return " FROM " & pStrFrom & IIf(InStr(pStrFrom, strLeftJoin) = 0, strLeftJoin, "")
        ' The join is appended only when its exact text is not already in pStrFrom, so passing the
        ' result for id 4 back in with id 5 returns it unchanged. An empty strLeftJoin adds
        ' nothing either way. This path returns the text without a leading FROM keyword.
        Return pStrFrom & IIf(InStr(pStrFrom, strLeftJoin) = 0, strLeftJoin, "")
    End Function
#End Region

End Class
End Namespace
