' Keeps six editable mapping grids for an import, gives each one add and delete buttons, and flags
' missing values while the cells are drawn. Models reads the grids into one text block. It first
' commits any pending cell edits. It then writes the KU_UID key and the KuUID value, then a fixed
' header for each table, each header followed by one tab-separated line per grid row. The cell
' flags only change how cells are drawn, so Models still writes rows that have empty values.
Imports ObneZo.C_ImpZFHP
Imports CalbeTra.C_Glb
Imports MidetorLocCore
Imports MidetorLocCore.C_Loc

Imports JalviVia

Partial Public Class F_Imp_Zuord_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variables"
#End Region

#Region "Models"
    ''' <summary>
    ''' The result is one line per item, joined with vbCrLf: "KU_UID", the KuUID value, and then
    ''' each header and the data rows under it. For example, an HA row with HA "Fi" and ID_T_HOLZART
    ''' 3 gives the line "Fi" vbTab "3". Whatever reads this text must split on line breaks and
    ''' tabs, so a cell value that contains a tab or a line break would shift the fields after it.
    ''' </summary>
    Private Function Models() As String
        ' CloseEditor commits a value that is still being typed in a cell. Without it,
        ' GetRowCellValue would return the old value and the last edit would be lost from the
        ' output.
        gvHA.CloseEditor()
        gvGKL.CloseEditor()
        gvSTKL.CloseEditor()
        gvHSsage.CloseEditor()
        gvHSind.CloseEditor()

        Dim strModels As String
        strModels = "KU_UID" & vbCrLf & KuUID

        ' The MODELS_IMP_T_HOZSORTE header gets no rows here and is followed directly by the
        ' MODELS_IMP_T_HOZART header.
        strModels = strModels & vbCrLf & "MODELS_IMP_T_HOZSORTE"
        strModels = strModels & vbCrLf & "MODELS_IMP_T_HOZART"
        ' The loop counts visible positions, and GetRowHandle turns each position into a row
        ' handle. Rows therefore come out in the grid's current display order. An empty grid
        ' writes only its header.
        For intI As Integer = 0 To gvHA.RowCount - 1
            Dim rowHandle As Integer = gvHA.GetRowHandle(intI)
            strModels = strModels & vbCrLf & gvHA.GetRowCellValue(rowHandle, "HA") & vbTab & gvHA.GetRowCellValue(rowHandle, "ID_T_HOLZART")
        Next

        strModels = strModels & vbCrLf & "MODELS_IMP_T_GKL"
        For intI As Integer = 0 To gvGKL.RowCount - 1
            Dim rowHandle As Integer = gvGKL.GetRowHandle(intI)
            strModels = strModels & vbCrLf & gvGKL.GetRowCellValue(rowHandle, "GKL") & vbTab & gvGKL.GetRowCellValue(rowHandle, "ID_T_GKL")
        Next

        strModels = strModels & vbCrLf & "MODELS_IMP_JALVEVIA_STKL"
        For intI As Integer = 0 To gvSTKL.RowCount - 1
            Dim rowHandle As Integer = gvSTKL.GetRowHandle(intI)
            ' Each STKL line has five fields in this order: DM_VON, DM_BIS, ZD_VON, ZD_BIS,
            ' ID_T_STKL.
            strModels = strModels & vbCrLf & gvSTKL.GetRowCellValue(rowHandle, "DM_VON") & vbTab & gvSTKL.GetRowCellValue(rowHandle, "DM_BIS") & vbTab &
                                        gvSTKL.GetRowCellValue(rowHandle, "ZD_VON") & vbTab & gvSTKL.GetRowCellValue(rowHandle, "ZD_BIS") & vbTab &
                                        gvSTKL.GetRowCellValue(rowHandle, "ID_T_STKL")
        Next

        strModels = strModels & vbCrLf & "MODELS_IMP_T_ME"
        For intI As Integer = 0 To gvME.RowCount - 1
            Dim rowHandle As Integer = gvME.GetRowHandle(intI)
            strModels = strModels & vbCrLf & gvME.GetRowCellValue(rowHandle, "ME") & vbTab & gvME.GetRowCellValue(rowHandle, "ID_T_ME")
        Next

        strModels = strModels & vbCrLf & "MODELS_IMP_T_HOLZSORTE_SAEGE"
        For intI As Integer = 0 To gvHSsage.RowCount - 1
            Dim rowHandle As Integer = gvHSsage.GetRowHandle(intI)
            ' Each sawmill line has three fields: HA, GKL, ID_T_HOLZSORTE.
            strModels = strModels & vbCrLf & gvHSsage.GetRowCellValue(rowHandle, "HA") & vbTab & gvHSsage.GetRowCellValue(rowHandle, "GKL") & vbTab &
                                        gvHSsage.GetRowCellValue(rowHandle, "ID_T_HOLZSORTE")
        Next

        strModels = strModels & vbCrLf & "MODELS_IMP_T_HOLZSORTE_IND"
        For intI As Integer = 0 To gvHSind.RowCount - 1
            Dim rowHandle As Integer = gvHSind.GetRowHandle(intI)
            ' Each line has four fields: HA, GKL, HS, ID_T_HOLZSORTE. That is one field more than
            ' the sawmill table.
            strModels = strModels & vbCrLf & gvHSind.GetRowCellValue(rowHandle, "HA") & vbTab & gvHSind.GetRowCellValue(rowHandle, "GKL") & vbTab &
                                        gvHSind.GetRowCellValue(rowHandle, "HS") & vbTab & gvHSind.GetRowCellValue(rowHandle, "ID_T_HOLZSORTE")
        Next

        Return strModels
    End Function
