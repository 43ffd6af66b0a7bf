' Event handlers for the main grid and two lookup controls on the form. The handlers for drawing
' cells and opening editors both check whether FELD_XML is exactly "Fixtext": only then is FIXTEXT
' drawn as active and open for editing. The lookup controls get their lists from SQL queries
' through C_Comm.uchSQL.
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports System
Imports System.ComponentModel

Imports DevExpress.XtraEditors.DXErrorProvider


Imports ObraBex
Imports MidetorLocCore
Imports LanreTo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Columns

Partial Public Class F_Imp_Kopf_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Appends a row that sets only ID and KURZ, so the table must have both columns.
    ''' </summary>
    Private Sub addRow(ByRef pDtByRefdt As DataTable, pKurz As String, pId As String)

        Dim row As DataRow = pDtByRefdt.NewRow
        row("ID") = pId
        row("KURZ") = pKurz
        pDtByRefdt.Rows.Add(row)

    End Sub

    Private Sub gcMain_Click(sender As Object, e As EventArgs) Handles gcMain.Click

    End Sub

    Private Sub gvMain_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell

        Select Case e.Column.FieldName
            Case "FELD_XML", "FELD_MIDETOR"
                ' DBNull.ToString gives an empty string, so missing values are flagged with the
                ' error too.
                If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                    C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If
            Case "FIXTEXT"
                ' The cell is drawn in the skin's disabled colours, matching the rule in
                ' gvMain_ShowingEditor, so cells that look locked can't be edited.
                If sender.GetRowCellValue(e.RowHandle, "FELD_XML").ToString <> "Fixtext" Then
                    Dim lrInfo As GridCellInfo = DirectCast(e.Cell, GridCellInfo)
                    lrInfo.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                    lrInfo.Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)

                End If
            Case Else
                Exit Sub
        End Select

    End Sub

    Private Sub uchHabArt_ValueChanged() Handles uchHabArt.ValueChanged

    End Sub

    Private Sub uchHabArt_ValueDataSource() Handles uchHabArt.ValueDataSource
        ' Lists only admissible entries, sorted by LDNR.
        C_Comm.uchSQL(uchHabArt, "Select ID,LANG FROM T_HABART WHERE UNZULASSIG=0 ORDER BY LDNR")
    End Sub

    Private Sub gvMain_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvMain.ShowingEditor

        If sender.FocusedColumn.FieldName = "FIXTEXT" Then
            e.Cancel = sender.GetFocusedRowCellValue("FELD_XML").ToString <> "Fixtext"
        Else
            e.Cancel = False
        End If

    End Sub

    Private Sub GridColumn1_EditValueChanged(sender As Object, e As EventArgs)
        ' Clears FIXTEXT as soon as the chosen value is no longer "Fixtext", so FIXTEXT only keeps
        ' a value on Fixtext rows.
        If CType(sender, LookUpEdit).EditValue Is Nothing OrElse CType(sender, LookUpEdit).EditValue.ToString <> "Fixtext" Then
            Me.gvMain.SetRowCellValue(Me.gvMain.FocusedRowHandle, Me.gvMain.Columns("FIXTEXT"), DBNull.Value)
        End If
    End Sub

    Private Sub uchPreisEinh_ValueDataSource() Handles uchPreisEinh.ValueDataSource

        Dim lcSQL As String
        ' Single quotes in the caption are doubled for the SQL literal. For example, the caption
        ' a'b becomes a''b, and each entry ends with " (a'b)".
        lcSQL = "Select ID,ISNULL(LANG,KURZ)+ ' (" & Replace(uchPreisEinh.ValueCaption, "'", "''") & ")' AS LANG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR"

        C_Comm.uchSQL(uchPreisEinh, lcSQL)

    End Sub
End Class
