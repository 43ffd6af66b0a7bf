' Drives the editing rules of the main import grid, where each row's FELD_XML value decides how
' its FIXTEXT cell behaves. Cell drawing, the editor check and the lookup change handler share one
' rule: FIXTEXT looks active, opens for editing and keeps its value only when FELD_XML is
' "Fixtext" or "Textbaustein". The riText editor limits text length by that type. For Textbaustein
' it also lets the user pick an entry from the FELD_XML lookup list in a help dialog and appends
' it as <<name>>. Empty FELD_XML or FELD_WFP cells are drawn as critical errors.
Imports DevExpress.Skins
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports CalbeTra.C_GridCore
Imports JalviVia.C_GridDX
Imports ValvaLia.C_ComboCF

Partial Public Class F_Imp_Kopf_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Appends one row that fills only the ID and KURZ columns, so the table must already have both
    ''' columns or Item throws.
    ''' </summary>
    Private Shared Sub addRow(ByRef pDtByRef As DataTable, ByVal pKurz As String, pId As String)

        Dim row = pDtByRef.NewRow
        row.Item("ID") = pId
        row.Item("KURZ") = pKurz
        pDtByRef.Rows.Add(row)

    End Sub

    Private Sub gcMain_Click(sender As Object, e As EventArgs) Handles gcMain.Click

    End Sub

#Region "Events della griglia"

    ''' <summary>
    ''' Runs for each cell as it is painted and only changes its look; editing is blocked separately
    ''' in gvMain_ShowingEditor.
    ''' </summary>
    Private Sub gvMain_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        Select Case e.Column.FieldName
            Case "FELD_XML", "FELD_WFP"
                ' A DBNull value also gives an empty string through ToString, so a missing value
                ' is flagged as well.
                If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                    ErrorCell(e, ErrorType.Critical, WfpLocCore.C_Loc.MeldungText("FE-GL-10"))
                End If
            Case "FIXTEXT"
                ' Greys FIXTEXT with the skin's disabled colours for any other row type, matching
                ' the editor lock in gvMain_ShowingEditor.
                If sender.GetRowCellValue(e.RowHandle, "FELD_XML").ToString <> "Fixtext" AndAlso sender.GetRowCellValue(e.RowHandle, "FELD_XML").ToString <> "Textbaustein" Then
                    With CType(e.Cell, GridCellInfo)
                        .Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                        .Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)
                    End With
                End If
        End Select
    End Sub

#End Region

    Private Sub uchHabArt_ValueChanged() Handles uchHabArt.ValueChanged
    End Sub

    Private Sub uchHabArt_ValueDataSource() Handles uchHabArt.ValueDataSource
        ' Lists only T_HABART entries with UNZULASSIG 0, ordered by LDNR.
        uchSQL(uchHabArt, "SELECT ID,LANG FROM T_HABART WHERE UNZULASSIG=0 ORDER BY LDNR")
    End Sub

#Region "Events delle colonne"
    Private Sub gvMain_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvMain.ShowingEditor
        If sender.FocusedColumn.FieldName = "FIXTEXT" Then
            ' Cancels the FIXTEXT editor unless the row is Fixtext or Textbaustein; every other
            ' column always opens.
            e.Cancel = Not (sender.GetFocusedRowCellValue("FELD_XML").ToString = "Fixtext" OrElse sender.GetFocusedRowCellValue("FELD_XML").ToString = "Textbaustein")
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub gvMain_HiddenEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvMain.HiddenEditor
    End Sub

    ''' <summary>
    ''' Clears FIXTEXT when the type moves away from Fixtext or Textbaustein, so no old text stays
    ''' in a cell that is now locked.
    ''' </summary>
    Private Sub GridColumn1_EditValueChanged(sender As Object, e As EventArgs)
        If CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString <> "Fixtext" AndAlso CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString <> "Textbaustein" Then
            gvMain.SetRowCellValue(
            gvMain.FocusedRowHandle,
            gvMain.Columns("FIXTEXT"), DBNull.Value)
        End If
    End Sub

    Private Sub riText_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles riText.KeyDown
        Select Case e.KeyCode
            Case Keys.ControlKey
                ' Only Textbaustein rows get the picker, and pressing the Ctrl key on its own
                ' opens it.
                If gvMain.GetFocusedRowCellValue("FELD_XML") = "Textbaustein" Then
                    Dim dt As DataTable = CType(GridColumn1.ColumnEdit, RepositoryItemLookUpEdit).DataSource
                    ' Skips the first three lookup rows: with 5 rows the array has 2 slots, and
                    ' rows 3 and 4 become IDs 0 and 1.
                    Dim sqlArray(dt.Rows.Count - 4) As String
                    For index = 3 To dt.Rows.Count - 1
                        ' Quotes are doubled for SQL, so a row with ID Name at index 3 gives
                        ' SELECT 0 ID,'Name' KURZ.
                        sqlArray(index - 3) = "SELECT " & index - 3 & " ID,'" & dt.Rows(index).Item("ID").ToString.Replace("'", "''") & "' KURZ"
                    Next
                    dt = Nothing
                    Dim sql As String = Join(sqlArray, " UNION ALL ")
                    Dim s As String = ""
                    ' GridHelp returns the chosen ID in s, and that ID is used directly as an
                    ' index into sqlArray.
                    If LanviVo.C_Position.GridHelp(Me, "Text", s, sql) Then
                        ' Removes the SELECT prefix and the KURZ suffix and undoes the quote
                        ' doubling, so the example above gives <<Name>>.
                        Dim insText As String = "<<" & sqlArray(CInt(s)).Replace("SELECT " & s & " ID,'", "").Replace("' KURZ", "").Replace("''", "'") & ">>"
                        With CType(sender, DevExpress.XtraEditors.TextEdit)
                            ' Drops the whole insertion if it would push the text past 300
                            ' characters, the same limit riText_KeyPress uses.
                            If Len(.EditValue & insText) <= 300 Then
                                .EditValue = .EditValue & insText
                                .SelectionStart = Len(.EditValue)
                            End If
                        End With
                    End If
                End If
        End Select
    End Sub

    Private Sub riText_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles riText.DoubleClick
        ' A double-click takes the same picker path as the Ctrl key.
        riText_KeyDown(sender, New KeyEventArgs(Keys.ControlKey))
    End Sub

    Private Sub riText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles riText.KeyPress
        If gvMain.GetFocusedRowCellValue("FELD_XML") = "Fixtext" Then
            With CType(sender, DevExpress.XtraEditors.TextEdit)
                ' For Fixtext, typed characters are swallowed once the text reaches 50 characters.
                If Len(.EditValue.ToString) >= 50 AndAlso Not Char.IsControl(e.KeyChar) Then
                    e.Handled = True
                End If
            End With
        ElseIf gvMain.GetFocusedRowCellValue("FELD_XML") = "Textbaustein" Then
            With CType(sender, DevExpress.XtraEditors.TextEdit)
                ' Textbaustein text is limited to 300 typed characters, while control characters
                ' such as Backspace still pass.
                If Len(.EditValue.ToString) >= 300 AndAlso Not Char.IsControl(e.KeyChar) Then
                    e.Handled = True
                End If
            End With
        End If
    End Sub
#End Region

End Class
