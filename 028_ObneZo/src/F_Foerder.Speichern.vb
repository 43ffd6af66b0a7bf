' Save, close and cancel handlers for a form with a header and two tabs. On the calculation tab
' the header and all calculation grid rows are saved together; on the activity tab only the
' focused row is saved. Saving validates input, writes through C_Layout.ExecuteFormatSQL and runs
' runCustProc. A failure sets bolSpeichernErr, which the cancel handler reads to roll back or
' re-run that work. bbiNeu.Tag = "NEW" tells whether an activity row is being added or edited.
' When editing, the temporary table #FT holds the row's earlier values for cancel to restore, and
' both save and cancel drop it.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ObraBex
Imports ValvaLia
Imports CalbeTra
Imports System.Data.SqlTypes
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Filtering.Templates
Imports LanviVo
Imports DorlaVex

Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Resets the error flag on each save. When no activity row is focused, saving stops only if
    ''' the activity tab is active; the calculation tab can still be saved with intIdTat at 0.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        bolSpeichernErr = False
        Dim intIdTat As Integer = 0
        If gvTatigkeit.FocusedRowHandle >= 0 AndAlso Not gvTatigkeit.GetFocusedRow Is Nothing Then
            ' Prefixing "0" turns an empty ID (a new or null row) into 0 and leaves a real one
            ' unchanged, for example "42" becomes "042" and then 42.
            intIdTat = CInt("0" & gvTatigkeit.GetFocusedRowCellValue("ID").ToString)
        Else
            If xtc.SelectedTabPage.Name = xtpTatigkeitsnachweis.Name Then
                C_MssgBox.Meldung("FE-GL-01")
                Exit Sub
            End If

        End If

        ' The active tab decides what is saved, so the header is written only from the calculation
        ' tab.
        Select Case xtc.SelectedTabPage.Name
            Case xtpLeistungskalkulation.Name
                ' A True result from UniqueNummer blocks the save and puts focus back on the
                ' number field.
                If UniqueNummer() Then
                    C_MssgBox.Meldung("FE-GL-02")
                    uctNummer.Focus()
                    Exit Sub
                End If
                ' Commits the open cell edit before validating. The new-item row is hidden so it
                ' is not read as a data row, and it is shown again on the validation failures
                ' below.
                gvLeistKalkul.CloseEditor()
                gvLeistKalkul.UpdateCurrentRow()
                gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
                Application.DoEvents()
                If Not C_Layout.RequiredCheckDX("", gcKopf) Then
                    Exit Sub
                End If
                ' The end date must be strictly after the start date, so equal dates are rejected
                ' too.
                If (ucdLaufzeit_von.ValueDate >= ucdLaufzeit_bis.ValueDate) Then
                    gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
                    C_MssgBox.Meldung("FE-G1-41{" & ucdLaufzeit_bis.ValueCaption & "}{" & ucdLaufzeit_von.Value & "}")
                    Exit Sub
                End If
                ' Checks every calculation row before anything is written, so one bad row stops
                ' the whole save.
                For intRowCount As Integer = 0 To gvLeistKalkul.RowCount - 1
                    ' A blank quantity is set to 0, so the zero check below catches it: blank and
                    ' zero quantities are both refused, and the cell opens for editing.
                    If gvLeistKalkul.GetRowCellValue(intRowCount, "MENGE") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(intRowCount, "MENGE").ToString = "" Then
                        gvLeistKalkul.SetRowCellValue(intRowCount, "MENGE", 0)
                    End If
                    If gvLeistKalkul.GetRowCellValue(intRowCount, "MENGE") = 0 Then
                        C_MssgBox.Meldung("FE-G1-41{" & gvLeistKalkul.Columns("MENGE").Caption & "}{" & c_format.to_string(0, "0.00") & "}")
                        gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
                        gvLeistKalkul.FocusedRowHandle = intRowCount
                        gvLeistKalkul.FocusedColumn = gvLeistKalkul.Columns("MENGE")
                        gvLeistKalkul.ShowEditor()
                        Exit Sub
                    End If

                    ' Unlike the quantity, a blank non-eligible amount is only set to 0 and is
                    ' accepted.
                    If gvLeistKalkul.GetRowCellValue(intRowCount, "MENGE_DAVON_NICHT_FORDERFAHIG") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(intRowCount, "MENGE_DAVON_NICHT_FORDERFAHIG").ToString = "" Then
                        gvLeistKalkul.SetRowCellValue(intRowCount, "MENGE_DAVON_NICHT_FORDERFAHIG", 0)
                    End If

                Next intRowCount

                'Kopf
                C_Layout.ExecuteFormatSQL("FOERDER_KOPF", "ID", IdFoerderKopf, _
                                                  {{"NUMMER", uctNummer}, _
                                                   {IIf(IdFoerderKopf = 0, "ID_ACL", ""), C_SharedData.ID_ACL}, _
                                                   {IIf(IdFoerderKopf = 0, "ID_USERS", ""), C_SharedData.ID_User}, _
                                                   {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, _
                                                   {IIf(IdFoerderKopf = 0, "", "DATUM_ANDERUNG"), "GETDATE()"}, _
                                                   {"ID_ADR_WB", uchADR_WB}, _
                                                    {"LAUFZEIT_VON", ucdLaufzeit_von}, _
                                                    {"LAUFZEIT_BIS", ucdLaufzeit_bis}, _
                                                   {"ID_ACL_ORG", uchACLOrg}, _
                                                   {"ID_T_FOERDER_KATEGORIE", uchKategorie}, _
                                                   {"BEMERKUNG", ucrBemerkung}, _
                                                   {"ID_ADR_FOERDER", uchZuwendungsbesch}})

                'Leistungskalkulation
                If gvLeistKalkul.RowCount = 0 Then
                    'Alles löschen
                    C_Data.Table("DELETE FROM FORDER_LEISTUNGSKALKULATION WHERE ID_FORDER_KOPF = " & IdFoerderKopf)
                Else

                    ' Reconciles grid rows with stored rows by ID_T_FORDER_LEISTUNGSBEREICH.
                    ' Example: stored areas 3 and 5, grid areas 5 and 7. Area 5 reuses its ID and
                    ' is updated, area 7 gets ID 0 and is inserted, and area 3 is left in the
                    ' table and deleted afterwards.
                    Dim tabLeistKalkul As DataTable = C_Data.Table("SELECT ID,ID_T_FORDER_LEISTUNGSBEREICH FROM FORDER_LEISTUNGSKALKULATION WHERE ID_FORDER_KOPF = " & IdFoerderKopf)
                    For intRow As Integer = 0 To gvLeistKalkul.RowCount - 1
                        Dim intIdLeistKalkul As Integer = 0
                        For intRowID As Integer = 0 To tabLeistKalkul.Rows.Count - 1
                            If gvLeistKalkul.GetRowCellValue(intRow, "ID_T_FORDER_LEISTUNGSBEREICH").ToString = tabLeistKalkul.Rows(intRowID).Item("ID_T_FORDER_LEISTUNGSBEREICH").ToString Then
                                intIdLeistKalkul = tabLeistKalkul.Rows(intRowID).Item("ID")
                                ' Removing the matched stored row means each stored row can serve
                                ' at most one grid row. Whatever is left after the loop is exactly
                                ' what the user removed.
                                tabLeistKalkul.Rows.Remove(tabLeistKalkul.Rows(intRowID))
                                Exit For
                            End If
                        Next intRowID

                        If gvLeistKalkul.GetRowCellValue(intRow, "MENGE") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(intRow, "MENGE").ToString = "" Then
                            gvLeistKalkul.SetRowCellValue(intRow, "MENGE", 0)
                        End If

                        If gvLeistKalkul.GetRowCellValue(intRow, "MENGE_DAVON_NICHT_FORDERFAHIG") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(intRow, "MENGE_DAVON_NICHT_FORDERFAHIG").ToString = "" Then
                            gvLeistKalkul.SetRowCellValue(intRow, "MENGE_DAVON_NICHT_FORDERFAHIG", 0)
                        End If

                        ' As with the header, ID_USERS gets a column name only when the row is new
                        ' (ID 0) and DATUM_ANDERUNG only when it exists; otherwise that pair
                        ' carries an empty name.
                        C_Layout.ExecuteFormatSQL("FORDER_LEISTUNGSKALKULATION", "ID", intIdLeistKalkul, _
                                                      {{"ID_FORDER_KOPF", IdFoerderKopf}, _
                                                       {"ID_T_FORDER_LEISTUNGSBEREICH", gvLeistKalkul.GetRowCellValue(intRow, "ID_T_FORDER_LEISTUNGSBEREICH")}, _
                                                       {IIf(intIdLeistKalkul = 0, "ID_USERS", ""), C_SharedData.ID_User}, _
                                                       {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, _
                                                       {IIf(intIdLeistKalkul = 0, "", "DATUM_ANDERUNG"), "GETDATE()"}, _
                                                       {"MENGE", gvLeistKalkul.GetRowCellValue(intRow, "MENGE")}, _
                                                       {"MENGE_DAVON_NICHT_FORDERFAHIG", gvLeistKalkul.GetRowCellValue(intRow, "MENGE_DAVON_NICHT_FORDERFAHIG")}, _
                                                       {"BEMERKUNG", gvLeistKalkul.GetRowCellValue(intRow, "BEMERKUNG").ToString}})


                    Next intRow
                    'Was nicht mehr existiert löschen

                    For intRowLoesch As Integer = 0 To tabLeistKalkul.Rows.Count - 1
                        ' Rows still in tabLeistKalkul matched no grid row, so they are deleted.
                        C_Data.ExecuteSQL("DELETE FROM FORDER_LEISTUNGSKALKULATION WHERE ID = " & tabLeistKalkul.Rows(intRowLoesch).Item("ID"))
                    Next intRowLoesch
                End If

                ' The procedure runs first without a row ID and then once per stored calculation
                ' row. Any failure sets the error flag and stops the remaining per-row calls; if
                ' the first call fails, no per-row calls run.
                If runCustProc("LEISTUNGSKALKULATION", "SPEICHERN") Then
                    Dim tabFOERDER_LEISTUNGSKALKULATION As DataTable = C_Data.Table("SELECT ID FROM FORDER_LEISTUNGSKALKULATION WHERE ID_FORDER_KOPF = " & IdFoerderKopf)
                    For intRow As Integer = 0 To tabFOERDER_LEISTUNGSKALKULATION.Rows.Count - 1
                        If Not runCustProc("LEISTUNGSKALKULATION", "SPEICHERN", tabFOERDER_LEISTUNGSKALKULATION.Rows(intRow).Item("ID")) Then
                            bolSpeichernErr = True
                            Exit For
                        End If
                    Next intRow
                    tabFOERDER_LEISTUNGSKALKULATION = Nothing

                Else
                    bolSpeichernErr = True
                End If

            ' Only the focused activity row is validated and written; the other rows are not
            ' touched.
            Case xtpTatigkeitsnachweis.Name
                gvTatigkeit.CloseEditor()
                gvTatigkeit.UpdateCurrentRow()
                Application.DoEvents()
                If Not C_Layout.RequiredCheckDX("", gcKopf) Then
                    Exit Sub
                End If
                ' Each column of the focused row is checked in order. The first failing column
                ' shows the text left in sMssgbox and opens that cell for editing.
                For intColumnsGrid As Integer = 0 To gvTatigkeit.Columns.Count - 1
                    Dim sMssgbox As String = ""
                    If CheckTatikeit(gvTatigkeit.Columns(intColumnsGrid).FieldName, gvTatigkeit.FocusedRowHandle, sMssgbox) = False Then
                        C_MssgBox.ucMssgBox(sMssgbox)
                        gvTatigkeit.FocusedColumn = gvTatigkeit.Columns(gvTatigkeit.Columns(intColumnsGrid).FieldName)
                        gvTatigkeit.ShowEditor()
                        Exit Sub
                    End If
                Next intColumnsGrid

                ' FORDERFAEHIG decides where the quantity goes, and a null counts as not eligible.
                ' With quantity 4 and the flag set, this stores MENGE 4, non-eligible 0 and flag
                ' 1. With the flag cleared or null, it stores MENGE 0, non-eligible 4 and flag 0.
                C_Layout.ExecuteFormatSQL("FORDER_TATIGKEITSNACHWEIS", "ID", intIdTat, _
                                             {{"ID_FORDER_KOPF", IdFoerderKopf}, _
                                              {"ID_T_FORDER_MASSNAHME", gvTatigkeit.GetFocusedRowCellValue("ID_T_FORDER_MASSNAHME")}, _
                                              {IIf(intIdTat = 0, "ID_USERS", ""), C_SharedData.ID_User}, _
                                              {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, _
                                              {IIf(intIdTat = 0, "", "DATUM_ANDERUNG"), "GETDATE()"}, _
                                              {"MENGE", IIf(If(Not IsDBNull(gvTatigkeit.GetFocusedRowCellValue("FORDERFAEHIG")), CBool(gvTatigkeit.GetFocusedRowCellValue("FORDERFAEHIG")), False), gvTatigkeit.GetFocusedRowCellValue("MENGE"), 0)}, _
                                              {"MENGE_DAVON_NICHT_FORDERFAHIG", IIf(If(Not IsDBNull(gvTatigkeit.GetFocusedRowCellValue("FORDERFAEHIG")), CBool(gvTatigkeit.GetFocusedRowCellValue("FORDERFAEHIG")), False), 0, gvTatigkeit.GetFocusedRowCellValue("MENGE"))}, _
                                              {"FORDERFAEHIG", IIf(If(Not IsDBNull(gvTatigkeit.GetFocusedRowCellValue("FORDERFAEHIG")), CBool(gvTatigkeit.GetFocusedRowCellValue("FORDERFAEHIG")), False), 1, 0)}, _
                                              {"LEISTUNGSDATUM", gvTatigkeit.GetFocusedRowCellValue("LEISTUNGSDATUM")}, _
                                             {"BEMERKUNG", gvTatigkeit.GetFocusedRowCellValue("BEMERKUNG").ToString}})

                ' A failing procedure flags the save as failed, but the row written above stays in
                ' the database. It is removed or restored only through the cancel handler.
                If Not runCustProc("TATIGKEITSNACHWEIS", "SPEICHERN", intIdTat) Then
                    bolSpeichernErr = True
                End If
        End Select
        ' Close is re-enabled here and disabled again further down if the save failed.
        bbiClose.Enabled = True

        ' Reloads the activity grid around intIdTat. On the calculation tab this is the ID of
        ' whichever activity row was focused, or 0.
        RefreshGrid_Tatigkeit(intIdTat)
        ' After adding a row, the form-level filter that was saved is put back. If the saved row
        ' is then hidden or unfocused, the filter is cleared and the row is found by its ID text.
        If bbiNeu.Tag = "NEW" AndAlso Not ActiveFilterString = "" Then
            gvTatigkeit.ActiveFilterString = ActiveFilterString
            If gvTatigkeit.FocusedRowHandle < 0 OrElse gvTatigkeit.GetFocusedRowCellValue("ID") <> intIdTat Then
                gvTatigkeit.ActiveFilterString = ""
                Dim lng As Integer
                ' The search starts at row handle 0. Integer.MinValue is DevExpress's invalid row
                ' handle, returned when no row matches, and in that case focus is left as it is.
                lng = gvTatigkeit.LocateByDisplayText(lng, gvTatigkeit.Columns("ID"), intIdTat)
                If lng <> Integer.MinValue Then
                    gvTatigkeit.FocusedRowHandle = lng
                End If
            End If
        End If

        RefreshGrid_LeistKalkul()
        RefreshCaptionOfForm()
        ' bolChange is handed to c_mdi.MDIFormClose when the form closes.
        bolChange = True
        ' After a failure the buttons stay disabled and Close is blocked, which leaves cancel as
        ' the way out of the failed state.
        If bolSpeichernErr Then
            bbiClose.Enabled = False
        Else
            EnableButtons(True)
            Select Case xtc.SelectedTabPage.Name
                Case xtpLeistungskalkulation.Name
                    C_Focus.SetFocus(Me, bbiBearbeiten)
                Case xtpTatigkeitsnachweis.Name
                    ' #FT exists only while an existing activity row is edited, so it is dropped
                    ' only when the row was not new. The cancel handler follows the same rule.
                    If Not bbiNeu.Tag = "NEW" Then
                        C_Data.ExecuteSQL("DROP TABLE #FT")
                    End If
                    C_Focus.SetFocus(Me, bbiNeu)
                Case Else
                    C_Focus.SetFocus(Me, bbiBearbeiten)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Saves the layout of the three grids, releases the header lock only for an editable form, and
    ''' reports bolChange and the header ID to the MDI parent.
    ''' </summary>
    Private Sub F_Foerder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me, {gcTatigkeit, gcLeistKalkul, gcTatigLeistKalkul})
        If Not bolReadOnly Then
            C_Lock.LockOff("ID_FOERDER_KOPF", IdFoerderKopf)
        End If
        c_mdi.MDIFormClose(Handle, bolChange, IdFoerderKopf)
    End Sub


    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Cancel discards the current edit; what that means depends on whether a header exists and
    ''' whether the last save failed.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' With header ID 0 nothing has been stored yet, so cancelling closes the form.
        If IdFoerderKopf = 0 Then
            Close()
        Else
            ' After a failed save the data is already in the database, so cancel must act on it
            ' rather than just reload the grids.
            If bolSpeichernErr Then
                Select Case xtc.SelectedTabPage.Name
                    Case xtpLeistungskalkulation.Name
                        ' Runs the same procedure sequence as saving but ignores a failing result.
                        ' It then clears the error flag and reloads the header and grid from the
                        ' database.
                        If runCustProc("LEISTUNGSKALKULATION", "SPEICHERN") Then
                            Dim tabFOERDER_LEISTUNGSKALKULATION As DataTable = C_Data.Table("SELECT ID FROM FORDER_LEISTUNGSKALKULATION WHERE ID_FORDER_KOPF = " & IdFoerderKopf)
                            For intRow As Integer = 0 To tabFOERDER_LEISTUNGSKALKULATION.Rows.Count - 1
                                If Not runCustProc("LEISTUNGSKALKULATION", "SPEICHERN", tabFOERDER_LEISTUNGSKALKULATION.Rows(intRow).Item("ID")) Then
                                    Exit For
                                End If
                            Next intRow
                            tabFOERDER_LEISTUNGSKALKULATION = Nothing
                        End If
                        bolSpeichernErr = False
                        EnableButtons(True)
                        bbiClose.Enabled = True
                        RefreshKopf()
                        RefreshGrid_LeistKalkul()
                    Case xtpTatigkeitsnachweis.Name
                        Dim intIdTat As Integer = 0
                        ' The focused row is the one the failed save wrote, and its ID identifies
                        ' what to remove or restore.
                        If gvTatigkeit.FocusedRowHandle >= 0 Then
                            intIdTat = CInt("0" & gvTatigkeit.GetFocusedRowCellValue("ID").ToString)
                        End If
                        ' A failed save of a new row is undone by deleting that row. intIdTat is
                        ' then set to 0 so the refresh does not look for it.
                        If bbiNeu.Tag = "NEW" Then
                            C_Data.ExecuteSQL("DELETE FROM FORDER_TATIGKEITSNACHWEIS WHERE ID = " & intIdTat)
                            intIdTat = 0
                        Else
                            ' An edited row gets back its earlier values by joining on ID to the
                            ' copy kept in #FT.
                            C_Data.ExecuteSQL("UPDATE FORDER_TATIGKEITSNACHWEIS SET " & _
                                              "ID_T_FORDER_MASSNAHME = A.ID_T_FORDER_MASSNAHME," & _
                                              "ID_USERS_ANDERUNG = A.ID_USERS_ANDERUNG," & _
                                              "DATUM_ANDERUNG = A.DATUM_ANDERUNG," & _
                                              "MENGE = A.MENGE," & _
                                              "MENGE_DAVON_NICHT_FORDERFAHIG = A.MENGE_DAVON_NICHT_FORDERFAHIG," & _
                                              "LEISTUNGSDATUM = A.LEISTUNGSDATUM," & _
                                              "BEMERKUNG = A.BEMERKUNG," & _
                                              "FORDERFAEHIG = A.FORDERFAEHIG " & _
                             "FROM FORDER_TATIGKEITSNACHWEIS INNER JOIN #FT A ON A.ID = FORDER_TATIGKEITSNACHWEIS.ID WHERE FORDER_TATIGKEITSNACHWEIS.ID = " & intIdTat)
                        End If
                        If Not bbiNeu.Tag = "NEW" Then
                            C_Data.ExecuteSQL("DROP TABLE #FT")
                        End If

                        EnableButtons(True)
                        RefreshGrid_LeistKalkul()
                        RefreshGrid_Tatigkeit(intIdTat)
                End Select
            Else
                ' Without a failed save, nothing was written, so reloading from the database drops
                ' the unsaved grid edits.
                EnableButtons(True)
                Select Case xtc.SelectedTabPage.Name
                    Case xtpLeistungskalkulation.Name
                        RefreshKopf()
                        RefreshGrid_LeistKalkul()
                    Case xtpTatigkeitsnachweis.Name
                        Dim intIdTat As Integer = 0
                        ' A null ID, as on a new unsaved row, gives 0, so the refresh has no row
                        ' to focus.
                        If gvTatigkeit.FocusedRowHandle >= 0 AndAlso Not IsDBNull(gvTatigkeit.GetFocusedRowCellValue("ID")) Then
                            intIdTat = gvTatigkeit.GetFocusedRowCellValue("ID")
                        Else
                            intIdTat = 0
                        End If

                        RefreshGrid_Tatigkeit(intIdTat)

                        ' Puts back the saved filter when adding, then drops #FT when an existing
                        ' row was being edited, as the save handler does.
                        If bbiNeu.Tag = "NEW" AndAlso Not ActiveFilterString = "" Then
                            gvTatigkeit.ActiveFilterString = ActiveFilterString
                        End If
                        If Not bbiNeu.Tag = "NEW" Then
                            C_Data.ExecuteSQL("DROP TABLE #FT")
                        End If
                End Select
            End If
        End If


    End Sub
End Class
