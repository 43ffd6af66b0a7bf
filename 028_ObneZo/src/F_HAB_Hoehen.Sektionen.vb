' Computes a height and volume calculation for a form with two height grids, front and back
' lengths split into parts A and B, and a per-row share table. Value-changed and editor-closed
' handlers each end in CheckSektionen, which calls Average for the summed volume. It then derives
' the reduced volume and cubature from that sum and spreads both over the gvStkl rows by share.
' GetSektionen turns a total length into a section length, which GetLang_V and GetLang_H use to
' split the total into parts A and B.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Imports CalbeTra
Imports ValvaLia

Partial Public Class F_HAB_Hoehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Averages the heights from both grids into ucnHohe_A, fills the A and B length and height
    ''' fields, writes the part volumes, and returns volume A plus B plus ucnVolC.
    ''' </summary>
    Private Function Average() As Double
        Dim I As Integer
        Dim CalcCnt As Integer = 0
        Dim CalcCnt2 As Integer = 0
        Dim ValSum As Double

        ' Empty or zero HEIGHT cells are skipped, so they add nothing to the sum or the count in
        ' either grid.
        For i = 0 To gvEdit.RowCount - 1
            If gvEdit.GetRowCellValue(gvEdit.GetRowHandle(i), "HEIGHT").ToString() = "" Then Continue For
            If gvEdit.GetRowCellValue(gvEdit.GetRowHandle(i), "HEIGHT") = 0 Then Continue For

            ValSum = ValSum + gvEdit.GetRowCellValue(gvEdit.GetRowHandle(i), "HEIGHT")
            CalcCnt = CalcCnt + 1
        Next
        For i = 0 To gvEdit2.RowCount - 1
            If gvEdit2.GetRowCellValue(gvEdit2.GetRowHandle(i), "HEIGHT").ToString = "" Then Continue For
            If gvEdit2.GetRowCellValue(gvEdit2.GetRowHandle(i), "HEIGHT") = 0 Then Continue For

            ValSum = ValSum + gvEdit2.GetRowCellValue(gvEdit2.GetRowHandle(i), "HEIGHT")
            CalcCnt2 = CalcCnt2 + 1
        Next

        ' The average is taken over both grids together, e.g. heights 2 and 3 in gvEdit and 4 in
        ' gvEdit2 give 9 / 3 = 3.00.
        If ValSum <> 0 AndAlso CalcCnt + CalcCnt2 <> 0 Then
            ucnHohe_A.Value = c_format.to_string(ValSum / (CalcCnt + CalcCnt2), "0.00")
        Else
            ucnHohe_A.Value = ""
        End If

        ' The back value is averaged in only when it is above zero. An empty front value then
        ' leaves the back value alone, e.g. back 24 with front empty gives 24.00.
        If ucnLang_A_h.Value <> "" AndAlso ucnLang_A_h.Value > 0 Then
            ucnLang_A.Value = c_format.to_string((CDbl(IIf(ucnLang_A_v.Value = "", ucnLang_A_h.Value, ucnLang_A_v.Value)) + ucnLang_A_h.Value) / 2, "0.00")
        Else
            ucnLang_A.Value = ucnLang_A_v.Value
        End If

        ' Unlike the length fields, an empty front height counts as 0 here, so back 2 with front
        ' empty gives (0 + 2) / 2 = 1.00.
        If ucnHoehe_B_h.Value <> "" AndAlso ucnHoehe_B_h.Value > 0 Then
            ucnHohe_B.Value = c_format.to_string((CDbl(IIf(ucnHoehe_B_v.Value = "", 0, ucnHoehe_B_v.Value)) + ucnHoehe_B_h.Value) / 2, "0.00")
        Else
            ucnHohe_B.Value = ucnHoehe_B_v.Value
        End If

        If ucnLang_B_h.Value <> "" AndAlso ucnLang_B_h.Value > 0 Then
            ucnLang_B.Value = c_format.to_string((CDbl(IIf(ucnLang_B_v.Value = "", ucnLang_B_h.Value, ucnLang_B_v.Value)) + ucnLang_B_h.Value) / 2, "0.00")
        Else
            ucnLang_B.Value = ucnLang_B_v.Value
        End If

        ' Volumes are computed only when either grid has at least one height.
        If CalcCnt + CalcCnt2 <> 0 Then
            ' Each part volume is height times length times ucnHolzL and stays empty if any of the
            ' three is empty.
            If (ucnHohe_A.Value = "") Or (ucnLang_A.Value = "") Or (ucnHolzL.Value = "") Then
                txtVolA.Text = ""
            Else
                txtVolA.Text = c_format.to_string(ucnHohe_A.Value * ucnLang_A.Value * ucnHolzL.Value, "0.00")
            End If

            If (ucnHohe_B.Value = "") Or (ucnLang_B.Value = "") Or (ucnHolzL.Value = "") Then
                txtVolB.Text = ""
            Else
                txtVolB.Text = c_format.to_string(ucnHohe_B.Value * ucnLang_B.Value * ucnHolzL.Value, "0.00")
            End If

            ' An empty volume field or an empty ucnVolC adds 0 to the returned sum.
            Average = CDbl(IIf(txtVolA.Text = "", 0, txtVolA.Text)) + CDbl(IIf(txtVolB.Text = "", 0, txtVolB.Text)) + IIf(ucnVolC.Value = "", 0, ucnVolC.Value)
        Else
            ' With no heights in either grid, both part volumes are cleared and 0 is returned, so
            ' CheckSektionen leaves txtRaum empty.
            txtVolA.Text = ""
            txtVolB.Text = ""
            Average = 0
        End If
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by both height grids. A cell left empty when its editor closes removes its row, and
    ''' the totals are recalculated afterwards.
    ''' </summary>
    Private Sub gvEdit_HiddenEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvEdit.HiddenEditor, gvEdit2.HiddenEditor
        Dim gv As GridView

        gv = sender
        ' While bolLoad is set, no rows are deleted or added and nothing is recalculated.
        If bolLoad = True Then Exit Sub

        If gv.FocusedValue.ToString = "" Then
            gv.DeleteSelectedRows()
            ' If deleting emptied the grid, a new row is added so that there is still a row to
            ' type into.
            If gv.RowCount = 0 Then
                gv.AddNewRow()
                gv.UpdateCurrentRow()
            End If
        End If

        Call CheckSektionen()
    End Sub

    ''' <summary>
    ''' Sets the front section length from the total front length, splits the total into A and B,
    ''' then recalculates. A zero, negative or empty length clears the section length.
    ''' </summary>
    Private Sub ucnLang_v_ValueChanged() Handles ucnLang_v.ValueChanged
        If (ucnLang_v.Value <> "") AndAlso (ucnLang_v.Value > 0) Then
            ucnSektLange_v.Value = GetSektionen(ucnLang_v.Value)
        Else
            ucnSektLange_v.Value = ""
        End If
        Call GetLang_V()
        Call CheckSektionen()
    End Sub

    ''' <summary>
    ''' Part A becomes the largest whole number of sections that fits in the total, and part B the
    ''' rest.
    ''' </summary>
    Private Sub GetLang_V()
        Dim Sektlng As Decimal

        If (ucnLang_v.Value <> "") AndAlso (ucnLang_v.Value > 0) AndAlso (ucnSektLange_v.Value <> "") Then
            Sektlng = ucnSektLange_v.Value
            ' An existing A value is only replaced after the user confirms, and only when A plus B
            ' no longer equals the total.
            If (ucnLang_A_v.Value = "") OrElse (ucnLang_A_v.Value = 0) Then
                ' E.g. total 27 gives section length 4, so A = 4 * Int(6.75) = 24.00 and B = 3.00.
                ucnLang_A_v.Value = c_format.to_string(Convert.ToDouble(Sektlng) * Int((ucnLang_v.Value / Convert.ToDouble(Sektlng))), "0.00")
                ucnLang_B_v.Value = c_format.to_string(ucnLang_v.Value - ucnLang_A_v.Value, "0.00")
            Else
                If (Decimal.Add(CDec(IIf(ucnLang_A_v.Value = "", 0, ucnLang_A_v.Value)), CDec(IIf(ucnLang_B_v.Value = "", 0, ucnLang_B_v.Value))) <> CDec(ucnLang_v.Value)) Then
                    If (MsgBox("Wollen sie die Aufteilung der Gesamtläge auf Teil A und B laut RVR vornehmen?$", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        ucnLang_A_v.Value = c_format.to_string(Convert.ToDouble(Sektlng) * Int(ucnLang_v.Value / Convert.ToDouble(Sektlng)), "0.00")
                        ucnLang_B_v.Value = c_format.to_string(ucnLang_v.Value - ucnLang_A_v.Value, "0.00")
                    End If
                End If
            End If
        Else
            ucnLang_A_v.Value = ""
            ucnLang_B_v.Value = ""
        End If
    End Sub

    Private Sub ucnLang_h_ValueChanged() Handles ucnLang_h.ValueChanged
        If (ucnLang_h.Value <> "") AndAlso (ucnLang_h.Value > 0) Then
            ucnSektLange_h.Value = GetSektionen(ucnLang_h.Value)
        Else
            ucnSektLange_h.Value = ""
        End If
        Call GetLang_H()
        Call CheckSektionen()
    End Sub

    ''' <summary>
    ''' Same split for the back length, but A and B are always overwritten without asking.
    ''' </summary>
    Private Sub GetLang_H()
        Dim sektLng As Decimal

        If (ucnLang_h.Value <> "") AndAlso (ucnLang_h.Value <> 0) AndAlso (ucnSektLange_h.Value <> "") Then
            sektLng = ucnSektLange_h.Value
            ucnLang_A_h.Value = c_format.to_string(Convert.ToDouble(sektLng) * Int((ucnLang_h.Value) / Convert.ToDouble(sektLng)), "0.00")
            ucnLang_B_h.Value = c_format.to_string(ucnLang_h.Value - ucnLang_A_h.Value, "0.00")
        Else

            ' The section length is cleared here as well, so the count in CheckSektionen falls
            ' back to empty.
            ucnSektLange_h.Value = ""
            ucnLang_A_h.Value = ""
            ucnLang_B_h.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' Updates the section counters, gets the total from Average, derives txtRaum and txtKub, and
    ''' then recomputes the ANTEIL, RM and KUBATUR columns of gvStkl.
    ''' </summary>
    Private Sub CheckSektionen()
        Dim CalcCnt As Integer = 0
        Dim ValSum As Double
        Dim i As Integer

        If (ucnLang_v.Value <> "") AndAlso (ucnLang_v.Value > 0) AndAlso (ucnSektLange_v.Value <> "") Then
            For i = 0 To gvEdit.RowCount - 1
                If gvEdit.GetRowCellValue(gvEdit.GetRowHandle(i), "HEIGHT").ToString() = "" Then Continue For
                If gvEdit.GetRowCellValue(gvEdit.GetRowHandle(i), "HEIGHT") = 0 Then Continue For
                CalcCnt = CalcCnt + 1
            Next
            ' Shows entered heights against expected sections, e.g. 5 heights with length 27 and
            ' section length 4 show "5 / 6".
            uctAnzahl_v.Value = CalcCnt & " / " & Int(ucnLang_v.Value / ucnSektLange_v.Value)
        Else
            uctAnzahl_v.Value = ""
        End If

        CalcCnt = 0
        If (ucnLang_h.Value <> "") AndAlso (ucnLang_h.Value > 0) AndAlso (ucnSektLange_h.Value <> "") Then
            For i = 0 To gvEdit2.RowCount - 1
                If gvEdit2.GetRowCellValue(gvEdit2.GetRowHandle(i), "HEIGHT").ToString() = "" Then Continue For
                If gvEdit2.GetRowCellValue(gvEdit2.GetRowHandle(i), "HEIGHT") = 0 Then Continue For
                CalcCnt = CalcCnt + 1
            Next
            uctAnzahl_h.Value = CalcCnt & " / " & Int(ucnLang_h.Value / ucnSektLange_h.Value)
        Else
            uctAnzahl_h.Value = ""
        End If

        ValSum = Average()
        If ValSum > 0 AndAlso ucnReduktionsfaktor.Value <> "" Then
            ' This works out to ValSum times the factor, e.g. 10 with factor 0.8 gives 10 - 10 *
            ' 20 / 100 = 8.00.
            txtRaum.Text = c_format.to_string(ValSum - (ValSum * (100 - ucnReduktionsfaktor.Value * 100)) / 100, "0.00")
        Else
            txtRaum.Text = ""
        End If

        If txtRaum.Text <> "" And ucnUFakt.Value <> "" Then
            txtKub.Text = c_format.to_string(CDbl(txtRaum.Text) * ucnUFakt.Value, "0.00")
        Else
            txtKub.Text = ""
        End If

        ' Shares are only worked out when the piece list has columns. A zero STK total leaves
        ' ANTEIL untouched.
        If gvStkl.Columns.Count <> 0 Then
            Dim IntMax As Integer = 0
            Dim intRowHandleMax As Integer = -1

            If gvStkl.Columns("STK").SummaryItem.SummaryValue <> 0 Then
                For i = 0 To gvStkl.RowCount - 1
                    If (gvStkl.GetRowCellValue(i, "STK").ToString()) = "" Then
                        gvStkl.SetRowCellValue(i, "ANTEIL", DBNull.Value)
                    Else
                        ' Each share is the row's STK over the STK column total, rounded to four
                        ' decimals.
                        gvStkl.SetRowCellValue(i, "ANTEIL", c_format.to_string((gvStkl.GetRowCellValue(i, "STK").ToString()) / gvStkl.Columns("STK").SummaryItem.SummaryValue, "0.0000"))

                        ' The strict comparison keeps the first row with the largest STK as the
                        ' row that takes the rounding correction.
                        If IntMax < (gvStkl.GetRowCellValue(i, "STK").ToString()) Then
                            IntMax = gvStkl.GetRowCellValue(i, "STK").ToString()
                            intRowHandleMax = i
                        End If
                    End If
                Next
            End If
            ' The rounding gap is added to the largest row, e.g. STK 1, 1, 1 gives 0.3333 each,
            ' and the first row becomes 1 - 0.9999 + 0.3333 = 0.3334.
            If gvStkl.Columns("ANTEIL").SummaryItem.SummaryValue <> 1 AndAlso gvStkl.Columns("STK").SummaryItem.SummaryValue <> 0 Then
                gvStkl.SetRowCellValue(intRowHandleMax, "ANTEIL", c_format.to_string(1 - gvStkl.Columns("ANTEIL").SummaryItem.SummaryValue + gvStkl.GetRowCellValue(intRowHandleMax, "STK").ToString() / gvStkl.Columns("STK").SummaryItem.SummaryValue, "0.0000"))
            End If
            Call gvStkl.RefreshData()
            ' RM and KUBATUR are only filled when the shares add up to exactly 1. Otherwise both
            ' columns are cleared in every row.
            If gvStkl.Columns("ANTEIL").SummaryItem.SummaryValue = 1 Then
                For i = 0 To gvStkl.RowCount - 1
                    If (gvStkl.GetRowCellValue(i, "ANTEIL").ToString) = "" Then
                        gvStkl.SetRowCellValue(i, "RM", DBNull.Value)
                        gvStkl.SetRowCellValue(i, "KUBATUR", DBNull.Value)
                    Else
                        If txtRaum.Text = "" Then
                            gvStkl.SetRowCellValue(i, "RM", DBNull.Value)
                        Else
                            ' RM is txtRaum times the row's share, rounded to two decimals. A row
                            ' with no share gets no RM or KUBATUR.
                            gvStkl.SetRowCellValue(i, "RM", CDbl(c_format.to_string(CDbl(txtRaum.Text) * gvStkl.GetRowCellValue(i, "ANTEIL"), "0.00")))
                        End If
                        If txtKub.Text = "" Then
                            gvStkl.SetRowCellValue(i, "KUBATUR", DBNull.Value)
                        Else
                            gvStkl.SetRowCellValue(i, "KUBATUR", CDbl(c_format.to_string(CDbl(txtKub.Text) * gvStkl.GetRowCellValue(i, "ANTEIL"), "0.00")))
                        End If
                    End If
                Next
            Else
                For i = 0 To gvStkl.RowCount - 1
                    gvStkl.SetRowCellValue(i, "RM", DBNull.Value)
                    gvStkl.SetRowCellValue(i, "KUBATUR", DBNull.Value)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a length to a section length in bands: up to 10 gives 1, up to 20 gives 2, up to 40
    ''' gives 4, up to 60 gives 6, up to 80 gives 8, and above 80 gives 10. Zero or negative gives
    ''' 0.
    ''' </summary>
    Private Function GetSektionen(ByVal PolLaenge As Double) As Integer
        If PolLaenge <= 0 Then
            GetSektionen = 0
        ElseIf PolLaenge <= 10 Then
            GetSektionen = 1
        ElseIf PolLaenge <= 20 Then
            GetSektionen = 2
        ElseIf PolLaenge <= 40 Then
            GetSektionen = 4
        ElseIf PolLaenge <= 60 Then
            GetSektionen = 6
        ElseIf PolLaenge <= 80 Then
            GetSektionen = 8
        ElseIf PolLaenge > 80 Then
            GetSektionen = 10
        Else
            ' Reached only when the length is not a number, because every other value fits one of
            ' the bands above.
            GetSektionen = 0
        End If
    End Function


    ''' <summary>
    ''' Handles both the back and the front A length, so a change to either recalculates everything.
    ''' </summary>
    Private Sub ucnLang_A_v_ValueChanged() Handles ucnLang_A_h.ValueChanged, ucnLang_A_v.ValueChanged
        Call CheckSektionen()
    End Sub

    Private Sub ucnLang_B_v_ValueChanged() Handles ucnLang_B_v.ValueChanged
        Call CheckSektionen()
    End Sub

    Private Sub ucnHoehe_B_v_ValueChanged() Handles ucnHoehe_B_v.ValueChanged
        Call CheckSektionen()
    End Sub

    Private Sub ucnLang_B_h_ValueChanged() Handles ucnLang_B_h.ValueChanged
        Call CheckSektionen()
    End Sub

    Private Sub ucnHoehe_B_h_ValueChanged() Handles ucnHoehe_B_h.ValueChanged
        Call CheckSektionen()
    End Sub

    Private Sub ucnVolC_ValueChanged() Handles ucnVolC.ValueChanged
        Call CheckSektionen()
    End Sub

    ''' <summary>
    ''' Focuses the close button for a read-only form and the edit button otherwise.
    ''' </summary>
    Private Sub F_HAB_Hoehen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If bolReadOnly = True Then
            Call C_Focus.SetFocus(Me, Me.bbiClose)
        Else
            Call C_Focus.SetFocus(Me, Me.bbiBearbeiten)
        End If
    End Sub
End Class
