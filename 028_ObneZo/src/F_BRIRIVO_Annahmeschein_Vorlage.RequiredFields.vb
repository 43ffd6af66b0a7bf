' Prepares fields and toolbar actions on a ribbon form. Save-and-close reuses the save and close
' buttons, and the detail row-move buttons flag the form as changed when a row actually moves.
' RequiredFields walks a group control's nested controls and clears the required flag on editor
' controls, then forces fixed required and lock settings on specific fields.
Imports DevExpress.Utils

Imports CalbeTra

Imports MidetorNGgen
Imports CalneRio
Imports LanreTo

Partial Public Class F_BRIRIVO_Annahmeschein_Vorlage
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm



    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        Me.bbiSpeichern.PerformClick()
        ' The close step runs only if the Bearbeiten item is enabled once saving has finished.
        If Me.bbiBearbeiten.Enabled Then
            Me.bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDown.ItemClick
        ' bolChange is set only when the move reports success.
        If Me.ucControlsDetail.MoveRowDown Then Me.bolChange = True

    End Sub

    Private Sub bbiUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUp.ItemClick
        If Me.ucControlsDetail.MoveRowUp Then Me.bolChange = True

    End Sub


    Private Sub RequiredFields(gc As DevExpress.XtraEditors.GroupControl)
        RequiredFieldsRecursive(gc.Controls)


    End Sub

    Private Sub RequiredFieldsRecursive(ctrlCol As System.Windows.Forms.Control.ControlCollection)

        For Each ctrl In ctrlCol
            If ctrl.Controls.count <> 0 Then RequiredFieldsRecursive(ctrl.Controls)
            ' Matching is by exact runtime type name, so subclasses with other names keep their
            ' flag.
            Select Case ctrl.GetType.Name
                Case "ucDate", "ucDateGALBEVIK", "ucNumber", "ucNumberGALBEVIK", "ucText", "ucTextGALBEVIK", "ucRTF", "ucRTFRLP", "ucHelp", "ucHelpGALBEVIK"
                    ctrl.ValueRequired = False
            End Select
        Next
        ' These fixed settings override the cleared flags. They run after each recursion level as
        ' well, which gives the same final state.
        Me.ucControlsAN.uctANNr.ValueRequired = True
        Me.ucControlsAN.uctANNr.ValueLock = False
        Me.ucControlsAN.uchAnlieferungNr.ValueLock = True
        Me.ucControlsAN.uchTA.ValueLock = True
        Me.ucControlsAN.uchLieferscheinNr.ValueLock = True
        Me.ucControlsDetail.uctDetailProjNr.ValueLock = True

        Me.ucControlsAN.uchACLOrg.ValueRequired = True
        Me.ucControlsAN.uchACLOrg.ValueLock = False

    End Sub


End Class
