' Keeps the plan form's harmonisation tables and contract grids in step after edits. Rows of
' HARM_PERCENT and HARM are matched by ID_TSM_HAG_FORD: percentage columns are totalled into
' VALUE_SUM, and percentages become amounts in the matching HARM rows, each followed by a grid
' refresh. Ticking a contract row copies the choice into BM rows that share its ROW_KEY, and
' expanded detail grids get their BM handlers attached when they register. The delivery week
' bounds are derived from the ribbon interval value.
Imports MidetorAI.AI_Provider
Imports CalbeTra.c_format
Imports LanviVo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors

Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Actualize data"
    ''' <summary>
    ''' Recomputes VALUE_SUM for the HARM_PERCENT rows of one ID by adding every COL_VALUE_ column,
    ''' with DBNull counting as 0; for example 30, DBNull and 20 give 50.
    ''' </summary>
    Private Sub Actualize_HarmPrecent(ByVal pIdHag As Integer)
        If dsSource.Tables("HARM_PERCENT") IsNot Nothing Then
            Dim dtHarmPercent As DataTable = dsSource.Tables("HARM_PERCENT")
            Dim lstDataRows = (From r As DataRow In dtHarmPercent.AsEnumerable()
                               Where r.Field(Of Integer)("ID_TSM_HAG_FORD") = pIdHag
                               Select r).ToList

            If lstDataRows.Count <> 0 Then
                ' Scan of all rows of the current HARM_PERCENT table
                For i As Integer = 0 To lstDataRows.Count - 1
                    Dim dVal As Decimal = 0

                    ' Loop through all value columns and sum them up
                    For iCol As Integer = 0 To dtHarmPercent.Columns.Count - 1
                        If dtHarmPercent.Columns(iCol).ColumnName.StartsWith("COL_VALUE_") Then
                            dVal += If(IsDBNull(lstDataRows(i)(dtHarmPercent.Columns(iCol).ColumnName)), 0, lstDataRows(i)(dtHarmPercent.Columns(iCol).ColumnName))
                        End If
                    Next iCol

                    lstDataRows(i)("VALUE_SUM") = dVal
                Next i

                ' The grid is refreshed only when at least one row matched the ID.
                gvHarmPercent.RefreshData()
            End If
        End If
    End Sub

    Private Sub Actualize_HarmData()
        If dsSource.Tables("HARM_PERCENT") IsNot Nothing Then
            Dim dtHarmPercent As DataTable = dsSource.Tables("HARM_PERCENT")
            ' Scan of all rows of the current HARM_PERCENT table
            For rowIdx As Integer = 0 To dtHarmPercent.Rows.Count - 1
                ' Prefixing "0" leaves the number intact for CInt, so "42" becomes "042" and
                ' converts to 42.
                Dim iIdHag As String = "0" & dtHarmPercent.Rows(rowIdx)("ID_TSM_HAG_FORD").ToString
                For iCol As Integer = 0 To dtHarmPercent.Columns.Count - 1
                    If dtHarmPercent.Columns(iCol).ColumnName.StartsWith("COL_VALUE_") Then
                        Dim pD_PercentValue = If(IsDBNull(dtHarmPercent.Rows(rowIdx)(dtHarmPercent.Columns(iCol).ColumnName)), 0, dtHarmPercent.Rows(rowIdx)(dtHarmPercent.Columns(iCol).ColumnName))
                        ' Each percentage cell is pushed to HARM under its own column name, so the
                        ' overload takes its COL_VALUE_ branch.
                        Actualize_HarmData(dtHarmPercent.Columns(iCol).ColumnName, CInt(iIdHag), CDec(pD_PercentValue))
                    End If
                Next iCol
            Next rowIdx
        End If
    End Sub

    ''' <summary>
    ''' Writes amounts into the HARM rows of one ID as VALUE_SUM times the percentage over 100;
    ''' VALUE_SUM 200 at 25 percent gives 50. A COL_VALUE_ name sets that single column, while a
    ''' CALC_SOLL_DAY_ name sets every COL_VALUE_ column whose date falls on that weekday. Nothing
    ''' happens when HARM is missing or no row matches.
    ''' </summary>
    Private Sub Actualize_HarmData(ByVal pStrColumnChanged As String, ByVal pIdHag As Integer, pD_PercentValue As Decimal)
        If dsSource.Tables("HARM") IsNot Nothing Then
            Dim dtHarm As DataTable = dsSource.Tables("HARM")
            Dim lstDataRows = (From r As DataRow In dtHarm.AsEnumerable()
                               Where r.Field(Of Integer)("ID_TSM_HAG_FORD") = pIdHag
                               Select r).ToList

            If lstDataRows.Count <> 0 Then
                ' Scan of all rows of the current HARM table
                For i As Integer = 0 To lstDataRows.Count - 1
                    If pStrColumnChanged.StartsWith("COL_VALUE_") Then
                        lstDataRows(i)(pStrColumnChanged) = If(IsDBNull(lstDataRows(i)("VALUE_SUM")), 0, lstDataRows(i)("VALUE_SUM")) * pD_PercentValue / 100
                    ElseIf pStrColumnChanged.StartsWith("CALC_SOLL_DAY_") Then
                        Dim strIdxDay As String = Replace(pStrColumnChanged, "CALC_SOLL_DAY_", "")
                        Dim lstCols As New List(Of String)
                        For iCol As Integer = 0 To dtHarm.Columns.Count - 1
                            If dtHarm.Columns(iCol).ColumnName.StartsWith("COL_VALUE_") Then
                                ' Every COL_VALUE_ column in HARM must carry a date in
                                ' yyyyMMdd_HHmmss form after the prefix, otherwise ParseExact
                                ' throws.
                                Dim d_ValueDate As Date = Date.ParseExact(Replace(dtHarm.Columns(iCol).ColumnName, "COL_VALUE_", ""), "yyyyMMdd_HHmmss", Nothing)
                                ' Turns DayOfWeek into a Monday-based index: Monday gives 0 and
                                ' Saturday gives 5, while Sunday gives -1 and is moved to 6 below.
                                Dim iIdxDay As Integer = d_ValueDate.DayOfWeek - 1
                                If iIdxDay = -1 Then
                                    iIdxDay = 6
                                End If
                                ' The text suffix is compared with a number, so CALC_SOLL_DAY_2
                                ' matches every Wednesday column.
                                If strIdxDay = iIdxDay Then
                                    lstCols.Add(dtHarm.Columns(iCol).ColumnName)
                                End If
                            End If
                        Next iCol
                        For j As Integer = 0 To lstCols.Count - 1
                            lstDataRows(i)(lstCols(j)) = If(IsDBNull(lstDataRows(i)("VALUE_SUM")), 0, lstDataRows(i)("VALUE_SUM")) * pD_PercentValue / 100
                        Next j
                    End If
                Next i

                gvHarm.RefreshData()
            End If
        End If
    End Sub
