' Drives a modal ribbon form that edits one header record, identified by IdLieferschein, together
' with its free-data and detail user controls. Run stores the id and the read-only flag,
' initialises the three controls with that id, loads their data, sets the button state and then
' blocks in ShowDialog. It returns bolChange, which the save and delete handlers set.
' EnableButtons switches the form between view mode (True) and edit mode (False), and the ribbon
' handlers call it when entering and leaving edits. Saving on a header tab can assign a new
' IdLieferschein, which is then pushed into the free-data and detail controls.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports CalneRio
Imports CalbeTra
Imports MidetorLocCore

Partial Public Class F_BRIRIVO_LSCH_Vorlage
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcData As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Supplies the current id as the selection for the custom ribbon actions registered in Run;
    ''' the Integer is converted implicitly to String.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdLieferschein
    End Function

    ''' <summary>
    ''' Returns only after the dialog closes, telling the caller whether anything was saved or
    ''' deleted.
    ''' </summary>
    Public Function Run(pIdLieferschein As Integer, pReadOnly As Boolean) As Boolean
        bolReadonly = pReadOnly
        IdLieferschein = pIdLieferschein
        C_Loc.LoadFormStrings(Me, True)

        ucControlsLSCH.Init(IdLieferschein, True)
        ucControlsFrei.Init(IdLieferschein)
        ucControlsDetail.Init(IdLieferschein, True)
        ' A detail tab click while in view mode (save disabled) re-runs EnableButtons(True) so the
        ' tab-dependent ribbon visibility is recomputed; in edit mode nothing happens, so the
        ' other tabs stay locked.
        AddHandler ucControlsDetail.XtraTabClick, Sub()
                                                      If Not bbiSpeichern.Enabled Then
                                                          EnableButtons(True)
                                                      End If
                                                  End Sub

        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()

        ValueData()

        RefreshData()
        ' 0 is passed as the selected detail id for the initial load.
        RefreshVermarktung(0)
        RefreshGrid(0)
        ' Example: id 0 gives EnableButtons(False), so a new record opens in edit mode with save
        ' and cancel enabled and focus in uchTA; any other id opens in view mode.
        EnableButtons(CBool(IIf(IdLieferschein = 0, False, True)))
        If IdLieferschein = 0 Then
            ucControlsLSCH.uchTA.Focus()
        Else
            rcLieferschein.Focus()
        End If
        C_Position.LoadFormDX(Me)

        ' GetSelectedIDs is passed as a delegate rather than a value, so the actions can read the
        ' id as it stands when they call it.
        objFormAction.CustomRibbonAction("BRIRIVO_LI", AddressOf GetSelectedIDs)

        ShowDialog()

        Return bolChange
    End Function

    ''' <summary>
    ''' pValue True is view mode and False is edit mode. Edit, new, up and down need view mode and a
    ''' writable form; save, save-and-close and cancel follow the inverse of pValue.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        ucControlsLSCH.EnableButtons(pValue)
        ucControlsFrei.EnableButtons(pValue)
        ucControlsDetail.EnableButtons(pValue)

        bbiBearbeiten.Enabled = IIf(pValue = True And bolReadonly = False, True, False)
        bbiNeu.Enabled = IIf(pValue = True And bolReadonly = False, True, False)
        ' A negative row handle means no detail row is focused, so delete stays disabled.
        bbiLoschen.Enabled = IIf(pValue = True And bolReadonly = False And ucControlsDetail.GridFocusedRowHandle >= 0, True, False)
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue
        bbiUp.Enabled = IIf(pValue = True And bolReadonly = False, True, False)
        bbiDown.Enabled = IIf(pValue = True And bolReadonly = False, True, False)

        ' Items in the special-actions group whose names start with bbi or bsi are hidden on each
        ' call; items with other prefixes keep their visibility.
        For i As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            If Strings.Left(rpgSpecialAktionen.ItemLinks(i).Item.Name, 3) = "bbi" Then
                DirectCast(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ElseIf Strings.Left(rpgSpecialAktionen.ItemLinks(i).Item.Name, 3) = "bsi" Then
                DirectCast(rpgSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarSubItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
        Next

        ' With the detail tab selected, all other header tabs follow pValue and lock during
        ' editing; otherwise only the detail tab is toggled, so the current tab stays usable.
        If xtcKopf.SelectedTabPage Is xtpDetail Then
            For i As Integer = 0 To xtcKopf.TabPages.Count - 1
                If Not xtcKopf.SelectedTabPageIndex = i Then
                    xtcKopf.TabPages(i).PageEnabled = pValue
                End If
            Next
        Else
            xtpDetail.PageEnabled = pValue
        End If

        ' The same locking rule applied one level down to the detail control's inner tabs, keyed
        ' on the Vermarktung page, compared by name.
        With ucControlsDetail
            If .xtcDetailData.SelectedTabPage.Name = .xtpDetailVermarktung.Name Then
                For i As Integer = 0 To .xtcDetailData.TabPages.Count - 1
                    If Not .xtcDetailData.SelectedTabPageIndex = i Then
                        .xtcDetailData.TabPages(i).PageEnabled = pValue
                    End If
                Next
            Else
                .xtpDetailVermarktung.PageEnabled = pValue
            End If
        End With


        ' New shows only on the detail tab with its data sub-tab selected, and delete additionally
        ' needs a focused row; up, down and the special-actions group show on the detail tab
        ' alone.
        bbiNeu.Visibility = IIf(xtcKopf.SelectedTabPage Is xtpDetail And ucControlsDetail.xtcDetailData.SelectedTabPage Is ucControlsDetail.xtpDetailData, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiLoschen.Visibility = IIf(xtcKopf.SelectedTabPage Is xtpDetail And ucControlsDetail.xtcDetailData.SelectedTabPage Is ucControlsDetail.xtpDetailData And ucControlsDetail.GridFocusedRowHandle >= 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiUp.Visibility = IIf(xtcKopf.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiDown.Visibility = IIf(xtcKopf.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        rpgSpecialAktionen.Visible = (xtcKopf.SelectedTabPage Is xtpDetail)

    End Sub

    ''' <summary>
    ''' The free-data control gets the current id before it reloads, and RequiredFields runs on each
    ''' control group after the reload.
    ''' </summary>
    Private Sub RefreshData()
        ucControlsLSCH.RefreshData()
        ucControlsFrei.Id_Kopf = IdLieferschein
        ucControlsFrei.RefreshData()
        RequiredFields(ucControlsLSCH.gcControls1)
        RequiredFields(ucControlsLSCH.gcControls2)
        RequiredFields(ucControlsFrei.gcControlsKopfFrei)
    End Sub

    ''' <summary>
    ''' pSelID is handed to the detail grid, then RequiredFields is reapplied to the detail
    ''' controls.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        ucControlsDetail.RefreshGrid(pSelID)
        RequiredFields(ucControlsDetail.gcDetailControls)
    End Sub

    Private Sub RefreshVermarktung(pIdDetail As Integer)
        ucControlsDetail.RefreshVermarktung(pIdDetail)
    End Sub

    Private Sub ValueData()
        ucControlsLSCH.ValueData()
        ucControlsDetail.ValueData()
    End Sub

    ''' <summary>
    ''' Clears the NEW marker that bbiNeu_ItemClick sets, so this edit is not flagged as a new row.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        bbiNeu.Tag = ""
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Exclamation, "", "")
            Exit Sub
        End If
        If xtcKopf.SelectedTabPage Is xtpKopf Then
            EnableButtons(False)
            ucControlsLSCH.uchTA.Focus()
        ElseIf xtcKopf.SelectedTabPage Is xtpFreidaten Then
            EnableButtons(False)
        ElseIf xtcKopf.SelectedTabPage Is xtpDetail Then
            Dim bolCheck As Boolean = False
            ' Editing a detail needs a focused row (handle >= 0); otherwise a message is shown and
            ' the form stays in view mode.
            If xtcKopf.SelectedTabPage Is xtpDetail AndAlso ucControlsDetail.GridFocusedRowHandle >= 0 Then bolCheck = True
            If Not bolCheck Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Exclamation, "", "")
                Exit Sub
            End If

            EnableButtons(False)
            ucControlsDetail.uchDetailTransportmittel.Focus()

        End If

    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Exclamation, "", "")
            Exit Sub
        End If

        EnableButtons(False)
        ' Tag is set after EnableButtons and marks that the row being edited is new.
        bbiNeu.Tag = "NEW"
        ucControlsDetail.EditNewRow()

    End Sub

    ''' <summary>
    ''' On the detail tab, the Vermarktung sub-tab saves through the detail control, and other
    ''' sub-tabs check and save the detail row. Any other tab checks header and free data before
    ''' saving. A failed check or save exits early and leaves edit mode active.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intIdParent As Integer
        intIdParent = IdLieferschein

        If xtcKopf.SelectedTabPage Is xtpDetail Then
            Dim intIdDetail As Integer = 0
            If ucControlsDetail.xtcDetailData.SelectedTabPage Is ucControlsDetail.xtpDetailVermarktung Then
                If Not Save_LieferscheinDetail_Vermarktung(intIdDetail) Then Exit Sub
            Else
                If Not ucControlsDetail.CheckData() Then Exit Sub
                If Not Save_LieferscheinDetail(intIdDetail) Then Exit Sub
            End If
        Else
            If Not ucControlsLSCH.CheckData() Then Exit Sub
            If Not ucControlsFrei.CheckData() Then Exit Sub
            ' The id returned by SaveData becomes the form's id and is pushed to the free-data and
            ' detail controls before they save or refresh.
            IdLieferschein = ucControlsLSCH.SaveData()
            ucControlsFrei.Id_Kopf = IdLieferschein
            ucControlsFrei.SaveData()
            ucControlsDetail.ID_Kopf = IdLieferschein
            RefreshData()
            RefreshVermarktung(0)
            ucControlsDetail.GridRowHandleChanged()
        End If

        bolChange = True
        EnableButtons(True)

        ' After a header save with no detail rows yet, the form switches to the detail data
        ' sub-tab and starts a new row. EnableButtons(True) runs again so New's visibility matches
        ' the new tab before PerformClick.
        If xtcKopf.SelectedTabPage Is xtpKopf AndAlso ucControlsDetail.GridRowCount = 0 Then
            xtcKopf.SelectedTabPage = xtpDetail
            ucControlsDetail.xtcDetailData.SelectedTabPage = ucControlsDetail.xtpDetailData
            EnableButtons(True)
            bbiNeu.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Returns False without saving when the detail check fails; on success pIdItemByRef receives
    ''' the saved row's id, which is passed to RefreshGrid.
    ''' </summary>
    Private Function Save_LieferscheinDetail(ByRef pIdItemByRef As Integer) As Boolean
        Dim bolReturn As Boolean = False
        If ucControlsDetail.CheckData() Then
            pIdItemByRef = ucControlsDetail.SaveData()
            EnableButtons(True)
            RefreshGrid(pIdItemByRef)
            bolReturn = True
        End If
        Return bolReturn
    End Function

    ''' <summary>
    ''' Delegates entirely to the detail control; the returned flag decides whether bbiSpeichern
    ''' leaves edit mode.
    ''' </summary>
    Private Function Save_LieferscheinDetail_Vermarktung(ByRef pIdItemByRef As Integer) As Boolean
        Dim bolReturn As Boolean
        bolReturn = ucControlsDetail.Save_Vermarktung(pIdItemByRef)
        Return bolReturn
    End Function


    ''' <summary>
    ''' Deletes only on the detail tab with a focused row; bolChange and view mode are updated only
    ''' when DeleteData reports success.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Exclamation, "", "")
            Exit Sub
        End If

        Dim bolCheck As Boolean = False
        If xtcKopf.SelectedTabPage Is xtpDetail AndAlso ucControlsDetail.GridFocusedRowHandle >= 0 Then bolCheck = True
        If Not bolCheck Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Exclamation, "", "")
            Exit Sub
        End If

        If ucControlsDetail.DeleteData() Then
            bolChange = True
            EnableButtons(True)
        End If

    End Sub

End Class
