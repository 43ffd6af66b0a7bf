' Edits one Annahmeschein record, made of a header kept in ucControlsAN and detail rows kept in
' ucControlsDetail, inside a modal ribbon dialog. Run loads the ID into both controls, reads the
' data and shows the form, then returns bolChange. EnableButtons switches the form between browse
' mode (True) and edit mode (False), and the ribbon handlers move between these modes through
' save, cancel, new and delete. The handlers share IdAnnahmeschein, bolReadonly, bolChange and the
' Tag of bbiNeu, and they read bbiSpeichern.Enabled as the sign that an edit is open.
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio
Imports MidetorAI
Imports DorlaVex.C_Data

Partial Public Class F_BRIRIVO_Annahmeschein_Vorlage
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcData As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Handed as a delegate to CustomRibbonAction, so custom actions read the ID when they run, not
    ''' when Run is called; the Integer is converted to text on return.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdAnnahmeschein
    End Function

    ''' <summary>
    ''' An ID of 0 means a new record. The call blocks until the dialog closes and returns True if
    ''' any save or delete succeeded.
    ''' </summary>
    Public Function Run(ByVal pIdAnnahmeschein As Integer, ByVal pReadonly As Boolean) As Boolean

        ' Has to be set before any call to EnableButtons, because every editing button is gated on
        ' it.
        bolReadonly = pReadonly

        ' ID setzen
        IdAnnahmeschein = pIdAnnahmeschein

        C_Loc.LoadFormStrings(Me, True)

        ucControlsAN.Init(IdAnnahmeschein, True)
        ucControlsDetail.Init(IdAnnahmeschein, True)

        Dim _CustomAct As New C_FormAction(Me)
        _CustomAct.InitCustomActionMenu
        ValueData()

        RefreshData()

        ' RefreshGrid ends in EnableButtons(True), so the call below decides the final state: for
        ' ID 0 it leaves the form in edit mode with Save enabled and browsing disabled.
        Call RefreshGrid()

        EnableButtons(IdAnnahmeschein <> 0)
        If IdAnnahmeschein = 0 Then
            ucControlsAN.uchTA.Focus()
        Else
            rcAN.Focus()
        End If

        LanviVo.C_Position.LoadFormDX(Me)

        _CustomAct.CustomRibbonAction("BRIRIVO_AN", AddressOf GetSelectedIDs)

        Me.ShowDialog()
        Return bolChange
    End Function

    ''' <summary>
    ''' True gives browse mode and False gives edit mode. Save, save-and-close and cancel are
    ''' enabled exactly when the other buttons are not; for example, False with bolReadonly False
    ''' enables only those three and disables Edit, New, Delete, Up, Down and Close.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        ucControlsAN.EnableButtons(pValue)
        ucControlsDetail.EnableButtons(pValue)

        ' Editing is offered only on the header and detail tabs.
        bbiBearbeiten.Enabled = (pValue And Not bolReadonly) And
             ((xtcAnnahmeschein.SelectedTabPage Is xtpKopf) Or
              (xtcAnnahmeschein.SelectedTabPage Is xtpDetail))
        bbiNeu.Enabled = (pValue And Not bolReadonly)
        bbiLoschen.Enabled = (pValue And Not bolReadonly) And
                       (ucControlsDetail.GridFocusedRowHandle >= 0)

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        bbiClose.Enabled = pValue

        bbiUp.Enabled = pValue And Not bolReadonly
        bbiDown.Enabled = pValue And Not bolReadonly

        Dim li As Integer
        ' Every item in rpgSpecialAktionen whose name starts with bbi or bsi is hidden whatever
        ' pValue is; any other item is left as it is.
        For li = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            If Microsoft.VisualBasic.Left(rpgSpecialAktionen.ItemLinks(li).Item.Name, 3) = "bbi" Then
                DirectCast(rpgSpecialAktionen.ItemLinks(li).Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ElseIf Microsoft.VisualBasic.Left(rpgSpecialAktionen.ItemLinks(li).Item.Name, 3) = "bsi" Then
                DirectCast(rpgSpecialAktionen.ItemLinks(li).Item, DevExpress.XtraBars.BarSubItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
        Next li

        ' In edit mode every tab except the current one is disabled, so the user cannot change
        ' page while editing.
        For li = 0 To xtcAnnahmeschein.TabPages.Count - 1
            If xtcAnnahmeschein.SelectedTabPageIndex <> li Then
                xtcAnnahmeschein.TabPages(li).PageEnabled = pValue
            End If
        Next

        ' New, Up and Down appear only on the detail tab, and Delete also needs a focused grid row
        ' (handle >= 0).
        bbiNeu.Visibility = If(xtcAnnahmeschein.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiLoschen.Visibility = If((xtcAnnahmeschein.SelectedTabPage Is xtpDetail) And (ucControlsDetail.GridFocusedRowHandle >= 0), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        bbiUp.Visibility = If(xtcAnnahmeschein.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiDown.Visibility = If(xtcAnnahmeschein.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        rpgSpecialAktionen.Visible = (xtcAnnahmeschein.SelectedTabPage Is xtpDetail)

        If pValue Then rcAN.Focus()
        ' For an unsaved record the focus goes to the number field, even after the ribbon took it
        ' in browse mode.
        If IdAnnahmeschein = 0 Then
            ucControlsAN.uctANNr.Focus()
        End If
    End Sub

    Private Sub RefreshData()

        ucControlsAN.RefreshData()

        ' Details lesen
        Dim Sel As String
        Dim Tab As DataTable
        Dim Par(0 To 0) As Microsoft.Data.SqlClient.SqlParameter

        Sel = "midetor_BRIRIVO_ANNAHMESCHEIN_SEL"
        ' Queried with the current ID, which is 0 for a new record.
        Par(0) = ParBindInt32("pID_ANNAHMESCHEIN", IdAnnahmeschein)

        Tab = Table(Sel, Par)
        Dim Row As DataRow
        ' An empty result gives a fresh row built from the table's columns, so Row is never
        ' Nothing.
        If Tab.Rows.Count = 0 Then
            Row = Tab.NewRow()
        Else
            Row = Tab.Rows(0)
        End If
        Tab = Nothing

        RequiredFields(ucControlsAN.gcControls1)
        RequiredFields(ucControlsAN.gcControls2)
    End Sub

    ''' <summary>
    ''' selID is handed to the detail grid to pick which row to select; the default 0 passes no row.
    ''' Every call returns the form to browse mode.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal selID As Integer = 0)
        ucControlsDetail.RefreshGrid(selID)
        EnableButtons(True)

        RequiredFields(ucControlsDetail.gcDetailControls)
    End Sub

    Private Sub ValueData()
        ucControlsAN.ValueData()
        ucControlsDetail.ValueData()
    End Sub

