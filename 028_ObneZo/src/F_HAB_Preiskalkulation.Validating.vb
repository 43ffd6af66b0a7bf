' Recalculates the price columns of the focused row in the banded grid abgvEdit when a unit price
' or a unit of measure is edited, and feeds custom column summaries. Each cost column group
' carries a numeric suffix equal to an ID in dtKa. Both validating handlers take that suffix from
' the focused column's field name and write the suffixed MENGE, ALLPREI2, ALLPREIS and ABSCH_PREIS
' cells. They then call SumDB1, which reads those cells to rebuild the row totals, so it must run
' last. Sum1 is a form-level accumulator shared across the phases of the summary event.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra

Partial Public Class F_HAB_Preiskalkulation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Preiskalkulation"
    Private Sub Validating_PreisEinh(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' Mid from position 11 skips the first ten characters of the field name, so a column named
        ' like "PREIS_EINH7" yields 7.
        Dim nr As Integer = CInt(Mid(abgvEdit.FocusedColumn.FieldName, 11))
        ' Indexing (0) requires a dtKa row with this ID. An excluded column, an emptied editor or
        ' a missing quantity clears all four derived cells.
        If CBool(dtKa.Select("ID = " & nr)(0)("IST_KALK_AUSSCHLIESSEN")) OrElse _
                IsNothing(sender.editvalue) OrElse _
                IsDBNull(abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "MENGE" & nr)) Then
            abgvEdit.SetFocusedRowCellValue("ABSCH_PRE_EIN" & nr, DBNull.Value)
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREI2" & nr, DBNull.Value)
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREIS" & nr, DBNull.Value)
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ABSCH_PREIS" & nr, DBNull.Value)
        Else
            abgvEdit.SetFocusedRowCellValue("ABSCH_PRE_EIN" & nr, sender.editvalue)
            ' The product goes through the "0.00" format and back to Decimal, which keeps it to
            ' two decimals. For example, 2.5 × 12.345 = 30.8625 becomes 30.86.
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREI2" & nr,
                               CDec(c_format.to_string(sender.editvalue * abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "MENGE" & nr), "0.00")))
            Dim kurs = 1D
            ' KURS falls back to 1 when it is empty or zero, so the division never divides by
            ' zero. For example, price 10, quantity 5 and KURS 2 give 25.00 for both ALLPREIS and
            ' ABSCH_PREIS.
            If abgvEdit.GetFocusedRowCellValue("KURS" & nr).ToString <> "" AndAlso abgvEdit.GetFocusedRowCellValue("KURS" & nr) <> 0 Then kurs = CDec(abgvEdit.GetFocusedRowCellValue("KURS" & nr))

            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREIS" & nr,
                                 CDec(c_format.to_string(sender.editvalue * abgvEdit.GetFocusedRowCellValue("MENGE" & nr) / kurs, "0.00")))
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ABSCH_PREIS" & nr, CDec(c_format.to_string(sender.editvalue * abgvEdit.GetFocusedRowCellValue("MENGE" & nr) / kurs, "0.00")))
        End If

        SumDB1(abgvEdit.FocusedRowHandle)
    End Sub

    Private Sub abgvEdit_CustomSummaryCalculate(sender As Object, e As DevExpress.Data.CustomSummaryEventArgs) Handles abgvEdit.CustomSummaryCalculate
        ' Cells are read through gcEdit's main view cast to BandedGridView.
        Dim gridView As BandedGridView = CType(gcEdit.MainView, BandedGridView)

        'Spalten-Summen-Summe
        Select Case e.SummaryProcess
            Case DevExpress.Data.CustomSummaryProcess.Start
                ' Reset at the start of every summary, because Sum1 outlives each pass.
                Sum1 = 0
            Case DevExpress.Data.CustomSummaryProcess.Calculate
                ' DBNull cells are skipped rather than counted as zero.
                If Not IsDBNull(gridView.GetRowCellValue(e.RowHandle, e.Item.FieldName)) Then Sum1 += gridView.GetRowCellValue(e.RowHandle, e.Item.FieldName)
            Case DevExpress.Data.CustomSummaryProcess.Finalize
                ' An item with an empty Tag keeps the sign, and any other Tag negates it. For
                ' example, cells 10, null and 5 with Tag "x" give -15.
                e.TotalValue = IIf(e.Item.Tag = "", 1, -1) * Sum1
        End Select
    End Sub


    ''' <summary>
    ''' db0 and db1 are strings in which "" means nothing was found yet, so a row whose price cells
    ''' are all empty gets DBNull instead of 0.
    ''' </summary>
    Private Sub SumDB1(rowHandle As Integer)
        Dim db0 = ""
        Dim db1 = ""
        For i As Integer = 0 To dtKa.Rows.Count - 1
            Dim Wert = abgvEdit.GetRowCellValue(rowHandle, "ALLPREIS" & dtKa(i)("ID")).ToString
            ' Columns flagged IST_AUSGANGSRECHNUNG add and all others subtract. For example, 100
            ' on a flagged column and 40 on an unflagged one give 60.
            If Wert <> "" Then db0 = CDec(IIf(db0 = "", 0, db0)) + IIf(CBool(dtKa(i)("IST_AUSGANGSRECHNUNG")), 1, -1) * CDec(Wert)
            Wert = abgvEdit.GetRowCellValue(rowHandle, "ABSCH_PREIS" & dtKa(i)("ID")).ToString
            If Wert <> "" Then db1 = CDec(IIf(db1 = "", 0, db1)) + IIf(CBool(dtKa(i)("IST_AUSGANGSRECHNUNG")), 1, -1) * CDec(Wert)
        Next

        If db0 = "" Then
            abgvEdit.SetRowCellValue(rowHandle, "DB0", DBNull.Value)
        Else
            abgvEdit.SetRowCellValue(rowHandle, "DB0", CDec(db0))
        End If

        If db1 = "" Then
            abgvEdit.SetRowCellValue(rowHandle, "DB1", DBNull.Value)
        Else
            abgvEdit.SetRowCellValue(rowHandle, "DB1", CDec(db1))
        End If

        ' The per-KUBATUR ratio is written only when both the total and KUBATUR are present and
        ' KUBATUR is nonzero. For example, 60 / 12 gives 5. Otherwise the cell is cleared.
        If db0 <> "" AndAlso abgvEdit.GetRowCellValue(rowHandle, "KUBATUR").ToString <> "" AndAlso abgvEdit.GetRowCellValue(rowHandle, "KUBATUR") <> 0 Then
            abgvEdit.SetRowCellValue(rowHandle, "DBFM0", db0 / abgvEdit.GetRowCellValue(rowHandle, "KUBATUR"))
        Else
            abgvEdit.SetRowCellValue(rowHandle, "DBFM0", DBNull.Value)
        End If

        If db1 <> "" AndAlso abgvEdit.GetRowCellValue(rowHandle, "KUBATUR").ToString <> "" AndAlso abgvEdit.GetRowCellValue(rowHandle, "KUBATUR") <> 0 Then
            abgvEdit.SetRowCellValue(rowHandle, "DBFM1", db1 / abgvEdit.GetRowCellValue(rowHandle, "KUBATUR"))
        Else
            abgvEdit.SetRowCellValue(rowHandle, "DBFM1", DBNull.Value)
        End If
    End Sub

    Private Sub Validating_Einh(ByVal sender As Object, ByVal e As EventArgs)
        Dim txt = ""
        ' Non-digit characters are stripped so that only numbers reach the SQL text. IDS loses its
        ' first character and keeps only digits, commas and spaces.
        Dim idMe = Regex.Replace(CStr(sender.Editvalue & ""), "[^0-9]", "")
        Dim ids = Regex.Replace(Mid(abgvEdit.GetFocusedRowCellValue("IDS").ToString, 2), "[^0-9, ]", "")
        ' For the HAB rows listed in ids, the query sums the quantity column chosen by the unit's
        ' flag, and it uses MENGE when the row's own unit is the chosen one. The "0" prefixes keep
        ' the SQL well formed when idMe or ids is empty.
        Dim dt = DorlaVex.C_Data.Table("SELECT SUM(CASE WHEN T_ME.FM = 1 THEN HAB.KUBATUR " &
                          "WHEN T_ME.RM=1 THEN HAB.MENGE_RM " &
                          "WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO " &
                          "WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM " &
                          "WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH  " &
                          "WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP " &
                          "WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO " &
                          "WHEN HAB.ID_T_ME = 0" & idMe &
                          " THEN HAB.MENGE ELSE NULL END)" &
                          " FROM T_ME" &
                          " INNER JOIN HAB ON HAB.ID IN (0" &
                          ids & ")" &
                          " WHERE T_ME.ID = 0" & idMe)
        If dt.Rows.Count > 0 Then
            ' The summed quantity is formatted to two decimals; an empty result clears the row's
            ' cells below.
            txt = c_format.to_string(dt.Rows(0)(0), "0.00")
        End If
        dt = Nothing

        ' Here the suffix starts after the first seven characters of the focused field name.
        Dim nr As Integer = CInt(Mid(abgvEdit.FocusedColumn.FieldName, 8))

        If txt = "" Then
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "MENGE" & nr, DBNull.Value)
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREI2" & nr, DBNull.Value)
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREIS" & nr, DBNull.Value)
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ABSCH_PREIS" & nr, DBNull.Value)
        Else
            ' The quantity is stored even for excluded columns, but their price cells are cleared.
            Dim bAusschliessen = CBool(dtKa.Select("ID = " & nr)(0)("IST_KALK_AUSSCHLIESSEN"))
            abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "MENGE" & nr, CDec(txt))
            If bAusschliessen OrElse IsDBNull(abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "PREIS_EINH" & nr)) Then
                abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREI2" & nr, DBNull.Value)
                abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREIS" & nr, DBNull.Value)
                abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ABSCH_PREIS" & nr, DBNull.Value)
            Else
                ' The same arithmetic as in Validating_PreisEinh, with the stored PREIS_EINH
                ' multiplied by the new quantity.
                abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREI2" & nr,
                                       CDec(c_format.to_string(abgvEdit.GetRowCellValue(abgvEdit.FocusedRowHandle, "PREIS_EINH" & nr) * CDec(txt), "0.00")))
                Dim kurs = 1D
                If abgvEdit.GetFocusedRowCellValue("KURS" & nr).ToString <> "" AndAlso abgvEdit.GetFocusedRowCellValue("KURS" & nr) <> 0 Then kurs = CDec(abgvEdit.GetFocusedRowCellValue("KURS" & nr))
                abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ALLPREIS" & nr,
                                       CDec(c_format.to_string(abgvEdit.GetFocusedRowCellValue("PREIS_EINH" & nr) * CDec(txt) / kurs, "0.00")))
                abgvEdit.SetRowCellValue(abgvEdit.FocusedRowHandle, "ABSCH_PREIS" & nr,
                                       CDec(c_format.to_string(abgvEdit.GetFocusedRowCellValue("PREIS_EINH" & nr) * CDec(txt) / kurs, "0.00")))
            End If
        End If

        ' The row totals are refreshed after the quantity and price cells have been written.
        SumDB1(abgvEdit.FocusedRowHandle)
    End Sub

#End Region
End Class
