' Manages the form's attachment grid and the cost/revenue input locks. A delete removes the
' focused attachment from the database in a transaction, and only after the commit removes it from
' the grid, then refreshes the preview. The preview shows the focused row's document as an image.
' Tab changes are blocked while saving is enabled. The switch tsBelegArt decides whether the cost
' or the revenue side is open, and tsPreisEinh decides which field on that side can be edited.
Imports LanviVo
Imports DorlaVex
Imports JalviVia

Partial Public Class F_Belege
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ' A negative handle means no data row is focused, so nothing is deleted.
        If gvKopfDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then Exit Sub
        Dim ID As Integer = CInt(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
        C_Data.BeginTransaction()
        Try
            ' The grid row is deleted only after this commit succeeds, so a failed delete leaves
            ' the attachment visible.
            C_Data.ExecuteSQL("DELETE FROM BELEGE_KOPF_ANHANGE WHERE ID = @ID", C_Data.ParBindInt32("ID", ID))
            C_Data.Commit()
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
            C_Data.Rollback()
            Exit Sub
        End Try
        gvKopfDoc.GetFocusedDataRow().Delete()
        ' The preview handler is called directly with Nothing arguments, which it ignores, so the
        ' image follows the newly focused row.
        Application.DoEvents()
        gvKopfDoc_FocusedRowChanged(Nothing, Nothing)
        bolChange = True

    End Sub


    Private Sub gvKopfDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKopfDoc.FocusedRowChanged
        Dim dr As DataRow = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)

        ' For a negative handle dr is never used, and the preview is cleared.
        If gvKopfDoc.FocusedRowHandle < 0 Then
            peKopfDoc.EditValue = Nothing
        Else
            peKopfDoc.EditValue = c_convertFile.ToImage(dr.Item("DOKUMENT").ToString, dr.Item("DOKUMENT_FILE"))
        End If
        dr = Nothing
    End Sub

    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        EnableButtons(True)
    End Sub

    Private Sub xtcMain_SelectedPageChanging(sender As Object, e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles xtcMain.SelectedPageChanging
        ' While bbiSpeichern is enabled, leaving the page is cancelled.
        If bbiSpeichern.Enabled Then e.Cancel = True
    End Sub

    Private Sub uchMaschinenbuch_ValueChanged() Handles uchMaschinenbuch.ValueChanged
    End Sub

    Private Sub ucnMengeKosten_ValueChanged() Handles ucnMengeKosten.ValueChanged
        CalcKosteErlos()
    End Sub

    Private Sub ucnMengeErlos_ValueChanged() Handles ucnMengeErlos.ValueChanged
        CalcKosteErlos()
    End Sub

    Private Sub LockCtrl()
        uchErlosArt.ValueLock = IsLockedFields(uchErlosArt) Or tsBelegArt.IsOn = False
        uchKostenArt.ValueLock = IsLockedFields(uchKostenArt) Or tsBelegArt.IsOn = True

        ' Example: tsBelegArt off, tsPreisEinh on, nothing locked by IsLockedFields gives
        ' ucnKostenArt locked and ucnMengeKosten editable, while both revenue fields are locked.
        If IsLockedFields(ucnKostenArt) Or tsBelegArt.IsOn = True Then
            ucnKostenArt.ValueLock = True
            ucnMengeKosten.ValueLock = True
        Else
            ucnKostenArt.ValueLock = tsPreisEinh.IsOn
            ucnMengeKosten.ValueLock = tsPreisEinh.IsOn = False
        End If

        If IsLockedFields(ucnErlos) Or tsBelegArt.IsOn = False Then
            ucnErlos.ValueLock = True
            ucnMengeErlos.ValueLock = True
        Else
            ucnErlos.ValueLock = tsPreisEinh.IsOn
            ucnMengeErlos.ValueLock = tsPreisEinh.IsOn = False
        End If
    End Sub

    Private Sub tsPreisEinh_Toggled(sender As Object, e As EventArgs) Handles tsPreisEinh.Toggled
        LockCtrl()
    End Sub



End Class
