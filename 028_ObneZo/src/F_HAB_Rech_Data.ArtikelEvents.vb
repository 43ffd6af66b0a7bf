' Shows, for the article focused in gvArtikel, which address, quantity, unit, price, discount, VAT
' code and invoice number each row of gvDef_Artikel holds, taking the values from the per-header
' temp table #HWRD plus IdHabKopf. A change of article focus reloads every gvDef_Artikel row from
' that table. The drawing and editor handlers share one rule: with no article focused everything
' is greyed and locked, and the five value columns are locked on rows without an address.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTab.ViewInfo
Imports DorlaVex
Imports PelviRio
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Skins
Imports ObraBex

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variabeln"

#End Region

#Region "Form-Handles"

    Private Sub gvArtikel_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvArtikel.FocusedRowChanged
        Dim dt_Rech_Waren As DataTable
        Dim a_Rows() As DataRow

        ' The "0" prefix keeps the SQL valid: focused ID 17 gives "017", which is 17, and an empty
        ' cell value gives 0.
        dt_Rech_Waren = DorlaVex.C_Data.Table("SELECT #HWRD" & IdHabKopf & ".ID_T_KAT_ADRESS, ADR.ID AS ADR_ID, ADR.NUMMER AS ADR_NUMMER, ADR.KURZBEZEICHNUNG, #HWRD" & IdHabKopf & ".MENGE, #HWRD" & IdHabKopf & ".ID_T_ME, #HWRD" & IdHabKopf & ".PREIS_EINH, #HWRD" & IdHabKopf & ".RABATT, #HWRD" & IdHabKopf & ".ID_T_MWST,RECH_KOPF.NUMMER RECH_KOPFNUMMER  FROM #HWRD" & IdHabKopf & " LEFT JOIN ADR ON ADR.ID = #HWRD" & IdHabKopf & ".ID_ADR LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = #HWRD" & IdHabKopf & ".ID_RECH_WAREN LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF WHERE #HWRD" & IdHabKopf & ".ID_HAB_WAREN = 0" & gvArtikel.GetFocusedRowCellValue("ID"))
        For i = 0 To gvDef_Artikel.RowCount - 1
            ' Only the first matching temp row per ID_T_KAT_ADRESS is used; further matches are
            ' ignored.
            a_Rows = dt_Rech_Waren.Select("ID_T_KAT_ADRESS = " & gvDef_Artikel.GetRowCellValue(i, "ID_T_KAT_ADRESS"))
            Dim dr_Rech_Waren As DataRow
            If a_Rows.Count = 0 Then
                ' The new row is never added to the table and has every column DBNull, so the
                ' cells of an unmatched grid row are cleared rather than keeping the previous
                ' article's values.
                dr_Rech_Waren = dt_Rech_Waren.NewRow
            Else
                dr_Rech_Waren = a_Rows(0)
            End If

            gvDef_Artikel.SetRowCellValue(i, "ADR_ID", dr_Rech_Waren("ADR_ID"))
            gvDef_Artikel.SetRowCellValue(i, "ADR_NUMMER", dr_Rech_Waren("ADR_NUMMER"))
            gvDef_Artikel.SetRowCellValue(i, "KURZBEZEICHNUNG", dr_Rech_Waren("KURZBEZEICHNUNG"))
            gvDef_Artikel.SetRowCellValue(i, "MENGE", dr_Rech_Waren("MENGE"))
            gvDef_Artikel.SetRowCellValue(i, "ID_T_ME", dr_Rech_Waren("ID_T_ME"))
            gvDef_Artikel.SetRowCellValue(i, "PREIS_EINH", dr_Rech_Waren("PREIS_EINH"))
            gvDef_Artikel.SetRowCellValue(i, "RABATT", dr_Rech_Waren("RABATT"))
            ' The line total is derived here, for example MENGE 3 times PREIS_EINH 2.50 gives
            ' PREIS 7.50; if either value is missing, PREIS is cleared.
            If IsDBNull(dr_Rech_Waren("MENGE")) OrElse IsDBNull(dr_Rech_Waren("PREIS_EINH")) Then
                gvDef_Artikel.SetRowCellValue(i, "PREIS", DBNull.Value)
            Else
                gvDef_Artikel.SetRowCellValue(i, "PREIS", dr_Rech_Waren("MENGE") * dr_Rech_Waren("PREIS_EINH"))
            End If
            gvDef_Artikel.SetRowCellValue(i, "ID_T_MWST", dr_Rech_Waren("ID_T_MWST"))

            gvDef_Artikel.SetRowCellValue(i, "RECH_KOPFNUMMER", dr_Rech_Waren("RECH_KOPFNUMMER"))
        Next i
    End Sub

    Private Sub gvDef_Artikel_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvDef_Artikel.CustomDrawCell

        ' Negative handles belong to group and new-item rows, which keep their default look.
        If e.RowHandle >= 0 Then
            Dim vi As GridCellInfo = DirectCast(e.Cell, GridCellInfo)
            If gvArtikel.FocusedRowHandle < 0 Then
                vi.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
            Else
                Select Case e.Column.FieldName
                    Case "MENGE", "ID_T_ME", "PREIS_EINH", "RABATT", "ID_T_MWST"
                        ' A DBNull ADR_ID turns into an empty string, so a row with no address
                        ' shows these columns greyed.
                        If sender.GetRowCellValue(e.RowHandle, "ADR_ID").ToString = "" Then
                            vi.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                        End If

                End Select
            End If

        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as gvDef_Artikel_CustomDrawCell, so exactly the greyed cells refuse
    ''' editing; both column lists must be changed together.
    ''' </summary>
    Private Sub gvDef_Artikel_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvDef_Artikel.ShowingEditor
        If gvArtikel.FocusedRowHandle < 0 Then
            e.Cancel = True
        Else
            Select Case gvDef_Artikel.FocusedColumn.FieldName
                Case "MENGE", "ID_T_ME", "PREIS_EINH", "RABATT", "ID_T_MWST"
                    If gvDef_Artikel.GetFocusedRowCellValue("ADR_ID").ToString = "" Then
                        e.Cancel = True
                    End If
            End Select
        End If
    End Sub

#End Region

#Region "WFP"

#End Region

End Class
