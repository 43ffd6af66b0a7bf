' Supplies a storage-location report generator with selectable columns, SQL column expressions and
' the joins those expressions need, all keyed by a numeric column ID. ComboTypArr offers IDs with
' captions, GetColumn turns a chosen ID into a select expression plus display format and
' aggregate, and GetFrom extends a FROM clause with the join that expression reads from. Besides
' the fixed IDs, LoadLagerArtikel builds two columns per catalog item into a shared list that the
' other methods fill lazily. When DEMO_GENERATOR is 1, ComboTypArr always uses its Demo_ routine,
' while GetColumn and GetFrom fall back to the built-in mapping only when the Demo_ routine
' returns an empty string.
Imports LanviVo.C_Optionen
Imports LanreTo
Imports JaldeRio
Imports MidetorLocCore
Imports DorlaVex

Namespace JalreVik
    Public Class C_Gen_Lager
        Inherits C_GenOld
        ''' <summary>
        ''' Per-item columns shared for the life of the process; an empty list triggers
        ''' LoadLagerArtikel in ComboTypArr, GetColumn and GetFrom, so a database with no matching
        ''' items reloads on every such call.
        ''' </summary>
        Protected Shared alLagerArtikel As New List(Of GeneratorColumn)
        ''' <summary>
        ''' Equals the literal 1000 that GetColumn and GetFrom use as the lowest per-item ID.
        ''' </summary>
        Public Const alLagerArtikel_ColumnID As Integer = 1000
        Private Shared useNewGenerator As Boolean

        ''' <summary>
        ''' Runs once before the class is first used, so the switch cannot change without
        ''' restarting; the module returned by GetModule is not kept.
        ''' </summary>
        Shared Sub New()
            useNewGenerator = (GetNumber("DEMO_GENERATOR") = 1)
            If useNewGenerator = True Then
                GenModuleRegistry.GetModule("LAGER", Nothing)
            End If
        End Sub
        Public Shared Function SetDefaultColumn() As String
            ' Every ID here has a fixed case in GetColumn; how the ";" and "," separators are read
            ' is left to the caller.
            SetDefaultColumn = "6;2;23;4;24,25,20;21;22"
        End Function
        Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, ByVal pNodeTag As String)
            If useNewGenerator = True Then
                Demo_ComboTypArr(pArrComboByRef, pNodeTag, "LAGER")
                Exit Sub
            End If
            ' Captions come back keyed by text ID; indexing a key that was not loaded would raise
            ' KeyNotFoundException.
            Dim myDicSelect As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "3170", "")
            Dim myDic As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "3971,4011,4002,4022,4023,3996,3997,4003,4014,4015,4016,4004,3995,4017", "")
            Dim lvsSelect As StringsColumn = myDicSelect("3170")
            ' Fixed columns pass False and share the lvsSelect group; only the per-item columns
            ' below pass True.
            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), lvsSelect, False)
            Addlv(pArrComboByRef, 2, myDic("3971"), lvsSelect, False)
            Addlv(pArrComboByRef, 3, myDic("4011"), lvsSelect, False)
            Addlv(pArrComboByRef, 4, myDic("4002"), lvsSelect, False)
            Addlv(pArrComboByRef, 5, myDic("4022"), lvsSelect, False)
            Addlv(pArrComboByRef, 6, myDic("4023"), lvsSelect, False)

            ' IDs 7 to 19 are not offered; 19 exists only as a join helper in GetFrom and has an
            ' empty expression in GetColumn.
            Addlv(pArrComboByRef, 20, myDic("3996"), lvsSelect, False)
            Addlv(pArrComboByRef, 21, myDic("3997"), lvsSelect, False)
            Addlv(pArrComboByRef, 22, myDic("4003"), lvsSelect, False)
            Addlv(pArrComboByRef, 23, myDic("4014"), lvsSelect, False)
            Addlv(pArrComboByRef, 24, myDic("4015"), lvsSelect, False)
            Addlv(pArrComboByRef, 25, myDic("4016"), lvsSelect, False)
            Addlv(pArrComboByRef, 26, myDic("3995"), lvsSelect, False)
            Addlv(pArrComboByRef, 27, myDic("4017"), lvsSelect, False)

            If alLagerArtikel.Count = 0 Then
                LoadLagerArtikel()
            End If
            For i As Integer = 0 To alLagerArtikel.Count - 1
                ' Entries with an empty caption or marked hidden are left out, and each listed
                ' entry uses its own ColGroup instead of lvsSelect.
                If alLagerArtikel(i).ColCaption <> "" Then
                    If alLagerArtikel(i).IsHidenField = False Then
                        Addlv(pArrComboByRef, alLagerArtikel(i).ColId, New StringsColumn(alLagerArtikel(i).ColCaption), alLagerArtikel(i).ColGroup, True)
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Both ByRef outputs are cleared first, so an unknown ID returns "" with no leftover
        ''' format or aggregate.
        ''' </summary>
        Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
            GetColumn = ""
            pstrAgregateByRef = ""
            pstrFormatByRef = ""
            If useNewGenerator = True Then
                Dim genCol As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
                ' A non-empty result means the Demo_ routine handled the ID; otherwise the
                ' built-in mapping below is used.
                If genCol <> "" Then
                    GetColumn = genCol
                    Exit Function
                End If
            End If
            Select Case pId
                Case 1
                    GetColumn = "T_LAGER.ID"
                    pstrFormatByRef = "0"
                Case 2
                    GetColumn = "T_LAGER.KURZ"
                Case 3
                    GetColumn = "T_LAGER.BESCHREIBUNG"
                Case 4
                    GetColumn = "T_ME.KURZ"
                Case 5
                    GetColumn = "T_LAGERBEREICH.KURZ"
                Case 6
                    GetColumn = "T_LAGERGRUPPE.KURZ"
                Case 20
                    ' Stock before outflows: last inventory quantity (L2) plus receipts (L0);
                    ' ISNULL makes a store lacking either count it as 0 instead of turning the sum
                    ' NULL.
                    GetColumn = "ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0)"
                    pstrFormatByRef = "0.000"
                Case 21
                    GetColumn = "L1.MENGE_ABGANG"
                    pstrFormatByRef = "0.000"
                Case 22
                    GetColumn = "QUALITAT.KURZ"
                Case 23
                    ' Current balance, for example 10 counted + 5 received - 3 issued = 12.
                    GetColumn = "ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0)-ISNULL(L1.MENGE_ABGANG,0)"
                    pstrFormatByRef = "0.000"
                Case 24
                    GetColumn = "L2.DATUM"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 25
                    GetColumn = "L2.MENGE"
                    pstrFormatByRef = "0.000"
                Case 26
                    ' Average unit price over inventory plus receipts, for example (20 + 10) / (10
                    ' + 5) = 2.000000; NULL when the quantity is 0, avoiding a division by zero.
                    GetColumn = "CASE WHEN ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0) = 0 THEN NULL ELSE (ISNULL(L2.PREIS,0)+ISNULL(L0.PREIS,0))/(ISNULL(L2.MENGE,0)+ISNULL(L0.MENGE_ZUGANG,0)) END"
                    pstrFormatByRef = "0.000000"
                Case 27
                    GetColumn = "ISNULL(L2.PREIS,0)+ISNULL(L0.PREIS,0)-ISNULL(L1.PREIS,0)"
                    pstrFormatByRef = "0.00"
                    ' The only fixed column that asks for a SUM aggregate.
                    pstrAgregateByRef = "SUM"
                ' Join-only ID: GetFrom adds the L0 join for it, but it has no expression of its
                ' own.
                Case 19
                Case Else
                    If pId >= 1000 Then
                        If alLagerArtikel.Count = 0 Then
                            LoadLagerArtikel()
                        End If
                        ' The loop does not stop at a match, so with duplicate IDs the last entry
                        ' wins; no match leaves the result empty.
                        For i As Integer = 0 To alLagerArtikel.Count - 1
                            If alLagerArtikel(i).ColId = pId Then
                                GetColumn = alLagerArtikel(i).ColField
                                pstrAgregateByRef = alLagerArtikel(i).ColAgregateTyp
                                pstrFormatByRef = alLagerArtikel(i).ColFormat
                            End If
                        Next
                    End If
            End Select
        End Function
        ''' <summary>
        ''' Each call appends to alLagerArtikel, so callers only run it while the list is empty;
        ''' calling it again would duplicate every column.
        ''' </summary>
        Public Shared Sub LoadLagerArtikel()
            Dim tmpdic As Collection = C_Loc.LoadColString(2, "4001,4134", "")
            Dim lvsSelect As StringsColumn = LoadGeneratorColString("", 1, "3170", "")("3170")

            ' Lists each catalog item that appears in any inventory line or in-/out-booking
            ' exactly once, ordered by item ID.
            Dim sSQL As String = "SELECT LS.ID_T_WARENKATALOG,WARENKATALOG.KURZ FROM (SELECT LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG FROM LAGERINVENTURBUCHUNG UNION ALL SELECT LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG FROM LAGERBUCHUNG UNION ALL SELECT LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG FROM LAGERBUCHUNG) LS INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LS.ID_T_WARENKATALOG GROUP BY LS.ID_T_WARENKATALOG,WARENKATALOG.KURZ ORDER BY LS.ID_T_WARENKATALOG"
            Dim dt As DataTable = C_Data.Table(sSQL)
            sSQL = ""
            For i As Integer = 0 To dt.Rows.Count - 1
                ' For item 7 this adds ",SUM(CASE WHEN LS.ID_T_WARENKATALOG = 7 THEN LS.MENGE ELSE
                ' NULL END) MENGE7", one quantity column per item.
                sSQL = sSQL & ",SUM(CASE WHEN LS.ID_T_WARENKATALOG = " & dt.Rows(i).Item("ID_T_WARENKATALOG") & " THEN LS.MENGE ELSE NULL END) MENGE" & dt.Rows(i).Item("ID_T_WARENKATALOG")
            Next

            ' LS1 gives per store the latest inventory (highest header ID) plus receipts minus
            ' outflows, counting bookings only for inventory stores or bookings without an
            ' inventory header; MENGE is the total and MENGEn each item's share.
            Dim slFrom As String = " LEFT JOIN (SELECT LS.ID_T_LAGER,SUM(LS.MENGE) MENGE" & sSQL & " FROM (SELECT K.ID_T_LAGER,LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG,LAGERINVENTURBUCHUNG.MENGE" &
                        " FROM (SELECT LAGERINVENTUR_KOPF.ID_T_LAGER,MAX(LAGERINVENTUR_KOPF.ID) ID_LAGERINVENTUR_KOPF FROM LAGERINVENTUR_KOPF GROUP BY LAGERINVENTUR_KOPF.ID_T_LAGER) K" &
                        " INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = K.ID_LAGERINVENTUR_KOPF" &
                        " INNER JOIN LAGERINVENTURBUCHUNG ON LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID" &
                        " UNION ALL SELECT LAGERBUCHUNG.ID_T_LAGER,LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG,LAGERBUCHUNG.MENGE_ZUGANG FROM LAGERBUCHUNG INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER" &
                        " WHERE T_LAGER.IST_INVENTURLAGER = 1 OR LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL" &
                        " UNION ALL SELECT LAGERBUCHUNG.ID_T_LAGER,LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG,-1*LAGERBUCHUNG.MENGE_ABGANG FROM LAGERBUCHUNG INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER WHERE T_LAGER.IST_INVENTURLAGER = 1 OR LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL) LS GROUP BY LS.ID_T_LAGER) LS1 ON LS1.ID_T_LAGER = T_LAGER.ID"
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Item 7 gets ID 1070 for its quantity and 1071 for its percentage of the store
                ' total, for example 30 of 120 gives 25.000; every entry carries the same slFrom
                ' text, which GetFrom adds only once.
                alLagerArtikel.Add(New GeneratorColumn(1000 + dt.Rows(i).Item("ID_T_WARENKATALOG") * 10 + 0, "LS1.MENGE" & dt.Rows(i).Item("ID_T_WARENKATALOG"), "0.000", slFrom, tmpdic("4001") & " (" & dt.Rows(i).Item("KURZ").ToString & ")", 0, "", lvsSelect))
                alLagerArtikel.Add(New GeneratorColumn(1000 + dt.Rows(i).Item("ID_T_WARENKATALOG") * 10 + 1, "CASE WHEN ISNULL(LS1.MENGE,0)<>0 THEN 100.000*LS1.MENGE" & dt.Rows(i).Item("ID_T_WARENKATALOG") & "/LS1.MENGE ELSE NULL END", "0.000", slFrom, tmpdic("4134") & " (" & dt.Rows(i).Item("KURZ").ToString & ")", 0, "", lvsSelect))
            Next
            dt = Nothing
        End Sub
        ''' <summary>
        ''' Returns pStrFrom with the join for column pId appended, and reports T_LAGER as the base
        ''' table through pBasicTableByRef.
        ''' </summary>
        Public Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
            Dim sTable As String = ""
            ' Set before the Demo_ call so that routine can override the base table.
            pBasicTableByRef = "T_LAGER"
            Dim genFrom As String
            If useNewGenerator = True Then
                genFrom = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
                If genFrom <> "" Then
                    GetFrom = genFrom
                    Exit Function
                End If
            End If

            Select Case pId
                Case 4
                    sTable = " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME"
                Case 5
                    ' The group join is added first because T_LAGERBEREICH is joined on a
                    ' T_LAGERGRUPPE column.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 6, pStrFrom)
                    sTable = " LEFT JOIN T_LAGERBEREICH ON T_LAGERBEREICH.ID = T_LAGERGRUPPE.ID_T_LAGERBEREICH"
                Case 6
                    sTable = " LEFT JOIN T_LAGERGRUPPE ON T_LAGERGRUPPE.ID = T_LAGER.ID_T_LAGERGRUPPE"
                Case 19
                    ' L0: received quantity and value per store, each line's value rounded to 2
                    ' decimals, with the same booking filter as LS1.
                    sTable = " LEFT JOIN (SELECT LAGERBUCHUNG.ID_T_LAGER,SUM(LAGERBUCHUNG.MENGE_ZUGANG) MENGE_ZUGANG,SUM(ROUND(LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG,2)) PREIS FROM LAGERBUCHUNG INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER WHERE T_LAGER.IST_INVENTURLAGER = 1 Or LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF Is NULL GROUP BY LAGERBUCHUNG.ID_T_LAGER) L0 ON L0.ID_T_LAGER = T_LAGER.ID"
                ' No join of their own; these expressions read L2 and L0, so both are pulled in.
                Case 20, 26
                    pStrFrom = C_GenOld.GetFrom(pTyp, 24, pStrFrom)
                    pStrFrom = C_GenOld.GetFrom(pTyp, 19, pStrFrom)
                Case 21
                    sTable = " LEFT JOIN (SELECT LAGERBUCHUNG.ID_T_LAGER,SUM(LAGERBUCHUNG.MENGE_ABGANG) MENGE_ABGANG,SUM(ROUND(LAGERBUCHUNG.MENGE_ABGANG*LAGERBUCHUNG.PREIS_EINH_ABGANG,2)) PREIS  FROM LAGERBUCHUNG INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER WHERE T_LAGER.IST_INVENTURLAGER = 1 Or LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF Is NULL GROUP BY LAGERBUCHUNG.ID_T_LAGER) L1 ON L1.ID_T_LAGER = T_LAGER.ID"
                ' The balance columns read L0, L1 and L2 together.
                Case 23, 27
                    pStrFrom = C_GenOld.GetFrom(pTyp, 19, pStrFrom)
                    pStrFrom = C_GenOld.GetFrom(pTyp, 21, pStrFrom)
                    pStrFrom = C_GenOld.GetFrom(pTyp, 24, pStrFrom)
                Case 24, 25
                    ' L2: quantity, value and date of each store's latest inventory; shared by IDs
                    ' 24 and 25, so one join serves both.
                    sTable = " LEFT JOIN (SELECT K.ID_T_LAGER,SUM(LAGERINVENTURBUCHUNG.MENGE) MENGE,MAX(LAGERINVENTUR_KOPF.DATUM) DATUM,SUM(ROUND(LAGERINVENTURBUCHUNG.MENGE*LAGERINVENTURBUCHUNG.PREIS_EINH,2)) PREIS FROM (SELECT LAGERINVENTUR_KOPF.ID_T_LAGER,MAX(LAGERINVENTUR_KOPF.ID) ID_LAGERINVENTUR_KOPF FROM LAGERINVENTUR_KOPF GROUP BY LAGERINVENTUR_KOPF.ID_T_LAGER) K INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = K.ID_LAGERINVENTUR_KOPF INNER JOIN LAGERINVENTURBUCHUNG ON LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID GROUP BY K.ID_T_LAGER) L2 ON L2.ID_T_LAGER = T_LAGER.ID"
                Case 22
                    ' QUALITAT: per store, a comma-separated list of catalog items with each one's
                    ' share of net quantity, for example "A (75%), B (25%)"; STUFF removes the
                    ' leading ", " that FOR XML PATH leaves.
                    sTable = " LEFT JOIN (SELECT T_LAGER.ID ID_T_LAGER," &
                             "STUFF((SELECT ', ' + WARENKATALOG.KURZ + CASE WHEN ISNULL(SUM(Q.MENGE),0)=0 THEN '' ELSE  ' (' +CAST(CAST(ROUND(100*Q.MENGE/SUM(Q.MENGE) OVER(),0) as int) as nvarchar(3))+'%)' END" &
                             " FROM (SELECT A1.ID_T_WARENKATALOG,ABS(SUM(A1.MENGE)) MENGE FROM (SELECT CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END ID_T_WARENKATALOG,SUM(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG END) MENGE" &
                             " FROM LAGERBUCHUNG WHERE LAGERBUCHUNG.ID_T_LAGER = T_LAGER.ID AND (T_LAGER.IST_INVENTURLAGER = 1 OR LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL)" &
                             " GROUP BY CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END" &
                             " UNION ALL SELECT LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG,LAGERINVENTURBUCHUNG.MENGE FROM LAGERINVENTURBUCHUNG" &
                             " WHERE LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF IN (SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = T_LAGER.ID)) A1" &
                             " GROUP BY A1.ID_T_WARENKATALOG HAVING ISNULL(SUM(A1.MENGE),0) <> 0) Q" &
                             " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = Q.ID_T_WARENKATALOG" &
                              " GROUP BY Q.MENGE,WARENKATALOG.KURZ" &
                             " ORDER BY WARENKATALOG.KURZ FOR XML PATH('')), 1, 2, '') KURZ" &
                             " FROM T_LAGER) QUALITAT ON QUALITAT.ID_T_LAGER = T_LAGER.ID"
                ' These fields sit on T_LAGER itself and need no join.
                Case 1, 2, 3
                Case Else
                    If pId >= 1000 Then
                        If alLagerArtikel.Count = 0 Then
                            LoadLagerArtikel()
                        End If
                        For i As Integer = 0 To alLagerArtikel.Count - 1
                            If alLagerArtikel(i).ColId = pId Then
                                ' A nonzero RelationId pulls in that column's prerequisite join
                                ' first.
                                If alLagerArtikel(i).RelationId <> 0 Then
                                    pStrFrom = C_GenOld.GetFrom(pTyp, alLagerArtikel(i).RelationId, pStrFrom)
                                End If
                                sTable = sTable & alLagerArtikel(i).SqlJoinTable
                                ' Unlike GetColumn, the first matching entry is used here.
                                Exit For
                            End If
                        Next
                    End If
            End Select
            ' With nothing given yet, the clause starts from the base table.
            If pStrFrom = "" Then
                pStrFrom = pBasicTableByRef
            End If
            ' Appends the join only when its text is not already in the clause, so columns sharing
            ' a join (such as 20 and 23, or several per-item columns) add it once.
            Return pStrFrom & If(InStr(pStrFrom, sTable) = 0, sTable, "")
        End Function
    End Class
End Namespace