#End Region

#Region "ribbon actions"
    Private Function GetDatumLieferVon() As DateTime
        ' Start of the week that holds the chosen interval value, with the time cut to midnight.
        Dim da_von As Date = GetFirstDayOfWeek(CDate(beiLieferInterval.EditValue))
        Return New DateTime(da_von.Year, da_von.Month, da_von.Day, 0, 0, 0)
    End Function

    Private Function GetDatumLieferBis() As DateTime
        Dim da_bis As Date = GetLastDayOfWeek(GetDatumLieferVon())
        ' Moves to the day after the last day and subtracts a minute, so a last day at midnight
        ' gives 23:59 of that day as the inclusive end.
        Dim da_bis_new As DateTime = da_bis.AddDays(1)
        Return da_bis_new.AddMinutes(-1)
    End Function
#End Region

#Region "TA_VERTRAG natural key"
    ''' <summary>
    ''' Writes AUSWAHL back as soon as the checkbox changes, converted with CBool, so the change is
    ''' committed without waiting for the editor to close.
    ''' </summary>
    Private Sub gvVertrag_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvVertrag.CellValueChanging
        ' A Tag of True works as a flag that mutes this handler and the next one.
        If CType(gvVertrag, GridView).Tag = True Then
        Else
            If e.Column.FieldName = "AUSWAHL" Then
                gvVertrag.SetRowCellValue(e.RowHandle, e.Column, CBool(e.Value))
            End If
        End If
    End Sub

    Private Sub gvVertrag_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvVertrag.CellValueChanged
        If CType(gvVertrag, GridView).Tag = True Then
        Else
            If e.Column.FieldName = "AUSWAHL" Then
                ' Negative handles belong to special rows such as the auto-filter row, which have
                ' no data row.
                If e.RowHandle >= 0 Then
                    Dim pStrRowKey = gvVertrag.GetDataRow(e.RowHandle)("ROW_KEY").ToString
                    ' A DBNull selection counts as unchecked.
                    Dim pBAuswahlOV = Not IsDBNull(gvVertrag.GetDataRow(e.RowHandle)("AUSWAHL")) AndAlso gvVertrag.GetDataRow(e.RowHandle)("AUSWAHL")
                    ' Copies the choice to every BM row with the same ROW_KEY, so the detail rows
                    ' follow their contract row.
                    For Each rw As DataRow In dsSource.Tables("BM").Rows
                        If rw("ROW_KEY").ToString = pStrRowKey Then
                            rw("AUSWAHL") = pBAuswahlOV
                        End If
                    Next rw
                    gvVertrag.RefreshData()
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Detail views are created as rows expand; each one is made editable, loses its auto-filter
    ''' row and gets the BM handlers and columns.
    ''' </summary>
    Private Sub gcVertrag_ViewRegistered(sender As Object, e As DevExpress.XtraGrid.ViewOperationEventArgs) Handles gcVertrag.ViewRegistered
        Dim SubView As GridView = e.View
        If SubView.IsDetailView Then
            SubView.OptionsBehavior.Editable = True
            SubView.OptionsView.ShowAutoFilterRow = False
            ' Removing before adding keeps a handler from being attached twice when the same view
            ' registers again.
            RemoveHandler CType(SubView, ColumnView).CellValueChanged, AddressOf gvBM_CellValueChanged
            AddHandler CType(SubView, ColumnView).CellValueChanged, AddressOf gvBM_CellValueChanged
            RemoveHandler CType(SubView, ColumnView).CellValueChanging, AddressOf gvBM_CellValueChanging
            AddHandler CType(SubView, ColumnView).CellValueChanging, AddressOf gvBM_CellValueChanging
            RemoveHandler SubView.CustomDrawCell, AddressOf gvBM_CustomDrawCell
            AddHandler SubView.CustomDrawCell, AddressOf gvBM_CustomDrawCell
            RemoveHandler CType(SubView, ColumnView).ShowingEditor, AddressOf gvBM_ShowingEditor
            AddHandler CType(SubView, ColumnView).ShowingEditor, AddressOf gvBM_ShowingEditor
            SetBM_DetailColumns(SubView)
            RemoveHandler CType(SubView, BaseView).Layout, AddressOf gvBM_Layout
            AddHandler CType(SubView, BaseView).Layout, AddressOf gvBM_Layout
        End If
    End Sub

    Private Sub gvBM_Layout(sender As Object, e As EventArgs)
        Dim grdView As DevExpress.XtraGrid.Views.Grid.GridView
        grdView = sender
        ' All detail views save their layout under one shared key.
        C_Position.SaveGridViewDX("BRIRIVO_PLAN_WERK_SUBGRID", grdView)
    End Sub

    ''' <summary>
    ''' Returns the first VERTRAG row whose ROW_KEY equals the child's, or Nothing. Equals compares
    ''' boxed values, so both key columns must hold the same type: Integer 5 does not equal Long 5.
    ''' </summary>
    Private Function GetVertragParentRow(child As System.Data.DataRow) As Object
        For Each row As DataRow In dsSource.Tables("VERTRAG").Rows
            If row("ROW_KEY").Equals(child("ROW_KEY")) Then Return row
        Next
        Return Nothing
    End Function
End Class
