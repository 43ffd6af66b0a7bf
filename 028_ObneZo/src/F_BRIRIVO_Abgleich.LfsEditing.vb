' Handles editing of the ID_HAB_KOPF column in the gvLFS grid. It also holds two helpers that
' change lists of percentage values so they reach a target sum. A lookup editor bound to the
' shared dataSourceHab table is built for each cell request. Whether a HAB is picked from the
' dropdown, chosen from the "..." selection list or cleared with Delete, the change ends in
' gvLFS_CellValueChanged. That handler passes the HAB data to FillHabdata and removes the same HAB
' from every other row. The EDIT column decides for each row whether editors open and how the HAB
' cell is shaded.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports Microsoft.VisualBasic.FileIO
Imports CalbeTra.C_Base_GL
Imports CalbeTra.C_SQL_GL
Imports CalbeTra.C_FileIO_GL
Imports CalbeTra.C_String_GL
Imports JalviVia.C_GridDX
Imports JalviVia.C_Base_GL_Dx
Imports JalviVia.C_Messages_Gl_Dx
Imports ValvaLia.C_Messages_GL
Imports JaldeRio.C_Form_Constants_New
Imports JaldeRio.C_Setup_Module
Imports DevExpress.XtraBars.Ribbon

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports System.Drawing.Printing
Imports ObneZo.C_Module


Partial Public Class F_BRIRIVO_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Deklaration und Initialisierung"

#End Region


