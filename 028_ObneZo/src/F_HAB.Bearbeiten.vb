' Handles the Edit ribbon button on this form. It first runs guard checks (the read-only flag,
' then a per-tab edit permission), then reads the record ID from whichever main tab is active, and
' runs the custom procedure hook and add-on for that entity. Only after every check passes does it
' switch the form into edit mode and move focus to the first input of the active tab. Each step
' after a failed check is skipped.
Imports LanviVo
Imports DorlaVex

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' Datenbereich bearbeiten
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Dim index As Integer

        ' In read-only mode, only an info message is shown and nothing changes.
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        ImportRow = 0
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name, xtpLosdaten.Name, xtpPolterdaten.Name
                ' Header, lot and pile tabs share one permission check, while the HAB tab uses its
                ' own.
                If Not AllowEdit() Then Exit Sub
            Case xtpHabdaten.Name
                If Not AllowEdit_HDS() Then Exit Sub
        End Select

        ' Datensatz ermitteln
        index = 0
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                index = IdHabKopf
            Case xtpLosdaten.Name
                ' A negative row handle means no data row is focused, so index stays 0 and the
                ' message below is shown.
                If gvLosdaten.FocusedRowHandle >= 0 Then index = CInt(gvLosdaten.GetFocusedRowCellValue("ID").ToString())
            Case xtpHabdaten.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then index = CInt(gvHabdaten.GetFocusedRowCellValue("ID").ToString())
            Case xtpPolterdaten.Name
                If ucTabPolter.FocusedPolterID > 0 Then index = ucTabPolter.FocusedPolterID
        End Select

        ' Zero means no record could be determined, for example an empty lot grid or no focused
        ' pile.
        If index = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        ' ACTION ausführen
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                ' A False result from the custom procedure cancels editing before any buttons or
                ' focus change.
                If Not runCustProc("HAB_KOPF", "BEARBEITEN", index) Then Exit Sub
            Case xtpLosdaten.Name
                If Not runCustProc("HAB_LOS_KOPF", "BEARBEITEN", index) Then Exit Sub
            Case xtpHabdaten.Name
                If Not runCustProc("HAB", "BEARBEITEN", index) Then Exit Sub
            Case xtpPolterdaten.Name
                If Not runCustProc("POLTER", "BEARBEITEN", index) Then Exit Sub
        End Select
        ExecuteCustomAddon("EDIT")

        ' Buttons are disabled here, after all cancellation points have passed.
        EnableButtons(False)
        bbiNeu.Tag = ""

        Dim dsUser As DataRow
        dsUser = C_Data.Table("SELECT USERS.KURZ AS USERSKURZ " &
                              "FROM USERS WHERE USERS.ID = " & C_SharedData.ID_User).Rows(0)


        ' Focus setzen auf erstes Feld
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                ' If the document sub-tab is showing, it switches back to the main sub-tab first
                ' so the focus target is visible.
                If xtcKopfdaten.SelectedTabPage.Name = xtpKopf.Name Then
                    uchHabart.Focus()
                ElseIf xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name Then
                    xtcKopfdaten.SelectedTabPage = xtpKopf
                    uchHabart.Focus()
                End If
            Case xtpLosdaten.Name
                If xtcLosdaten.SelectedTabPage.Name = xtpLos.Name Then
                    uctLosNr.Focus()
                ElseIf xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name Then
                    xtcLosdaten.SelectedTabPage = xtpLos
                    uctLosNr.Focus()
                Else
                    uchRelTable1Los.Focus()
                End If
            Case xtpHabdaten.Name
                If xtcHabdaten.SelectedTabPage.Name = xtpHab.Name Then
                    CursorSteuerung("FIRST")
                ElseIf xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name Then
                    xtcHabdaten.SelectedTabPage = xtpHab
                    CursorSteuerung("FIRST")
                ElseIf xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name Then
                Else
                    uchRelTable1Hab.Focus()
                End If
            Case xtpPolterdaten.Name
                ' The pile tab passes edit handling to its own control instead of setting focus
                ' here.
                ucTabPolter.OnActionEdit()
        End Select

    End Sub

End Class
