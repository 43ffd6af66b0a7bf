' Ribbon button handlers for F_HAB, most of which switch on the page selected in xtcHAB and act on
' the matching Losdaten, Habdaten, Polterdaten or JALVEVIA grid. The handlers share form state:
' IdHabKopf (0 means no header record is loaded), strHabEditMode, bolReadOnly and bolChange.
' Deleting follows a fixed order: a runCustProc veto, then the "DELETE" custom add-on, then the
' database delete, then refreshes that take the newly focused row's ID. Save-and-close marks
' itself through bbiSpeichernClose.Tag while it triggers the save button, then closes only if the
' form is no longer in edit mode.
Imports LanviVo.C_MssgBox
Imports CalbeTra.C_SQL
Imports LanviVo
Imports CalbeTra
Imports JalviVia.C_PrintXtra
Imports ObraBex
Imports ValvaLia
Imports ZenroRa
Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Form Handling"


    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' With no header record there is nothing to restore, so cancelling re-enables the buttons
        ' and closes the form.
        If IdHabKopf = 0 Then
            EnableButtons(True)
            Me.Close()
            Exit Sub
        End If

        Select Case xtcHAB.SelectedTabPage.Name
            ' Daten zuruecksetzen
            Case xtpKopfdaten.Name
                ' On the header page, cancelling reloads the header and drops unsaved edits.
                RefreshHabKopf()

            Case xtpLosdaten.Name
                ' An empty strHabEditMode means a lot was edited directly, so calling the
                ' focus-changed handler with Nothing arguments reloads the focused row. Otherwise
                ' the Losdaten page was opened from the Habdaten page, and cancelling returns
                ' there and disables the Losdaten page again.
                If strHabEditMode = "" Then
                    gvLosdaten_FocusedRowChanged(Nothing, Nothing)
                Else
                    xtpHabdaten.PageEnabled = True
                    xtcHAB.SelectedTabPage = xtpHabdaten
                    xtpLosdaten.PageEnabled = False
                    gcHab.Focus()
                    ' The lot selector is cleared only when its Tag is empty or contains a hyphen
                    ' anywhere, because InStr returns a nonzero position that OrElse treats as
                    ' True. Any other Tag keeps the current selection.
                    If uctLosKopf.Tag = "" OrElse InStr(uctLosKopf.Tag, "-") Then
                        uctLosKopf.Value = ""
                        uctLosKopf.Tag = ""
                    End If
                    uctLosKopf.Focus()
                    ' Buttons stay disabled because the Habdaten edit is still open. Exit Sub
                    ' skips the EnableButtons(True) at the end.
                    EnableButtons(False)
                    RefreshEingabePlicht()
                    Exit Sub
                End If
            Case xtpHabdaten.Name
                ' Leaving a Habdaten edit clears both markers, bbiNeu.Tag and strHabEditMode,
                ' after reloading the focused row.
                bbiNeu.Tag = ""
                gvHabdaten_FocusedRowChanged(Nothing, Nothing)
                strHabEditMode = ""
            Case xtpPolterdaten.Name
                If strHabEditMode = "" Then
                    ' In plain pile editing, the user control handles the cancel itself.
                    ucTabPolter.OnActionCancelEdit()
                Else
                    xtpHabdaten.PageEnabled = True
                    xtcHAB.SelectedTabPage = xtpHabdaten
                    xtpPolterdaten.PageEnabled = False
                    gcHab.Focus()
                    ' Unlike the lot branch, only Value is cleared here, and only when Tag is
                    ' empty. Tag is left unchanged.
                    If uctPolter.Tag = "" Then
                        uctPolter.Value = ""
                    End If
                    uctPolter.Focus()
                    EnableButtons(False)
                    RefreshEingabePlicht()
                    Exit Sub
                End If
        End Select
        ' Every path that does not exit early ends with the buttons enabled again.
        EnableButtons(True)

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        ' A read-only form refuses deletion before anything is checked.
        If bolReadOnly = True Then
            Meldung("FE-G1-25", ucMssgBoxTyp.Error)
            Exit Sub
        End If

        ' Eintrag markiert?
        Dim sel_ID = 0
        ' sel_ID stays 0 when nothing usable is focused, because a negative row handle means no
        ' data row.
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    sel_ID = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle).Item("ID").ToString
                End If
            Case xtpHabdaten.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    sel_ID = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
                End If
            Case xtpPolterdaten.Name
                If ucTabPolter.FocusedPolterID > 0 Then
                    sel_ID = ucTabPolter.FocusedPolterID
                End If
        End Select

        ' 0 is the "nothing selected" signal, so the user gets an error and nothing is deleted.
        If sel_ID = 0 Then
            Meldung("FE-GL-01", ucMssgBoxTyp.Error)
        Else
            ' wirklich löschen?
            Select Case xtcHAB.SelectedTabPage.Name
                ' runCustProc is called with the table key and "LOSCHEN". Returning False cancels
                ' the whole delete, including the custom add-on.
                Case xtpLosdaten.Name
                    'Löschversuch abbrechen bzw. wieder aufnehmen
                    If runCustProc("HAB_LOS_KOPF", "LOSCHEN", sel_ID) = False Then Exit Sub
                Case xtpHabdaten.Name
                    'Löschversuch abbrechen
                    If runCustProc("HAB", "LOSCHEN", sel_ID) = False Then Exit Sub
                Case xtpPolterdaten.Name
                    'Löschversuch abbrechen
                    If runCustProc("POLTER", "LOSCHEN", sel_ID) = False Then Exit Sub
            End Select

            ' Custom Addon
            ExecuteCustomAddon("DELETE")

            ' For lots and harvest rows, the grid row is removed only after the c_hab delete
            ' returns True. The refreshes then reposition on whichever row is focused next.
            Select Case xtcHAB.SelectedTabPage.Name
                Case xtpLosdaten.Name
                    If c_hab.DeleteLos(sel_ID) Then
                        gvLosdaten.GetFocusedDataRow().Delete()
                        ' Pending messages are processed so the grid has moved focus off the
                        ' removed row before the new focused row is read.
                        Application.DoEvents()
                        ' dr is Nothing when the grid is empty, which is why the handle is tested
                        ' instead of dr.
                        Dim dr As System.Data.DataRow = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)
                        If gvLosdaten.FocusedRowHandle < 0 Then
                            sel_ID = 0
                        Else
                            sel_ID = dr.Item("ID").ToString
                        End If
                        dr = Nothing

                        ' The ID of the row that now has focus (0 if none) is passed on, so the
                        ' reloaded views select it.
                        RefreshHab(sel_ID)
                        RefreshHabLosKopf(sel_ID)

                        EnableButtons(True)
                        ' bolChange records that data changed while the form was open.
                        bolChange = True
                    End If
                Case xtpHabdaten.Name
                    If c_hab.DeleteHDS(sel_ID) Then
                        gvHabdaten.GetFocusedDataRow().Delete()
                        Application.DoEvents()
                        Dim dr As System.Data.DataRow = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)
                        If gvHabdaten.FocusedRowHandle < 0 Then
                            sel_ID = 0
                        Else
                            sel_ID = dr.Item("ID").ToString
                        End If
                        dr = Nothing

                        RefreshHab(sel_ID)
                        RefreshHabLosKopf(sel_ID)
                        ' Removing a harvest row also reloads the piles.
                        RefreshPolter(sel_ID)

                        EnableButtons(True)
                        bolChange = True
                    End If
                Case xtpPolterdaten.Name
                    ' When ID_Mantel is empty, the refreshes use the pile focused after the
                    ' delete, otherwise 0. The refreshes and bolChange below run whether or not
                    ' OnActionDelete returns True.
                    If ucTabPolter.OnActionDelete Then
                        If ID_Mantel = "" Then sel_ID = ucTabPolter.FocusedPolterID Else sel_ID = 0
                    End If

                    RefreshHab(sel_ID)
                    RefreshPolter(sel_ID)

                    EnableButtons(True)
                    bolChange = True
            End Select
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        ' The new empty grid is the fallback when no case matches, such as the header page or an
        ' unlisted JALVEVIA subpage, so DruckPreview then receives an empty grid.
        Dim gc As New DevExpress.XtraGrid.GridControl
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                gc = gcLosdaten
            Case xtpHabdaten.Name
                gc = gcHabdaten
            Case xtpPolterdaten.Name
                gc = ucTabPolter.GridPolter
            Case xtpJALVEVIADaten.Name
                ' The JALVEVIA page holds its own tab control, and the grid is chosen by its
                ' selected subpage.
                Select Case xtcJALVEVIADaten.SelectedTabPage.Name
                    Case xtpJALVEVIA_ESTPRO_POS.Name
                        gc = gcJALVEVIA_ESTPRO_POS
                    Case xtpJALVEVIA_SUPRO.Name
                        gc = gcJALVEVIA_SUPRO
                    Case xtpJALVEVIA_KA.Name
                        gc = gcJALVEVIA_KA
                    Case xtpJALVEVIA_KKU.Name
                        gc = gcJALVEVIA_KKU
                    Case xtpJALVEVIA_KLI.Name
                        gc = gcJALVEVIA_KLI
                    Case xtpJALVEVIA_KFR.Name
                        gc = gcJALVEVIA_KFR
                End Select
        End Select

        ' The preview title is the form caption, six spaces, then the selected page caption.
        DruckPreview(gc, Me.Text & "      " & xtcHAB.SelectedTabPage.Text, 1)
    End Sub

    ''' <summary>
    ''' One handler serves all seven export buttons. C_grid.Export gets e.Item, the clicked button,
    ''' and the grid and view picked by the same tab logic as the print preview.
    ''' </summary>
    Private Sub bbiExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick

        Dim gc As New DevExpress.XtraGrid.GridControl
        Dim gv As New DevExpress.XtraGrid.Views.Grid.GridView
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                gc = gcLosdaten
                gv = gvLosdaten
            Case xtpHabdaten.Name
                gc = gcHabdaten
                gv = gvHabdaten
            Case xtpPolterdaten.Name
                gc = ucTabPolter.GridPolter
                gv = ucTabPolter.GridPolter.MainView
            Case xtpJALVEVIADaten.Name
                Select Case xtcJALVEVIADaten.SelectedTabPage.Name
                    Case xtpJALVEVIA_ESTPRO_POS.Name
                        gc = gcJALVEVIA_ESTPRO_POS
                        gv = gvJALVEVIA_ESTPRO_POS
                    Case xtpJALVEVIA_SUPRO.Name
                        gc = gcJALVEVIA_SUPRO
                        gv = gvJALVEVIA_SUPRO
                    Case xtpJALVEVIA_KA.Name
                        gc = gcJALVEVIA_KA
                        gv = gvJALVEVIA_KA
                    Case xtpJALVEVIA_KKU.Name
                        gc = gcJALVEVIA_KKU
                        gv = gvJALVEVIA_KKU
                    Case xtpJALVEVIA_KLI.Name
                        gc = gcJALVEVIA_KLI
                        gv = gvJALVEVIA_KLI
                    Case xtpJALVEVIA_KFR.Name
                        gc = gcJALVEVIA_KFR
                        gv = gvJALVEVIA_KFR
                End Select
        End Select

        C_grid.Export(gc, gv, e.Item)
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim infodlg As New CalneRio.F_DetailInfo
        Dim detail_ID As String

        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    detail_ID = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle).Item("ID").ToString
                    infodlg.Run(detail_ID, "HAB_LOS_KOPF")
                Else
                    Meldung("FE-GL-01", ucMssgBoxTyp.Error)
                End If
            Case xtpKopfdaten.Name
                ' The header page needs no row selection, because the header ID is always the
                ' form's IdHabKopf.
                infodlg.Run(IdHabKopf, "HAB_KOPF")
            Case xtpPolterdaten.Name
                If ucTabPolter.FocusedPolterID > 0 Then
                    infodlg.Run(ucTabPolter.FocusedPolterID, "POLTER")
                Else
                    Meldung("FE-GL-01", ucMssgBoxTyp.Error)
                End If
            Case xtpHabdaten.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    detail_ID = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
                    infodlg.Run(detail_ID, "HAB")
                Else
                    Meldung("FE-GL-01", ucMssgBoxTyp.Error)
                End If
        End Select

        ' The JALVEVIA tabs match no case, so the dialog is disposed without being shown there.
        infodlg.Dispose()
    End Sub

    Private Sub bbiHDSUbernehmen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHDSUbernehmen.ItemClick
        ' This button only shows message FE-G1-05 and does nothing else.
        Meldung("FE-G1-05", ucMssgBoxTyp.Error)
    End Sub

    Private Sub bbiEinzelstamm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEinzelstamm.ItemClick
        Dim dlgEstamm As New F_HAB_Einzelstamm
        ' The dialog is opened with 0 and the current header ID, then disposed once Run returns.
        dlgEstamm.Run(0, IdHabKopf)
        dlgEstamm.Dispose()
    End Sub