#Region "Funktionen"
#Region "Prozentwerte Rundungsproblem"
    ''' <summary>
    ''' Scales each value by 100. If the nearest-integer values then sum to less than 100, it adds 1
    ''' to the values with the largest rounding remainders to cover the shortfall, divides by 100
    ''' again and returns the values in input order. Only the added 1s change values, and the
    ''' fractions stay as they are. Example: 0.333, 0.333, 0.334 become 33.3, 33.3, 33.4, which
    ''' round to 33+33+33 = 99. The missing unit goes to index 2 (remainder 0.4), giving 0.333,
    ''' 0.333, 0.344.
    ''' </summary>
    Private Function RoundNumberList(pListPercent As List(Of Decimal)) As List(Of Decimal)
        Dim sumPercent As Int32 = 0
        Dim dictPercentD As New Dictionary(Of Int32, Decimal) ' Dictionary mit dem Prozentwert, der Position in der Liste und der reduzierten Zahl nach dem Komma

        ' The caller's list is scaled in place, so its elements hold the values times 100 after
        ' the call.
        For i = 0 To pListPercent.Count - 1 Step 1
            pListPercent(i) = pListPercent(i) * 100
        Next

        For i = 0 To pListPercent.Count - 1 Step 1
            dictPercentD.Add(i, pListPercent(i)) 'Prozentwerte zum Dictionary hinzufügen
            ' Convert.ToInt32 rounds to the nearest integer (ties to even) and does not cut off
            ' the fraction, so 33.6 counts as 34.
            sumPercent += Convert.ToInt32(pListPercent(i)) ' Summe aus Prozentwerte berechnen (Rest Nachkommazahl verwerfen)
        Next

        Dim roundedList As List(Of Decimal)
        If sumPercent < 100 Then
            ' The remainder is the value minus its rounded integer, from -0.5 to 0.5, so values
            ' that were rounded down come first. The sort is stable, so equal remainders keep
            ' their index order.
            Dim dictPercentDSorted = (From entry In dictPercentD Order By entry.Value - Convert.ToInt32(entry.Value) Descending Select entry)

            dictPercentD = Enumerable.ToDictionary(dictPercentDSorted, Function(x) x.Key, Function(x) x.Value) 'Dictionary nach Nachkommazahl absteigend sortieren

            Dim i As Int32 = 0
            ' Shortfall in whole units. Each entry gets at most one unit, so one pass ends the
            ' loop if there are fewer entries than missing units.
            Dim addUpToOne As Int32 = 100 - sumPercent
            For Each key As Int32 In dictPercentD.Keys.ToList()
                dictPercentD(key) += 1
                i += 1
                If i >= addUpToOne Then
                    Exit For
                End If
            Next
            Dim dictPercentDSorted1 = (From entry In dictPercentD Order By entry.Key Ascending Select entry)
            roundedList = (From entry In dictPercentDSorted1 Select entry.Value / 100).ToList
        Else
            ' The sum is 100 or more, so the values are only scaled back and nothing is added.
            Dim dictPercentDSorted = (From entry In dictPercentD Select entry.Value / 100).ToList

            roundedList = dictPercentDSorted
        End If

        Return roundedList
    End Function
    ''' <summary>
    ''' Rounds each value to pDecimals places, then adds or subtracts steps of 10^-pDecimals until
    ''' the list sums to pForceSum. Missing amounts go to the largest original values first, and
    ''' excess is taken from the smallest. Example: 0.333, 0.333, 0.333 with two decimals and target
    ''' 1 round to 0.33 each, which sum to 0.99. The one missing step of 0.01 goes to index 0,
    ''' giving 0.34, 0.33, 0.33.
    ''' </summary>
    Private Function GetRoundPercentages(pListOriginal As List(Of Decimal), pForceSum As Decimal, pDecimals As Int32) As List(Of Decimal)
        Dim sumPercent As Decimal
        Dim newList As List(Of Decimal)
        Dim Order As List(Of Int32)


        ' Math.Round on Decimal rounds half to even, so 0.125 becomes 0.12.
        newList = (From val In pListOriginal Select Math.Round(val, pDecimals)).ToList 'Rundung
        sumPercent = pForceSum - newList.Sum 'Summe von einer Reihe zwischen 0 und 1 (so sollte es da sein!)

        If sumPercent = 0 Then 'Kein Abgleich nötig
            Return newList
        End If

        ' The step carries the sign of the difference. With two decimals it is -0.01 for a surplus
        ' and 0.01 for a shortfall.
        Dim operation As Decimal = CDec(0.1 ^ pDecimals) * Math.Sign(sumPercent) 'Ist es zuviel kommt die menge runter als dieser wert - ist es zu wenig geht es rauf

        If sumPercent < 0 Then 'Zuviel
            ' For a surplus, indices are sorted by ascending original value with ties going to the
            ' higher index, so the smallest values lose a step first.
            Order = (From x In pListOriginal Select x) _
                  .Zip(Enumerable.Range(0, Int32.MaxValue), Function(x, index) New With {x, index}) _
                  .OrderBy(Function(a) a.x) _
                  .ThenByDescending(Function(a) a.index) _
                  .Select(Function(a) a.index) _
                  .ToList()
        Else 'Zuwenig
            ' For a shortfall, indices are sorted by descending value, and the stable sort gives
            ' the earlier of two equal values the step first.
            Order = (From x In pListOriginal Select x) _
                   .Zip(Enumerable.Range(0, Int32.MaxValue), Function(x, index) New With {x, index}) _
                   .OrderByDescending(Function(a) a.x) _
                   .Select(Function(a) a.index) _
                   .ToList()
        End If

        ' Repeats the index order lazily, so Take can ask for more steps than there are entries
        ' and cycles through the indices again, giving a step to the same index more than once.
        Dim OrderList = Enumerable.Repeat(Order, Int32.MaxValue).SelectMany(Function(x) x)


        ' Difference divided by step is positive because both have the same sign, so 0.03 / 0.01
        ' gives 3 steps.
        Dim picked = OrderList.Take(Convert.ToInt32(sumPercent / operation)).ToList


        picked.ForEach(Sub(a) newList(a) += operation)

        Return newList
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Builds a new lookup item for each ID_HAB_KOPF data cell, storing ID and showing NAME. The
    ''' Delete handler is attached to that item. If dataSourceHab has rows, the "..." button and its
    ''' popup handlers are attached too.
    ''' </summary>
    Private Sub gvLFS_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gvLFS.CustomRowCellEdit
        If e.RowHandle >= 0 Then
            Select Case e.Column.FieldName
                Case "ID_HAB_KOPF"

                    Dim lue1 As New RepositoryItemLookUpEdit
                    lue1.PopupWidthMode = PopupWidthMode.UseEditorWidth
                    lue1.PopupFilterMode = PopupFilterMode.StartsWith
                    AddHandler lue1.KeyDown, AddressOf lueHab_KeyEvent
                    ' Captions come from ColString and are written onto the shared dataSourceHab
                    ' columns before binding. Columns not listed keep their caption.
                    For Each column As DataColumn In dataSourceHab.Columns
                        Select Case dataSourceHab.Columns.Item(column.Ordinal).ColumnName
                            Case "NAME"
                                column.Caption = ColString.Item("432")
                            Case "DATUM_HAB"
                                column.Caption = ColString.Item("434")
                            Case "SUM_KUBATUR"
                                column.Caption = ColString.Item("576")
                            Case "SUM_MENGE_ATTO"
                                column.Caption = ColString.Item("912")
                            Case "SUM_MENGE_LUTRO"
                                column.Caption = ColString.Item("913")
                            Case "SUM_MENGE_RM"
                                column.Caption = ColString.Item("910")
                            Case "SUM_MENGE_SRM"
                                column.Caption = ColString.Item("911")
                            Case "FREITEXT1"
                                column.Caption = ColString.Item("532")
                            Case "FREITEXT2"
                                column.Caption = ColString.Item("533")
                            Case "FREITEXT3"
                                column.Caption = ColString.Item("534")
                            Case "FREITEXT4"
                                column.Caption = ColString.Item("535")
                            Case "FREITEXT5"
                                column.Caption = ColString.Item("539")
                            Case "T_ME_KURZ"
                                column.Caption = ColString.Item("723")
                            Case "HK_RELTABLE1_KURZ"
                                column.Caption = ColString.Item("522")
                            Case "HK_RELTABLE2_KURZ"
                                column.Caption = ColString.Item("523")
                            Case "HK_RELTABLE3_KURZ"
                                column.Caption = ColString.Item("524")
                            Case "HK_RELTABLE4_KURZ"
                                column.Caption = ColString.Item("525")
                            Case "HK_RELTABLE5_KURZ"
                                column.Caption = ColString.Item("526")

                        End Select
                    Next

                    With lue1
                        .ValueMember = "ID"
                        .DisplayMember = "NAME"
                        .NullText = ""
                        .DataSource = dataSourceHab
                        .PopulateColumns()
                        .PopupWidth = Width * 0.75
                        .PopupWidthMode = PopupWidthMode.UseEditorWidth
                        .BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit

                    End With
                    e.RepositoryItem = lue1
                    If dataSourceHab.Rows.Count > 0 Then
                        ' A new item has only its default dropdown button, so the "..." button is
                        ' added once per item.
                        If lue1.Buttons.Count = 1 Then
                            Dim editBtn As New EditorButton() With {.Caption = "...", .Kind = ButtonPredefines.Glyph, .Tag = "AUSWAHL_FORM", .Width = 40, .IsDefaultButton = False}
                            AddHandler lue1.ButtonClick, AddressOf OnButtonClickEvent
                            lue1.Buttons.Add(editBtn)
                            AddHandler lue1.BeforePopup, AddressOf lueHab_BeforePopup
                            AddHandler lue1.Closed, AddressOf Lue_Hab_Closed
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the HAB_KOPF record modally for a positive id and reloads the data only when
    ''' RunModalForm returns true.
    ''' </summary>
    Private Sub OpenHabForm(pParentControl As Control, pIdKopf As Int32)
        If pIdKopf > 0 Then
            If RunModalForm(pIdKopf, "HAB_KOPF") Then
                RefreshData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the open editor and the cell to DBNull. The cell change then runs
    ''' gvLFS_CellValueChanged, which hands FillHabdata an empty row.
    ''' </summary>
    Private Sub lueHab_KeyEvent(sender As Object, e As KeyEventArgs)
        If Not gvLFS.FocusedColumn Is Nothing Then
            If gvLFS.FocusedRowHandle >= 0 Then
                Dim Column As String = gvLFS.FocusedColumn.FieldName
                Select Case Column
                    Case "ID_HAB_KOPF"
                        Select Case e.KeyCode
                            Case Keys.Delete
                                CType(sender, LookUpEdit).EditValue = DBNull.Value
                                gvLFS.SetRowCellValue(gvLFS.FocusedRowHandle, "ID_HAB_KOPF", DBNull.Value)
                        End Select
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' The "..." button opens the HAB list as a selection grid; the chosen HAB goes into the focused row.
    ''' </summary>
    Private Sub OnButtonClickEvent(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        ' The dropdown button raises the same event; only the button tagged AUSWAHL_FORM opens the list.
        If Convert.ToString(e.Button.Tag) <> "AUSWAHL_FORM" OrElse gvLFS.FocusedRowHandle < 0 Then Exit Sub
        Using frm As New CalneRio.F_GridHelp
            If frm.Run(dataSourceHab, "BRIRIVO_ABGLEICH_HAB", Convert.ToString(gvLFS.GetRowCellValue(gvLFS.FocusedRowHandle, "ID_HAB_KOPF"))) Then
                ' sender is typed Object, so EditValue is resolved late-bound. CloseEditor then
                ' ends the edit with the id already written to the cell.
                sender.EditValue = CInt(frm.SelectedIds)
                gvLFS.SetRowCellValue(gvLFS.FocusedRowHandle, "ID_HAB_KOPF", CInt(frm.SelectedIds))
                gvLFS.CloseEditor()
            End If
        End Using
    End Sub

    ' The "..." button is disabled while the dropdown list is open and enabled again when it closes.
    Private Sub lueHab_BeforePopup(sender As Object, e As EventArgs)
        For Each btn As EditorButton In sender.Properties.Buttons
            If Convert.ToString(btn.Tag) = "AUSWAHL_FORM" Then btn.Enabled = False
        Next
    End Sub

    Private Sub Lue_Hab_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs)
        For Each btn As EditorButton In sender.Properties.Buttons
            If Convert.ToString(btn.Tag) = "AUSWAHL_FORM" Then btn.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Looks up the chosen HAB in dataSourceHab and passes it with the grid row to FillHabdata.
    ''' Every other row holding the same id is then cleared, so a HAB belongs to at most one row.
    ''' </summary>
    Private Sub gvLFS_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvLFS.CellValueChanged
        If e.RowHandle >= 0 Then
            Select Case e.Column.FieldName
                Case "ID_HAB_KOPF"
                    ' An empty row with the table's schema stands for a cleared cell.
                    Dim drSelect As DataRow = dataSourceHab.Clone().NewRow()
                    If Not e.Value Is Nothing AndAlso Not IsDBNull(e.Value) Then
                        drSelect = (From dr As DataRow In dataSourceHab Select dr Where dr(0) = e.Value).FirstOrDefault()
                        ' drSelect is the dataSourceHab row itself, so clearing its second column
                        ' for id 0 changes the shared table.
                        If drSelect(0) = 0 Then drSelect(1) = DBNull.Value
                    End If
                    Dim row As DataRow = gvLFS.GetDataRow(e.RowHandle)
                    Dim Key As String = row.Item("KEY_FIELD").ToString()
                    Dim ID As Int32 = CInt(row.Item("ID").ToString())

                    FillHabdata(gvLFS.GetDataRow(e.RowHandle), drSelect)
                    gvLFS.BeginDataUpdate()
                    ' DBNull gives an empty string here, so clearing a cell leaves the other rows
                    ' alone.
                    If e.Value.ToString() <> "" Then
                        For i As Int32 = 0 To gvLFS.DataRowCount - 1 Step 1
                            If i <> e.RowHandle Then
                                If gvLFS.GetDataRow(i)("ID_HAB_KOPF").ToString() = e.Value.ToString() Then
                                    ' Example: row 0 holds HAB 7 and the user sets row 2 to 7, so
                                    ' row 0 is reset, and this handler runs again for row 0 with
                                    ' DBNull.
                                    gvLFS.SetRowCellValue(i, "ID_HAB_KOPF", DBNull.Value)
                                End If
                            End If
                        Next
                    End If
                    gvLFS.EndDataUpdate()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The error is reset on each draw. An empty HAB cell without a NUMMER value gets a warning
    ''' only if DataZuorden returns more than one HAB for the row. The warning lists their names,
    ''' for example "A, B".
    ''' </summary>
    Private Sub gvLFS_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvLFS.CustomDrawCell
        If e.RowHandle >= 0 AndAlso e.Column.FieldName = "ID_HAB_KOPF" Then
            ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
            If gvLFS.GetRowCellValue(e.RowHandle, "NUMMER") Is Nothing AndAlso gvLFS.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString() = "" Then
                ' The "0" prefix turns an empty ID into 0 for the implicit Int32 conversion, and
                ' "0" & "15" gives 15.
                Dim IDTableComplete As Int32 = String.Concat("0", gvLFS.GetRowCellValue(e.RowHandle, "ID").ToString())
                Dim dtZuordnung As DataTable = DataZuorden(IDTableComplete)
                If dtZuordnung.Rows.Count <> 0 Then
                    If dtZuordnung.Rows.Count > 1 Then
                        Dim strAddHabKopf As String = ""
                        For i As Int32 = 0 To dtZuordnung.Rows.Count - 1 Step 1
                            strAddHabKopf = $"{strAddHabKopf}{If(strAddHabKopf = "", "", ", ")}{dtZuordnung.Rows(i).Item("NAME").ToString()}"
                        Next

                        ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning, String.Format(GetMeldung("IN-LG-02"), "", strAddHabKopf))
                    End If
                End If
            End If

        End If

    End Sub

    Private Function AllowEdit_Hab()
        Return AllowEdit_Hab(gvLFS.FocusedRowHandle)
    End Function

    ''' <summary>
    ''' Rows with a negative handle count as editable, and data rows use their EDIT column.
    ''' </summary>
    Private Function AllowEdit_Hab(rowHandle As Int32)
        Dim edit = True
        If rowHandle >= 0 Then
            edit = CBool(gvLFS.GetDataRow(rowHandle).Item("EDIT"))
        End If
        Return edit
    End Function
    ''' <summary>
    ''' Blocks editors in every column of a row whose EDIT flag is false, not only in the HAB
    ''' column.
    ''' </summary>
    Private Sub gvRech_Def_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvLFS.ShowingEditor
        e.Cancel = Not AllowEdit_Hab()
    End Sub



    ''' <summary>
    ''' Of a non-editable row, only the ID_HAB_KOPF cell gets the read-only back color.
    ''' </summary>
    Private Sub gvLFS_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gvLFS.RowCellStyle
        If e.RowHandle >= 0 Then
            Select Case e.Column.FieldName
                Case "ID_HAB_KOPF"
                    If AllowEdit_Hab(e.RowHandle) = False Then
                        e.Appearance.BackColor = ReadOnlyColor()
                    End If
            End Select
        End If
    End Sub

End Class
