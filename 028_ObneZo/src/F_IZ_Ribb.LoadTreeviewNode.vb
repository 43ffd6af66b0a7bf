' Fills in the children of a node in the tlIZ tree. It builds a SQL FROM and WHERE pair, groups on
' the column chosen for the node's level, and appends one child for each grouped value. A starting
' node, whose Tag has no Separator, gets its base query from MainFromWhere and KonvToSQL. A deeper
' node reads the pair back from its own Tag, where its parent stored FROM, Separator, WHERE and
' the condition for that child's value. When SelFieldID is set, a Select Case on TypIZ adds
' filters tied to the record UpdFieldValue; several cases first collect the matching IDs in the
' temporary table #IZ_ID and then replace FROM and WHERE with a join to it. The column index for
' each level comes from the ';'-separated tlIZ.Tag, and readable labels for a starting node's
' filters are shown in bsiWhere.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports WfpAI
Imports ObraBex
Imports ValvaLia
Imports LanviVo
Imports LanviVo.C_Optionen
Imports CalbeTra
Imports CalbeTra.c_format
Imports JalviVia
Imports DorlaVex
Imports ObneZo.C_Constant
Imports WfpNGgen.C_Gen
Imports WfpNGgen.C_Sel
Imports WfpNGgen.C_Selection

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Besides appending children under nd, this can clear and refill #IZ_ID and rewrite the
    ''' bsiWhere caption. TypIZ, SelFieldID, UpdFieldValue and tlIZ.Tag are read again every time a
    ''' child is expanded, so the children's stored Tags and these values must still fit together at
    ''' that point.
    ''' </summary>
    Private Sub LoadTreeviewNode(ByVal nd As TreeListNode)

        Dim arCond() As String
        Dim intIndex As Integer
        Dim strColName As String
        Dim strValue As String
        Dim strCaption As String
        Dim strFormat As String
        Dim strWhere As String
        Dim strFrom As String
        Dim strGroupBy As String
        Dim strSelect As String
        ' arr is reused for the header lookups of several cases and then for the final grouping
        ' query.
        Dim arr As System.Data.DataTable
        Dim intCount As Integer
        Dim objTHA As TreeListNode
        Dim blnStandard As Boolean
        ' Collects readable descriptions of the filters added for a starting node; at the end they
        ' are joined into the bsiWhere caption.
        Dim arWhere As ArrayList

        ' tlIZ.Tag holds one column index per tree level. For a Tag of '3;7;12', the children of a
        ' level-0 node are grouped by index 3, those of a level-1 node by 7, and those of a
        ' level-2 node by 12.
        arCond = Split(CType(tlIZ.Tag(), String), ";")
        strFrom = ""
        strWhere = ""
        blnStandard = False
        arWhere = New ArrayList

        ' InStr returns 0 when the Tag has no Separator. This marks a starting node with no stored
        ' FROM/WHERE, so the base query is built here, and blnStandard records the case for the
        ' labels and Lieferart filters further down.
        If InStr(nd.Tag, Separator) = 0 Then

            ' so erkennen wir, daß bei diesem Ast eine Ergänzung der Auswahl nötig ist
            blnStandard = True

            ' Ergänzende Merkmale aufbauen (Sprache, Mandant, Vorgemerkt, gesperrt und gelöscht)
            MainFromWhere(TypIZ, strFrom, strWhere, C_SharedData.ID_ACL)

            If blnStandard Then
                ' The label names the ACL row C_SharedData.ID_ACL by its KURZ value; Rows(0)
                ' expects that ID to exist in ACL.
                arWhere.Add(ColString("6") & " ist '" & C_Data.Table("SELECT KURZ FROM ACL WHERE ID = " &
                                                           C_SharedData.ID_ACL).Rows(0)(0).ToString & "'")
            End If

            ' Allgemeine Selektion (aus dem Selektionsbaum) anpassen
            If IsNumeric(bsiModel_Selektion.Name) AndAlso CDbl(bsiModel_Selektion.Name) <> 0 Then

                ' Die Konversion nach SQL aufrufen
                KonvToSQL(bsiModel_Selektion.Tag, TypIZ, strFrom, strWhere)
            End If
            'ENDE Ergänzende Merkmale aufbauen

        Else

            ' The parent wrote this Tag as FROM, Separator, WHERE. For a Tag 'F' & Separator &
            ' 'W', InStr finds the Separator at position p, Mid(tag, 1, p - 1) gives 'F', and the
            ' next line, starting at p + Len(Separator), gives 'W'.
            strFrom = Mid(CType(nd.Tag, String), 1, InStr(CType(nd.Tag, String), Separator) - 1)
            strWhere = Mid(CType(nd.Tag, String), InStr(CType(nd.Tag, String), Separator) + Len(Separator))

        End If

        ' The record-specific filters below run only when SelFieldID is set; the same value is
        ' also passed to GetFrom as an index. Most cases read the header row whose ID is
        ' UpdFieldValue.
        If SelFieldID Then

            Select Case TypIZ

                Case "KVIZ"

                    ' Drops contracts already linked to contract UpdFieldValue through
                    ' VERTRAG_KOPF_KV. It also keeps only categories that #Incoterm maps from that
                    ' contract's Lieferart with NOT_VISIBLE = 0. #Incoterm must already exist in
                    ' the session.
                    strWhere = strWhere & If(strWhere = "", "", " AND ") & "VERTRAG_KOPF.ID NOT IN (SELECT ID_VERTRAG_KOPF" &
                               " FROM VERTRAG_KOPF_KV" &
                               " WHERE ID_VERTRAG_KOPF_KV = " & UpdFieldValue & ")" &
                               " AND VERTRAG_KOPF.ID_T_KAT_ADRESS IN (" &
                               "SELECT #Incoterm.ID_T_KAT_ADRESS" &
                               " FROM VERTRAG_KOPF" &
                               " INNER JOIN #Incoterm ON #Incoterm.ID_T_LIEFERART = VERTRAG_KOPF.ID_T_LIEFERART AND #Incoterm.NOT_VISIBLE = 0" &
                               " WHERE VERTRAG_KOPF.ID = " & UpdFieldValue & ")"

                Case "ABRECHNUNG"

                    strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                    ' Only a starting node builds the ID list. Deeper nodes take FROM and WHERE
                    ' from their Tags, which already join #IZ_ID.
                    If InStr(nd.Tag, Separator) = 0 Then

                        strSelect = "SELECT RECH_HOLZ_HAB.ID_HAB FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                    " WHERE RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.ID_T_KAT_ADRESS = " & UpdFieldValue
                        ' The left join brings in the HAB IDs that are already on non-cancelled
                        ' invoices of category UpdFieldValue; together with the IS NULL test below
                        ' it keeps only wood rows not yet billed in that category.
                        strFrom = strFrom & " LEFT JOIN (" & strSelect & ") AA ON AA.ID_HAB = HAB.ID"
                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "AA.ID_HAB IS NULL"

                        ' If the category has no IST_LEER_HABART = 1 flag, an INNER JOIN requires
                        ' a HAB_KOPF_KAT_ADRESS_HABART entry for the row's Habart. Otherwise a
                        ' LEFT JOIN is used, and a head passes either with no entry for the
                        ' category or with one matching the Habart.
                        If C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE IST_LEER_HABART = 1 AND ID = " & UpdFieldValue).Rows.Count = 0 Then
                            strFrom = strFrom & " INNER JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = " & UpdFieldValue
                        Else
                            strFrom = strFrom & " LEFT JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = " & UpdFieldValue
                            ' The fixed ' AND ' always follows text here, because the AA.ID_HAB IS
                            ' NULL test was appended just before.
                            strWhere = strWhere & " AND HAB.ID IS NOT NULL AND (HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART IS NULL OR HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART)"
                        End If

                        ' TMP TABELLE ERSTELLEN
                        C_Data.ExecuteSQL("DELETE FROM #IZ_ID")
                        ' GROUP BY puts each HAB ID into #IZ_ID only once, even when the joins
                        ' repeat a row. The table was emptied first so that IDs from an earlier
                        ' load do not stay.
                        C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) SELECT HAB.ID FROM " & strFrom & " WHERE " & strWhere & " GROUP BY HAB.ID")
                        ' The query is rebuilt from an empty base so the children only join
                        ' #IZ_ID. Their Tags therefore rely on #IZ_ID keeping these IDs; a later
                        ' starting-node load that empties and refills it changes what they return.
                        strFrom = GetFrom(TypGen(TypIZ), SelFieldID, "")
                        strFrom = strFrom & " INNER JOIN #IZ_ID ON #IZ_ID.ID = HAB.ID LEFT JOIN #AUTOMAT_ABRECH IZSELECTED ON IZSELECTED.ID = HAB.ID"
                        ' HAB rows listed in #AUTOMAT_ABRECH are removed through the left join and
                        ' this IS NULL test.
                        strWhere = "IZSELECTED.ID IS NULL"

                        ' TMP TABELLE ERSTELLEN ENDE
                    End If

                Case "ANDERUNG_HDS"

                    ' The Then branch is empty, so the extra joins and conditions are added only
                    ' when the node is at level 0.
                    If nd.Level <> 0 Then
                    Else

                        ' Von vorne herein nur Holzartenzeilen anzeigen
                        strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                        'kein HAB Ast direkt selektiert, nur Holzartenzeilen selektieren
                        strFrom = GetFrom(TypGen(TypIZ), 2, strFrom)

                        ' Unless SpecialAnderung is set, HAB is joined to invoice lines under the
                        ' alias HIZRECH_HOLZ_HAB so the WHERE can drop rows that are on any
                        ' invoice. With SpecialAnderung set, both the join and its test are left
                        ' out.
                        strFrom = strFrom & If(SpecialAnderung, "", " LEFT JOIN RECH_HOLZ_HAB HIZRECH_HOLZ_HAB ON HIZRECH_HOLZ_HAB.ID_HAB = HAB.ID")

                        ' Keine 'Holz gesperrt'-Fehler
                        ' 'Holz bereits weitergeleitet'-Fehler
                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "HAB.ID NOT IN (SELECT ID FROM #tmp_Ander)" &
                               " AND HAB_KOPF_DEF.DATUM_GESPERRT Is NULL" & If(SpecialAnderung, "", " And HIZRECH_HOLZ_HAB.ID Is NULL")

                    End If

                Case "ANDERUNG_STEH"

                    ' Same level-0 rule as ANDERUNG_HDS; here the #tmp_Ander IDs are compared with
                    ' STEH_PROTOKOLL_KOPF.ID.
                    If nd.Level <> 0 Then
                    Else

                        ' Von vorne herein nur Holzartenzeilen anzeigen
                        strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                        ' Keine 'bereits weitergeleitet'-Fehler
                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "STEH_PROTOKOLL_KOPF.ID NOT IN (SELECT ID FROM #tmp_Ander)"

                    End If

                Case "ANDERUNG2_STEH"

                    ' Same as ANDERUNG_STEH, except that the #tmp_Ander IDs are compared with the
                    ' line ID STEH_PROTOKOLL.ID instead of the header ID.
                    If nd.Level <> 0 Then
                    Else

                        ' Von vorne herein nur Holzartenzeilen anzeigen
                        strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                        ' Keine 'bereits weitergeleitet'-Fehler
                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "STEH_PROTOKOLL.ID NOT IN (SELECT ID FROM #tmp_Ander)"

                    End If

                ' The RK_LFS join writes '=0' & UpdFieldValue, so an ID of 42 becomes 042, which
                ' SQL reads as 42. The conditions keep billable delivery lines that are not yet
                ' linked to an invoice line. The line's address must be empty or equal to the
                ' invoice customer; ISNULL lets any address pass when the invoice has no customer.
                ' The line's category must be empty or equal to the invoice's.
                Case "LFS_RECH_WAREN"

                    ' Von vorne herein nur Warenzeilen anzeigen
                    strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                    ' RECH_WAREN an passende Lieferschein Zeile anbinden
                    ' The join is added only when building from a starting node. Deeper nodes
                    ' already carry it in their stored FROM.
                    If InStr(nd.Tag, Separator) = 0 Then strFrom = strFrom & " LEFT JOIN RECH_KOPF RK_LFS on RK_LFS.ID =0" & UpdFieldValue

                    ' Den Rest übernehmen wir von der UMS_LFS Bindung
                    strWhere = strWhere & If(strWhere = "", "", " AND ") & " LIEFERSCHEIN_WAREN.ID IS NOT NULL AND LIEFERSCHEIN_WAREN.ID_RECH_WAREN IS NULL" &
                            " AND ISNULL(LIEFERSCHEIN_WAREN.VERRECHENBAR,0) = 1 " &
                            " AND (LIEFERSCHEIN_WAREN.ID_ADR IS NULL OR LIEFERSCHEIN_WAREN.ID_ADR = ISNULL(RK_LFS.ID_ADR_KU,LIEFERSCHEIN_WAREN.ID_ADR) ) " &
                            " AND (LIEFERSCHEIN_WAREN.ID_T_KAT_ADRESS IS NULL OR LIEFERSCHEIN_WAREN.ID_T_KAT_ADRESS = RK_LFS.ID_T_KAT_ADRESS ) "

                Case "BM_HDS"

                    strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                    ' InStr gives 0 for a starting node, which VB treats as False, so the filters
                    ' in the Else branch run only for starting nodes.
                    If InStr(nd.Tag, Separator) Then
                    Else

                        ' Left-joins every HAB ID found in any BM_HAB row, not only in batch
                        ' UpdFieldValue. With the IS NULL test below, wood already in a BM is
                        ' hidden.
                        strFrom = strFrom & " LEFT JOIN (SELECT BM_HAB.ID_HAB" &
                                " FROM BM_KOPF " &
                                " INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID) BM_TMP ON BM_TMP.ID_HAB = HAB.ID"

                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "BM_TMP.ID_HAB IS NULL"

                        ' When the setting BEREITS_VERRECHNETES_HOLZ is 0, wood that is already on
                        ' a non-cancelled invoice is hidden as well.
                        If GetNumber("BEREITS_VERRECHNETES_HOLZ") = 0 Then

                            ' Subquery A picks the lowest ID among the categories flagged
                            ' IST_AUSGANGSRECHNUNG, so only invoices of that single category count
                            ' here.
                            strFrom = strFrom & " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                    " FROM (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A" &
                                    " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL" &
                                    " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID) RECH_HOLZ_TMP ON RECH_HOLZ_TMP.ID_HAB = HAB.ID"

                            strWhere = strWhere & If(strWhere = "", "", " AND ") & "RECH_HOLZ_TMP.ID_HAB IS NULL"

                        End If

                        'Lieferart Kopfdaten ermitteln
                        arr = C_Data.Table("SELECT BM_KOPF.ID_ADR_KU,A.ID_T_KAT_ADRESS,BM_KOPF.ID_VERTRAG_KOPF,ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) AS T_KAT_ADRESSLANG" &
                                    ",ADR.KURZBEZEICHNUNG,VERTRAG_KOPF.NUMMER AS VERTRAG_KOPFNUMMER,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ) AS BEZEICHNUNG_VERTRAG" &
                                    ",BM_KOPF.ID_T_LIEFERART,T_LIEFERART.LANG AS LIEFERART" &
                                    ",ISNULL(VK.EINGABE,0) AS VKEINGABE" &
                                    ",ISNULL(EK.EINGABE,0) AS EKEINGABE" &
                                    " FROM BM_KOPF" &
                                    " LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1" &
                                    " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = A.ID_T_KAT_ADRESS" &
                                    " LEFT JOIN ADR ON ADR.ID = BM_KOPF.ID_ADR_KU" &
                                    " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF" &
                                    " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = BM_KOPF.ID_T_LIEFERART" &
                                    " LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartVk') VK ON 1=1" &
                                    " LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartEk') EK ON 1=1" &
                                    " WHERE BM_KOPF.ID = " & UpdFieldValue)

                        ' The header query joins A and the VK and EK setting rows ON 1=1, so the
                        ' single BM_KOPF row carries them all, and ISNULL turns a missing setting
                        ' into 0. Rows(0) expects BM_KOPF UpdFieldValue to exist. Without a
                        ' Lieferart on the header, no Lieferart filter is added.
                        If Not IsDBNull(arr.Rows(0)("ID_T_LIEFERART")) Then

                            If blnStandard Then
                                ' The label shows ColString("857") followed by 'ist leer oder' and
                                ' the Lieferart name. This mirrors the ISNULL test below, which
                                ' also lets heads without a Lieferart pass.
                                arWhere.Add(ColString("857") & " ist leer oder '" & arr.Rows(0)("LIEFERART") & "'")
                            End If

                            'Lieferant
                            If Not arr.Rows(0)("VKEINGABE") Then

                                ' When the VK setting is 0, GetFrom is applied with index 49 and
                                ' the VK Lieferart of HAB_LOS_KOPF is compared. With Lieferart 5
                                ' the condition reads ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_VK,5) =
                                ' 5, which keeps heads with 5 or with none.
                                strFrom = GetFrom(TypGen(TypIZ), 49, strFrom)

                                ' Kopf muss die selbe Lieferart haben wie Rechnung
                                strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_VK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                            Else

                                If CBool(arr.Rows(0)("VKEINGABE")) Then

                                    ' When the setting is true, GetFrom index 2 is used and
                                    ' HAB_KOPF_DEF's VK Lieferart is tested with the same
                                    ' empty-or-equal rule.
                                    strFrom = GetFrom(TypGen(TypIZ), 2, strFrom)

                                    ' Kopf muss die selbe Lieferart haben wie Rechnung
                                    strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_KOPF_DEF.ID_T_LIEFERART_VK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                                End If

                            End If

                        End If

                        arr = Nothing

                    End If

                Case "RECH_HDS"

                    strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                    ' As in BM_HDS, a non-zero InStr means a deeper node, so this case filters
                    ' only starting nodes.
                    If InStr(nd.Tag, Separator) Then
                    Else

                        ' strSelect starts empty. When the invoice has no category, only the
                        ' IZSELECTED join is added to FROM and the original WHERE is kept.
                        strSelect = ""
                        ' Reads invoice UpdFieldValue with its customer, category, Lieferart and
                        ' the VK/EK settings; Rows(0) expects the invoice to exist.
                        arr = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,RECH_KOPF.ID_T_KAT_ADRESS,RECH_KOPF.ID_VERTRAG_KOPF,ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) AS T_KAT_ADRESSLANG" &
                                    ",ADR.KURZBEZEICHNUNG,VERTRAG_KOPF.NUMMER AS VERTRAG_KOPFNUMMER,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ) AS BEZEICHNUNG_VERTRAG" &
                                    ",RECH_KOPF.ID_T_LIEFERART,T_LIEFERART.LANG AS LIEFERART" &
                                    ",ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,IST_AUSGANGSRECHNUNG) AS IST_AUSGANGSRECHNUNG" &
                                    ",ISNULL(VK.EINGABE,0) AS VKEINGABE" &
                                    ",ISNULL(EK.EINGABE,0) AS EKEINGABE" &
                                    " FROM RECH_KOPF" &
                                    " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
                                    " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" &
                                    " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF" &
                                    " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = RECH_KOPF.ID_T_LIEFERART" &
                                    " LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartVk') VK ON 1=1" &
                                    " LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartEk') EK ON 1=1" &
                                    " WHERE RECH_KOPF.ID = " & UpdFieldValue)

                        ' Nur Verrechenbar
                        ' Debitor oder Kreditor?
                        If Not IsDBNull(arr.Rows(0)("ID_T_KAT_ADRESS")) Then

                            ' Rechnungsverbindung muss passen
                            strFrom = strFrom & " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                                " FROM RECH_KOPF" &
                                                " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                                " WHERE RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS") & ") AA ON AA.ID_HAB = HAB.ID"

                            ' Same anti-join as ABRECHNUNG, but the category comes from the
                            ' invoice header instead of from UpdFieldValue.
                            strWhere = strWhere & If(strWhere = "", "", " AND ") & "AA.ID_HAB IS NULL"

                            ' Same Habart rule as ABRECHNUNG, applied to the invoice's category.
                            If C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE IST_LEER_HABART = 1 AND ID = " & arr.Rows(0)("ID_T_KAT_ADRESS")).Rows.Count = 0 Then
                                strFrom = strFrom & " INNER JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS")
                            Else
                                strFrom = strFrom & " LEFT JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS")
                                strWhere = strWhere & " AND HAB.ID IS NOT NULL AND (HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART IS NULL OR HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART)"
                            End If

                            ' The Lieferart filter runs when bbiWeiter is not permanently visible
                            ' or the invoice has a customer. With bbiWeiter always visible and no
                            ' customer, it is skipped.
                            If bbiWeiter.Visibility <> BarItemVisibility.Always OrElse Not IsDBNull(arr.Rows(0)("ID_ADR_KU")) Then

                                If Not IsDBNull(arr.Rows(0)("ID_T_LIEFERART")) Then

                                    If blnStandard Then
                                        arWhere.Add(ColString("857") & " ist leer oder '" & arr.Rows(0)("LIEFERART") & "'")
                                    End If

                                    'Fakturierter und Lieferant
                                    If arr.Rows(0)("IST_AUSGANGSRECHNUNG") And Not arr.Rows(0)("VKEINGABE") Then

                                        ' Four combinations are tested in turn. An outgoing
                                        ' category (IST_AUSGANGSRECHNUNG) compares the VK
                                        ' Lieferart, an incoming one the EK Lieferart. The setting
                                        ' for that side chooses HAB_LOS_KOPF through GetFrom index
                                        ' 49 when it is 0, or HAB_KOPF_DEF through index 2 when it
                                        ' is set.
                                        strFrom = GetFrom(TypGen(TypIZ), 49, strFrom)

                                        ' Kopf muss die selbe Lieferart haben wie Rechnung
                                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_VK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                                    Else

                                        'Fakturierter und Lieferant
                                        If arr.Rows(0)("IST_AUSGANGSRECHNUNG") And arr.Rows(0)("VKEINGABE") Then

                                            ' Outgoing category with the VK setting on: the VK
                                            ' Lieferart of HAB_KOPF_DEF is compared.
                                            strFrom = GetFrom(TypGen(TypIZ), 2, strFrom)

                                            ' Kopf muss die selbe Lieferart haben wie Rechnung
                                            strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_KOPF_DEF.ID_T_LIEFERART_VK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                                        Else

                                            'Kreditorieller und Lieferant
                                            If Not arr.Rows(0)("IST_AUSGANGSRECHNUNG") And Not arr.Rows(0)("EKEINGABE") Then

                                                ' Incoming category with the EK setting at 0: the EK
                                                ' Lieferart of HAB_LOS_KOPF is compared.
                                                strFrom = GetFrom(TypGen(TypIZ), 49, strFrom)


                                                ' Kopf muss die selbe Lieferart haben wie Rechnung
                                                strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_EK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                                            Else

                                                'Kreditorieller und Lieferant
                                                If Not arr.Rows(0)("IST_AUSGANGSRECHNUNG") And arr.Rows(0)("EKEINGABE") Then

                                                    ' Incoming category with the EK setting on: the EK
                                                    ' Lieferart of HAB_KOPF_DEF is compared.
                                                    strFrom = GetFrom(TypGen(TypIZ), 2, strFrom)

                                                    ' Kopf muss die selbe Lieferart haben wie Rechnung
                                                    strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_KOPF_DEF.ID_T_LIEFERART_EK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                                                End If

                                            End If

                                        End If
                                    End If
                                End If
                            End If

                            ' TMP TABELLE ERSTELLEN
                            C_Data.ExecuteSQL("DELETE FROM #IZ_ID")
                            ' Collects the HAB IDs that pass the full FROM/WHERE; the statement
                            ' after it removes again those that are on any non-cancelled invoice
                            ' of the same category.
                            C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) SELECT HAB.ID FROM " & strFrom & " WHERE " & strWhere & " GROUP BY HAB.ID")

                            ' Müsste bei ID_HAB sein nicht RECH_WAREN
                            C_Data.ExecuteSQL("DELETE FROM #IZ_ID WHERE ID IN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                      " FROM RECH_KOPF" &
                                      " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                      " WHERE RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS") & ")")

                            ' TMP TABELLE ERSTELLEN ENDE

                            strFrom = GetFrom(TypGen(TypIZ), SelFieldID, "")
                            ' WHERE is cleared and strSelect holds the #IZ_ID join, so the
                            ' children's query keeps only the ID list and the IZSELECTED test.
                            strWhere = ""
                            strSelect = "INNER JOIN #IZ_ID ON #IZ_ID.ID = HAB.ID"

                        End If

                        arr = Nothing

                        ' IZSELECTED matches HAB rows that are already on invoice UpdFieldValue;
                        ' requiring IZSELECTED.ID_HAB IS NULL hides them. This runs whether or not
                        ' the invoice had a category.
                        strSelect = strSelect & " LEFT JOIN RECH_HOLZ_HAB IZSELECTED ON IZSELECTED.ID_RECH_KOPF = " & UpdFieldValue & " AND IZSELECTED.ID_HAB = HAB.ID"
                        strFrom = strFrom & strSelect
                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "IZSELECTED.ID_HAB IS NULL"

                    End If

                Case "RECH_HW"
                    ' Ware

                    strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                    ' The Then branch is empty, so only a starting node builds the list of heads.
                    If InStr(nd.Tag, Separator) <> 0 Then

                    Else

                        ' Reads the invoice's customer and category; Rows(0) expects invoice
                        ' UpdFieldValue to exist.
                        arr = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,RECH_KOPF.ID_T_KAT_ADRESS FROM RECH_KOPF WHERE RECH_KOPF.ID = " & UpdFieldValue)
                        ' strSelect keeps the filtered FROM for the INSERT, because strFrom is
                        ' rebuilt from an empty base afterwards.
                        strSelect = strFrom
                        ' The customer test is added only when ID_ADR_KU is set. A DBNull value
                        ' gives '' through ToString and adds nothing, while 17 adds ' AND
                        ' HAB_WAREN_RECH_DATA.ID_ADR = 17'.
                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "HAB_WAREN_RECH_DATA.ID_RECH_WAREN IS NULL" &
                                              " AND HAB_WAREN_RECH_DATA.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS") &
                                              If(arr.Rows(0)("ID_ADR_KU").ToString = "", "", " AND HAB_WAREN_RECH_DATA.ID_ADR = " & arr.Rows(0)("ID_ADR_KU").ToString)

                        C_Data.ExecuteSQL("TRUNCATE TABLE #IZ_ID")
                        ' Here #IZ_ID holds HAB_KOPF IDs rather than HAB IDs. The next INSERT adds
                        ' heads linked to lines of this invoice; its left join to #IZ_ID with IS
                        ' NULL skips heads already listed, so no ID goes in twice.
                        C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) SELECT HAB_KOPF.ID FROM " & strSelect & " WHERE " & strWhere & " GROUP BY HAB_KOPF.ID")

                        'Debitoren Warnug bei unterschiedlichen Standort Daten
                        C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) SELECT A.ID FROM (SELECT HAB_KOPF.ID FROM HAB_KOPF" &
                                 " LEFT JOIN HAB_WAREN ON HAB_WAREN.ID_HAB_KOPF = HAB_KOPF.ID" &
                                 " LEFT JOIN HAB_WAREN_RECH_DATA ON HAB_WAREN_RECH_DATA.ID_HAB_WAREN = HAB_WAREN.ID" &
                                 " WHERE HAB_WAREN_RECH_DATA.ID_RECH_WAREN IN (SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue & ") GROUP BY HAB_KOPF.ID) A" &
                                 " LEFT JOIN #IZ_ID ON #IZ_ID.ID = A.ID WHERE #IZ_ID.ID IS NULL")

                        ' TMP TABELLE ERSTELLEN ENDE

                        strFrom = GetFrom(TypGen(TypIZ), SelFieldID, "")
                        ' The unbilled, category and customer tests are written again because
                        ' strWhere is replaced here. The heads found through the invoice's own
                        ' lines are therefore still filtered by these tests.
                        strWhere = "HAB_WAREN_RECH_DATA.ID_RECH_WAREN IS NULL" &
                                   " AND HAB_WAREN_RECH_DATA.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS") &
                                   If(arr.Rows(0)("ID_ADR_KU").ToString = "", "", " AND HAB_WAREN_RECH_DATA.ID_ADR = " & arr.Rows(0)("ID_ADR_KU").ToString)
                        ' The join matches the HAB_KOPF IDs stored above against HAB_KOPF.ID.
                        strFrom = strFrom & "INNER JOIN #IZ_ID ON #IZ_ID.ID = HAB_KOPF.ID"

                    End If

                    arr = Nothing

                Case "LAGER_HDS"

                    ' geht nicht, da Equipment nicht zu HOLZ geht  Namensgleichheit HDS notwendig
                    strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                    ' A non-zero InStr marks a deeper node, which keeps its stored query; only a
                    ' starting node builds the list.
                    If InStr(nd.Tag, Separator) <> 0 Then

                    Else

                        Dim strSelect_1 As String
                        Dim strWhere_1 As String
                        Dim arHab As System.Data.DataTable

                        strSelect_1 = ""

                        ' Lager holen
                        arHab = C_Data.Table("SELECT LAGERBUCHUNG_KOPF.ID_T_LAGER FROM LAGERBUCHUNG_KOPF WHERE LAGERBUCHUNG_KOPF.ID = " & UpdFieldValue)
                        ' Reads the stock of booking UpdFieldValue (Rows(0) expects it to exist).
                        ' The join matches wood types to articles by equal KURZ codes in T_HOLZART
                        ' and WARENKATALOG, keeping only HAB rows whose type has an article listed
                        ' in TSP_LAGER_ARTIKEL for that stock.
                        strSelect = strFrom & " INNER JOIN (SELECT T_HOLZART.ID FROM TSP_LAGER_ARTIKEL" &
                                              " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = TSP_LAGER_ARTIKEL.ID_WARENKATALOG" &
                                              " INNER JOIN T_HOLZART ON T_HOLZART.KURZ = WARENKATALOG.KURZ" &
                                              " WHERE TSP_LAGER_ARTIKEL.ID_T_LAGER = " & arHab.Rows(0)("ID_T_LAGER") & ") LAG_ART ON LAG_ART.ID = HAB.ID_T_HOLZART"
                        strWhere_1 = strWhere

                        ' TMP TABELLE ERSTELLEN
                        C_Data.ExecuteSQL("DELETE FROM #IZ_ID")
                        ' Fills #IZ_ID with the HAB IDs that pass; GROUP BY lists each ID only
                        ' once.
                        C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) SELECT HAB.ID FROM " & strSelect & " WHERE " & strWhere_1 & " GROUP BY HAB.ID")

                        ' BM TABELLE ERSTELLEN ENDE

                        strFrom = GetFrom(TypGen(TypIZ), SelFieldID, "")
                        ' WHERE is cleared, so the children's WHERE becomes just the IZSELECTED
                        ' test below.
                        strWhere = ""
                        strSelect_1 = "INNER JOIN #IZ_ID ON #IZ_ID.ID = HAB.ID"
                        arHab = Nothing


                        ' Hides HAB rows that are already in LAGER_HAB for booking UpdFieldValue.
                        strSelect_1 = strSelect_1 & " LEFT JOIN LAGER_HAB IZSELECTED ON IZSELECTED.ID_LAGERBUCHUNG_KOPF = " & UpdFieldValue & " AND IZSELECTED.ID_HAB = HAB.ID"
                        strFrom = strFrom & strSelect_1
                        strWhere = strWhere & If(strWhere = "", "", " AND ") & "IZSELECTED.ID_HAB IS NULL"

                    End If

                ' This Case has no statements, and VB's Select Case never falls through, so
                ' AUFTRAG_HDS adds no filter and does not run the ANGEBOT_HDS code below.
                Case "AUFTRAG_HDS"

                Case "ANGEBOT_HDS"

                    ' Unlike most cases, ANGEBOT_HDS runs at every level. It drops HAB rows on
                    ' non-cancelled invoices of the offer's category; '=0' & UpdFieldValue turns
                    ' 42 into 042, which SQL reads as 42.
                    strWhere = strWhere & If(strWhere = "", "", " AND ") & "HAB.ID NOT IN " &
                            "(SELECT RECH_HOLZ_HAB.ID_HAB" &
                            " FROM ANGEBOT_KOPF MAIN" &
                            " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = MAIN.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL" &
                            " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                            " WHERE MAIN.ID =0" & UpdFieldValue & " )"

                    ' Also drops HAB rows that are already on this offer through ANGEBOT_HOLZ_HAB.
                    strWhere = strWhere & If(strWhere = "", "", " AND ") & "HAB.ID NOT IN " &
                            "(SELECT ANGEBOT_HOLZ_HAB.ID_HAB  " &
                            " FROM ANGEBOT_KOPF MAIN  " &
                            " INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = MAIN.ID " &
                            " WHERE  MAIN.ID =0" & UpdFieldValue & " )"

                    ' The offer header is read next with the same columns as the invoice lookup;
                    ' Rows(0) expects offer UpdFieldValue to exist.
                    strFrom = GetFrom(TypGen(TypIZ), SelFieldID, strFrom)

                    ' Lieferart Kopfdaten ermitteln
                    arr = C_Data.Table("SELECT ANGEBOT_KOPF.ID_ADR_KU,ANGEBOT_KOPF.ID_T_KAT_ADRESS,ANGEBOT_KOPF.ID_VERTRAG_KOPF,ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) AS T_KAT_ADRESSLANG" &
                                ",ADR.KURZBEZEICHNUNG,VERTRAG_KOPF.NUMMER AS VERTRAG_KOPFNUMMER,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ) AS BEZEICHNUNG_VERTRAG" &
                                ",ANGEBOT_KOPF.ID_T_LIEFERART,T_LIEFERART.LANG AS LIEFERART" &
                                ",ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,IST_AUSGANGSRECHNUNG) AS IST_AUSGANGSRECHNUNG" &
                                ",ISNULL(VK.EINGABE,0) AS VKEINGABE" &
                                ",ISNULL(EK.EINGABE,0) AS EKEINGABE" &
                                " FROM ANGEBOT_KOPF" &
                                " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS" &
                                " LEFT JOIN ADR ON ADR.ID = ANGEBOT_KOPF.ID_ADR_KU" &
                                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ANGEBOT_KOPF.ID_VERTRAG_KOPF" &
                                " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = ANGEBOT_KOPF.ID_T_LIEFERART" &
                                " LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartVk') VK ON 1=1" &
                                " LEFT JOIN (SELECT EINGABE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART IS NULL AND FELD = 'uchLieferartEk') EK ON 1=1" &
                                " WHERE ANGEBOT_KOPF.ID = " & UpdFieldValue)

                    Dim str As String
                    Dim strVERTRAG_KOPF_KV_VERRECHENBAR As String

                    ' Same Habart rule as in the other cases, but the join text is kept in str and
                    ' its extra condition in strVERTRAG_KOPF_KV_VERRECHENBAR so both can be
                    ' checked and added together.
                    If C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE IST_LEER_HABART = 1 AND ID = " & arr.Rows(0)("ID_T_KAT_ADRESS")).Rows.Count = 0 Then
                        str = " INNER JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS")
                        strVERTRAG_KOPF_KV_VERRECHENBAR = ""
                    Else
                        str = " LEFT JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = " & arr.Rows(0)("ID_T_KAT_ADRESS")
                        strVERTRAG_KOPF_KV_VERRECHENBAR = "HAB.ID IS NOT NULL AND (HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART IS NULL OR HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART)"
                    End If

                    ' A deeper node's FROM comes from its Tag and already contains this join. The
                    ' Contains test then skips the join, its condition and the Lieferart filter,
                    ' so they are added only on a starting node.
                    If strFrom.Contains(str) = False Then
                        strFrom = strFrom & str

                        ' The extra condition is empty in the INNER JOIN case, where the join
                        ' itself does the filtering.
                        If strVERTRAG_KOPF_KV_VERRECHENBAR <> "" Then
                            strWhere = strWhere & If(strWhere = "", "", " AND ") & strVERTRAG_KOPF_KV_VERRECHENBAR
                        End If

                        ' Only outgoing categories get a Lieferart filter in this case; an
                        ' incoming category adds none.
                        If Not IsDBNull(arr.Rows(0)("ID_T_LIEFERART")) Then

                            If blnStandard Then
                                arWhere.Add(ColString("857") & " ist leer oder '" & arr.Rows(0)("LIEFERART") & "'")
                            End If

                            'Fakturierter und Lieferant
                            If arr.Rows(0)("IST_AUSGANGSRECHNUNG") And Not arr.Rows(0)("VKEINGABE") Then

                                ' VK setting at 0: HAB_LOS_KOPF through GetFrom index 49, with the
                                ' empty-or-equal Lieferart test.
                                strFrom = GetFrom(TypGen(TypIZ), 49, strFrom)
                                ' Kopf muss die selbe Lieferart haben wie Rechnung
                                strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_VK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                            Else
                                'Fakturierter und Lieferant
                                If arr.Rows(0)("IST_AUSGANGSRECHNUNG") And arr.Rows(0)("VKEINGABE") Then

                                    ' VK setting on: HAB_KOPF_DEF through GetFrom index 2, with
                                    ' the same test.
                                    strFrom = GetFrom(TypGen(TypIZ), 2, strFrom)
                                    ' Kopf muss die selbe Lieferart haben wie Rechnung
                                    strWhere = strWhere & If(strWhere = "", "", " AND ") & "ISNULL(HAB_KOPF_DEF.ID_T_LIEFERART_VK," & arr.Rows(0)("ID_T_LIEFERART") & ") = " & arr.Rows(0)("ID_T_LIEFERART")

                                End If
                            End If
                        End If
                    End If

                    arr = Nothing

            End Select
        End If

        ' The filter caption is shown only for a starting node and hidden when a deeper node is
        ' expanded.
        If blnStandard Then
            bsiWhere.Visibility = BarItemVisibility.Always
            bsiWhere.Caption = ""
            ' Joins the labels with ' | '; labels 'A' and 'B' give the caption 'A | B'.
            For i As Integer = 0 To arWhere.Count - 1
                bsiWhere.Caption = bsiWhere.Caption & If(bsiWhere.Caption = "", "", " | ") & arWhere.Item(i)
            Next i
        Else
            bsiWhere.Visibility = BarItemVisibility.Never
        End If

        intIndex = CInt(arCond(nd.Level))
        ' Two GetColumn calls with the same index: the fourth argument False gives the column to
        ' select, True gives the expression used for GROUP BY and ORDER BY.
        strColName = GetColumn(TypGen(TypIZ), intIndex, False, False, "")
        strFrom = GetFrom(TypGen(TypIZ), intIndex, strFrom)
        strGroupBy = GetColumn(TypGen(TypIZ), intIndex, False, True, "")
        strFormat = GetFormat(TypGen(TypIZ), intIndex)

        ' Without both expressions no query runs and nd gets no children. Because strGroupBy is
        ' non-empty past this test, the If checks on it below always add GROUP BY and ORDER BY.
        If Not (strColName = "") And Not (strGroupBy = "") Then

            ' With column C, group expression G, FROM F and WHERE W this builds 'SELECT C FROM F
            ' WHERE W GROUP BY G ORDER BY G'; the WHERE part is left out when W is empty.
            strSelect = "SELECT " & strColName & " FROM " & strFrom &
                        If(strWhere = "", "", " WHERE ") & strWhere &
                        If(strGroupBy = "", "", " GROUP BY ") & strGroupBy &
                        If(strGroupBy = "", "", " ORDER BY ") & strGroupBy

            ' For the date format both the column and the grouping are cast to date. Two
            ' timestamps on the same day then form one child instead of two.
            If strFormat.Equals("DD.MM.YYYY", StringComparison.CurrentCultureIgnoreCase) Then
                strSelect = "SELECT CAST(" & strColName & " as date) FROM " & strFrom &
                            If(strWhere = "", "", " WHERE ") & strWhere &
                            If(strGroupBy = "", "", " GROUP BY ") & "CAST(" & strGroupBy & " as date)" &
                            If(strGroupBy = "", "", " ORDER BY ") & "CAST(" & strGroupBy & " as date)"
            End If

            ' BeginUnboundLoad defers the tree's updates until EndUnboundLoad, so all children are
            ' added as one batch.
            tlIZ.BeginUnboundLoad()
            arr = C_Data.Table(strSelect)

            For intCount = 0 To arr.Rows.Count - 1

                ' Each child's Tag stores the FROM, the Separator and the WHERE extended by
                ' IsStr's condition for that row's value. Expanding the child splits this Tag
                ' again in the Else branch near the top.
                strValue = strFrom & Separator & strWhere & If(strWhere = "", "", " AND ") &
                           IsStr(strColName, GetFormat(TypGen(TypIZ), intIndex), arr.Rows(intCount).Item(0))

                ' A DBNull group value gets the caption Leer; its Tag is still built from the
                ' DBNull value by IsStr.
                If IsDBNull(arr.Rows(intCount).Item(0)) Then

                    objTHA = tlIZ.AppendNode(New Object() {Leer}, nd)

                Else

                    ' Without a format the raw value is shown; otherwise to_string formats it with
                    ' strFormat.
                    If strFormat = "" Then
                        strCaption = arr.Rows(intCount).Item(0).ToString
                    Else
                        strCaption = to_string(arr.Rows(intCount).Item(0), strFormat)
                    End If

                    objTHA = tlIZ.AppendNode(New Object() {strCaption}, nd)

                End If

                ' With tlIZ.Tag '3;7;12' UBound is 2. Children appended under levels 0 and 1 can
                ' be expanded, and children under level 2 become leaves.
                objTHA.HasChildren = UBound(arCond) > nd.Level
                objTHA.Tag = strValue

            Next intCount

            arr = Nothing
            ' Closes the batch opened by BeginUnboundLoad; it runs only when the query ran.
            tlIZ.EndUnboundLoad()

        End If

    End Sub

End Class