#End Region

#Region "HA"
    ''' <summary>
    ''' The Add buttons only call AddNewRow. The new row stays empty until the user fills it in, and
    ''' the CustomDrawCell handlers flag its empty key cells.
    ''' </summary>
    Private Sub sbAddHA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAddHA.Click
        gvHA.AddNewRow()
    End Sub
    Private Sub sbDelHA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbDelHA.Click
        ' A negative FocusedRowHandle means that no data row is focused, for example a special row
        ' or no focus at all. The guard keeps DeleteRow away from those cases.
        If gvHA.FocusedRowHandle >= 0 Then gvHA.DeleteRow(gvHA.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Only the HA column is checked. When its value turns to an empty string, ErrorCell draws a
    ''' critical marker with the localized text FE-GL-10. Other columns are drawn as normal.
    ''' </summary>
    Private Sub gvHA_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHA.CustomDrawCell
        Select Case e.Column.FieldName
            Case "HA"
                If sender.GetRowCellValue(e.RowHandle, "HA").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case Else
        End Select
    End Sub
#End Region

#Region "GKL"
    Private Sub sbAddGKL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAddGKL.Click
        gvGKL.AddNewRow()
    End Sub
    Private Sub sbDelGKL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbDelGKL.Click
        If gvGKL.FocusedRowHandle >= 0 Then gvGKL.DeleteRow(gvGKL.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' The GKL column is checked in the same way as HA: an empty text gives the FE-GL-10 marker.
    ''' </summary>
    Private Sub gvGKL_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvGKL.CustomDrawCell
        Select Case e.Column.FieldName
            Case "GKL"
                If sender.GetRowCellValue(e.RowHandle, "GKL").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case Else
        End Select
    End Sub
#End Region

#Region "STKL"
    Private Sub sbAddSTKL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAddSTKL.Click
        gvSTKL.AddNewRow()
    End Sub
    Private Sub sbDelSTKL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbDelSTKL.Click
        If gvSTKL.FocusedRowHandle >= 0 Then gvSTKL.DeleteRow(gvSTKL.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' The four range columns are flagged together, and only when all four are empty. A row with
    ''' just DM_VON filled in shows no marker on any of them. Any other column, ID_T_STKL included,
    ''' is flagged whenever its own value is empty.
    ''' </summary>
    Private Sub gvSTKL_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvSTKL.CustomDrawCell
        Select Case e.Column.FieldName
            Case "DM_VON", "DM_BIS", "ZD_VON", "ZD_BIS"
                ' The And operator does not short-circuit, so all four cells are read on every
                ' call before the result is tested.
                If sender.GetRowCellValue(e.RowHandle, "DM_VON").ToString = "" And
                   sender.GetRowCellValue(e.RowHandle, "DM_BIS").ToString = "" And
                   sender.GetRowCellValue(e.RowHandle, "ZD_VON").ToString = "" And
                   sender.GetRowCellValue(e.RowHandle, "ZD_BIS").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case Else
                If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
        End Select
    End Sub
#End Region

#Region "ME"
    Private Sub sbAddME_Click(sender As Object, e As EventArgs) Handles sbAddME.Click
        gvME.AddNewRow()
    End Sub
    Private Sub sbDelME_Click(sender As Object, e As EventArgs) Handles sbDelME.Click
        If gvME.FocusedRowHandle >= 0 Then gvME.DeleteRow(gvME.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Only the ME column is checked for an empty value. ID_T_ME is never flagged.
    ''' </summary>
    Private Sub gvME_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvME.CustomDrawCell
        Select Case e.Column.FieldName
            Case "ME"
                If sender.GetRowCellValue(e.RowHandle, "ME").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case Else
        End Select
    End Sub
#End Region

#Region "HSsage"
    Private Sub sbAddHSsage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAddHSsage.Click
        gvHSsage.AddNewRow()
    End Sub
    Private Sub sbDelHSsage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbDelHSsage.Click
        If gvHSsage.FocusedRowHandle >= 0 Then gvHSsage.DeleteRow(gvHSsage.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Only the ID_T_HOLZSORTE cell is checked here. Empty HA or GKL cells in this grid get no
    ''' marker.
    ''' </summary>
    Private Sub gvHSsage_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHSsage.CustomDrawCell
        Select Case e.Column.FieldName
            Case "ID_T_HOLZSORTE"
                If sender.GetRowCellValue(e.RowHandle, "ID_T_HOLZSORTE").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case Else
        End Select
    End Sub
#End Region

#Region "HSind"
    Private Sub sbAddHSind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAddHSind.Click
        gvHSind.AddNewRow()
    End Sub
    ''' <summary>
    ''' The method name differs from the button, but the Handles clause ties it to sbDelHSind, so
    ''' the button still deletes the focused row of gvHSind.
    ''' </summary>
    Private Sub sbDelHSsind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbDelHSind.Click
        If gvHSind.FocusedRowHandle >= 0 Then gvHSind.DeleteRow(gvHSind.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' As in the sawmill grid, only ID_T_HOLZSORTE is flagged. HA, GKL and HS may stay empty
    ''' without a marker.
    ''' </summary>
    Private Sub gvHSind_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHSind.CustomDrawCell
        Select Case e.Column.FieldName
            Case "ID_T_HOLZSORTE"
                If sender.GetRowCellValue(e.RowHandle, "ID_T_HOLZSORTE").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case Else
        End Select
    End Sub
#End Region

End Class
