' Writes the edited billing defaults and article rows back to the database. Open grid edits are
' committed first, and the save stops while any article row lacks a catalogue entry. For four
' scopes (the whole header, the focused lot, the focused pile, the focused item) it inserts and
' updates HAB_RECH_DATA rows per address category, collecting rows with a set contract in a
' session temp table. It then recalculates contract quantities and syncs HAB_WAREN and
' HAB_WAREN_RECH_DATA from the per-header temp tables that Run creates. Save-and-close, cancel and
' close reuse these save and refresh steps.
Imports DorlaVex
Imports LanviVo

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reachable only in edit mode, because EnableButtons enables save only when browse mode is
    ''' off.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' CloseEditor commits values still being typed, so the DataViews read below already hold
        ' them.
        gvDef_Liste.CloseEditor()
        gvDef_Los.CloseEditor()
        gvDef_Polter.CloseEditor()
        gvDef_Stamm.CloseEditor()
        gvArtikel.CloseEditor()
        ' Pushes the focused article row into its data source before the catalogue check.
        gvArtikel.UpdateCurrentRow()
        Dim i As Integer
        ' A row with an empty catalogue entry, NULL included, stops the save before anything is
        ' written; the article tab and that cell get the focus instead.
        For i = 0 To gvArtikel.RowCount - 1
            If gvArtikel.GetRowCellValue(i, "ID_WARENKATALOG").ToString = "" Then
                xtcMain.SelectedTabPage = xtpArtikel
                gvArtikel.FocusedRowHandle = i
                gvArtikel.FocusedColumn = gvArtikel.Columns("ID_WARENKATALOG")
                Exit Sub
            End If
        Next
        Dim strSQL, strWhere As String
        Dim objView As DataView
        Dim objRow As DataRow
        Dim j, k As Integer
        Dim strUpd, strUpdVertrag As String
        Dim bolUpdAdr As Boolean
        Dim objGrid As DevExpress.XtraGrid.Views.Grid.GridView
        strSQL = ""
        strWhere = ""
        bolUpdAdr = False
        objGrid = Nothing
        Dim idLos As Integer = 0
        Dim idPolter As Integer = 0
        Dim idHab As Integer = 0
        ' Collects HAB_RECH_DATA IDs whose contract is being set; the Finally drops it even if a
        ' statement fails.
        C_Data.ExecuteSQL("CREATE TABLE #tmpID_HAB_RECH_DATA(ID INT)")
        Try
        ' j picks the scope and its defaults grid: 0 all items of the header, 1 the focused lot, 2
        ' the focused pile, 3 the focused single item.
        For j = 0 To 3
            strWhere = ""
            Select Case j
                Case 0
                    objGrid = gvDef_Liste
                    strWhere = "HAB.ID_HAB_KOPF = " & IdHabKopf
                Case 1
                    objGrid = gvDef_Los
                    ' Without a focused row strWhere stays empty and this scope is skipped; the
                    ' IDs kept here are passed to the check at the end.
                    If gvLosdaten.FocusedRowHandle >= 0 Then
                        strWhere = "HAB.ID_LOS_KOPF = " & gvLosdaten.GetFocusedRowCellValue("ID")
                        idLos = gvLosdaten.GetFocusedRowCellValue("ID")
                    End If
                Case 2
                    objGrid = gvDef_Polter
                    If gvPolterdaten.FocusedRowHandle >= 0 Then
                        strWhere = "HAB.ID_POLTER = " & gvPolterdaten.GetFocusedRowCellValue("ID")
                        idPolter = gvPolterdaten.GetFocusedRowCellValue("ID")
                    End If
                Case 3
                    objGrid = gvDef_Stamm
                    If gvHabdaten.FocusedRowHandle >= 0 Then
                        strWhere = "HAB.ID = " & gvHabdaten.GetFocusedRowCellValue("ID")
                        idHab = gvHabdaten.GetFocusedRowCellValue("ID")
                    End If
            End Select
            If strWhere <> "" Then
                objView = TryCast(objGrid.DataSource, DataView)
                For k = 0 To objView.Count - 1
                    objRow = objView.Item(k).Row
                    strUpd = ""
                    strUpdVertrag = ""
                    ' Choose is 1-based, so i = 1, 2, 3 reads the customer, price and VAT update
                    ' level of the category.
                    For i = 1 To 3
                        Dim bolChange As Boolean = False
                        Dim refChange As String
                        refChange = objRow(Choose(i, "UPD_RECH_KUNDE", "UPD_RECH_PREIS", "UPD_RECH_MWST")).ToString
                        ' A field is written only from the grid whose scope matches its update
                        ' level; any other value, empty included, belongs to the single-item
                        ' scope. Example: UPD_RECH_PREIS = "LOS" writes the price only while j =
                        ' 1.
                        Select Case refChange
                            Case "LISTE"
                                bolChange = (j = 0)
                            Case "LOS"
                                bolChange = (j = 1)
                            Case "POLTER"
                                bolChange = (j = 2)
                            Case Else
                                bolChange = (j = 3)
                        End Select
                        If bolChange Then
                            Select Case i
                                Case 1 ' Rechnungskunde
                                    ' A missing value or IS_VISIBLE = 2 writes NULL, clearing the
                                    ' field for the scope.
                                    strUpd &= ",HAB_RECH_DATA.ID_ADR = " & IIf(IsDBNull(objRow("ADR_ID")) OrElse objRow("IS_VISIBLE") = 2, "NULL", objRow("ADR_ID"))
                                    strUpd &= ",HAB_RECH_DATA.ID_VERTRAG_KOPF = " & IIf(IsDBNull(objRow("VERTRAG_KOPF_ID")) OrElse objRow("IS_VISIBLE") = 2, "NULL", objRow("VERTRAG_KOPF_ID"))
                                    ' "" means the customer was not updated for this category,
                                    ' "NULL" clears the contract, anything else is the contract
                                    ' ID.
                                    strUpdVertrag = IIf(IsDBNull(objRow("VERTRAG_KOPF_ID")) OrElse objRow("IS_VISIBLE") = 2, "NULL", objRow("VERTRAG_KOPF_ID"))
                                Case 2 ' Preis/ME
                                    ' Replacing the comma turns a decimal such as 12,50 into the
                                    ' SQL literal 12.50.
                                    strUpd &= ",HAB_RECH_DATA.PREIS_EINH = " & IIf(IsDBNull(objRow("PREIS_EINH")) OrElse objRow("IS_VISIBLE") = 2, "NULL", objRow("PREIS_EINH").ToString.Replace(",", "."))
                                    ' The unit is written only when one is given; otherwise the
                                    ' stored unit stays.
                                    strUpd &= IIf(IsDBNull(objRow("T_ME_ID")) OrElse objRow("IS_VISIBLE") = 2, "", ",HAB_RECH_DATA.ID_T_ME = " & objRow("T_ME_ID").ToString)
                                Case 3 ' MwSt
                                    strUpd &= ",HAB_RECH_DATA.ID_T_MWST = " & IIf(IsDBNull(objRow("T_MWST_ID")) OrElse objRow("IS_VISIBLE") = 2, "NULL", objRow("T_MWST_ID"))
                            End Select
                        End If
                    Next
                    ' Marks that at least one category changed, which enables the cleanup and
                    ' contract recalculation after the loop.
                    If strUpd <> "" Then
                        bolUpdAdr = True
                        Dim intId As Integer = objRow("T_KAT_ADRESS_ID")
                        If strUpdVertrag <> "" Then
                            ' Records existing rows whose contract this save touches: when
                            ' clearing, rows that had a contract; for a row without
                            ' ID_VERTRAG_KOPF_KV, rows with a different contract; otherwise rows
                            ' already on that contract.
                            strSQL = "INSERT INTO #tmpID_HAB_RECH_DATA (ID) SELECT HAB_RECH_DATA.ID FROM HAB"
                            strSQL &= " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & intId
                            strSQL &= " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB"
                            strSQL &= " FROM RECH_KOPF"
                            strSQL &= " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF"
                            strSQL &= " WHERE RECH_KOPF.DATUM_STORNO IS NULL"
                            strSQL &= " AND RECH_KOPF.ID_T_KAT_ADRESS = " & intId
                            strSQL &= " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB"
                            ' Items on an uncancelled invoice of this address category are
                            ' excluded here and in the insert and update below, so their billing
                            ' data stays as billed.
                            strSQL &= " WHERE R.ID_HAB IS NULL"
                            strSQL &= " AND " & strWhere
                            If strUpdVertrag = "NULL" Then
                                strSQL &= " AND HAB_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL"
                            ElseIf objRow("ID_VERTRAG_KOPF_KV").ToString = "" Then
                                'neuer Vertrag
                                strSQL &= " AND ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0) <> " & strUpdVertrag
                            Else
                                strSQL &= " AND HAB_RECH_DATA.ID_VERTRAG_KOPF = " & strUpdVertrag
                            End If
                            C_Data.ExecuteSQL(strSQL)
                        End If
                        ' Items in scope without a row for this category get one, with the current
                        ' user and the item's unit. Their IDs are recorded only when a real
                        ' contract ID is set.
                        strSQL = " INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG,ID_T_ME)" & IIf(strUpdVertrag <> "" AndAlso strUpdVertrag <> "NULL", " OUTPUT INSERTED.ID INTO #tmpID_HAB_RECH_DATA", "") &
                                 " SELECT HAB.ID," & intId & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",HAB.ID_T_ME" &
                                 " FROM HAB" &
                                 " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & intId &
                                 " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                 " FROM RECH_KOPF" &
                                 " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                 " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
                                 " AND RECH_KOPF.ID_T_KAT_ADRESS = " & intId & "" &
                                 " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                 " WHERE HAB_RECH_DATA.ID Is NULL AND R.ID_HAB IS NULL" &
                                 " AND " & strWhere
                        C_Data.ExecuteSQL(strSQL)
                        ' Applies the collected assignments to every unbilled row of the category
                        ' in scope, the rows just inserted included.
                        strSQL = "UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE()" & strUpd &
                                 IIf(strUpdVertrag <> "" AndAlso strUpdVertrag <> "NULL", " OUTPUT INSERTED.ID INTO #tmpID_HAB_RECH_DATA", "") &
                                 " FROM HAB" &
                                 " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & intId & "" &
                                 " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                 " FROM RECH_KOPF" &
                                 " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                 " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
                                 " AND RECH_KOPF.ID_T_KAT_ADRESS = " & intId & "" &
                                 " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                 " WHERE R.ID_HAB IS NULL" &
                                 " AND " & strWhere
                        C_Data.ExecuteSQL(strSQL)
                    End If
                Next
            End If
        Next
        ' A row with no customer, price, contract or VAT carries no data. The delete has no header
        ' filter, so it covers every such row in the table. bolChange here is the form's flag, not
        ' the loop's local.
        If bolUpdAdr Then
            strSQL = "DELETE FROM HAB_RECH_DATA " &
                     " WHERE ID_ADR IS NULL And PREIS_EINH IS NULL And ID_VERTRAG_KOPF IS NULL And ID_T_MWST IS NULL"
            C_Data.ExecuteSQL(strSQL)
            bolChange = True
        End If
        ' Runs only when IDs were collected, and before the Finally drops the temp table.
        If C_Data.Table("SELECT TOP 1 ID FROM #tmpID_HAB_RECH_DATA").Rows.Count <> 0 Then
            c_hab.SetVertragArray(Me, "HAB_RECH_DATA.ID IN (SELECT ID FROM #tmpID_HAB_RECH_DATA)", 0, "HAB")
        End If
        Finally
        C_Data.ExecuteSQL("DROP TABLE #tmpID_HAB_RECH_DATA")
        End Try
        ' For each distinct contract among the header's items, including none, the value
        ' strVertrag holds after C_Rech.UpdateVertrag_Menge is written to ID_VERTRAG_MENGEN. The
        ' "0" prefix turns a NULL contract into "0".
        If bolUpdAdr Then
            Dim objTable As DataTable
            Dim strVertrag As String
            objTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM HAB_RECH_DATA WHERE ID_HAB IN (SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & ") GROUP BY ID_VERTRAG_KOPF")
            For i = 0 To objTable.Rows.Count - 1
                strVertrag = "1"
                C_Rech.UpdateVertrag_Menge(("0" & objTable.Rows(i).Item("ID_VERTRAG_KOPF").ToString), "HAB.ID = HAB_RECH_DATA.ID_HAB", strVertrag)
                ' A NULL contract group is matched with IS NULL, because "= NULL" would match no
                ' row.
                strSQL = "UPDATE HAB_RECH_DATA SET HAB_RECH_DATA.ID_VERTRAG_MENGEN = " & strVertrag &
                         " FROM HAB_RECH_DATA" &
                         " INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB" &
                         " WHERE HAB_RECH_DATA.ID_HAB IN (SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & ")" &
                         " AND HAB_RECH_DATA.ID_VERTRAG_KOPF" & IIf(objTable.Rows(i).Item("ID_VERTRAG_KOPF").ToString = "", " IS NULL", " = " & objTable.Rows(i).Item("ID_VERTRAG_KOPF").ToString)
                C_Data.ExecuteSQL(strSQL)
            Next
            objTable = Nothing
        End If
        'HAB_WAREN löschen
        strSQL = "DELETE FROM HAB_WAREN_RECH_DATA WHERE ID_HAB_WAREN IN (SELECT HAB_WAREN.ID FROM HAB_WAREN LEFT JOIN #HAB_WAREN" & IdHabKopf & " ON #HAB_WAREN" & IdHabKopf & ".ID_ORIG = HAB_WAREN.ID WHERE #HAB_WAREN" & IdHabKopf & ".ID IS NULL AND HAB_WAREN.ID_HAB_KOPF = " & IdHabKopf & ")" & vbCrLf &
                 "DELETE FROM HAB_WAREN WHERE ID IN (SELECT HAB_WAREN.ID FROM HAB_WAREN LEFT JOIN #HAB_WAREN" & IdHabKopf & " ON #HAB_WAREN" & IdHabKopf & ".ID_ORIG = HAB_WAREN.ID WHERE #HAB_WAREN" & IdHabKopf & ".ID IS NULL AND HAB_WAREN.ID_HAB_KOPF = " & IdHabKopf & ")" & vbCrLf &
                 "DELETE FROM HAB_WAREN_RECH_DATA WHERE ID IN (SELECT ID_ORIG FROM #HWRD" & IdHabKopf & " WHERE ID_ADR IS NULL)" & vbCrLf &
                 "DELETE FROM #HWRD" & IdHabKopf & " WHERE ID_ADR IS NULL"
        ' Article rows no longer linked through ID_ORIG in the temp table lose their billing rows
        ' first, then themselves. Billing rows whose temp copy has no address are deleted both in
        ' the table and in the temp copy.
        C_Data.ExecuteSQL(strSQL)
        Dim strId As String
        Dim intOrig As Integer
        ' The "0" prefix makes a new row without an original ID start as 0. The value strId holds
        ' after ExecuteFormatSQL goes back into the temp row's ID_ORIG, which the insert below
        ' joins on.
        For j = 0 To gvArtikel.RowCount - 1
            intOrig = "0" & gvArtikel.GetRowCellValue(j, "ID_ORIG").ToString
            strId = intOrig
            C_Layout.ExecuteFormatSQL("HAB_WAREN", "ID", strId, New Object(,) {{"ID_HAB_KOPF", IdHabKopf},
                                                                             {"ID_WARENKATALOG", gvArtikel.GetRowCellValue(j, "ID_WARENKATALOG")},
                                                                             {"ID_HAB_LOS_KOPF", gvArtikel.GetRowCellValue(j, "ID_HAB_LOS_KOPF")},
                                                                             {"ID_POLTER", gvArtikel.GetRowCellValue(j, "ID_POLTER")}})
            intOrig = strId
            C_Data.ExecuteSQL("UPDATE #HAB_WAREN" & IdHabKopf & " SET ID_ORIG = " & intOrig & " WHERE ID = " & gvArtikel.GetRowCellValue(j, "ID").ToString)
        Next
        ' Billing rows with an original ID are updated from their temp copy; the rest are inserted
        ' under their article's ID_ORIG. The article loop must therefore run first.
        strSQL = "UPDATE HAB_WAREN_RECH_DATA SET ID_T_KAT_ADRESS = #HWRD" & IdHabKopf & ".ID_T_KAT_ADRESS" &
                 ",ID_ADR = #HWRD" & IdHabKopf & ".ID_ADR" &
                 ",MENGE = #HWRD" & IdHabKopf & ".MENGE" &
                 ",ID_T_ME = #HWRD" & IdHabKopf & ".ID_T_ME" &
                 ",PREIS_EINH = #HWRD" & IdHabKopf & ".PREIS_EINH" &
                 ",RABATT = #HWRD" & IdHabKopf & ".RABATT" &
                 ",ID_T_MWST = #HWRD" & IdHabKopf & ".ID_T_MWST" &
                 " FROM HAB_WAREN_RECH_DATA" &
                 " INNER JOIN #HWRD" & IdHabKopf & " ON #HWRD" & IdHabKopf & ".ID_ORIG = HAB_WAREN_RECH_DATA.ID" & vbCrLf &
                 "INSERT INTO HAB_WAREN_RECH_DATA (ID_HAB_WAREN,ID_T_KAT_ADRESS,ID_ADR,MENGE,ID_T_ME,PREIS_EINH,RABATT,ID_T_MWST)" &
                 " SELECT #HAB_WAREN" & IdHabKopf & ".ID_ORIG,#HWRD" & IdHabKopf & ".ID_T_KAT_ADRESS,#HWRD" & IdHabKopf & ".ID_ADR,#HWRD" & IdHabKopf & ".MENGE,#HWRD" & IdHabKopf & ".ID_T_ME,#HWRD" & IdHabKopf & ".PREIS_EINH,#HWRD" & IdHabKopf & ".RABATT,#HWRD" & IdHabKopf & ".ID_T_MWST" &
                 " FROM #HWRD" & IdHabKopf & " INNER JOIN #HAB_WAREN" & IdHabKopf & " ON #HAB_WAREN" & IdHabKopf & ".ID = #HWRD" & IdHabKopf & ".ID_HAB_WAREN" &
                " WHERE #HWRD" & IdHabKopf & ".ID_ORIG IS NULL"
        C_Data.ExecuteSQL(strSQL)
        ' The refresh and the return to browse mode happen only when the check returns 0 or more;
        ' otherwise the form stays in edit mode.
        If c_hab.CustHabVermarktungPrufung(IdHabKopf, idLos, idPolter, idHab, "HAB_VERM") >= 0 Then
            c_hab.Fill_HabZertifikateEK(IdHabKopf, 0, 0, 0, "HAB")
            Dim InfoEvent As String = ""
            RefreshDef(InfoEvent)
            EnableButtons(True)
            RefreshArtikel()
        End If
    End Sub

    ''' <summary>
    ''' Closes only if the save ended in browse mode; a missing catalogue entry or a negative check
    ''' leaves editing open.
    ''' </summary>
    Private Sub BbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bbiBearbeiten.Enabled Then bbiClose.PerformClick()
    End Sub

    ''' <summary>
    ''' Cancel returns to browse mode and reloads the defaults and articles, discarding the grid
    ''' edits.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        Dim InfoEvent As String = ""
        RefreshDef(InfoEvent)
        RefreshArtikel()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

End Class
