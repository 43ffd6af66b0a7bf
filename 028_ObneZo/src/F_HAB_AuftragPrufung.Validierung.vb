' Marks the KLR number and long-text cells in gvHabdaten as invalid when the row's matching
' VALID_* flag column is false, through one lookup, IsValidValue, that every handler below shares.
' Invalid cells are painted in the skin's warning colour. Focusing or clicking an invalid cell
' enables bbiDeleteValue, and any other cell disables it. Right-clicking an invalid data cell adds
' a context menu entry that runs the same button's click, so both paths reach one delete action.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_HAB_AuftragPrufung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Validierung"

    ''' <summary>
    ''' Each NR/LANG pair shares one flag column, so a false VALID_PROJEKT marks both
    ''' T_KLR_PROJEKT_NR and T_KLR_PROJEKT_LANG; any other field, or a negative row handle, yields
    ''' True.
    ''' </summary>
    Private Function IsValidValue(rowHandle As Integer, fieldName As String) As Object

        Dim isValid As Object = True

        If rowHandle >= 0 Then

            Select Case fieldName

                Case "T_KLR_KOSTENTRAEGER_NR", "T_KLR_KOSTENTRAEGER_LANG"

                    isValid = CBool(gvHabdaten.GetRowCellValue(rowHandle, "VALID_KOSTENTRAEGER"))

                Case "T_KLR_PROJEKT_NR", "T_KLR_PROJEKT_LANG"

                    isValid = CBool(gvHabdaten.GetRowCellValue(rowHandle, "VALID_PROJEKT"))

                Case "T_KLR_ERLOESGRUPPE_NR", "T_KLR_ERLOESGRUPPE_LANG"

                    isValid = CBool(gvHabdaten.GetRowCellValue(rowHandle, "VALID_ERLOESGRUPPE"))

                Case "T_KLR_BETRIEBSNR_NR", "T_KLR_BETRIEBSNR_LANG"

                    isValid = CBool(gvHabdaten.GetRowCellValue(rowHandle, "VALID_BETRIEBSNR"))

            End Select
        End If

        Return isValid

    End Function

    Private Sub gvHabdaten_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles gvHabdaten.FocusedColumnChanged

        Dim btnEnabled As Boolean = False

        If gvHabdaten.FocusedRowHandle >= 0 Then
            If IsValidValue(gvHabdaten.FocusedRowHandle, e.FocusedColumn.FieldName) = False Then
                btnEnabled = True
            End If
        End If

        ' Assigned on every column change, so leaving an invalid cell disables the button again.
        bbiDeleteValue.Enabled = btnEnabled

    End Sub

    Private Sub gvHabdaten_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gvHabdaten.RowCellClick

        Dim btnEnabled As Boolean = False

        If e.RowHandle >= 0 Then

            If IsValidValue(e.RowHandle, e.Column.FieldName) = False Then
                btnEnabled = True
            End If
        End If

        bbiDeleteValue.Enabled = btnEnabled

    End Sub

    ''' <summary>
    ''' Runs for each cell as it is painted, so the colour follows the current flag values on every
    ''' redraw.
    ''' </summary>
    Private Sub gvHabdaten_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gvHabdaten.RowCellStyle

        If e.RowHandle >= 0 Then

            If IsValidValue(e.RowHandle, e.Column.FieldName) = False Then
                ' Read from the active look and feel, so the warning colour matches the current
                ' skin.
                Dim backColor = DevExpress.Skins.CommonColors.GetWarningColor(gcHabdaten.LookAndFeel.ActiveLookAndFeel)
                e.Appearance.BackColor = backColor
            End If
        End If

    End Sub

    Private Sub gvHabdaten_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvHabdaten.PopupMenuShowing

        If e.HitInfo.InDataRow AndAlso e.HitInfo.InRowCell Then

            If e.HitInfo.RowHandle >= 0 Then

                If IsValidValue(e.HitInfo.RowHandle, e.HitInfo.Column.FieldName) = False Then

                    Dim caption = bbiDeleteValue.Caption
                    ' Caption and image index are copied from the button, and the item's handler
                    ' is the button's PerformClick, so the menu entry reuses the button's own
                    ' click logic.
                    Dim item = New DXMenuItem(caption, AddressOf bbiDeleteValue.PerformClick, bbiDeleteValue.ImageIndex)
                    ' The cast expects the grid's popup menu to be a DXSubMenuItem.
                    DirectCast(e.Menu, DXSubMenuItem).Items.Add(item)
                End If
            End If
        End If

    End Sub

#End Region


End Class
