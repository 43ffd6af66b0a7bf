' Loads a contract's delivery interval and its planned (SOLL) and actual (IST) quantities into the
' plan grid, then rolls them up into totals. GetData reads the period code from the contract
' header and sets the interval selector. It then blanks every SOLL_COL/IST_COL cell and writes
' each stored quantity into the band whose caption matches text built from interval, year and
' month. SumMsfg then totals the rows and fills gvMenge. When the interval changes, the handler
' may ask for confirmation, then reruns GetTimeZone and SumMsfg. oldLieferintervall carries the
' last accepted interval between calls.
Imports DorlaVex
Imports CalbeTra
Imports LanviVo

Partial Public Class ucVertragLiefer_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub GetData()


        Dim ID_VT_Mengen As Long
        Dim strKey As String
        ' Rows(0) below expects the header query to return a row, and throws if it returns none.
        Dim tbfLieferintervall As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.PERIOD FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
        Dim strMonatJahr As String

        uchLieferintervall.Value = tbfLieferintervall.Rows(0).Item("PERIOD").ToString

        ' Period codes "1" to "6" each set ValueLong from ColString. Any other code, including an
        ' empty PERIOD, clears Value.
        Select Case uchLieferintervall.Value
            Case "1"
                uchLieferintervall.ValueLong = ColString("888") 'Täglich
            Case "2"
                uchLieferintervall.ValueLong = ColString("889") 'Wöchentlich
            Case "3"
                uchLieferintervall.ValueLong = ColString("890") 'Monatlich
            Case "4"
                uchLieferintervall.ValueLong = ColString("891") 'Halbjährlich
            Case "5"
                uchLieferintervall.ValueLong = ColString("892") 'Jährlich
            Case "6"
                uchLieferintervall.ValueLong = ColString("2168") 'Einzelabruf
            Case Else
                uchLieferintervall.Value = ""
        End Select
        ' ValueID takes the raw period code, which is used below to build the band captions.
        uchLieferintervall.ValueID = uchLieferintervall.Value
        tbfLieferintervall = Nothing
        ' Remembered so the change handler can tell a real change from a reload, and can restore
        ' it when the user refuses.
        oldLieferintervall = uchLieferintervall.Value

        GetTimeZone(uchLieferintervall.Value)

        'Suche Vertragsmengen Liste
        ID_VT_Mengen = 0
        strKey = ""


        'erst alle Spalten mit "dbNull" füllen
        For intLoop As Integer = 0 To bgvPlan.DataRowCount - 1
            For i As Integer = 0 To bgvPlan.Columns.Count - 1
                ' Only SOLL_COL and IST_COL cells are blanked, so quantities from an earlier load
                ' or interval don't remain in bands that get no new record.
                If bgvPlan.Columns.Item(i).Name.StartsWith("SOLL_COL") Then
                    bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(intLoop), bgvPlan.Columns.Item(i), DBNull.Value)
                ElseIf bgvPlan.Columns.Item(i).Name.StartsWith("IST_COL") Then
                    bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(intLoop), bgvPlan.Columns.Item(i), DBNull.Value)
                End If
            Next i
        Next intLoop

        ' Returns one row per stored plan quantity of this contract. ID_ACL together with
        ' ID_VERTRAG_MENGEN identifies the grid row it belongs to.
        Dim tbfMonatsMengen As DataTable = C_Data.Table("SELECT VERTRAG_PLAN.ID_VERTRAG_MENGEN,VERTRAG_PLAN_MENGE.ID_ACL,VERTRAG_PLAN_MENGE.JAHR,VERTRAG_PLAN_MENGE.MONAT,VERTRAG_PLAN_MENGE.MENGE_SOLL, VERTRAG_PLAN_MENGE.MENGE_IST " _
                                                            & "FROM VERTRAG_MENGEN " _
                                                            & "INNER JOIN VERTRAG_PLAN ON VERTRAG_PLAN.ID_VERTRAG_MENGEN = VERTRAG_MENGEN.ID " _
                                                            & "INNER JOIN VERTRAG_PLAN_MENGE  ON VERTRAG_PLAN_MENGE.ID_VERTRAG_PLAN = VERTRAG_PLAN.ID " _
                                                            & "WHERE VERTRAG_MENGEN.ID_VERTRAG = " & IdVertragKopf)
        For intLoop As Integer = 0 To tbfMonatsMengen.Rows.Count - 1
            ID_VT_Mengen = tbfMonatsMengen.Rows(intLoop)("ID_ACL")
            ' Builds the band caption to look for. The interval code gets a leading "0" (interval
            ' "3" is passed as "03"), and a null year or month is passed as 0.
            strMonatJahr = c_vertrag.Conv_Monat_Jahr_To_Txt(("0" & uchLieferintervall.ValueID), IIf(IsDBNull(tbfMonatsMengen.Rows(intLoop)("JAHR")), 0, tbfMonatsMengen.Rows(intLoop)("JAHR")), IIf(IsDBNull(tbfMonatsMengen.Rows(intLoop)("MONAT")), 0, tbfMonatsMengen.Rows(intLoop)("MONAT")))
            For j As Integer = 0 To bgvPlan.DataRowCount - 1
                ' Rows with an empty ID_VERTRAG_MENGEN are the summary rows that SumMsfg fills, so
                ' they never take stored quantities directly.
                If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "ID_VERTRAG_MENGEN").ToString <> "" Then
                    ' A grid row receives the record only when both its ID equals ID_ACL and its
                    ' ID_VERTRAG_MENGEN equals the record's.
                    If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "ID") = ID_VT_Mengen AndAlso bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "ID_VERTRAG_MENGEN") = tbfMonatsMengen.Rows(intLoop)("ID_VERTRAG_MENGEN") Then
                        For n As Integer = 0 To bgvPlan.Bands.Count - 1
                            ' Only a band whose caption equals the built text is written. A record
                            ' whose year and month match no band is left out of the grid.
                            If bgvPlan.Bands(n).Caption = strMonatJahr Then
                                For i As Integer = 0 To bgvPlan.Bands(n).Columns.Count - 1
                                    If bgvPlan.Bands(n).Columns(i).Name.StartsWith("SOLL_COL") Then
                                        bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(j), bgvPlan.Bands(n).Columns(i).FieldName, c_format.to_string(tbfMonatsMengen.Rows(intLoop)("MENGE_SOLL"), "0"))
                                    ElseIf bgvPlan.Bands(n).Columns(i).Name.StartsWith("IST_COL") Then
                                        bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(j), bgvPlan.Bands(n).Columns(i).FieldName, c_format.to_string(tbfMonatsMengen.Rows(intLoop)("MENGE_IST"), "0"))
                                    End If
                                Next i
                            End If
                        Next n
                    End If
                End If
            Next j
        Next intLoop
        tbfMonatsMengen = Nothing

        ' Totals are recomputed only after all cells are filled, because SumMsfg reads the grid
        ' cells, not the table.
        SumMsfg()
        bgvPlan.UpdateCurrentRow()

    End Sub

    ''' <summary>
    ''' Runs in three passes that depend on each other's results: row totals of detail rows, then
    ''' summary rows built from those, then per-quantity totals in gvMenge.
    ''' </summary>
    Private Sub SumMsfg()

        'SOLL Spalten summieren
        Dim strSumSoll As String = ""
        Dim strSumIst As String = ""

        For i As Integer = 0 To bgvPlan.DataRowCount - 1
            strSumSoll = ""
            strSumIst = ""
            ' Detail rows only. A summary row's own sums come from the second pass.
            If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(i), "ID_VERTRAG_MENGEN").ToString <> "" Then
                For j As Integer = 0 To bgvPlan.Columns.Count - 1
                    If bgvPlan.Columns.Item(j).Name.StartsWith("SOLL_COL") Then
                        ' IsNumeric skips empty and DBNull cells. If no cell is numeric, the sum
                        ' stays "" and DBNull is written, so a row with no values shows blank
                        ' rather than 0. Cells 5, empty and 7 give "12".
                        If IsNumeric(bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(i), (bgvPlan.Columns.Item(j)))) Then
                            strSumSoll = c_format.to_string(CType(IIf(strSumSoll = "", "0", strSumSoll), Double) + CType(bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(i), bgvPlan.Columns.Item(j).FieldName), Double), "0")
                        End If
                    ElseIf bgvPlan.Columns.Item(j).Name.StartsWith("IST_COL") Then
                        If IsNumeric(bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(i), (bgvPlan.Columns.Item(j)))) Then
                            strSumIst = c_format.to_string(CType(IIf(strSumIst = "", "0", strSumIst), Double) + CType(bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(i), bgvPlan.Columns.Item(j).FieldName), Double), "0")
                        End If
                    End If
                Next j
                bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(i), "SOLL_SUMME", IIf(strSumSoll = "", DBNull.Value, strSumSoll))
                bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(i), "IST_SUMME", IIf(strSumIst = "", DBNull.Value, strSumIst))
            End If
        Next i

        For i As Integer = 0 To bgvPlan.DataRowCount - 1
            ' Each summary row is rebuilt from the detail rows that share its ID.
            If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(i), "ID_VERTRAG_MENGEN").ToString = "" Then
                Dim arlKeys As New ArrayList
                For j As Integer = 0 To bgvPlan.DataRowCount - 1
                    ' Collects the handles of detail rows with the same ID. The summary row itself
                    ' is excluded because its ID_VERTRAG_MENGEN is empty.
                    If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(i), "ID") = bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "ID") AndAlso bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "ID_VERTRAG_MENGEN").ToString <> "" Then
                        arlKeys.Add(bgvPlan.GetRowHandle(j))
                    End If
                Next j
                For j As Integer = 0 To bgvPlan.Columns.Count - 1
                    ' The SOLL_SUMME and IST_SUMME columns are included, so a summary row's totals
                    ' come from the detail rows' totals of the first pass. strSumSoll is reused
                    ' here for every column, SOLL and IST alike.
                    If bgvPlan.Columns.Item(j).Name.StartsWith("SOLL_COL") OrElse bgvPlan.Columns.Item(j).Name.StartsWith("IST_COL") OrElse bgvPlan.Columns.Item(j).FieldName = "SOLL_SUMME" OrElse bgvPlan.Columns.Item(j).FieldName = "IST_SUMME" Then
                        strSumSoll = ""
                        For k As Integer = 0 To arlKeys.Count - 1
                            If IsNumeric(bgvPlan.GetRowCellValue(CInt(arlKeys(k)), (bgvPlan.Columns.Item(j)))) Then
                                strSumSoll = c_format.to_string(CType(IIf(strSumSoll = "", "0", strSumSoll), Decimal) + CType(bgvPlan.GetRowCellValue(CInt(arlKeys(k)), bgvPlan.Columns.Item(j).FieldName), Decimal), "0")
                            End If
                        Next k
                        bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(i), bgvPlan.Columns.Item(j).FieldName, IIf(strSumSoll = "", DBNull.Value, strSumSoll))
                    End If
                Next j


            End If
        Next i

        'Menge SOll und Ist in Gridview Belegen
        For i As Integer = 0 To gvMenge.DataRowCount - 1
            strSumSoll = ""
            strSumIst = ""
            For j As Integer = 0 To bgvPlan.DataRowCount - 1
                ' Detail rows are matched to a gvMenge row by ID_VERTRAG_MENGEN against its ID.
                ' Summary rows never match, because their ID_VERTRAG_MENGEN is empty.
                If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "ID_VERTRAG_MENGEN").ToString = gvMenge.GetRowCellValue(gvMenge.GetRowHandle(i), "ID").ToString Then
                    If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "SOLL_SUMME").ToString <> "" Then
                        strSumSoll = c_format.to_string(CType(IIf(strSumSoll = "", "0", strSumSoll), Decimal) + CType(bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "SOLL_SUMME"), Decimal), "0")
                    End If
                    If bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "IST_SUMME").ToString <> "" Then
                        strSumIst = c_format.to_string(CType(IIf(strSumIst = "", "0", strSumIst), Decimal) + CType(bgvPlan.GetRowCellValue(bgvPlan.GetRowHandle(j), "IST_SUMME"), Decimal), "0")
                    End If
                End If
            Next j
            gvMenge.SetRowCellValue(gvMenge.GetRowHandle(i), "MENGE_SOLL", IIf(strSumSoll = "", DBNull.Value, strSumSoll))
            gvMenge.SetRowCellValue(gvMenge.GetRowHandle(i), "MENGE_IST", IIf(strSumIst = "", DBNull.Value, strSumIst))
            ' DIFF is SOLL minus IST, treating a missing side as 0. It is DBNull only when both
            ' are missing. SOLL 100 with no IST gives 100, and SOLL 80 with IST 95 gives -15.
            gvMenge.SetRowCellValue(gvMenge.GetRowHandle(i), "DIFF", If(strSumIst <> "" OrElse strSumSoll <> "", c_format.to_string(CType(IIf(strSumSoll = "", "0", strSumSoll), Decimal) - CType(IIf(strSumIst = "", "0", strSumIst), Decimal), "0"), DBNull.Value))

        Next i
    End Sub


    ''' <summary>
    ''' Also reached when GetData assigns the interval, so both paths recompute the totals.
    ''' </summary>
    Private Sub uchLieferintervall1_ValueChanged() Handles uchLieferintervall.ValueChanged

        ' Confirmation is asked only when Status is 0 and bbiSpeichern is enabled. Otherwise any
        ' change is accepted without asking.
        If Status = 0 And bbiSpeichern.Enabled Then
            ' An empty oldLieferintervall means no interval was accepted yet, so there is nothing
            ' to confirm against.
            If oldLieferintervall <> "" AndAlso oldLieferintervall <> uchLieferintervall.Value Then
                ' Answering No to message FE-VT-03 puts back the previous interval before the
                ' recompute below.
                If C_MssgBox.Meldung("FE-VT-03", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                    uchLieferintervall.Value = oldLieferintervall
                End If
            End If
        End If
        GetTimeZone(uchLieferintervall.ValueID)
        SumMsfg()
        ' Records the value now in effect, whether the new one or the restored one, as the basis
        ' for the next comparison.
        oldLieferintervall = uchLieferintervall.Value
    End Sub

End Class
