' Manages the planning form's schedule grids and some bulk actions on the "BM" table, and reads
' option values from SW_OPTIONEN. Two grids work as a pair: gvHarm holds amounts per time slot,
' and gvHarmPercent holds percentages per slot. They share column widths, and each row is checked
' on validation: amounts must add up to VALUE_SUM, and percentages must add up to exactly 100.
' Editing a slot or a daily total in gvHarmPercent recalculates the matching cells, then calls
' Actualize_HarmPrecent and Actualize_HarmData. Each view's Tag is set to True around code-driven
' changes, so its own change handler skips them instead of running again.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports MidetorCommPlotCore
Imports ObraBex
Imports DorlaVex

Imports DevExpress.XtraGrid.Views.Grid.ViewInfo


Imports MidetorAI

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPrinting
Imports System.Linq
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraScheduler.Internal

Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Reads one option from SW_OPTIONEN by property name, either for any user or, when pCheckUser
    ''' is set, only for the current user. If the property is not found, a placeholder row is
    ''' inserted for it, so later reads find that row.
    ''' </summary>
    Protected Class C_CallanixOptionen
        ''' <summary>
        ''' Inserts a row holding only the property name and, if pCheckUser is set, the current user
        ''' id; otherwise ID_USERS is NULL. Single quotes are doubled so a name such as O'Brien
        ''' stays one SQL string literal.
        ''' </summary>
        Private Shared Sub AddToTable(pTextProperty As String, pCheckUser As Boolean)
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO SW_OPTIONEN (ID_USERS,PROPERTY_NAME) VALUES (" & If(pCheckUser, C_SharedData.ID_User, "NULL") & ",'" & Replace(pTextProperty, "'", "''") & "') ")
        End Sub
        Public Shared Function GetText(pTextProperty As String, pCheckUser As Boolean) As String
            ' With pCheckUser set, the user id is written right after a literal 0, so an id of 15
            ' becomes "=015", which SQL reads as 15.
            Dim dt As DataTable = (DorlaVex.C_Data.Table("SELECT TEXT_VALUE FROM SW_OPTIONEN WHERE PROPERTY_NAME ='" & Replace(pTextProperty, "'", "''") & "'" + If(pCheckUser, " AND ID_USERS =0" & C_SharedData.ID_User, "")))
            If dt.Rows.Count = 0 Then
                ' Nothing was found, so the property is registered and the caller gets an empty
                ' string.
                AddToTable(pTextProperty, pCheckUser)
            Else
                Return dt.Rows(0)("TEXT_VALUE").ToString
            End If
            dt = Nothing
            Return ""
        End Function
        Public Shared Function GetNumber(pTextProperty As String, pCheckUser As Boolean) As String
            Dim dt As DataTable = (DorlaVex.C_Data.Table("SELECT NUMBER_VALUE FROM SW_OPTIONEN WHERE PROPERTY_NAME ='" & Replace(pTextProperty, "'", "''") & "'" + If(pCheckUser, " AND ID_USERS =0" & C_SharedData.ID_User, "")))
            If dt.Rows.Count = 0 Then
                AddToTable(pTextProperty, pCheckUser)
            Else
                ' A "0" is placed in front of the stored value, so a NULL NUMBER_VALUE comes back
                ' as "0" and 12.5 comes back as "012.5".
                Return "0" & dt.Rows(0)("NUMBER_VALUE").ToString
            End If
            dt = Nothing
            Return ""
        End Function
    End Class

#Region "Init Form"


#End Region

#Region "Harmonogram Monosortiment --> Valuemenge"

    ''' <summary>
    ''' Lets the user pick another week's schedule header for the selected wood sort and copies it
    ''' into the current plan.
    ''' </summary>
    Private Sub bbiHarmCopyWeek_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHarmCopyWeek.ItemClick
        ' Without a selected wood sort the query below would have no filter value, so the user is
        ' told which field is missing.
        If uchHS.ValueID = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & uchHS.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        Dim Sql As String = ""
        ' Lists the headers for this wood sort, newest first. Only the ISO week number of
        ' GetDatumLieferBis is excluded, so the same week number in another year is also left out.
        Sql = "SELECT HK.ID, HK.KW, HK.JAHR [Jahr] " _
            & " FROM SW_HARMONIEGRAMM_KOPF HK" _
            & " WHERE HK.ID_T_HOLZSORTE=" & CLng("0" & uchHS.ValueID) _
            & " AND HK.KW <> DATEPART(ISO_WEEK, " & C_format.TransDateTime_toSQL(GetDatumLieferBis) & ") " _
            & " ORDER BY HK.JAHR DESC , HK.KW DESC "

        Dim strHSValueID_Copy = ""
        ' GridHelp shows the query as a pick list and writes the chosen header ID into
        ' strHSValueID_Copy. The grid is reloaded only when a row was chosen and CopyData_Harm
        ' reports success.
        If C_Position.GridHelp(Me, bbiHarmCopyWeek.Caption, strHSValueID_Copy, Sql) Then
            If strHSValueID_Copy <> "" Then
                If CopyData_Harm(CInt("0" & strHSValueID_Copy)) Then
                    RefreshGrid_Harmonogram()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the slot rows of one schedule header as the standard for its combination of operating
    ''' time from/to, time slot and wood sort. Every other header with the same combination loses
    ''' that mark.
    ''' </summary>
    Private Sub bbiHarmStandart_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHarmStandart.ItemClick
        If Not C_Layout.RequiredCheckDX("", gcControlsHS) Then Exit Sub

        ' Empty editor values become 0 through the "0" prefix, so each of the three zero checks
        ' below also catches a field left blank.
        Dim iTimeSlot As Integer = CInt("0" & ucnTimeslot.Value)
        Dim iBetriebTimeVon As Integer = CInt("0" & ucnBetriebTimeVon.Value)
        Dim iBetriebTimeBis As Integer = CInt("0" & ucnBetriebTimeBis.Value)
        Dim iID_HS As Long = CLng("0" & uchHS.ValueID)

        If iTimeSlot = 0 Then
            C_MssgBox.Meldung("FE-GL-49{" & ucnTimeslot.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        If iBetriebTimeVon = 0 Then
            C_MssgBox.Meldung("FE-GL-49{" & ucnBetriebTimeVon.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        If iBetriebTimeBis = 0 Then
            C_MssgBox.Meldung("FE-GL-49{" & ucnBetriebTimeBis.ValueCaption & "}", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If
        ' The percent table must already be loaded before a standard can be set.
        If dsSource.Tables("HARM_PERCENT") Is Nothing Then
            C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        Dim dtHarm As DataTable = dsSource.Tables("HARM")
        Dim bolCheckData As Boolean = False
        ' Looks for at least one filled COL_VALUE_ cell in any row. Exit For leaves only the inner
        ' column loop, but a single hit is enough to set the flag.
        For iRow As Integer = 0 To dtHarm.Rows.Count - 1
            For iCol As Integer = 0 To dtHarm.Columns.Count - 1
                If dtHarm.Columns(iCol).ColumnName.StartsWith("COL_VALUE_") Then
                    If Not IsDBNull(dtHarm.Rows(iRow)(iCol)) Then
                        bolCheckData = True
                        Exit For
                    End If
                End If
            Next
        Next
        If Not bolCheckData Then
            C_MssgBox.ucMssgBox("Für Wochenaufteilung werden keine Daten erfasst$", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        Dim iID_Harm_Kopf As Integer = 0

        ' Finds a header with exactly these four parameters. If several match, the first row
        ' returned becomes the standard one.
        Dim dtID_Harm_Kopf As DataTable = (DorlaVex.C_Data.Table(String.Format("SELECT KOPF.ID " _
                                                                            & " FROM SW_HARMONIEGRAMM_KOPF KOPF" _
                                                                            & " WHERE KOPF.BETRIEBSZEIT_VON ={0}" _
                                                                            & " AND KOPF.BETRIEBSZEIT_BIS ={1}" _
                                                                            & " AND KOPF.ZEITFENSTER = {2}" _
                                                                            & " AND KOPF.ID_T_HOLZSORTE ={3}", iBetriebTimeVon, iBetriebTimeBis, iTimeSlot, iID_HS)))

        If dtID_Harm_Kopf.Rows.Count > 0 Then
            iID_Harm_Kopf = CInt(dtID_Harm_Kopf.Rows(0)(0))
        End If
        dtID_Harm_Kopf = Nothing
        If iID_Harm_Kopf = 0 Then
            C_MssgBox.ucMssgBox("Daten werden nicht gespeichert$", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        End If

        ' First pass: every non-carrier slot row with a percentage, under any header with these
        ' parameters, is set to STANDART = 1. The second pass then resets all headers except the
        ' chosen one, so only iID_Harm_Kopf keeps the mark.
        DorlaVex.C_Data.ExecuteSQL(String.Format("UPDATE SW_HARMONIEGRAMM SET STANDART = 1 " _
                                              & "FROM SW_HARMONIEGRAMM HARM " _
                                              & " LEFT JOIN SW_HARMONIEGRAMM_KOPF KOPF ON KOPF.ID = HARM.ID_SW_HARMONIEGRAMM_KOPF " _
                                              & " WHERE KOPF.BETRIEBSZEIT_VON ={0} AND KOPF.BETRIEBSZEIT_BIS ={1} AND KOPF.ZEITFENSTER = {2} AND " _
                                              & " KOPF.ID_T_HOLZSORTE ={3} AND HARM.ID_ADR_TRANSPORTEUR IS NULL AND HARM.PROZENT IS NOT NULL {4}  ", iBetriebTimeVon, iBetriebTimeBis, iTimeSlot, iID_HS, ""))
        ' The extra filter writes "0" before the header id, so a header id of 12 gives "KOPF.ID <>
        ' 012", which SQL reads as 12.
        DorlaVex.C_Data.ExecuteSQL(String.Format("UPDATE SW_HARMONIEGRAMM SET STANDART = 0 " _
                                              & "FROM SW_HARMONIEGRAMM HARM " _
                                              & " LEFT JOIN SW_HARMONIEGRAMM_KOPF KOPF ON KOPF.ID = HARM.ID_SW_HARMONIEGRAMM_KOPF " _
                                              & " WHERE KOPF.BETRIEBSZEIT_VON ={0} AND KOPF.BETRIEBSZEIT_BIS ={1} AND KOPF.ZEITFENSTER = {2} AND " _
                                              & " KOPF.ID_T_HOLZSORTE ={3}  AND HARM.ID_ADR_TRANSPORTEUR IS NULL AND HARM.PROZENT IS NOT NULL {4} ", iBetriebTimeVon, iBetriebTimeBis, iTimeSlot, iID_HS, " AND " & " KOPF.ID <> 0" & iID_Harm_Kopf))


    End Sub

    ''' <summary>
    ''' Hides rows that have no stored values (VALUE_EXIST is false) and whose VALUE_SUM is 0 or
    ''' less. Setting Handled stops the grid's own filter from overriding the decision. Rows that
    ''' have stored values always stay visible.
    ''' </summary>
    Private Sub gvHarm_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles gvHarm.CustomRowFilter

        Dim gvSender As ColumnView = DirectCast(sender, ColumnView)
        Dim dMenge As Decimal = c_format.to_decimal(gvSender.GetListSourceRowCellValue(e.ListSourceRow, "VALUE_SUM").ToString)

        If Not CBool(gvSender.GetListSourceRowCellValue(e.ListSourceRow, "VALUE_EXIST")) Then
            If dMenge <= 0 Then
                e.Visible = False
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub gvHarm_ColumnWidthChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles gvHarm.ColumnWidthChanged, gvHarmPercent.ColumnWidthChanged
        ' Copies a width onto the matching column of the other view. The target view's Tag is True
        ' during the change, so the event it raises is ignored rather than sent back.
        Dim ActualizeColWidht As Action(Of GridColumn, GridView) = Sub(col, gv)

                                                                       If gv.Columns(col.FieldName) IsNot Nothing Then
                                                                           gv.Tag = True
                                                                           gv.Columns(col.FieldName).Width = col.Width
                                                                           gv.Tag = False
                                                                       End If
                                                                   End Sub

        Dim gvSender As GridView = DirectCast(sender, GridView)
        ' A view whose Tag is True is only taking a width from its twin, so it does nothing.
        ' Otherwise the width goes from gvHarm to gvHarmPercent or the other way.
        If gvSender.Tag Is Nothing OrElse gvSender.Tag <> True Then
            If gvSender.Name = gvHarm.Name Then
                ActualizeColWidht(e.Column, gvHarmPercent)
            ElseIf gvSender.Name = gvHarmPercent.Name Then
                ActualizeColWidht(e.Column, gvHarm)
            End If
        End If
    End Sub

    Private Sub gv_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvHarm.InvalidRowException, gvHarmPercent.InvalidRowException
        ' NoAction skips the grid's own error prompt. The failed row stays in edit, and the
        ' message comes only from the column error set during validation.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub gvHarm_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvHarm.ValidateRow
        e.Valid = Me.ValidRow_HarmData(e.RowHandle)
    End Sub

    Private Sub gvHarmPercent_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvHarmPercent.ValidateRow
        e.Valid = Me.ValidRow_HarmPercent(e.RowHandle)
    End Sub

    Private Sub gvHarm_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvHarm.CellValueChanged
        If e.Column.FieldName.StartsWith("COL_VALUE_") Then
            ' Only slot columns affect the totals row, so other edits do not recalculate it.
            gvHarm.UpdateSummary()
        End If
    End Sub

#Region "gvHarmPercent"
    Private Sub gvHarmPercent_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvHarmPercent.CellValueChanged

        ' Reads a cell of the edited row as a decimal. A column that does not exist in the view
        ' counts as 0.
        Dim GetPercent As Func(Of String, Decimal) = Function(ColumName) As Decimal

                                                         If Not gvHarmPercent Is Nothing Then
                                                             If gvHarmPercent.Columns(ColumName) IsNot Nothing Then
                                                                 Return c_format.to_decimal(Convert.ToString(gvHarmPercent.GetRowCellValue(e.RowHandle, ColumName)))
                                                             End If
                                                         End If
                                                         Return 0
                                                     End Function


        ' Tag is True while this handler writes cells itself. Skipping those writes keeps the
        ' recalculation from running again for every value it sets.
        If gvHarmPercent.Tag Is Nothing OrElse gvHarmPercent.Tag <> True Then

            If e.Column.FieldName.StartsWith("COL_VALUE_") Then


                Dim dValue As Decimal = 0
                If e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) AndAlso e.ToString <> "" Then
                    dValue = CDec(e.Value)
                End If

                ' Slot columns are named COL_VALUE_ plus a timestamp in yyyyMMdd_HHmmss format.
                ' The weekday is mapped so Monday is 0 and Sunday is 6 (Sunday's DayOfWeek 0
                ' becomes 7, minus 1). Monday's total therefore goes into CALC_SOLL_DAY_0.
                Dim dDate As Date = DateTime.ParseExact(Replace(e.Column.FieldName, "COL_VALUE_", ""), "yyyyMMdd_HHmmss", Nothing)
                Dim iWeekDay As Integer = If(dDate.DayOfWeek = DayOfWeek.Sunday, 7, dDate.DayOfWeek) - 1

                Dim dSumValue As Decimal = 0
                For col As Integer = 0 To gvHarmPercent.Columns.Count - 1
                    If gvHarmPercent.Columns(col).FieldName.StartsWith("COL_VALUE_") Then
                        Dim dDateCurrent As Date = DateTime.ParseExact(Replace(gvHarmPercent.Columns(col).FieldName, "COL_VALUE_", ""), "yyyyMMdd_HHmmss", Nothing)
                        ' Slots are grouped by day of the month only. Each slot whose day number
                        ' matches the edited one adds to that day's total.
                        If dDateCurrent.Day = dDate.Day Then
                            dSumValue += GetPercent.Invoke(gvHarmPercent.Columns(col).FieldName)
                        End If
                    End If
                Next

                gvHarmPercent.Tag = True
                gvHarmPercent.SetRowCellValue(e.RowHandle, "CALC_SOLL_DAY_" & iWeekDay, dSumValue)
                gvHarmPercent.Tag = False
                ' The recalculated row is handed on: first the percent totals for this
                ' ID_TSM_HAG_FORD, then the amount grid, with the edited column and value.
                Me.Actualize_HarmPrecent(Convert.ToInt32(GetPercent.Invoke("ID_TSM_HAG_FORD")))

                Me.Actualize_HarmData(e.Column.FieldName, Convert.ToInt32(GetPercent.Invoke("ID_TSM_HAG_FORD")), dValue)


            ElseIf e.Column.FieldName.StartsWith("CALC_SOLL_DAY") Then

                Dim dValue As Decimal = 0
                If e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) AndAlso e.ToString <> "" Then
                    dValue = CDec(e.Value)
                End If

                ' The weekday index taken from the total's column name picks every slot column
                ' whose Tag starts with "DAY_" plus that index.
                Dim iWeekDayCurrent As String = Replace(e.Column.FieldName, "CALC_SOLL_DAY_", "")

                Dim lstFieldName As New List(Of String)
                For col As Integer = 0 To gvHarmPercent.Columns.Count - 1
                    If gvHarmPercent.Columns(col).FieldName.StartsWith("COL_VALUE_") Then
                        If gvHarmPercent.Columns(col).Tag.ToString.StartsWith("DAY_" & iWeekDayCurrent) Then
                            lstFieldName.Add(gvHarmPercent.Columns(col).FieldName)
                        End If
                    End If
                Next

                ' Spreads the new daily total evenly over the day's slots at two decimals. The
                ' last slot takes the remainder, so the parts add up exactly: 100 over three slots
                ' gives 33.33, 33.33 and 33.34. A total of 0 or less sets every slot to 0.
                Dim dSumValue As Decimal = 0
                For iLst As Integer = 0 To lstFieldName.Count - 1
                    Dim dValue_iLst As Decimal = 0
                    If dValue > 0 Then
                        dValue_iLst = c_format.to_decimal((dValue / lstFieldName.Count), 2)
                        dSumValue += dValue_iLst
                    End If
                    If iLst = lstFieldName.Count - 1 Then
                        If dSumValue <> dValue Then
                            dValue_iLst += dValue - dSumValue
                        End If
                    End If

                    gvHarmPercent.Tag = True
                    gvHarmPercent.SetRowCellValue(e.RowHandle, lstFieldName(iLst), dValue_iLst)
                    gvHarmPercent.Tag = False
                Next

                Me.Actualize_HarmPrecent(Convert.ToInt32(GetPercent.Invoke("ID_TSM_HAG_FORD")))
                ' The amount grid receives the average share per slot, not the rounded value of
                ' each slot.
                Me.Actualize_HarmData(e.Column.FieldName, Convert.ToInt32(GetPercent.Invoke("ID_TSM_HAG_FORD")), dValue / lstFieldName.Count)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks that a gvHarm row's slot amounts add up to its VALUE_SUM. Negative handles, such as
    ''' group or new-item rows, and rows with a VALUE_SUM of 0 always pass. A VALUE_SUM of 10 split
    ''' as 4 + 6 passes, while 4 + 5 fails.
    ''' </summary>
    Private Function ValidRow_HarmData(pRowIndex As Integer) As Boolean

        Dim GetSumals As Func(Of String, Decimal) = Function(ColumName) As Decimal

                                                        If Not gvHarm Is Nothing Then
                                                            If gvHarm.Columns(ColumName) IsNot Nothing Then
                                                                Return CDec(gvHarm.GetRowCellValue(pRowIndex, ColumName))
                                                            End If
                                                        End If
                                                        Return 0
                                                    End Function


        Dim bolValid As Boolean = True
        ' Old errors are cleared first, so a row that is now valid loses its earlier mark.
        gvHarm.ClearColumnErrors()
        If pRowIndex < 0 Then
            bolValid = True
        Else

            Dim dValue_Sum As Decimal = GetSumals.Invoke("VALUE_SUM")
            If dValue_Sum = 0 Then
                bolValid = True
            Else

                Dim dValueCol As Decimal = 0
                For col As Integer = 0 To gvHarm.Columns.Count - 1
                    If gvHarm.Columns(col).FieldName.StartsWith("COL_VALUE_") Then
                        dValueCol += GetSumals.Invoke(gvHarm.Columns(col).FieldName)
                    End If
                Next

                bolValid = dValue_Sum = dValueCol
                If Not bolValid Then
                    ' The error is shown on the TSM_HAG_FORD_KURZ column, not on a slot column,
                    ' because no single slot is at fault.
                    gvHarm.SetColumnError(gvHarm.Columns("TSM_HAG_FORD_KURZ"), "Invalid Menge$")
                End If
            End If

        End If

        Return bolValid

    End Function

    ''' <summary>
    ''' Checks that a gvHarmPercent row's slot percentages add up to exactly 100. Any difference,
    ''' even 99.99 after rounding, fails and marks the TSM_HAG_FORD_KURZ column. Negative row
    ''' handles always pass.
    ''' </summary>
    Private Function ValidRow_HarmPercent(pRowIndex As Integer) As Boolean
        Dim bolValid As Boolean = True
        gvHarmPercent.ClearColumnErrors()
        If pRowIndex < 0 Then
            bolValid = True
        Else
            Dim GetSumals As Func(Of String, Decimal) = Function(ColumName) As Decimal

                                                            If Not gvHarmPercent Is Nothing Then
                                                                If gvHarmPercent.Columns(ColumName) IsNot Nothing Then
                                                                    ' Empty cells count as 0 after going through string
                                                                    ' conversion and c_format.to_decimal.
                                                                    Return c_format.to_decimal(Convert.ToString(gvHarmPercent.GetRowCellValue(pRowIndex, ColumName)))
                                                                End If
                                                            End If
                                                            Return 0
                                                        End Function

            Dim dValueCol As Decimal = 0
            For col As Integer = 0 To gvHarmPercent.Columns.Count - 1
                If gvHarmPercent.Columns(col).FieldName.StartsWith("COL_VALUE_") Then
                    dValueCol += GetSumals.Invoke(gvHarmPercent.Columns(col).FieldName)
                End If
            Next

            bolValid = dValueCol = 100
            If Not bolValid Then
                gvHarmPercent.SetColumnError(gvHarmPercent.Columns("TSM_HAG_FORD_KURZ"), "Invalid percent$ ")
            End If
        End If

        Return bolValid

    End Function

    Private Sub gvHarmPercent_CustomSummaryCalculate(sender As Object, e As DevExpress.Data.CustomSummaryEventArgs) Handles gvHarmPercent.CustomSummaryCalculate
    End Sub


