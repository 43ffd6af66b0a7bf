' Removes entries of the lower grid gvIZ2 from the record UpdFieldValue, either the selected rows
' or, with bolAll, everything linked to that record, using SQL chosen by TypIZ. RunMDI sets TypIZ,
' UpdFieldValue, SelFieldID and bolReadOnly beforehand. bolChange set here becomes RunMDI's result
' in dialog mode without an extra caption. For each row a sub-select is built that finds the row's
' records, taken from IZ_SEL_ID or from the visible cell values, and it is embedded in a
' type-specific DELETE or UPDATE. Follow-up cleanup then runs, and the tree and list are refreshed
' only if a statement was executed.
#If RDLCrdlc = 1 Then
Imports DevExpress.Xtra.CustomsEx.v22.2.Integration
Imports DevExpress.Xtra.CustomsEx.v22.2
Imports DevExpress.XtraReports.UserDesigner
#End If
Imports DevExpress.Pdf
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraScheduler
Imports System.Data.SqlTypes
Imports WfpNGgen
Imports DorlaVex
Imports LanviVo

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub RowsDelete(Optional bolAll As Boolean = False)

        Dim Sql$, TabName$, sqlBuild$, ViewName$, ViewSQL$
        Dim ArrList As ArrayList
        Dim RowIndex%, SelRows$(), i%

        ' No selection field means no lower grid to delete from, and read-only windows never
        ' change data; both leave before any SQL runs.
        If SelFieldID = 0 Then Exit Sub
        If bolReadOnly = True Then Exit Sub

        ' The key column for SelFieldID forms the SELECT list of each per-row sub-select built
        ' from cell values.
        Sql = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), SelFieldID, False, False, "")
        TabName = ""
        sqlBuild = ""
        ViewSQL = ""

        ArrList = New ArrayList

        SelRows = Split(gvIZ2.Tag, ";")

        ' The ReDim discards the split result above, so SelRows ends up with exactly one entry per
        ' visible column, in visible order.
        ReDim SelRows(gvIZ2.VisibleColumns.Count - 1)

        For i = 0 To gvIZ2.VisibleColumns.Count - 1
            ' Each visible column's Tag carries a field id after its first underscore: a tag
            ' "SEL_39" yields "39". With no underscore, InStr gives 0 and the whole tag is kept.
            SelRows(i) = Mid(gvIZ2.VisibleColumns(i).Tag, InStr(gvIZ2.VisibleColumns(i).Tag, "_") + 1)
        Next i

        Dim FlIZ As Boolean = False

        Select Case TypIZ
            Case "KVIZ"
                ' The KVIZ notes are written before the deletion below, because the sub-select
                ' reads VERTRAG_KOPF_KV links that the delete removes. With bolAll every row gets
                ' a note, otherwise only selected rows.
                For RowIndex = 0 To gvIZ2.RowCount - 1

                    If bolAll = True OrElse gvIZ2.IsRowSelected(gvIZ2.GetVisibleRowHandle(RowIndex)) = True Then
                        Dim dr As DataRow = gvIZ2.GetDataRow(gvIZ2.GetVisibleRowHandle(RowIndex))
                        TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                        ' "0" is concatenated in front of the number, so a value of 42 produces "=
                        ' 042", which SQL reads as 42.
                        sqlBuild = "VERTRAG_KOPF.ID IN (SELECT ID_VERTRAG_KOPF FROM VERTRAG_KOPF_KV WHERE ID_VERTRAG_KOPF_KV = 0" & UpdFieldValue & ")"

                        ' A row without IZ_SEL_ID is identified by its shown values. Otherwise the
                        ' stored select text is used as is.
                        If IsDBNull(dr("IZ_SEL_ID")) Then
                            For i = 0 To SelRows.Length - 1
                                Dim fValue As String = ""
                                Dim _fName As String = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), SelRows(i), True, True, fValue)

                                If _fName <> "" Then
                                    TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelRows(i), TabName)
                                    ' Each visible column that maps to a field adds one AND
                                    ' condition, built from the field name, its format and the
                                    ' row's cell value. The row is pinned by all its shown values,
                                    ' not by a key.
                                    sqlBuild = sqlBuild & " AND " & C_Gen.IsStr(_fName, C_Gen.GetFormat(C_Gen.TypGen(TypIZ), SelRows(i)), dr(gvIZ2.VisibleColumns(i).AbsoluteIndex))
                                End If
                            Next

                            sqlBuild = "SELECT " & Sql & " FROM " & TabName & " WHERE " & sqlBuild
                        Else
                            sqlBuild = dr("IZ_SEL_ID")
                        End If

                        ' Finds the numbers of contracts in the row's selection that share a HAB
                        ' with contract UpdFieldValue on an invoice whose address type matches.
                        ' GROUP BY returns each number once, sorted.
                        ViewSQL = "select VERTRAG_KOPF.NUMMER from RECH_KOPF" &
                                    " INNER JOIN HAB_RECH_DATA HRD_KV ON HRD_KV.ID_VERTRAG_KOPF = " & UpdFieldValue &
                                    " INNER JOIN HAB_RECH_DATA HRD_V ON HRD_V.ID_VERTRAG_KOPF IN (" & sqlBuild & ")" &
                                    " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HRD_KV.ID_HAB AND RECH_HOLZ_HAB.ID_HAB = HRD_V.ID_HAB" &
                                    " INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HRD_V.ID_VERTRAG_KOPF" &
                                    " WHERE RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                    " AND RECH_KOPF.ID_T_KAT_ADRESS = HRD_V.ID_T_KAT_ADRESS" &
                                    " GROUP BY VERTRAG_KOPF.NUMMER" &
                                    " ORDER BY VERTRAG_KOPF.NUMMER"


                        ViewName = "" : Dim t1 As System.Data.DataTable = C_Data.Table(ViewSQL)

                        For i1% = 0 To t1.Rows.Count - 1

                            ' Joins the numbers into a comma list, for example "100, 101"; the
                            ' first entry gets no leading separator.
                            ViewName = ViewName & IIf(ViewName = "", "", ", ") & t1.Rows(i1)("NUMMER").ToString
                        Next
                        t1 = Nothing

                        If ViewName <> "" Then
                            ' Prepends a removal note with user and timestamp to the contract's
                            ' internal remark. Quotes are doubled so the names stay inside the SQL
                            ' literal. ISNULL keeps the new note when the old remark is NULL,
                            ' since appending NULL would blank the whole value.
                            ViewSQL = "UPDATE VERTRAG_KOPF" &
                                " SET BEMERKUNG_INTERN = 'Zugeordneter Vertrag " & Replace(ViewName, "'", "''") & " wurde von Benutzer " & Replace(C_SharedData.User_Lang, "'", "''") & " entfernt. " & Date.Now.ToString("dd.MM.yyyy HH:mm:ss") & "'" &
                                "+ ISNULL(CHAR(13)+CHAR(10)+BEMERKUNG_INTERN,'')" &
                                " WHERE ID = " & UpdFieldValue
                            C_Data.ExecuteSQL(ViewSQL)
                        End If
                    End If
                Next RowIndex

                Exit Select

            Case "RECH_HDS", "BM_HDS"
                ' #HRD collects HAB_RECH_DATA ids while their link rows still exist; it is read in
                ' the follow-up step and dropped at the end. Only LAGER_HDS can leave early after
                ' this point, so every path that creates the table reaches the drop.
                C_Data.ExecuteSQL("CREATE TABLE #HRD (ID int)")

            Case Else
        End Select

        ' Löschvorgang durchführen 
        If bolAll = True Then
            ' In this branch one statement per type removes all links of record UpdFieldValue at
            ' once.
            Sql = ""

            Select Case TypIZ
                Case "ABRECHNUNG"
                    Sql = "DELETE FROM #AUTOMAT_ABRECH"
                    bolChange = True

                Case "ANDERUNG_HDS", "ANDERUNG_STEH", "ANDERUNG2_STEH"
                    Sql = "DELETE FROM #tmp_Ander"
                    bolChange = True

                Case "LAGER_HDS"
                    ' The check's result decides the next step: 1 deletes the booking's HAB
                    ' through c_hab, and 2 aborts with a message. Any other value deletes nothing
                    ' here but still counts as a change.
                    Dim i1% = c_hab.DelLagerHAB_Check("SELECT ID_HAB FROM LAGER_HAB WHERE ID_LAGERBUCHUNG_KOPF = " & UpdFieldValue)

                    Select Case i1%
                        Case 1
                            c_hab.DelLagerHAB("SELECT ID_HAB FROM LAGER_HAB WHERE ID_LAGERBUCHUNG_KOPF = " & UpdFieldValue)

                        Case 2
                            C_MssgBox.ucMssgBox("Aktion ist nicht möglich.", ucMssgBoxTyp.Critical, "", "")
                            Exit Sub
                    End Select

                    ' The real work is done by c_hab. This harmless statement only gives the
                    ' shared ExecuteSQL call below something to run.
                    Sql = "SELECT 1"
                    bolChange = True

                Case "RECH_HDS"
                    ' The ids are gathered through RECH_HOLZ_HAB, so this must run before that
                    ' table's rows for the invoice are deleted.
                    C_Data.ExecuteSQL("INSERT INTO #HRD (ID)" &
                                  " SELECT HAB_RECH_DATA.ID" &
                                  " FROM RECH_KOPF" &
                                  " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                  " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB" &
                                  " AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS" &
                                  " INNER JOIN HAB on HAB.ID = HAB_RECH_DATA.ID_HAB" &
                                  " WHERE RECH_KOPF.ID = " & UpdFieldValue)

                    Sql = "DELETE FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & UpdFieldValue
                    bolChange = True

                Case "RECH_HW"
                    ' Only articles referenced from HAB_WAREN_RECH_DATA are collected. Those
                    ' references are nulled before the articles they point to are deleted, and
                    ' unreferenced articles of the invoice stay.
                    Sql = "DECLARE @IDs TABLE (ID INT); " &
                           " INSERT INTO @IDs (ID)" &
                           " SELECT ID_RECH_WAREN FROM HAB_WAREN_RECH_DATA WHERE ID_RECH_WAREN IN" &
                           " ( SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue &
                       " )  " &
                       " UPDATE HAB_WAREN_RECH_DATA SET ID_RECH_WAREN = NULL WHERE ID_RECH_WAREN IN ( SELECT ID FROM @IDs )" &
                       " DELETE FROM RECH_WAREN WHERE ID IN ( SELECT ID FROM @IDs )"

                    bolChange = True

                Case "BM_HDS"
                    ' Uses the lowest-id address type flagged IST_AUSGANGSRECHNUNG. The LEFT JOIN
                    ' with IS NULL keeps only HAB not on a non-cancelled invoice of that type, so
                    ' data of already invoiced items is not collected.
                    C_Data.ExecuteSQL("INSERT INTO #HRD (ID)" &
                                  " SELECT HAB_RECH_DATA.ID" &
                                  " FROM BM_KOPF" &
                                  " LEFT JOIN (Select MIN(ID) As ID_T_KAT_ADRESS" &
                                  " FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A On 1=1" &
                                  " INNER JOIN BM_HAB On BM_HAB.ID_BM_KOPF = BM_KOPF.ID" &
                                  " LEFT JOIN" &
                                  " (SELECT RECH_HOLZ_HAB.ID_HAB FROM" &
                                  " (SELECT MIN(ID) AS ID_T_KAT_ADRESS" &
                                  " FROM T_KAT_ADRESS" &
                                  " WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A" &
                                  " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL" &
                                  " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID) RECH_HOLZ_TMP" &
                                  " ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB" &
                                  " INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS" &
                                  " And BM_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                  " WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND BM_KOPF.ID = " & UpdFieldValue)

                    Sql = "DELETE FROM BM_HAB WHERE ID_BM_KOPF = " & UpdFieldValue
                    bolChange = True

                Case "AUFTRAG_HDS"
                    ' Orders have no link table; HAB rows are detached by clearing their order
                    ' reference.
                    Sql = "UPDATE HAB SET ID_AUFTRAG_KOPF = NULL WHERE ID_AUFTRAG_KOPF = " & UpdFieldValue
                    bolChange = True

                Case "ANGEBOT_HDS"
                    Sql = "DELETE FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & UpdFieldValue
                    bolChange = True

                Case "LFS_RECH_WAREN"
                    ' Unlike RECH_HW, every article of the invoice is collected and deleted after
                    ' the delivery-note references to them are nulled.
                    Sql = "DECLARE @IDs TABLE (ID INT); " &
                           " INSERT INTO @IDs (ID)" &
                           " SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF =" & UpdFieldValue &
                       " UPDATE LIEFERSCHEIN_WAREN SET ID_RECH_WAREN = NULL WHERE ID_RECH_WAREN IN ( SELECT ID FROM @IDs )" &
                       "   DELETE FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue
                    bolChange = True

                Case "KVIZ"
                    Sql = "DELETE FROM VERTRAG_KOPF_KV WHERE ID_VERTRAG_KOPF_KV = 0" & UpdFieldValue
                    bolChange = True

                Case Else
            End Select

            ' One statement for the whole record; FlIZ then enables the follow-up cleanup and
            ' refresh.
            C_Data.ExecuteSQL(Sql)
            FlIZ = True

        Else
            For RowIndex = 0 To gvIZ2.RowCount - 1

                If gvIZ2.IsRowSelected(gvIZ2.GetVisibleRowHandle(RowIndex)) = True Then
                    Dim dr As DataRow = gvIZ2.GetDataRow(gvIZ2.GetVisibleRowHandle(RowIndex))
                    ' Sql is reloaded for every row because the previous iteration replaced it
                    ' with a full statement.
                    Sql = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), SelFieldID, False, False, "")

                    ' The base condition limits the sub-select to records already linked to
                    ' UpdFieldValue, or held in the temp tables for the ABRECHNUNG and ANDERUNG
                    ' types.
                    Select Case TypIZ
                        Case "ABRECHNUNG"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB.ID IN (SELECT ID FROM #AUTOMAT_ABRECH)"

                        Case "ANDERUNG_HDS"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB.ID IN (SELECT ID FROM #tmp_Ander)"

                        Case "ANDERUNG_STEH"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "STEH_PROTOKOLL_KOPF.ID IN (SELECT ID FROM #tmp_Ander)"

                        Case "ANDERUNG2_STEH"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "STEH_PROTOKOLL.ID IN (SELECT ID FROM #tmp_Ander)"

                        Case "LAGER_HDS"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB.ID IN (SELECT ID_HAB FROM LAGER_HAB WHERE ID_LAGERBUCHUNG_KOPF = " & UpdFieldValue & ")"

                        Case "RECH_HDS"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB.ID IN (SELECT ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & UpdFieldValue & ")"

                        Case "RECH_HW"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB_WAREN_RECH_DATA.ID_RECH_WAREN IN (SELECT RECH_WAREN.ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue & ")"

                        Case "AUFTRAG_HDS"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB.ID_AUFTRAG_KOPF = " & UpdFieldValue

                        Case "ANGEBOT_HDS"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB.ID IN (SELECT ID_HAB FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & UpdFieldValue & ")"

                        Case "BM_HDS"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "HAB.ID IN (SELECT ID_HAB FROM BM_HAB WHERE ID_BM_KOPF = " & UpdFieldValue & ")"

                        Case "LFS_RECH_WAREN"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "LIEFERSCHEIN_WAREN.ID_RECH_WAREN IN (SELECT RECH_WAREN.ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue & ")"

                        Case "KVIZ"
                            TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, "")
                            sqlBuild = "VERTRAG_KOPF.ID IN (SELECT ID_VERTRAG_KOPF FROM VERTRAG_KOPF WHERE ID_VERTRAG_KOPF_VK = " & UpdFieldValue & ")"

                    End Select

                    If IsDBNull(dr("IZ_SEL_ID")) Then
                        For i = 0 To SelRows.Length - 1
                            Dim fValue As String = ""
                            Dim _fName As String = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), SelRows(i), True, True, fValue)

                            If _fName <> "" Then
                                TabName = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelRows(i), TabName)
                                sqlBuild = sqlBuild & " AND " & C_Gen.IsStr(_fName, C_Gen.GetFormat(C_Gen.TypGen(TypIZ), SelRows(i)), dr(gvIZ2.VisibleColumns(i).AbsoluteIndex))
                            End If
                        Next

                        ' The result selects the key column of the records matching this row; it
                        ' is used inside IN (...) below.
                        sqlBuild = "SELECT " & Sql & " FROM " & TabName & " WHERE " & sqlBuild
                    Else
                        sqlBuild = dr("IZ_SEL_ID")
                    End If

                    ' Types not listed keep Sql empty.
                    Sql = ""

                    Select Case TypIZ
                        Case "ABRECHNUNG"
                            Sql = "DELETE FROM #AUTOMAT_ABRECH WHERE ID IN (" & sqlBuild & ")"
                            bolChange = True

                        Case "ANDERUNG_HDS"
                            Sql = "DELETE FROM #tmp_Ander WHERE ID IN (" & sqlBuild & ")"
                            bolChange = True

                        Case "ANDERUNG_STEH"
                            Sql = "DELETE FROM #tmp_Ander WHERE ID IN (" & sqlBuild & ")"
                            bolChange = True

                        Case "ANDERUNG2_STEH"
                            Sql = "DELETE FROM #tmp_Ander WHERE ID IN (" & sqlBuild & ")"
                            bolChange = True

                        Case "LAGER_HDS"
                            ' The check is narrowed to the selected row's HAB within this booking.
                            Dim i1% = c_hab.DelLagerHAB_Check("SELECT ID_HAB FROM LAGER_HAB WHERE ID_HAB IN (" & sqlBuild & ") AND ID_LAGERBUCHUNG_KOPF = " & UpdFieldValue)

                            Select Case i1%
                                Case 1
                                    c_hab.DelLagerHAB("SELECT ID_HAB FROM LAGER_HAB WHERE ID_HAB IN (" & sqlBuild & ") AND ID_LAGERBUCHUNG_KOPF = " & UpdFieldValue)

                                Case 2
                                    C_MssgBox.ucMssgBox("Aktion ist nicht möglich.", ucMssgBoxTyp.Critical, "", "")
                                    ' Leaving here skips the refresh; rows handled in earlier
                                    ' iterations stay removed.
                                    Exit Sub
                            End Select

                            Sql = "SELECT 1"
                            bolChange = True

                        Case "RECH_HDS"
                            ' The HAB_RECH_DATA ids of this row are collected before its
                            ' RECH_HOLZ_HAB link is deleted, as in the whole-record case.
                            C_Data.ExecuteSQL("INSERT INTO #HRD (ID)" &
                                              " SELECT HAB_RECH_DATA.ID" &
                                              " FROM RECH_KOPF" &
                                              " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                              " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB" &
                                              " AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS" &
                                              " INNER JOIN HAB on HAB.ID = HAB_RECH_DATA.ID_HAB" &
                                              " WHERE RECH_HOLZ_HAB.ID_HAB IN (" & sqlBuild & ")" &
                                              " AND RECH_HOLZ_HAB.ID_RECH_KOPF = " & UpdFieldValue)

                            Sql = "DELETE FROM RECH_HOLZ_HAB WHERE ID_HAB IN (" & sqlBuild & ") AND ID_RECH_KOPF = " & UpdFieldValue
                            bolChange = True

                        Case "RECH_HW"
                            ' Here sqlBuild yields HAB_WAREN_RECH_DATA ids. Their articles are
                            ' remembered and unlinked, and then only articles of this invoice are
                            ' deleted.
                            Sql = "DECLARE @IDs TABLE (ID INT); " &
                            " INSERT INTO @IDs (ID)" &
                            " SELECT ID_RECH_WAREN FROM HAB_WAREN_RECH_DATA WHERE ID IN (" & sqlBuild & ") " &
                            " UPDATE HAB_WAREN_RECH_DATA SET ID_RECH_WAREN = NULL WHERE ID IN (" & sqlBuild & ")  " &
                            " DELETE FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue & " AND ID IN ( SELECT ID FROM @IDs )"
                            bolChange = True

                        Case "AUFTRAG_HDS"
                            Sql = "UPDATE HAB SET ID_AUFTRAG_KOPF = NULL WHERE ID IN (" & sqlBuild & ") AND ID_AUFTRAG_KOPF = " & UpdFieldValue
                            bolChange = True

                        Case "ANGEBOT_HDS"
                            Sql = "DELETE FROM ANGEBOT_HOLZ_HAB WHERE ID_HAB IN (" & sqlBuild & ") AND ID_ANGEBOT_KOPF = " & UpdFieldValue
                            bolChange = True

                        Case "BM_HDS"
                            ' Same filter as the whole-record case, narrowed to the selected row's
                            ' HAB on this BM record.
                            C_Data.ExecuteSQL("INSERT INTO #HRD (ID)" &
                                                  " SELECT HAB_RECH_DATA.ID" &
                                                  " FROM BM_KOPF" &
                                                  " LEFT JOIN (Select MIN(ID) As ID_T_KAT_ADRESS" &
                                                  " FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A On 1=1" &
                                                  " INNER JOIN BM_HAB On BM_HAB.ID_BM_KOPF = BM_KOPF.ID" &
                                                  " LEFT JOIN" &
                                                  " (SELECT RECH_HOLZ_HAB.ID_HAB FROM" &
                                                  " (SELECT MIN(ID) AS ID_T_KAT_ADRESS" &
                                                  " FROM T_KAT_ADRESS" &
                                                  " WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A" &
                                                  " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL" &
                                                  " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID) RECH_HOLZ_TMP" &
                                                  " ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB" &
                                                  " INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS" &
                                                  " And BM_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                                  " WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND BM_HAB.ID_HAB IN (" & sqlBuild & ") AND BM_HAB.ID_BM_KOPF = " & UpdFieldValue)

                            Sql = "DELETE FROM BM_HAB WHERE ID_HAB IN (" & sqlBuild & ") AND ID_BM_KOPF = " & UpdFieldValue
                            bolChange = True

                        Case "KVIZ"
                            ' The link from the selected contracts to contract UpdFieldValue is
                            ' removed; the contracts themselves stay.
                            Sql = "DELETE FROM VERTRAG_KOPF_KV WHERE ID_VERTRAG_KOPF IN (" & sqlBuild & ") AND ID_VERTRAG_KOPF_KV = " & UpdFieldValue
                            bolChange = True

                        Case "LFS_RECH_WAREN"
                            Sql = "DECLARE @IDs TABLE (ID INT); " &
                                    " INSERT INTO @IDs (ID)" &
                                    " SELECT ID_RECH_WAREN FROM LIEFERSCHEIN_WAREN WHERE ID IN (" & sqlBuild & ") " &
                                    " UPDATE LIEFERSCHEIN_WAREN SET ID_RECH_WAREN = NULL WHERE ID IN (" & sqlBuild & ")  " &
                                    " DELETE FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue & " AND ID IN ( SELECT ID FROM @IDs )"
                            bolChange = True

                        Case Else
                    End Select

                    ' One statement runs per selected row, so a failure partway leaves earlier
                    ' rows already processed.
                    C_Data.ExecuteSQL(Sql)
                    FlIZ = True
                End If
            Next RowIndex

        End If

        ' Cleanup and refresh run only if at least one statement was executed.
        If FlIZ = True Then

            Select Case TypIZ
                Case "RECH_HDS"
                    ' The collected HAB_RECH_DATA entries are removed first. The query below then
                    ' finds discount headers of the invoice that no RECH_HOLZ_HAB row references
                    ' any more.
                    C_Rech.LoschenHAB_RECH_DATA("SELECT ID FROM #HRD")

                    Sql = "SELECT RECH_HOLZ_ABSCHLAG_KOPF.ID" &
                      " FROM RECH_HOLZ_ABSCHLAG_KOPF" &
                      " LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ_ABSCHLAG_KOPF = RECH_HOLZ_ABSCHLAG_KOPF.ID" &
                      " WHERE RECH_HOLZ_HAB.ID Is NULL And RECH_HOLZ_ABSCHLAG_KOPF.ID_RECH_KOPF = " & UpdFieldValue &
                      " GROUP BY RECH_HOLZ_ABSCHLAG_KOPF.ID"

                    Dim t1 As System.Data.DataTable = C_Data.Table(Sql)

                    For i1% = 0 To t1.Rows.Count - 1
                        ' For each orphaned discount header, items go first, then the discounts
                        ' and the header through stored procedures, children before parents.
                        C_Data.ExecuteSQL("DELETE FROM RECH_HOLZ WHERE ID_RECH_HOLZ_ABSCHLAG IN (SELECT ID FROM RECH_HOLZ_ABSCHLAG WHERE ID_RECH_HOLZ_ABSCHLAG_KOPF = " & t1.Rows(i1%)(0) & ")")

                        ' The procedure is called through Table with a bound parameter; its result
                        ' is not used.
                        C_Data.Table("wfp_RECH_HOLZ_ABSCHLAG_DEL",
                                     {C_Data.ParBindInt32("pID_RECH_HOLZ_ABSCHLAG_KOPF", t1.Rows(i1%)(0))})

                        C_Data.Table("wfp_RECH_HOLZ_ABSCHLAG_KOPF_DEL",
                                      {C_Data.ParBindInt32("pID", t1.Rows(i1%)(0))})
                    Next
                    t1 = Nothing


                Case "BM_HDS"
                    c_BM.LoschenHAB_RECH_DATA("SELECT ID FROM #HRD")

                Case "ANGEBOT_HDS"
                    ' Same orphan search for offers. Here all three deletes go in one batch, in
                    ' the order items, discounts, header.
                    Sql = "SELECT ANGEBOT_HOLZ_ABSCHLAG_KOPF.ID" &
                      " FROM ANGEBOT_HOLZ_ABSCHLAG_KOPF" &
                      " LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = ANGEBOT_HOLZ_ABSCHLAG_KOPF.ID" &
                      " WHERE ANGEBOT_HOLZ_HAB.ID Is NULL And ANGEBOT_HOLZ_ABSCHLAG_KOPF.ID_ANGEBOT_KOPF = " & UpdFieldValue &
                      " GROUP BY ANGEBOT_HOLZ_ABSCHLAG_KOPF.ID"

                    Dim t1 As System.Data.DataTable = C_Data.Table(Sql)

                    For i1% = 0 To t1.Rows.Count - 1
                        C_Data.ExecuteSQL("DELETE FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_HOLZ_ABSCHLAG IN (SELECT ID FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & t1.Rows(i1%)(0) & ")" & vbCrLf &
                          "DELETE FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & t1.Rows(i1%)(0) & vbCrLf &
                          "DELETE FROM ANGEBOT_HOLZ_ABSCHLAG_KOPF WHERE ID = " & t1.Rows(i1%)(0))
                    Next
                    t1 = Nothing

                Case Else
            End Select

            ' The tree is rebuilt first; if no node is focused, the first is chosen, and the list
            ' is reloaded with the focused node's Tag as filter.
            RefreshTreeView(True)

            If tlIZ.FocusedNode Is Nothing Then
                tlIZ.FocusedNode = tlIZ.Nodes(0)
            End If

            If tlIZ.FocusedNode Is Nothing Then
                ' An empty filter is used when the tree still has no focused node.
                RefreshListView("")
            Else
                With tlIZ.FocusedNode
                    RefreshListView(.Tag)
                End With
            End If

        End If

        Select Case TypIZ
            Case "RECH_HDS", "BM_HDS"
                ' Drops the table created at the start for these two types only, so creation and
                ' drop stay paired.
                C_Data.ExecuteSQL("DROP TABLE #HRD")
            Case Else
        End Select

    End Sub

End Class
