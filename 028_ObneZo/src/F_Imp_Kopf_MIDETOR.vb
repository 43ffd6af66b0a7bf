Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo.C_Comm
Imports JalviVia.C_GridDX
Imports MidetorLocCore.C_Loc

Partial Public Class F_Imp_Kopf_MIDETOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchHabArt As ObraBex.ucHelp

    Private ReadOnly currentSkin As Skin 'Farbschema auslesen

    ''' <summary>
    ''' The table must have ID and KURZ columns.
    ''' </summary>
    Private Sub addRow(ByRef pDtByRef As DataTable, pKurz As String, pId As String)

        Dim dr As DataRow = pDtByRef.NewRow

        dr.Item("ID") = pId
        dr.Item("KURZ") = pKurz
        pDtByRef.Rows.Add(dr)

    End Sub

    Private Sub gcMain_Click(sender As Object, e As EventArgs) Handles gcMain.Click
    End Sub

    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell

        Select Case e.Column.FieldName

            Case "FELD_XML", "FELD_MIDETOR"  'Xml- bzw - Midetor Text noch nicht verlangt ->Fehlermeldung
                ' A DBNull cell gives "" from ToString, so empty and null cells are both flagged
                ' as missing text.
                If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                    ErrorCell(e, ErrorType.Critical, MeldungText("FE-GL-10")) 'Es fehlt der Text
                    Exit Sub
                End If
            Case "FIXTEXT"
                ' FIXTEXT is greyed out unless FELD_XML is "Fixtext". Editing is blocked under the
                ' same condition in gvMain_ShowingEditor, so the colouring matches what the user
                ' can change.
                If sender.GetRowCellValue(e.RowHandle, "FELD_XML").ToString <> "Fixtext" Then
                    With CType(e.Cell, GridCellInfo)
                        .Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                        .Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)
                    End With
                End If
        End Select


    End Sub

    Private Sub uchHabArt_ValueDataSource() Handles uchHabArt.ValueDataSource

        ' The lookup offers only allowed types (UNZULASSIG=0), ordered by LDNR.
        uchSQL(uchHabArt, "SELECT ID,LANG FROM T_HABART WHERE UNZULASSIG=0 ORDER BY LDNR")

    End Sub

    Private Sub gvMain_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvMain.ShowingEditor

        If sender.FocusedColumn.FieldName = "FIXTEXT" Then
            e.Cancel = Not (sender.GetFocusedRowCellValue("FELD_XML").ToString = "Fixtext")
        Else
            e.Cancel = False
        End If

    End Sub

    ''' <summary>
    ''' When the field type changes away from "Fixtext", or is cleared, the fixed text is reset to
    ''' DBNull so the row keeps no leftover text.
    ''' </summary>
    Private Sub GridColumn1_EditValueChanged(sender As Object, e As EventArgs)

        If CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue Is Nothing Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("FIXTEXT"), DBNull.Value)
        ElseIf CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString <> "Fixtext" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("FIXTEXT"), DBNull.Value)
        End If

    End Sub

End Class