#Region "Ribbon-Menu"

    ' - Aktionen nach den Buttons im Ribbon definieren

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        ' Clears the "NEW" marker that bbiNeu sets, so this edit counts as a change to an existing
        ' row.
        bbiNeu.Tag = "" ' Kennung löschen von bbiNeu

        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If xtcAnnahmeschein.SelectedTabPage Is xtpKopf Then
            EnableButtons(False)
            ucControlsAN.uctANNr.Focus()
        ElseIf xtcAnnahmeschein.SelectedTabPage Is xtpDetail Then

            Dim bolOK As Boolean = False
            ' Editing details needs a focused grid row; otherwise FE-GL-01 is shown and the form
            ' stays in browse mode.
            If (xtcAnnahmeschein.SelectedTabPage Is xtpDetail) AndAlso (ucControlsDetail.GridFocusedRowHandle >= 0) Then bolOK = True
            If Not bolOK Then
                C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

            EnableButtons(False)
            ucControlsDetail.uchDetailTransportmittel.Focus()
        End If
    End Sub
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' Switches to edit mode first, then marks the edit as a new row before the detail control
        ' adds it.
        EnableButtons(False)
        bbiNeu.Tag = "NEW" ' Kennung setzen von bbiNeu

        ucControlsDetail.EditNewRow()
    End Sub
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        If xtcAnnahmeschein.SelectedTabPage Is xtpKopf Then
            If ucControlsAN.CheckData Then
                ' Aktuellen Datensatz in DB speichern.
                IdAnnahmeschein = ucControlsAN.SaveData

                ucControlsDetail.ID_Kopf = IdAnnahmeschein

                ' DB-Datensatz lesen
                RefreshData()
                ucControlsDetail.GridRowHandleChanged()
            Else
                ' A failed check leaves the form in edit mode so the user can correct the input.
                Exit Sub
            End If
        ElseIf xtcAnnahmeschein.SelectedTabPage Is xtpDetail Then
            If Save_Detail() = False Then
                Exit Sub
            End If
        End If
        bolChange = True
        EnableButtons(True)
        ' A header saved with no detail rows moves straight to the detail tab. EnableButtons runs
        ' again because button visibility depends on the tab, and it has to run before the click
        ' so bbiNeu is visible there.
        If (xtcAnnahmeschein.SelectedTabPage Is xtpKopf) AndAlso (ucControlsDetail.GridRowCount = 0) Then
            xtcAnnahmeschein.SelectedTabPage = xtpDetail
            EnableButtons(True)
            bbiNeu.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Returns False when the check fails, leaving edit mode open. On success the grid reloads with
    ''' the saved row selected.
    ''' </summary>
    Private Function Save_Detail() As Boolean
        Save_Detail = False
        If ucControlsDetail.CheckData Then
            Dim selID As Integer = ucControlsDetail.SaveData

            EnableButtons(True)
            RefreshGrid(selID)

            Save_Detail = True
        End If
    End Function
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim bolOK As Boolean = False
        If (xtcAnnahmeschein.SelectedTabPage Is xtpDetail) AndAlso (ucControlsDetail.GridFocusedRowHandle >= 0) Then bolOK = True
        If Not bolOK Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        ' bolChange is set only when DeleteData reports success.
        If ucControlsDetail.DeleteData Then
            bolChange = True
            EnableButtons(True)
        End If
    End Sub
    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Save enabled means unsaved edits. Yes tries to save and cancels the close if the form is
        ' still in edit mode afterwards, which means the save failed; Cancel keeps the form open.
        If bbiSpeichern.Enabled Then

            Dim iUserChoice As MsgBoxResult = C_MsgboxMeldung.Show("SI-GL-22")

            Select Case iUserChoice
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' Only existing records are reset here; for ID 0, cancelling would itself
                    ' close the form.
                    If IdAnnahmeschein <> 0 Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select

        ElseIf bbiBearbeiten.Enabled Then
            ' In browse mode, closing a saved header that has no detail rows is refused, and the
            ' detail tab is shown instead.
            If (IdAnnahmeschein > 0) AndAlso (ucControlsDetail.GridRowCount = 0) Then
                C_MssgBox.Meldung("FE-LG-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
                xtcAnnahmeschein.SelectedTabPage = xtpDetail
                EnableButtons(True)
                e.Cancel = True
                Exit Sub
            End If
        End If
        LanviVo.C_Position.SaveFormDX(Me)
        ' The record lock is released only when the form was opened editable.
        If bolReadonly = False Then LanviVo.C_Lock.LockOff("ID_ANNAHMESCHEIN", IdAnnahmeschein)
    End Sub
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' A new record has nothing to reload, so cancelling closes the form; an existing one
        ' reloads header and grid, dropping the edits.
        If IdAnnahmeschein = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
        Else
            RefreshData()
            EnableButtons(True)
            RefreshGrid()
        End If
    End Sub
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub F_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' For a new record the form enters header editing through bbiBearbeiten if that button is
        ' enabled, then focuses the number field.
        If IdAnnahmeschein = 0 Then
            If bbiBearbeiten.Enabled Then bbiBearbeiten.PerformClick()

            ucControlsAN.uctANNr.Focus()
        End If
    End Sub
    Public Sub xtcAdr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xtcAnnahmeschein.Click
        ' Clicking the tab control updates the buttons for the selected page, but only in browse
        ' mode so that an open edit keeps its state.
        If Not bbiSpeichern.Enabled Then
            EnableButtons(True)
        End If
    End Sub
    Private Sub bbiInfo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' Shows the info dialog for the current ID under the key "ANNAHMESCHEIN", then disposes it
        ' as soon as Run returns.
        Dim frm As New F_DetailInfo
        frm.Run(IdAnnahmeschein, "ANNAHMESCHEIN")
        frm.Dispose()
    End Sub

#End Region

End Class