#End Region

#End Region

#Region "Schnellauswahl"

    ''' <summary>
    ''' Shows or hides the sub-data panel. When hiding, the splitter position is saved and moved by
    ''' the panel's height so the main area fills the space. When showing, the saved position is
    ''' restored. The flag is flipped last, so Visible follows the state before the click.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        sccSubData.Visible = sccSubDataIsFolded
        If sccSubDataIsFolded Then
            sccMain.SplitterPosition = lastSplitterPos
        Else
            lastSplitterPos = sccMain.SplitterPosition
            sccMain.SplitterPosition += sccSubData.Height
        End If
        sccSubDataIsFolded = Not sccSubDataIsFolded
    End Sub

#End Region

#Region "bm 1. grid"

    ''' <summary>
    ''' For every selected BM row, copies the released freight amount into VALUE_MENGE. VALUE_STK
    ''' becomes MENGE_CNT rounded up, so 2.3 becomes 3. The table is then saved.
    ''' </summary>
    Private Sub bbiDisponiert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDisponiert.ItemClick

        ' Closes the open editor so a tick still being edited reaches the table before the rows
        ' are read. DoEvents lets that change be processed first.
        gvVertrag.CloseEditor()
        System.Windows.Forms.Application.DoEvents()

        Dim dtBM As DataTable = dsSource.Tables("BM")
        For iRow As Integer = 0 To dtBM.Rows.Count - 1
            If CBool(dtBM.Rows(iRow)("AUSWAHL")) Then
                dtBM.Rows(iRow)("VALUE_MENGE") = dtBM.Rows(iRow)("MENGE_FREIG_ABFRACHT")
                dtBM.Rows(iRow)("VALUE_STK") = Math.Ceiling(dtBM.Rows(iRow)("MENGE_CNT"))
            End If
        Next

        dtBM = Nothing

        Me.SaveBM()

    End Sub

    ''' <summary>
    ''' Selects every BM row. The open editor is closed first so it cannot write its old value back
    ''' afterwards. UpdateParentValue and RefreshData then bring the totals and the grid up to date.
    ''' </summary>
    Private Sub bbiCheckAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCheckAll.ItemClick
        gvVertrag.CloseEditor()

        Dim dtBM As DataTable = dsSource.Tables("BM")
        For iRow As Integer = 0 To dtBM.Rows.Count - 1
            dtBM.Rows(iRow)("AUSWAHL") = True
        Next

        dtBM = Nothing

        Me.UpdateParentValue(dsSource.Tables("BM"))
        gvVertrag.RefreshData()
    End Sub

    ''' <summary>
    ''' Clears the selection on every BM row, in the same order of steps as selecting all.
    ''' </summary>
    Private Sub bbiCheckNone_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCheckNone.ItemClick
        gvVertrag.CloseEditor()

        Dim dtBM As DataTable = dsSource.Tables("BM")
        For iRow As Integer = 0 To dtBM.Rows.Count - 1
            dtBM.Rows(iRow)("AUSWAHL") = False
        Next

        dtBM = Nothing

        Me.UpdateParentValue(dsSource.Tables("BM"))
        gvVertrag.RefreshData()
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        ' Reloads all grids through RefreshGrids.
        Me.RefreshGrids()
    End Sub

#End Region

End Class
