Imports System.IO
Imports LanviVo
Imports JalviVia
Imports DorlaVex

Partial Public Class ucAdrTabZert
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' A save that stops early leaves bbiSpeichern enabled, and then the tab stays open.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' With no close handler attached, the hosting form is closed instead.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcZert, gcZert.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        JalviVia.C_PrintXtra.DruckPreview(gcZert, Me.Text & "      ", 1)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim lForm As New F_Alert
        lForm.RunInForm("ADR", IdAdr)
        lForm.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvZert)
    End Sub

    ''' <summary>
    ''' The logo goes to the certificate of the tab that is shown (own or FBG), as the raw file
    ''' bytes.
    ''' </summary>
    Private Sub bbiLogoAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoAdd.ItemClick
        Using dlg As New OpenFileDialog()
            dlg.Filter = "Foto (*.jpg;*.bmp;*.gif;*.png;*.svg)|*.jpg;*.bmp;*.gif;*.png;*.svg;"
            dlg.RestoreDirectory = True
            dlg.Multiselect = False
            dlg.CheckFileExists = True
            If dlg.ShowDialog() = DialogResult.OK Then
                CurrentLogo().EditValue = File.ReadAllBytes(dlg.FileName)
            End If
        End Using
    End Sub

    Private Sub bbiLogoDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoDel.ItemClick
        CurrentLogo().EditValue = Nothing
    End Sub

    Private Function CurrentLogo() As DevExpress.XtraEditors.PictureEdit
        Return If(xtcZert.SelectedTabPage Is xtpZertFBG, peZertLogoFBG, peZertLogo)
    End Function

    ''' <summary>
    ''' showing details of the selected certificate
    ''' </summary>
    Private Sub gvZert_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZert.FocusedRowChanged
        Dim aRow As DataRow = gvZert.GetDataRow(gvZert.FocusedRowHandle)

        If gvZert.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZerti)
            peZertLogo.EditValue = Nothing
        Else
            uchZertArt.ValueID = aRow("ID_T_ZERT_ART").ToString
            uchZertArt.Value = aRow("T_ZERT_ARTKURZ").ToString
            uchZertArt.ValueLong = aRow("T_ZERT_ARTLANG").ToString
            uctZertNr.Value = aRow("NUMMER").ToString
            ucnZertProzent.Value = aRow("PROZENT").ToString
            ucdZertDatumVon.Value = aRow("DAT_VON")
            ucdZertDatumBis.Value = aRow("DAT_BIS")
            uctZertDokument.Value = aRow("DOKUMENT").ToString
            ucrZertBemerkung.Value = aRow("BEMERKUNG").ToString
            uccZertUnzulassig.ValueChecked = aRow("UNZULASSIG")
            uchZertNationen.ValueID = aRow("ID_T_NATIONEN").ToString
            uchZertNationen.Value = aRow("T_NATIONEN_KURZ").ToString
            uchZertNationen.ValueLong = aRow("T_NATIONEN_LANG").ToString
            uctLogolizenznummer.Value = aRow("LOGOLIZENZNUMMER").ToString
            peZertLogo.EditValue = If(IsDBNull(aRow("LOGO")), Nothing, aRow("LOGO"))
        End If
        aRow = Nothing

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' start editing the selected certificate
    ''' </summary>
    Private Sub gvZert_DoubleClick(sender As Object, e As EventArgs) Handles gvZert.DoubleClick
        If bbiBearbeiten.Enabled AndAlso Not IsReadOnly AndAlso bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = .CalcHitInfo(.GridControl.PointToClient(MousePosition))
                If hitInfo.InRow Then
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
    End Sub

    Private Sub gvZert_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvZert.BeforeLeaveRow
        ' Focus may leave a row only while bbiClose is enabled, i.e. not while editing.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvZert_RowCountChanged(sender As Object, e As EventArgs) Handles gvZert.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvZert_FocusedRowChanged(gvZert, Nothing)
        End If
    End Sub

End Class
