' Loads, displays and edits the deductions belonging to one deduction header of a wood offer item,
' each with a value, a value type and a derived amount in the PREIS column. RefreshGrid computes
' that amount in SQL when the grid is filled. valid_All and EditValueChanged recompute the same
' amount on the client while the user edits, using decPreis and decMenge in place of the joined
' offer columns. The type formula has to stay identical in all three places. bolSave, bolReadOnly
' and the ribbon buttons' state decide when validation marks appear and when key shortcuts work.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports MidetorAI
Imports DorlaVex
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore
Partial Public Class F_Angebot_Abschlag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "MyData"

    ''' <summary>
    ''' Reloads the whole grid from the database. Any unsaved grid edits are replaced by the new
    ''' table.
    ''' </summary>
    Private Sub RefreshGrid()
        ' The CASE gives the amount per value type: 1 is the value itself, 2 is a percentage of
        ' the item price and 3 is a per-unit value times the quantity. For example, WERT 5 with
        ' type 2 and PREIS 200 gives 10, and WERT 2 with type 3 and MENGE 30 gives 60. The LEFT
        ' JOIN on a fixed ID attaches the same offer item to every deduction row. If that item is
        ' missing, types 2 and 3 yield NULL, and any other type also yields NULL.
        Dim strSelect As String = "" _
        & "SELECT ANGEBOT_HOLZ_ABSCHLAG.ID," _
        & "ANGEBOT_HOLZ_ABSCHLAG.WERT," _
        & "ANGEBOT_HOLZ_ABSCHLAG.WERT_TYP," _
        & "ANGEBOT_HOLZ_ABSCHLAG.BEZEICHNUNG," _
        & "(CASE ANGEBOT_HOLZ_ABSCHLAG.WERT_TYP " _
        & "WHEN 1 THEN ANGEBOT_HOLZ_ABSCHLAG.WERT " _
        & "WHEN 2 THEN ANGEBOT_HOLZ_ABSCHLAG.WERT*ANGEBOT_HOLZ.PREIS/100 " _
        & "WHEN 3 THEN ANGEBOT_HOLZ_ABSCHLAG.WERT*ANGEBOT_HOLZ.MENGE " _
        & "END) AS PREIS " _
        & "FROM ANGEBOT_HOLZ_ABSCHLAG " _
        & "LEFT JOIN ANGEBOT_HOLZ ON ANGEBOT_HOLZ.ID = " & IdAngebotHolz & " " _
        & "WHERE ANGEBOT_HOLZ_ABSCHLAG.ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & IdAngebotHolzAbschlagKopf & " " _
        & "ORDER BY ANGEBOT_HOLZ_ABSCHLAG.ID"
        gcMain.DataSource = C_Data.Table(strSelect)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub gvMain_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        '**********************************************************
        Select Case e.Column.Name
            ' Required columns are flagged only after bolSave is set, so a fresh empty row shows
            ' no errors while it is still being typed.
            Case colABSCHLAG.Name, colME.Name, colText.Name
                If bolSave _
                    AndAlso gvMain.GetDataRow(e.RowHandle)(e.Column.FieldName).ToString = "" Then
                    C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case colBetrag.Name
                ' The amount column is tinted with the skin's disabled colour to mark it as
                ' derived rather than typed.
                DirectCast(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = CommonSkins.GetSkin(UserLookAndFeel.Default).Colors.GetColor(CommonColors.DisabledControl)
        End Select
        '**********************************************************
    End Sub

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        ' Hides every context menu of the grid.
        C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub gvMain_DoubleClick(sender As Object, e As System.EventArgs) Handles gvMain.DoubleClick
        '********************************************************************
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            With DirectCast(sender, GridView)
                ' Converts the screen mouse position to grid coordinates so the hit test can tell
                ' whether the click landed on a data row. Double-clicks on headers or empty space
                ' are ignored.
                Dim pt As Point = .GridControl.PointToClient(Control.MousePosition)
                If .CalcHitInfo(pt).InRow Then
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
        '*********************************************************************
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it only runs if it is attached to an editor elsewhere. It expects
    ''' sender to be a LookUpEdit.
    ''' </summary>
    Private Sub KeyDown1(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If gvMain.FocusedColumn Is Nothing _
            Or bolReadOnly _
            Or bbiSpeichern.Enabled = False _
            Then Exit Sub

        Dim strValue As String = ""
        Select Case gvMain.FocusedColumn.FieldName
            Case "WERT_TYP"
                If e.KeyCode = Keys.ControlKey Then
                    strValue = DirectCast(sender, LookUpEdit).EditValue.ToString
                    ' Ctrl opens a pick list of the three value types. The chosen ID is written
                    ' back only when the dialog reports success.
                    If C_Position.GridHelp(Me, "", strValue, "SELECT 1 AS ID,'Eur' AS KURZ,'Euro' AS LANG UNION ALL SELECT 2,'%','Prozent' UNION ALL SELECT 3,'Eur/Einh.','Euro/Einheit' ORDER BY ID") Then
                        DirectCast(sender, LookUpEdit).EditValue = CInt(strValue)
                    End If
                ElseIf e.KeyCode = Keys.Delete Then
                    DirectCast(sender, LookUpEdit).EditValue = DBNull.Value
                ElseIf e.KeyCode = Keys.Space Then
                    ' Space cycles the type 1 → 2 → 3 → 1, and an empty value starts at 1. For
                    ' example, 2 becomes 3 and 3 becomes 1. SuppressKeyPress keeps the space from
                    ' also reaching the editor as text.
                    If IsDBNull(sender.editvalue) OrElse sender.editvalue = 3 Then
                        sender.editvalue = 1
                    Else
                        sender.editvalue += 1
                    End If
                    e.SuppressKeyPress = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the SQL CASE for the focused row, using decPreis and decMenge instead of the joined
    ''' columns. The branch depends on which column is being validated: WERT reads the type from the
    ''' row, and WERT_TYP reads the value from the row.
    ''' </summary>
    Private Sub valid_All(sender As Object, e As CancelEventArgs)
        'EURO,%,EURO/STK 
        Select Case sender.parent.mainView.focusedcolumn.FieldName
            Case "WERT"
                ' An empty type or an empty value clears the amount instead of leaving a stale
                ' one.
                If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "" _
                    Or sender.editvalue Is Nothing Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", System.DBNull.Value)
                ElseIf gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "1" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", sender.editvalue)
                ElseIf gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "2" Then
                    ' Percentage case. A value of 10 with decPreis 150 sets PREIS to 15.
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", sender.editvalue * decPreis / 100)
                ElseIf gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT_TYP").ToString = "3" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", sender.editvalue * decMenge)
                Else
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", System.DBNull.Value)
                End If
            Case "WERT_TYP"
                If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT").ToString = "" _
                    Or sender.editvalue Is Nothing Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", System.DBNull.Value)
                ElseIf sender.editvalue.ToString = "1" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT"))
                ElseIf sender.editvalue.ToString = "2" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decPreis / 100)
                ElseIf sender.editvalue.ToString = "3" Then
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decMenge)
                Else
                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", System.DBNull.Value)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Same rule as the WERT_TYP branch of valid_All. It lets the amount follow a type change right
    ''' away, without waiting for validation.
    ''' </summary>
    Private Sub EditValueChanged(sender As Object, e As System.EventArgs)
        'EURO,%,EURO/STK 
        If gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT").ToString = "" _
            Or sender.editvalue Is Nothing Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", System.DBNull.Value)
        ElseIf sender.editvalue.ToString = "1" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT"))
        ElseIf sender.editvalue.ToString = "2" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decPreis / 100)
        ElseIf sender.editvalue.ToString = "3" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "WERT") * decMenge)
        Else
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "PREIS", System.DBNull.Value)
        End If
    End Sub

#End Region

#Region "Events"

    Private Sub F_Angebot_Abschlag_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the form and grid layout when the form closes.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
    End Sub

    Private Sub gvMain_ColumnWidthChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles gvMain.ColumnWidthChanged
        '********************************************************************************
        ucnMenge.Width = colBetrag.Width
        ucnPreis.Width = colBetrag.Width
        ucnPreis.Left = gcMain.Left + gvMain.IndicatorWidth + colABSCHLAG.Width + colME.Width
        ucnMenge.Left = ucnPreis.Left
        ' Caption labels end 2 pixels left of the editors, and the unit labels start 5 pixels to
        ' their right.
        lcMenge.Left = ucnPreis.Left - 2 - lcMenge.Width
        lcPreis.Left = ucnPreis.Left - 2 - lcPreis.Width
        lcEinheit.Left = ucnPreis.Left + ucnPreis.Width + 5
        lcEuro.Left = ucnPreis.Left + ucnPreis.Width + 5
        '********************************************************************************
    End Sub

#End Region

    Private Sub bbiAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdd.ItemClick
        ' Adds an empty row that the user then fills in the grid.
        gvMain.AddNewRow()
    End Sub

    Private Sub bbiDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelete.ItemClick
        ' Only non-negative handles are deleted, so group rows and the new-item row are left
        ' alone.
        If gvMain.FocusedRowHandle >= 0 Then
            gvMain.DeleteRow(gvMain.FocusedRowHandle)
        End If
    End Sub

End Class
