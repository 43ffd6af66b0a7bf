' Links, unlinks or keeps contracts (VERTRAG_KOPF rows) for the record type named in strTable, and
' wires the grid and form events to those actions. Single-record cases update the one RECH_KOPF,
' ANGEBOT_KOPF or BM_KOPF row whose ID is IdKopfTable. The BM_ANDERUNG and AUTOMAT_ABRECHNUNG
' cases update every row listed in the #BMVertragIDs or #AutomatAbrVertragIDs temporary tables,
' which must already exist on the session C_Data runs on. Every action that finishes sets intRun
' to 1 before closing the form. The plain close button and cancelled prompts leave intRun as it
' was.
Imports DevExpress.XtraBars
Imports LanviVo
Imports LanviVo.C_SharedData
Imports DorlaVex
Imports ValvaLia

Partial Public Class F_VermVertrag_Auswahl
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Bei "Abbrechen" wird der Vertrag nicht mehr übernommen.
    ''' </summary>
    Private Sub bbiKeine_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiKeine.ItemClick
        ' An unknown strTable value matches no case, yet still reaches intRun = 1 and Close.
        Select Case strTable
            Case "RECH_KOPF"
                ' Besides clearing the link, this resets IST_VERTRAEGE_BEIBEHALTEN, undoing a
                ' previous "keep contracts" choice.
                C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = NULL,IST_VERTRAEGE_BEIBEHALTEN = 0 WHERE ID = " & IdKopfTable)

            Case "ANGEBOT_KOPF"
                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_VERTRAG_KOPF = NULL WHERE ID = " & IdKopfTable)

            Case "BM_KOPF"
                ' BM_KOPF updates also stamp the change date and the current user, as the
                ' BM_ANDERUNG batch does.
                C_Data.ExecuteSQL("UPDATE BM_KOPF SET DATUM_ANDERUNG=GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ", ID_VERTRAG_KOPF = NULL WHERE ID = " & IdKopfTable)

            Case "BM_ANDERUNG"
                Dim sql As String = "UPDATE BM_KOPF SET DATUM_ANDERUNG=GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ", ID_VERTRAG_KOPF = NULL WHERE ID IN (SELECT ID FROM #BMVertragIDs)"

                ' Wenn mindestens ein BM bereits verändert wurde, fragen, ob alle verändert werden sollen
                If C_Data.Table("SELECT TOP 1 ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID_VERTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM #BMVertragIDs)").Rows.Count > 0 Then
                    ' The SI-VT-04 prompt appears only when at least one listed row already has a
                    ' contract. Yes keeps the unfiltered statement. No adds the IS NULL filter.
                    ' Cancel leaves the sub before intRun is set, so the form stays open.
                    Select Case LanviVo.C_MssgBox.Meldung("SI-VT-04", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                        Case MsgBoxResult.Yes
                        Case MsgBoxResult.No
                            sql += " AND ID_VERTRAG_KOPF IS NULL"
                        Case Else
                            Exit Sub
                    End Select
                End If

                C_Data.ExecuteSQL(sql)

            Case "AUTOMAT_ABRECHNUNG"
                Dim sql As String = "UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = NULL WHERE ID IN (SELECT ID FROM #AutomatAbrVertragIDs)"

                ' Wenn mindestens eine Automatik-Abrechnung bereits verändert wurde, fragen, ob alle verändert werden sollen
                If C_Data.Table("SELECT TOP 1 ID_VERTRAG_KOPF FROM RECH_KOPF WHERE ID_VERTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM #AutomatAbrVertragIDs)").Rows.Count > 0 Then
                    Select Case LanviVo.C_MssgBox.Meldung("SI-VT-04", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                        Case MsgBoxResult.Yes
                        Case MsgBoxResult.No
                            sql &= " AND ID_VERTRAG_KOPF IS NULL"
                        Case Else
                            Exit Sub
                    End Select
                End If

                C_Data.ExecuteSQL(sql)
        End Select

        ' Reached after any case that did not exit early.
        intRun = 1
        Close()

    End Sub


    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub


    ''' <summary>
    ''' Den selektierten Vertrag übernehmen.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' A negative handle means no data row is focused, for example when the grid is empty.
        If gvVertrag.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-G1-07", LanviVo.ucMssgBoxTyp.ok, "", "")
            Exit Sub
        End If

        Select Case strTable
            ' The derived table A is filtered to the focused contract ID, so it yields at most one
            ' row. The join ON 1=1 attaches that row to the invoice. If A is empty (no such
            ' contract, or no T_KAT_ADRESS match because of the inner join), all copied columns
            ' become NULL and KURS becomes 1 through ISNULL. The rate is taken from the contract's
            ' own KURS if set. Otherwise it is KURS_VK for outgoing-invoice address categories and
            ' KURS_EK for the rest. The rate row used is the highest-ID TSP_KURS_WAEHRUNG row
            ' whose date range covers today for the contract currency. For example, if rows 5 and
            ' 7 both cover today, row 7 is used.
            Case "RECH_KOPF"
                ' Zahlungsbedingungen vom Vertrag auf den Rechnungskopf übernehmen inkl. Fremdwährung und DevisenKurs
                C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = A.ID," &
                "ID_T_NETTOTAGE = A.ID_T_NETTOTAGE," &
                "NETTOTAGE      = A.NETTOTAGE," &
                "SKONTOTAGE1    = A.SKONTOTAGE1," &
                "SKONTO1        = A.SKONTO1," &
                "SKONTOTAGE2    = A.SKONTOTAGE2," &
                "SKONTO2        = A.SKONTO2," &
                "IST_VERTRAEGE_BEIBEHALTEN = 0," &
                "ID_T_WAEHRUNG  = A.ID_T_WAEHRUNG," &
                "KURS           = ISNULL(A.KURS,1)" &
                " FROM RECH_KOPF LEFT JOIN" &
                " (SELECT VERTRAG_KOPF.ID, T_NETTOTAGE.ID ID_T_NETTOTAGE,T_NETTOTAGE.NETTOTAGE, T_NETTOTAGE.SKONTOTAGE1, T_NETTOTAGE.SKONTO1, T_NETTOTAGE.SKONTOTAGE2, T_NETTOTAGE.SKONTO2," &
                "VERTRAG_KOPF.ID_T_WAEHRUNG," &
                "CASE WHEN VERTRAG_KOPF.KURS IS NOT NULL THEN VERTRAG_KOPF.KURS WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN TSP_KURS_WAEHRUNG.KURS_VK ELSE TSP_KURS_WAEHRUNG.KURS_EK END KURS" &
                " FROM VERTRAG_KOPF" &
                " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
                " LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = VERTRAG_KOPF.ID_T_NETTOTAGE" &
                " LEFT JOIN (SELECT MAX(TSP_KURS_WAEHRUNG.ID) ID,TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG" &
                " FROM TSP_KURS_WAEHRUNG" &
                " WHERE CAST(GETDATE() as date) BETWEEN CAST(TSP_KURS_WAEHRUNG.DATUM_VON as date) AND CAST(TSP_KURS_WAEHRUNG.DATUM_BIS as date)" &
                " GROUP BY TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG) W ON W.ID_T_WAEHRUNG = VERTRAG_KOPF.ID_T_WAEHRUNG" &
                " LEFT JOIN TSP_KURS_WAEHRUNG ON TSP_KURS_WAEHRUNG.ID = W.ID" &
                " WHERE VERTRAG_KOPF.ID = " & gvVertrag.GetFocusedRowCellValue("ID") & ") A ON 1=1" &
                " WHERE RECH_KOPF.ID = " & IdKopfTable)

            Case "ANGEBOT_KOPF"
                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_VERTRAG_KOPF = " & gvVertrag.GetFocusedRowCellValue("ID") & " WHERE ID = " & IdKopfTable)

            Case "BM_KOPF"
                C_Data.ExecuteSQL("UPDATE BM_KOPF SET DATUM_ANDERUNG=GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ", ID_VERTRAG_KOPF = " & gvVertrag.GetFocusedRowCellValue("ID") & " WHERE ID = " & IdKopfTable)

            ' Same Yes/No/Cancel rule as in bbiKeine, except here No limits the new contract to
            ' rows that had none.
            Case "BM_ANDERUNG"
                Dim sql As String = "UPDATE BM_KOPF SET DATUM_ANDERUNG=GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ", ID_VERTRAG_KOPF = " & gvVertrag.GetFocusedRowCellValue("ID") & " WHERE ID IN (SELECT ID FROM #BMVertragIDs)"

                ' Wenn mindestens ein BM bereits verändert wurde, fragen, ob alle verändert werden sollen
                If C_Data.Table("SELECT TOP 1 ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID_VERTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM #BMVertragIDs)").Rows.Count > 0 Then
                    Select Case LanviVo.C_MssgBox.Meldung("SI-VT-04", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                        Case MsgBoxResult.Yes
                        Case MsgBoxResult.No
                            sql += " AND ID_VERTRAG_KOPF IS NULL"
                        Case Else
                            Exit Sub
                    End Select
                End If

                C_Data.ExecuteSQL(sql)

                ' Alle vom BM aus neu berechneten Preise des Vertrags berechnen
                Dim tblVertragIDs As DataTable = C_Data.Table("SELECT ID FROM #BMVertragIDs")
                ' 1 is passed on Yes and on Cancel; only an explicit No passes 0.
                Dim intAll As Integer = 1
                'Frage "Preise beibehalten ?"
                Dim cMeldung As Collection = MidetorLocCore.C_Loc.LoadColString(2, "927,928", "")
                ' The Yes and No button captions are replaced with localized texts 927 and 928
                ' before SI-GL-21 is shown, so the captions must be set before the Meldung call.
                LanviVo.C_MssgBox.textYes = cMeldung("927")
                LanviVo.C_MssgBox.textNo = cMeldung("928")
                Select Case LanviVo.C_MssgBox.Meldung("SI-GL-21", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                    Case MsgBoxResult.No
                        intAll = 0
                End Select
                For i As Integer = 0 To tblVertragIDs.Rows.Count - 1
                    c_BM.UpdateVertrag(Me, CInt(tblVertragIDs.Rows(i).Item("ID")), intAll)
                Next
                tblVertragIDs = Nothing

            Case "AUTOMAT_ABRECHNUNG"
                Dim sql As String = "UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = " & gvVertrag.GetFocusedRowCellValue("ID") & " WHERE ID IN (SELECT ID FROM #AutomatAbrVertragIDs)"

                ' Wenn mindestens eine Automatik-Abrechnung bereits verändert wurde, fragen, ob alle verändert werden sollen
                If C_Data.Table("SELECT TOP 1 ID_VERTRAG_KOPF FROM RECH_KOPF WHERE ID_VERTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM #AutomatAbrVertragIDs)").Rows.Count > 0 Then
                    Select Case LanviVo.C_MssgBox.Meldung("SI-VT-04", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                        Case MsgBoxResult.Yes
                        Case MsgBoxResult.No
                            sql &= " AND ID_VERTRAG_KOPF IS NULL"
                        Case Else
                            Exit Sub
                    End Select
                End If
                C_Data.ExecuteSQL(sql)

                ' Alle vom Automatik-Abrechnung-Wizard aus neu berechneten Preise der Vertrags berechnen
                Dim cMeldung As Collection = MidetorLocCore.C_Loc.LoadColString(2, "927,928", "")
                LanviVo.C_MssgBox.textYes = cMeldung("927")
                LanviVo.C_MssgBox.textNo = cMeldung("928")
                ' Yes passes False and No passes True as the third argument of SetVertragPreise.
                ' Cancel skips the price step entirely, but the contract update above stays and
                ' the form still closes with intRun = 1.
                Select Case LanviVo.C_MssgBox.Meldung("SI-GL-21", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                    Case MsgBoxResult.Yes
                        Dim tblVertragIDs As DataTable = C_Data.Table("SELECT ID FROM #AutomatAbrVertragIDs")
                        For i As Integer = 0 To tblVertragIDs.Rows.Count - 1
                            C_Rech.SetVertragPreise(Me, CInt(tblVertragIDs.Rows(i).Item("ID")), False, False)
                        Next
                        tblVertragIDs = Nothing

                    Case MsgBoxResult.No
                        Dim tblVertragIDs As DataTable = C_Data.Table("SELECT ID FROM #AutomatAbrVertragIDs")
                        For i As Integer = 0 To tblVertragIDs.Rows.Count - 1
                            C_Rech.SetVertragPreise(Me, CInt(tblVertragIDs.Rows(i).Item("ID")), True, False)
                        Next
                        tblVertragIDs = Nothing

                End Select

        End Select

        intRun = 1
        Close()

    End Sub


    ''' <summary>
    ''' Vertrag öffnen
    ''' </summary>
    Private Sub bbiVertrag_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiVertrag.ItemClick
        If gvVertrag.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.ok, "", "")
            Exit Sub
        End If

        ' Prefixing "0" lets an empty or DBNull ID convert to 0 instead of throwing. For example,
        ' "0" & "15" gives "015", which converts to 15.
        Dim intIDVermKopf As Integer = CInt("0" & gvVertrag.GetDataRow(gvVertrag.FocusedRowHandle)("ID").ToString)

        If intIDVermKopf = 0 Then
            Exit Sub
        End If

        ' TYP feststellen
        Dim strTyp As String = ""
        ' The same "0" prefix appears in the SQL, so an ID of 15 becomes "= 015", which compares
        ' equal to 15.
        Dim tbl As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM VERTRAG_KOPF LEFT JOIN T_KAT_ADRESS ON VERTRAG_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID WHERE VERTRAG_KOPF.ID = 0" & intIDVermKopf)
        If tbl.Rows.Count > 0 Then
            strTyp = tbl.Rows(0).Item("TYP").ToString
        End If
        tbl = Nothing

        ' If no row is found or TYP is empty, nothing is opened.
        If strTyp <> "" Then
            ' The wait cursor covers only the construction of F_Vertrag, not the modal session.
            WaitCursor.Show(Me)
            Dim CF As New F_Vertrag
            WaitCursor.Close()

            ' The read-only flag comes from the rights node built as "HOLZVERTRAGE_" plus TYP. The
            ' grid is reloaded only when RunModal reports True.
            Dim blnOK As Boolean = CF.RunModal(intIDVermKopf, LanviVo.C_Rights.IsNodeReadOnly("HOLZVERTRAGE_" & strTyp), strTyp)
            CF.Dispose()

            If blnOK Then
                RefreshGrid()
            End If
        End If

    End Sub


    Private Sub bbiBeibehalten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBeibehalten.ItemClick
        Select Case strTable
            Case "RECH_KOPF"
                ' This counts the distinct ID_ADR values among the invoice's linked HAB rows whose
                ' address category matches the invoice. More than one address means the wood
                ' selection mixes customers. In that case the sub exits without changing data or
                ' closing the form.
                If C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR " &
                                "FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID " &
                                "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB .ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS " &
                                "INNER JOIN ADR ON ADR.ID = HAB_RECH_DATA.ID_ADR " &
                                "WHERE RECH_KOPF.ID = " & IdKopfTable & " " &
                                "GROUP BY HAB_RECH_DATA.ID_ADR").Rows.Count > 1 Then
                    LanviVo.C_MssgBox.ucMssgBox("Der Assistent kann nicht fortgesetzt werden, da sich in Ihrer Holzauswahl unterschiedliche Verträge mit unterschiedlichen Kunden befinden.", LanviVo.ucMssgBoxTyp.ok, "", "")
                    Exit Sub
                End If
                ' The contract link is cleared while the "keep contracts" flag is set to 1, the
                ' reverse of the reset in bbiKeine.
                C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = NULL,IST_VERTRAEGE_BEIBEHALTEN = 1 WHERE ID = " & IdKopfTable)
            ' The remaining cases change no data here but still set intRun and close.
            Case "ANGEBOT_KOPF"
            Case "BM_KOPF"
            Case "BM_ANDERUNG"
            Case "AUTOMAT_ABRECHNUNG"
        End Select

        intRun = 1
        Close()

    End Sub


    Private Sub gcMain_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcVertrag.ProcessGridKey
        ' Enter on a focused row behaves like the select button. This goes through PerformClick,
        ' so the same handler and checks run.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            If gvVertrag.FocusedRowHandle >= 0 Then
                bbiAuswahl.PerformClick()
            End If
        End If
    End Sub


    Private Sub F_VermVertrag_Auswahl_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whichever button triggered it.
        C_Position.SaveFormDX(Me)
    End Sub


    ''' <summary>
    ''' A double-click only selects when a data row is focused, mirroring the Enter handling above.
    ''' </summary>
    Private Sub gvVertrag_DoubleClick(sender As Object, e As EventArgs) Handles gvVertrag.DoubleClick
        If gvVertrag.FocusedRowHandle >= 0 Then
            bbiAuswahl.PerformClick()
        End If
    End Sub


    Private Sub F_VermVertrag_Auswahl_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Loading happens in Shown, after the form is first displayed, and is paired with
        ' SaveFormDX in FormClosing.
        C_Position.LoadFormDX(Me)
    End Sub

End Class