#End Region

    Private Sub bbiExportMap_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportMap.ItemClick
        ' The button's own Name is passed so the control can tell which map action was requested.
        ucTabPolter.OnAction_Map(bbiExportMap.Name)
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' The Tag is "CLOSE" only while the synchronous PerformClick runs, so the save handler can
        ' see it was started from save-and-close. It is cleared right after.
        bbiSpeichernClose.Tag = "CLOSE"
        bbiSpeichern.PerformClick()
        bbiSpeichernClose.Tag = ""
        ' The form closes only if bbiBearbeitenEnabled reports True after the save. Otherwise it
        ' stays open.
        If bbiBearbeitenEnabled() Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiRechDefault_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRechDefault.ItemClick

        Dim overruleFormat As Integer = 0

        ' The first checked entry in lHabArt sets the format through its Tag. For example, if the
        ' second entry is checked with Tag "3", overruleFormat is 3. If none is checked, it stays
        ' 0.
        For i As Integer = 0 To lHabArt.Count - 1
            If lHabArt(i).Checked Then
                overruleFormat = CInt(lHabArt(i).Tag)
                Exit For
            End If
        Next

        Dim editId As Integer = 0
        Dim editIdSubType As Integer = 0

        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                ' Eintrag markiert?
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    editId = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle).Item("ID").ToString
                End If
            Case xtpPolterdaten.Name
                If ucTabPolter.FocusedPolterID > 0 Then
                    editId = ucTabPolter.FocusedPolterID
                End If
            ' Also covers the header and JALVEVIA tabs, which read the focused harvest row.
            Case Else 'xtpHabdaten.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    editId = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
                End If
                ' editIdSubType is set only in this branch, so the lot and pile pages refresh
                ' certificates with 0.
                editIdSubType = editId
        End Select

        ' The selected page name is passed along with the ID, so the called form knows which kind
        ' of record editId refers to.
        c_mdiRun.RunF_HAB_Rech_Data(Me, IdHabKopf, editId, bolReadOnly, xtcHAB.SelectedTabPage.Name, overruleFormat)

        ' The certificates are reloaded after the call returns, so changes made there show up on
        ' this form.
        RefreshHabZertificate(editIdSubType)
    End Sub

