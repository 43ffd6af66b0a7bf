' Validation handlers for editors embedded in DevExpress grids, plus row-leave and focus handlers
' for the lot and stack grids. Contract-field validation passes to c_hab first. When the
' INCOTERM_MATRIX setting is on, it then updates four definition grids and refills or clears their
' contract and address columns from one grouped query. Customer-field validation in the article
' grid looks up an address by number and mirrors the choice into the session table #HWRD plus
' IdHabKopf. Other grids hand validation to c_hab.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex
Imports LanreTo
Imports MidetorNGgen
Imports MidetorNGrep
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Validation passes only if c_hab accepts the value for the focused HAB row; the Incoterm work
    ''' runs only after that.
    ''' </summary>
    Private Sub riceVertrag_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles riceVertrag.Validating
        ' Für Übernahme der Werte bei dem Doppelklick auf das Feld --
        e.Cancel = Not c_hab.RechData_GridVertrag_Validating("HAB", IdAcl, gvHabdaten.GetFocusedRowCellValue("ID"), sender)
        ' INCOTERM_MATRIX:
        If C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX") Then
            ' Incoterm work runs only when the editor sits in gcDef_Liste and the focused row has
            ' IST_WALDBESITZER set. sender.parent is reached by late binding.
            If Not e.Cancel Then
                If sender.parent.name = gcDef_Liste.Name Then
                    If gvDef_Liste.GetFocusedRowCellValue("IST_WALDBESITZER") Then
                        ' Prefixing "0" turns an empty cell into 0, so "57" becomes "057" and
                        ' converts to 57, while an empty value converts to 0.
                        Dim fktKopfId As Integer = "0" & gvDef_Liste.GetFocusedRowCellValue("VERTRAG_KOPF_ID").ToString
                        ' For frame contract fktKopfId, the query keeps each address category with
                        ' exactly one linked, released, not-closed contract that passes the ACL;
                        ' MAX then yields that single ID. The frame contract itself is added by
                        ' UNION ALL, and each result row then gets its contract number and
                        ' customer address.
                        Dim tblAdr As DataTable = C_Data.Table("SELECT A.ID_T_KAT_ADRESS,A.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER VKNR,ADR.ID AS ADR_ID,ADR.NUMMER AS ADR_NUMMER,ADR.KURZBEZEICHNUNG " &
                                      "FROM (SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,MAX(VERTRAG_KOPF.ID) ID_VERTRAG_KOPF " &
                                      "FROM VERTRAG_KOPF_KV INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                                      "AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("VERTRAG_KOPF", IdAcl) &
                                      " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & fktKopfId & " " &
                                      "GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS HAVING COUNT(VERTRAG_KOPF.ID_T_KAT_ADRESS) = 1 " &
                                      "UNION ALL SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,VERTRAG_KOPF.ID FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & fktKopfId &
                                      ") A LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = A.ID_VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU")
                        ' gv is declared outside the loop so the code after Select Case can use
                        ' the view chosen in it.
                        Dim gv As GridView = Nothing
                        ' Iterations 0 to 3 handle the Liste, Los, Polter and Stamm definition
                        ' grids in turn.
                        For i0 As Integer = 0 To 3
                            Dim gc As GridControl = Nothing
                            Dim tbl As DataTable = Nothing
                            Select Case i0
                                Case 0
                                    gv = gvDef_Liste
                                    gc = gcDef_Liste
                                    ' DataSource is cast to DataTable by late binding. The same
                                    ' table object goes to Incoterm_Visible and back into the
                                    ' grid, so its changes are in place before IS_VISIBLE is read
                                    ' below.
                                    tbl = gc.DataSource
                                    Call c_hab.Incoterm_Visible(fktKopfId, tbl)
                                    gc.DataSource = tbl
                                Case 1
                                    gv = gvDef_Los
                                    gc = gcDef_Los
                                    tbl = gc.DataSource
                                    Call c_hab.Incoterm_Visible(fktKopfId, tbl)
                                    gc.DataSource = tbl
                                Case 2
                                    gv = gvDef_Polter
                                    gc = gcDef_Polter
                                    tbl = gc.DataSource
                                    Call c_hab.Incoterm_Visible(fktKopfId, tbl)
                                    gc.DataSource = tbl
                                Case 3
                                    gv = gvDef_Stamm
                                    gc = gcDef_Stamm
                                    tbl = gc.DataSource
                                    Call c_hab.Incoterm_Visible(fktKopfId, tbl)
                                    gc.DataSource = tbl
                            End Select

                            ' With no contract in the focused row (fktKopfId 0), the grid's
                            ' contract and address cells are left as they are.
                            If fktKopfId = 0 Then
                            Else
                                Dim rows() As DataRow = Nothing
                                For i1 As Integer = 0 To gv.RowCount - 1
                                    ' Rows with IS_VISIBLE = 2 or with no address category skip
                                    ' the lookup and go to the check below.
                                    If gv.GetRowCellValue(i1, "IS_VISIBLE") = 2 OrElse gv.GetRowCellValue(i1, "T_KAT_ADRESS_ID").ToString = "" Then
                                        rows = Nothing
                                    Else
                                        ' Matches the row's category against the grouped query
                                        ' result without another database call.
                                        rows = tblAdr.Select("ID_T_KAT_ADRESS = " & gv.GetRowCellValue(i1, "T_KAT_ADRESS_ID"))
                                    End If

                                    ' Without a unique match, an existing contract is kept only if
                                    ' it is still open, released, linked to this frame contract
                                    ' and in this category. Otherwise the five columns are
                                    ' cleared. OrElse stops the query from being built with an
                                    ' empty ID.
                                    If rows Is Nothing OrElse rows.Length = 0 Then
                                        If gv.GetRowCellValue(i1, "VERTRAG_KOPF_ID").ToString = "" OrElse gv.GetRowCellValue(i1, "T_KAT_ADRESS_ID").ToString = "" OrElse
                                            C_Data.Table("SELECT VERTRAG_KOPF.ID FROM VERTRAG_KOPF_KV INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("VERTRAG_KOPF", IdAcl) &
                                                                  " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & fktKopfId & " AND VERTRAG_KOPF.ID_T_KAT_ADRESS = " & gv.GetRowCellValue(i1, "T_KAT_ADRESS_ID") & " AND VERTRAG_KOPF.ID = " & gv.GetRowCellValue(i1, "VERTRAG_KOPF_ID")).Rows.Count = 0 Then

                                            gv.SetRowCellValue(i1, "VERTRAG_KOPF_ID", DBNull.Value)
                                            gv.SetRowCellValue(i1, "VERTRAG_KOPF_NUMMER", DBNull.Value)
                                            gv.SetRowCellValue(i1, "ADR_ID", DBNull.Value)
                                            gv.SetRowCellValue(i1, "ADR_NUMMER", DBNull.Value)
                                            gv.SetRowCellValue(i1, "KURZBEZEICHNUNG", DBNull.Value)
                                        End If
                                    Else
                                        ' With a match, the first returned row supplies contract
                                        ' ID, number and customer address.
                                        gv.SetRowCellValue(i1, "VERTRAG_KOPF_ID", rows(0)("ID_VERTRAG_KOPF"))
                                        gv.SetRowCellValue(i1, "VERTRAG_KOPF_NUMMER", rows(0)("VKNR"))
                                        gv.SetRowCellValue(i1, "ADR_ID", rows(0)("ADR_ID"))
                                        gv.SetRowCellValue(i1, "ADR_NUMMER", rows(0)("ADR_NUMMER"))
                                        gv.SetRowCellValue(i1, "KURZBEZEICHNUNG", rows(0)("KURZBEZEICHNUNG"))
                                    End If
                                Next i1
                            End If
                        Next i0
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub riceKunde_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles riceKunde.Validating
        ' The lookup below runs only for the editor inside gcDef_Artikel; every other grid takes
        ' the Else branch.
        If sender.parent.name = gcDef_Artikel.Name Then
            Dim rice As TextEdit = CType(sender, TextEdit)
            Dim sqlWhere As String
            ' Clearing the customer number resets the address columns to empty strings and removes
            ' the article's address entry for this category.
            If rice.EditValue Is Nothing OrElse rice.EditValue.ToString = "" Then
                sender.parent.mainview.SetFocusedRowCellValue("ADR_ID", "")
                sender.parent.mainview.SetFocusedRowCellValue("KURZBEZEICHNUNG", "")
                ' The entry is keyed by the focused article and the address category. This DELETE
                ' runs right here.
                sqlWhere = "DELETE FROM #HWRD" & IdHabKopf & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS")
                C_Data.ExecuteSQL(sqlWhere)

                'INCOTERM_MATRIX:
                gvDef_Artikel.SetFocusedRowCellValue("MENGE", DBNull.Value)
                ' Quantity, unit, unit price, discount, price and tax are cleared along with the
                ' address.
                gvDef_Artikel.SetFocusedRowCellValue("ID_T_ME", DBNull.Value)
                gvDef_Artikel.SetFocusedRowCellValue("PREIS_EINH", DBNull.Value)
                gvDef_Artikel.SetFocusedRowCellValue("RABATT", DBNull.Value)
                gvDef_Artikel.SetFocusedRowCellValue("PREIS", DBNull.Value)
                gvDef_Artikel.SetFocusedRowCellValue("ID_T_MWST", DBNull.Value)

            Else

                ' tbls and sqlW start empty and are handed to MainFromWhere. The FROM list and
                ' filter it supplies depend on the focused row's TYP, for example TYP K selects
                ' ADR_K_HELP.
                Dim tbls As String = ""
                Dim sqlW As String = ""
                C_Selection.MainFromWhere("ADR_" & sender.parent.mainview.GetRowCellValue(sender.parent.mainview.FocusedRowHandle, "TYP") & "_HELP", tbls, sqlW, IdAcl)

                ' Single quotes in the typed number are doubled so the literal stays intact. When
                ' sqlW is empty, WHERE is followed directly by the NUMMER test.
                sqlWhere = "Select ADR.ID, ADR.KURZBEZEICHNUNG " &
                " FROM " & tbls &
                " WHERE " & sqlW & If(sqlW = "", "", " And ") &
                " ADR.NUMMER = '" & CType(rice.EditValue, String).Replace("'", "''") & "'"
                Dim tbl As DataTable = C_Data.Table(sqlWhere)
                ' An unknown address number cancels validation, so the editor keeps focus.
                If tbl.Rows.Count = 0 Then
                    e.Cancel = True
                Else
                    ' Für Übernahme der Werte --
                    sender.parent.mainview.SetFocusedRowCellValue("ADR_ID", tbl.Rows(0).Item("ID"))
                    sender.parent.mainview.SetFocusedRowCellValue("KURZBEZEICHNUNG", tbl.Rows(0).Item("KURZBEZEICHNUNG"))

                    ' Upsert on the article and category pair: insert when no entry exists yet,
                    ' otherwise update ID_ADR with the address just set in the row.
                    If C_Data.Table("SELECT ID_HAB_WAREN FROM #HWRD" & IdHabKopf & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS")).Rows.Count = 0 Then
                        sqlWhere = "INSERT INTO #HWRD" & IdHabKopf & " (ID_HAB_WAREN,ID_T_KAT_ADRESS,ID_ADR) VALUES (" & gvArtikel.GetFocusedRowCellValue("ID") & "," & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS") & "," & gvDef_Artikel.GetFocusedRowCellValue("ADR_ID") & ")"
                    Else
                        sqlWhere = "UPDATE #HWRD" & IdHabKopf & " SET ID_ADR = " & gvDef_Artikel.GetFocusedRowCellValue("ADR_ID").ToString & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS")
                    End If
                End If
                C_Data.ExecuteSQL(sqlWhere)

                ' The lookup table reference is dropped once the session table has been written.
                tbl = Nothing
            End If

        Else
            ' wenn mehere Daten selectiert werden.
            e.Cancel = Not c_hab.RechData_GridKunde_Validating("HAB", IdAcl, sender)
        End If
    End Sub
    Private Sub gvLosdaten_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvLosdaten.BeforeLeaveRow
        ' Leaving a lot row is allowed only while bbiClose is enabled.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub gvPolterdaten_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvPolterdaten.BeforeLeaveRow
        ' Same rule for the stack grid.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub gvLosdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLosdaten.FocusedRowChanged
        ' Each focus change in the lot grid reloads definitions with key "LOS".
        RefreshDef("LOS")
    End Sub
    Private Sub gvPolterdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPolterdaten.FocusedRowChanged
        ' Each focus change in the stack grid reloads definitions with key "POLTER".
        RefreshDef("POLTER")
    End Sub
End Class
