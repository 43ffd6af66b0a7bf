' Lists the deductions that belong to one header record, each with a value, a value type, a text
' and a derived amount, and keeps that amount consistent while the user edits. RefreshGrid loads
' the rows with the amount computed in SQL from the type. valid_All and EditValueChanged recompute
' the same formula in the grid from decPreis and decMenge, so edited rows match freshly loaded
' ones. Keyboard shortcuts pick or cycle the type, and a double-click forwards to the edit button.
' Column resizing realigns the price and quantity editors under the amount column, and closing the
' form stores the grid layout.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo.C_Position
Imports CalbeTra
Imports JalviVia
Imports JalviVia.C_GridDX
Imports ObraBex
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc

Partial Public Class F_Rech_Abschlag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The join condition compares RECH_HOLZ.ID with IdRechHolz instead of a column, so every
    ''' deduction row is paired with the same single price and quantity row.
    ''' </summary>
    Private Sub RefreshGrid()
        ' Type 1 takes WERT as a flat amount, type 2 takes it as a percentage of PREIS, and type 3
        ' takes it per unit of MENGE; any other type gives NULL. Example: WERT 5 with type 2 and
        ' PREIS 80 gives 4.
        Dim StrSql As String = "SELECT " _
            & "RECH_HOLZ_ABSCHLAG.ID," _
            & "RECH_HOLZ_ABSCHLAG.WERT," _
            & "RECH_HOLZ_ABSCHLAG.WERT_TYP," _
            & "RECH_HOLZ_ABSCHLAG.BEZEICHNUNG," _
            & "(CASE RECH_HOLZ_ABSCHLAG.WERT_TYP " _
            & "WHEN 1 THEN RECH_HOLZ_ABSCHLAG.WERT " _
            & "WHEN 2 THEN RECH_HOLZ_ABSCHLAG.WERT*RECH_HOLZ.PREIS/100 " _
            & "WHEN 3 THEN RECH_HOLZ_ABSCHLAG.WERT*RECH_HOLZ.MENGE " _
            & "END) AS PREIS " _
            & "FROM " _
            & "RECH_HOLZ_ABSCHLAG LEFT JOIN RECH_HOLZ " _
            & "ON RECH_HOLZ.ID = " & IdRechHolz & " " _
            & "WHERE " _
            & "RECH_HOLZ_ABSCHLAG.ID_RECH_HOLZ_ABSCHLAG_KOPF = " & IdRechHolzAbschlagKopf & " " _
            & "ORDER BY " _
            & "RECH_HOLZ_ABSCHLAG.ID"

        ' Assigning a new data source replaces everything the grid showed before.
        gcMain.DataSource = Table(StrSql)
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Empty required cells are flagged only once bolSave is set, so errors appear after a save
    ''' attempt rather than during typing. The amount column is always drawn in the skin's disabled
    ''' colour because its value is computed, not entered.
    ''' </summary>
    Private Sub gvMain_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        Select Case e.Column.Name
            Case colABSCHLAG.Name, colME.Name, colText.Name
                ' ToString turns DBNull into "", so null and empty text are both treated as
                ' missing.
                If bolSave AndAlso gvMain.GetDataRow(e.RowHandle)(e.Column.FieldName).ToString = "" Then
                    ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, MeldungText("FE-GL-10"))
                    Exit Sub
                End If

            Case colBetrag.Name
                CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor =
                    DevExpress.Skins.CommonSkins.GetSkin(
                    DevExpress.LookAndFeel.UserLookAndFeel.Default).Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
        End Select
    End Sub
    ''' <summary>
    ''' AllMenuInVisible is called on every context-menu popup of the grid.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub
    ''' <summary>
    ''' Editing opens only when the edit button is enabled and visible and the click landed on a
    ''' row, not a header or empty space. PerformClick reuses that button's own handler.
    ''' </summary>
    Private Sub gvMain_DoubleClick(sender As Object, e As System.EventArgs) Handles gvMain.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim tmpGrid As GridView = sender
            Dim MousePoint As Point = tmpGrid.GridControl.PointToClient(Control.MousePosition)
            Dim tmpGridHitInfo As GridHitInfo = tmpGrid.CalcHitInfo(MousePoint)
            If tmpGridHitInfo.InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Handles keys in the type lookup editor. It does nothing without a focused column, in
    ''' read-only mode, or while saving is disabled.
    ''' </summary>
    Private Sub KeyDown1(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If gvMain.FocusedColumn Is Nothing Or bolReadOnly Or Not bbiSpeichern.Enabled Then Exit Sub

        Dim StrKurz As String = ""
        Select Case gvMain.FocusedColumn.FieldName
            Case "WERT_TYP"
                ' Ctrl opens a help list of the three types. If GridHelp returns True, the value
                ' left in StrKurz is written back as an integer.
                If e.KeyCode = Keys.ControlKey Then
                    StrKurz = CType(sender, LookUpEdit).EditValue.ToString
                    If LanviVo.C_Position.GridHelp(Me, "", StrKurz, "SELECT 1 AS ID,'Eur' AS KURZ,'Euro' AS LANG UNION ALL " _
                                & "SELECT 2,'%','Prozent' UNION ALL " _
                                & "SELECT 3,'Eur/Einh.','Euro/Einheit' " _
                                & "ORDER BY ID") Then CType(sender, LookUpEdit).EditValue = CType(StrKurz, Integer)
                    Exit Sub
                End If

                ' Delete clears the type to DBNull. Space cycles 1→2→3→1, with an empty value
                ' starting at 1, and SuppressKeyPress stops the space from reaching the editor as
                ' text.
                If e.KeyCode = Keys.Delete Then
                    CType(sender, LookUpEdit).EditValue = DBNull.Value
                ElseIf e.KeyCode = Keys.Space Then
                    If (IsDBNull(sender.editvalue)) OrElse (sender.editvalue = 3) Then
                        sender.editvalue = 1
                    Else
                        sender.editvalue = sender.editvalue + 1
                    End If
                    e.SuppressKeyPress = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Validation recomputes PREIS with the same formula as the SQL. It uses the editor's pending
    ''' value for the field being edited and the stored cell for the other field. Example: WERT 3,
    ''' type 3 and decMenge 10 give 30.
    ''' </summary>
    Private Sub valid_All(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Select Case sender.parent.mainView.focusedcolumn.FieldName
            Case "WERT"
                If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "" Or sender.editvalue Is Nothing OrElse sender.editvalue.ToString = "" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", DBNull.Value)
                ElseIf gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "1" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", sender.editvalue)
                ElseIf gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "2" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", sender.editvalue * decPreis / 100)
                ElseIf gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "3" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", sender.editvalue * decMenge)
                Else
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", DBNull.Value)
                End If
            ' Here the type comes from the editor and WERT comes from the row, the reverse of the
            ' branch above.
            Case "WERT_TYP"
                If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT").ToString = "" Or sender.editvalue Is Nothing Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", DBNull.Value)
                ElseIf sender.editvalue.ToString = "1" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT"))
                ElseIf sender.editvalue.ToString = "2" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decPreis / 100)
                ElseIf sender.editvalue.ToString = "3" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decMenge)
                Else
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", DBNull.Value)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Recomputes PREIS on each change of the type editor's value, so the amount updates before
    ''' validation. This mirrors the WERT_TYP branch of valid_All.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As System.EventArgs)
        If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT").ToString = "" Or sender.editvalue Is Nothing Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", DBNull.Value)
        ElseIf sender.editvalue.ToString = "1" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT"))
        ElseIf sender.editvalue.ToString = "2" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decPreis / 100)
        ElseIf sender.editvalue.ToString = "3" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decMenge)
        Else
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", DBNull.Value)
        End If
    End Sub
    ''' <summary>
    ''' Stores the form and gcMain layout when the form closes.
    ''' </summary>
    Private Sub F_Rech_Abschlag_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
    End Sub
    ''' <summary>
    ''' Positions the editors as if colBetrag directly follows colABSCHLAG and colME. Example: grid
    ''' left 10, indicator 20, column widths 150 and 60 give a left of 240. Labels sit 2 px to the
    ''' left of it and the unit labels 5 px to the right.
    ''' </summary>
    Private Sub gvMain_ColumnWidthChanged(sender As Object, e As ColumnEventArgs) Handles gvMain.ColumnWidthChanged
        ucnMenge.Width = colBetrag.Width
        ucnPreis.Width = colBetrag.Width
        ucnPreis.Left = gcMain.Left + gvMain.IndicatorWidth + colABSCHLAG.Width + colME.Width
        ucnMenge.Left = ucnPreis.Left
        lcMenge.Left = ucnPreis.Left - 2 - lcMenge.Width
        lcPreis.Left = ucnPreis.Left - 2 - lcPreis.Width
        lcEinheit.Left = ucnPreis.Left + ucnPreis.Width + 5
        lcEuro.Left = ucnPreis.Left + ucnPreis.Width + 5
    End Sub
    Private Sub bbiAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdd.ItemClick
        gvMain.AddNewRow()
    End Sub
    Private Sub bbiDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelete.ItemClick
        ' A negative handle means no ordinary data row is focused, such as a new-item or group
        ' row, so nothing is deleted.
        If gvMain.FocusedRowHandle < 0 Then Exit Sub
        gvMain.DeleteRow(gvMain.FocusedRowHandle)
    End Sub
End Class
