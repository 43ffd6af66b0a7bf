' Hosts an editing form for one EUDR header record and drives the header control ucEudrKopf, which
' does the loading, editing and saving. RunModal or Run first sets the record id and modes, then
' loads data, sets the ribbon buttons and shows the form. The form toggles between a view state
' and an edit state through EnableButtons, and the enabled state of the save button is read
' elsewhere as the sign that an edit is in progress. The release, lock and closed checkboxes
' mirror the date columns of the loaded row and write straight through C_EUDR. Custom add-ons are
' run on OPEN, EDIT and CLOSE, and the data is reloaded after any add-on action.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports JaldeRio
Imports LanviVo
Imports CalbeTra
Imports MidetorData
Imports MidetorDatabaseCore
Imports MidetorLocCore

Partial Public Class F_EUDREdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcEUDRDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' isNewMode must be set before Run, because Run only adds to it. The return value tells the
    ''' caller whether anything was saved or a status flag was changed.
    ''' </summary>
    Public Function RunModal(ByRef pIdKopfByRef As Integer, ByVal pReadOnly As Boolean, Optional ByVal pIsNew As Boolean = False) As Boolean
        isNewMode = pIsNew
        Run(pIdKopfByRef, pReadOnly, True)
        Return isChange
    End Function

    Private Sub Run(ByRef pIdKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pModal As Boolean)
        IdKopf = pIdKopfByRef
        bolReadOnly = pReadOnly
        isChange = False

        ' A caller-forced new mode is kept; otherwise an id of 0 means a new record.
        If (isNewMode = False) Then
            isNewMode = IdKopf = 0
        End If

        C_Loc.LoadFormStrings(Me, True)

        Dim ac As New C_FormAction(Me)
        ac.InitCustomActionMenu()
        ac.CustomRibbonAction("EUDR", AddressOf GetSelectedIDs)
        ' Once an add-on action finishes, mk reloads the row so the checkboxes pick up any changes
        ' the add-on made.
        AddHandler ac.ActionAfterAddonExecuted, AddressOf mk

        ucEudrKopf.IdKopf = IdKopf
        ucEudrKopf.Init()

        RefreshData()
        EnableButtons(True)

        RefreshCaption()

        C_Position.LoadFormDX(Me, New GridControl() {})
        ExecuteCustomAddon("OPEN")

        If (pModal) Then
            MinimizeBox = False
            ShowDialog()
        Else
            Show()
        End If

        ' ShowDialog blocks until the form closes, so in the modal case this hands back the id
        ' after any save. With Show, it returns the id as it was when the form opened.
        pIdKopfByRef = IdKopf
    End Sub

    Public Function GetSelectedIDs() As String
        Return Me.IdKopf
    End Function

    Private Function ExecuteCustomAddon(ByVal pAction As String) As Boolean
        Dim gv As GridView = Nothing
        Dim gc As GridControl = getGridControl()
        If (gc IsNot Nothing) Then
            gv = DirectCast(gc.MainView, GridView)
        End If

        Dim ac As New C_FormAction(Me)
        Return ac.ExecuteCustomAddOn(Name, pAction, FormActionParameter.FillParamters("EUDR", Me.IdKopf, gv))
    End Function

    ''' <summary>
    ''' True sets the view state and False sets the edit state. The lock, release and closed flags
    ''' need a saved record (IdKopf &gt; 0), and a locked record can be neither edited nor released
    ''' or closed.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        ucEudrKopf.EnableButtons(Value)

        bbiBearbeiten.Enabled = Value And Not bciGesperrt.Checked
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value

        bbiInfo.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        bbiClose.Enabled = Value
        bciGesperrt.Enabled = Value And IdKopf > 0
        bciFreigaben.Enabled = Value And IdKopf > 0 AndAlso Not bciGesperrt.Checked
        bciAbgeschlossen.Enabled = Value And IdKopf > 0 AndAlso Not bciGesperrt.Checked

        If Value Then
            rcEUDR.Focus()
        End If

        C_Menu.SetRibbonObjectVisibility(rcEUDR)
    End Sub

    ''' <summary>
    ''' Each checkbox is ticked when its date column is non-null. For example, DATUM_GESPERRT
    ''' holding a date ticks bciGesperrt.
    ''' </summary>
    Private Sub RefreshData()
        Dim dr As DataRow = ucEudrKopf.RefreshData()
        bciFreigaben.Checked = Not IsDBNull(dr("DATUM_FREIGABE"))
        bciGesperrt.Checked = Not IsDBNull(dr("DATUM_GESPERRT"))
        bciAbgeschlossen.Checked = Not IsDBNull(dr("DATUM_ABGESCHLOSSEN"))
        RefreshCaption()
    End Sub

    Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A new record opens directly in edit mode.
        If (isNewMode) Then
            bbiBearbeiten.PerformClick()
        Else
            Focus()
        End If
    End Sub

    Private Sub F_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means unsaved edits. With Yes, a save that leaves the form in
        ' edit mode keeps it open. With No, the cancel handler runs, which deletes a new record or
        ' reverts the edits.
        If (bbiSpeichern.Enabled) Then
            Select Case (C_MsgboxMeldung.Show("SI-GL-22"))
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If (bbiSpeichern.Enabled) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    If (IdKopf <> 0) Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ExecuteCustomAddon("CLOSE")

        ucEudrKopf.Close()
        C_Position.SaveFormDX(Me, New GridControl() {})
        c_mdi.MDIFormClose(Handle, isChange, IdKopf)
    End Sub

    'CLOSE
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    'Edit
    Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If (bolReadOnly) Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ExecuteCustomAddon("EDIT")

        EnableButtons(False)

        ucEudrKopf.ActionEdit(False)
    End Sub

    'SAVE
    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim newID As Integer = 0
        ' A result of 0 leaves the form in edit mode and isChange unchanged.
        newID = ucEudrKopf.ActionSave()

        If (newID <> 0) Then
            isNewMode = False
            IdKopf = newID
            EnableButtons(True)
            isChange = True
        End If
    End Sub

    'Cancel
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' A new record is deleted on cancel, and the form resets and closes only when the delete
        ' succeeds.
        If (isNewMode) Then
            If (C_EUDR.Delete(IdKopf)) Then
                IdKopf = 0
                EnableButtons(True)
                Close()
            End If
        Else
            ucEudrKopf.ActionEditCancel()
            EnableButtons(True)
        End If
    End Sub

    Private Sub bciFreigaben_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigaben.ItemClick
        ' The checkbox is already toggled when this handler runs, so its Checked value is the new
        ' state.
        C_EUDR.SetFreigabe(IdKopf, bciFreigaben.Checked)
        isChange = True
    End Sub

    Private Sub bciGesperrt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGesperrt.ItemClick
        C_EUDR.SetGessperrt(IdKopf, bciGesperrt.Checked)
        isChange = True
        ' Locking changes which of the edit, release and closed buttons are allowed, so the
        ' buttons are set again.
        EnableButtons(True)
    End Sub

    Private Sub bciAbgeschlossen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciAbgeschlossen.ItemClick
        C_EUDR.SetAbgeschlossen(IdKopf, bciAbgeschlossen.Checked)
        isChange = True
    End Sub

    Private Function getGridControl() As GridControl
        Return ucEudrKopf.Grid
    End Function

    ''' <summary>
    ''' AddonID is not used, and every add-on action triggers a full reload.
    ''' </summary>
    Private Sub mk(ByVal AddonID As Integer)
        RefreshData()
    End Sub
End Class