#Region "Custom Add On für eigene Funktionen"

    ' Custom Addon
    Private Function ExecuteCustomAddon(pAction As String) As Boolean
        ' The default result is True, so with no header loaded the add-on is skipped and True is
        ' returned.
        ExecuteCustomAddon = True

        If IdHabKopf <> 0 Then

            ' The JALVEVIA tabs match no case and keep "HAB_KOPF" with no grid, the same as the header
            ' tab.
            Dim pForm As String = "HAB_KOPF"
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = Nothing

            Select Case xtcHAB.SelectedTabPage.Name
                Case xtpKopfdaten.Name
                    pForm = "HAB_KOPF"
                Case xtpLosdaten.Name
                    pForm = "HAB_LOS_KOPF"
                    gv = gvLosdaten
                Case xtpHabdaten.Name
                    pForm = "HAB"
                    gv = gvHabdaten
                Case xtpPolterdaten.Name
                    pForm = "POLTER"
                    gv = ucTabPolter.GridPolter.MainView

            End Select
            ' The parameters combine the form key, the header ID and the active grid, which is
            ' Nothing for the header page.
            Dim p As CalneRio.FormActionParameter = CalneRio.FormActionParameter.FillParamters(pForm, IdHabKopf, gv)

            ' The add-on's result becomes the return value. bbiLoschen_ItemClick ignores it, so
            ' deletion goes ahead either way.
            ExecuteCustomAddon = New CalneRio.C_FormAction(Me).ExecuteCustomAddOn(Me.Name, pAction, p)

        End If

    End Function

#End Region

End Class
