Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports JalviVia
Imports MidetorLocCore

Partial Public Class ucAngebotAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ' Grid handlers as in ucAbschlag_edit (the invoice deductions). colErr holds, per deduction type,
    ' the edit flags: 0 WERT, 1 SUBSET_DEF, 2 WERT_LINE, 3 SKONTO, 4 the tax fields.

    Private Function TypAllows(pTyp As String, pFlag As Integer) As Boolean
        Return pTyp <> "" AndAlso colErr.Contains(pTyp) AndAlso colErr(pTyp)(pFlag) = True
    End Function

    Private Sub gvMain_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMain.CellValueChanging
        If e.Column.FieldName <> "ID_T_ABSCHLAG_TYP" Then Exit Sub
        ' Fields the new deduction type does not allow are cleared.
        Dim strTyp As String = e.Value.ToString
        If Not TypAllows(strTyp, 0) Then gvMain.SetRowCellValue(e.RowHandle, "WERT", DBNull.Value)
        If Not TypAllows(strTyp, 1) Then
            gvMain.SetRowCellValue(e.RowHandle, "CHKSUBSET_DEF", False)
            gvMain.SetRowCellValue(e.RowHandle, "SUBSET_DEF", DBNull.Value)
        End If
        If Not TypAllows(strTyp, 2) Then gvMain.SetRowCellValue(e.RowHandle, "WERT_LINE", DBNull.Value)
        gvMain.SetRowCellValue(e.RowHandle, "SKONTO", TypAllows(strTyp, 3))
    End Sub

    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        If e.RowHandle < 0 Then Exit Sub
        Dim cell As GridCellInfo = DirectCast(e.Cell, GridCellInfo)
        ' Rows not yet stored are shown in bold.
        If gvMain.GetRowCellValue(e.RowHandle, "ID_T_ABSCHLAG").ToString = "" Then
            cell.Appearance.Font = New Font(cell.Appearance.Font.FontFamily, cell.Appearance.Font.Size, FontStyle.Bold)
        End If
        Dim strTyp As String = gvMain.GetRowCellValue(e.RowHandle, "ID_T_ABSCHLAG_TYP").ToString
        ' After a failed save the missing required cells are marked.
        If bolSave Then
            Select Case e.Column.Name
                Case colSTATISTIK.Name
                    If strTyp = "" Then C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                Case colWERT.Name
                    If gvMain.GetRowCellValue(e.RowHandle, "WERT").ToString = "" AndAlso TypAllows(strTyp, 0) Then C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                Case colBEZEICHNUNG.Name
                    If gvMain.GetRowCellValue(e.RowHandle, "BEZEICHNUNG").ToString = "" Then C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
            End Select
        End If
        ' Cells the deduction type does not allow are shown disabled.
        Dim bolLocked As Boolean = False
        Select Case e.Column.Name
            Case colchkSubSet.Name, colSubSet.Name : bolLocked = Not TypAllows(strTyp, 1)
            Case colWERT.Name : bolLocked = Not TypAllows(strTyp, 0)
            Case colMwstWieHolz.Name, colMwst.Name : bolLocked = Not TypAllows(strTyp, 4)
            Case colSkonto.Name : bolLocked = Not TypAllows(strTyp, 3)
            Case colWERT_LINE.Name : bolLocked = Not TypAllows(strTyp, 2)
        End Select
        If bolLocked Then
            cell.Appearance.BackColor = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default).Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
        End If
    End Sub

    Private Sub gvMain_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvMain.ShowingEditor
        Dim strTyp As String = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_T_ABSCHLAG_TYP").ToString
        Select Case gvMain.FocusedColumn.FieldName
            Case "WERT" : e.Cancel = Not TypAllows(strTyp, 0)
            Case "MWST_WIE_HOLZ", "ID_T_MWST" : e.Cancel = Not TypAllows(strTyp, 4)
            ' CHKSUBSET_DEF only shows whether a subset is set; it changes through the subset selection.
            Case "CHKSUBSET_DEF" : e.Cancel = True
            Case "SUBSET_DEF" : e.Cancel = Not TypAllows(strTyp, 1)
            Case "WERT_LINE" : e.Cancel = Not TypAllows(strTyp, 2)
            Case "SKONTO" : e.Cancel = Not TypAllows(strTyp, 3)
        End Select
    End Sub

    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick
        ' A double click over a row starts editing while the edit button is enabled and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim gv As GridView = sender
            If gv.CalcHitInfo(gv.GridControl.PointToClient(Control.MousePosition)).InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub gvMain_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvMain.InitNewRow
        gvMain.SetRowCellValue(e.RowHandle, "LINE", gvMain.RowCount)
    End Sub

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
        gvMain.AddNewRow()
        Dim r As Integer = gvMain.GetRowHandle(gvMain.DataRowCount)
        If gvMain.IsNewItemRow(r) Then
            gvMain.SetRowCellValue(r, "MWST_WIE_HOLZ", True)
            gvMain.SetRowCellValue(r, "SKONTO", False)
            ' A VAT default is set only when exactly one rate is allowed, e.g. "3" but not "3,5".
            If strID_T_MWST <> "" And InStr(strID_T_MWST, ",") = 0 Then gvMain.SetRowCellValue(r, "ID_T_MWST", CInt(strID_T_MWST))
            gvMain.SetRowCellValue(r, "WHEN_0_UNTERDRUCK", False)
            ' Commits the defaults so the row leaves its new-item state.
            gvMain.UpdateCurrentRow()
        End If
    End Sub

    ''' <summary>
    ''' Renumbers LINE without a gap for the focused row, then deletes it.
    ''' </summary>
    Private Sub sbDelete_Click(sender As Object, e As EventArgs) Handles sbDelete.Click
        If gvMain.FocusedRowHandle < 0 Then Exit Sub
        Dim i As Integer = 1
        For n As Integer = 0 To gvMain.RowCount - 1
            gvMain.SetRowCellValue(gvMain.GetRowHandle(n), "LINE", i)
            If gvMain.GetRowHandle(n) <> gvMain.FocusedRowHandle Then i += 1
        Next
        gvMain.DeleteRow(gvMain.FocusedRowHandle)
    End Sub

    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' The check state is written to the focused row at once.
        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "CHKSUBSET_DEF", sender.checked)
    End Sub

    Private Sub RepositoryItemCheckEdit2_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit2.CheckedChanged
        ' With VAT as for the wood, the single allowed rate is filled in, otherwise the rate is cleared.
        If sender.checked Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "ID_T_MWST", If(strID_T_MWST <> "" And InStr(strID_T_MWST, ",") = 0, CObj(CInt(strID_T_MWST)), DBNull.Value))
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' The control sits in a widget document; SC_CLOSE is posted to the document's window.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(ParentForm, CType(CType(Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
    End Sub

End Class
