' Edits the bark deduction table for the calculation type chosen in uchBerechnungsart, through
' ribbon buttons that switch the form between view and edit mode with EnableButtons. New and
' Delete change only the grid; nothing reaches the database until Save runs. Save does not match
' grid rows by their own ID. It lays the grid rows over the stored IDs of the current type in
' ascending order, updating one stored row per grid row, inserting once the stored IDs run out and
' deleting any stored IDs left over. Save, Cancel and the startup path each end by reloading
' through RefreshGrid and calling EnableButtons.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports DevExpress.Data.Filtering

Partial Public Class F_A_TSP_RINDENABZUG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The new row gets the calculation type now shown in the selector, because that column is
    ''' hidden and the selector is locked during editing. Focus goes to the species column, the one
    ''' field Save insists on.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        gvRindenabzug.AddNewRow()
        gvRindenabzug.FocusedColumn = gvRindenabzug.Columns("ID_T_HOLZART")
        gvRindenabzug.SetFocusedRowCellValue("BERECHNUNGSART", uchBerechnungsart.ValueID)
    End Sub

    ''' <summary>
    ''' Edit mode is entered only when the required-field check over gcMain returns True; otherwise
    ''' the form stays in view mode.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            EnableButtons(False)
        End If
    End Sub

    ''' <summary>
    ''' The active filter is kept so it can be restored after the reload. Column filter and find
    ''' text are cleared so that every row is visible to the loops below, and DoEvents lets the view
    ''' apply that before counting rows. The find text is not restored afterwards.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim vCrit As CriteriaOperator = gvRindenabzug.ActiveFilterCriteria
        gvRindenabzug.ClearColumnsFilter()
        gvRindenabzug.FindFilterText = ""
        Application.DoEvents()

        ' Rows without a wood species stop the whole save before anything is written. The first
        ' such row is focused on its species column, and the form stays in edit mode.
        For i As Integer = 0 To gvRindenabzug.RowCount - 1
            If IsDBNull(gvRindenabzug.GetRowCellValue(i, "ID_T_HOLZART")) Then
                C_MssgBox.Meldung("FE-GL-49{" & gvRindenabzug.Columns("ID_T_HOLZART").Caption & "}", ucMssgBoxTyp.Information, "", "")
                gvRindenabzug.FocusedRowHandle = i
                gvRindenabzug.FocusedColumn = gvRindenabzug.Columns("ID_T_HOLZART")
                Exit Sub
            End If
        Next

        ' Stored IDs for the current calculation type, ascending. They act as slots that the grid
        ' rows fill in order: with stored IDs 4, 7, 9 and two grid rows, row 0 is written to ID 4,
        ' row 1 to ID 7, and ID 9 is deleted below.
        Dim al As New ArrayList
        Dim dtFilter As DataTable = C_Data.Table("SELECT ID FROM TSP_RINDENABZUG WHERE BERECHNUNGSART = " & uchBerechnungsart.ValueID & " ORDER BY ID")
        For i As Integer = 0 To dtFilter.Rows.Count - 1
            al.Add(dtFilter.Rows(i).Item("ID"))
        Next
        dtFilter = Nothing

        ' Rows without a backing DataRow give Nothing and are skipped, so they use up no stored
        ' ID.
        For i As Integer = 0 To gvRindenabzug.DataRowCount - 1
            Dim row As DataRow = gvRindenabzug.GetDataRow(i)
            If Not row Is Nothing Then
                ' No stored slot is left, so this row and every later one is inserted through the
                ' stored procedure. With stored IDs 4, 7, 9 and four grid rows, only the fourth
                ' row is inserted.
                If al.Count = 0 Then
                    ' DBNull becomes Nothing for each parameter. The decimal columns are passed as
                    ' text with precision 5 and scale 2, and the calculation type comes from the
                    ' selector, not from the row.
                    C_Data.ExecuteSQL("wfp_TSP_RINDENABZUG_INS", C_Data.ParBindInt32("BERECHNUNGSART", If(IsDBNull(uchBerechnungsart.ValueID), Nothing, uchBerechnungsart.ValueID)),
                                      C_Data.ParBindInt32("ID_T_HOLZART", If(IsDBNull(row.Item("ID_T_HOLZART")), Nothing, row.Item("ID_T_HOLZART"))),
                                      C_Data.ParBindDec("SW1", 5, 2, If(IsDBNull(row.Item("SW1")), Nothing, row.Item("SW1").ToString)),
                                      C_Data.ParBindDec("RA1", 5, 2, If(IsDBNull(row.Item("RA1")), Nothing, row.Item("RA1").ToString)),
                                      C_Data.ParBindDec("SW2", 5, 2, If(IsDBNull(row.Item("SW2")), Nothing, row.Item("SW2").ToString)),
                                      C_Data.ParBindDec("RA2", 5, 2, If(IsDBNull(row.Item("RA2")), Nothing, row.Item("RA2").ToString)),
                                      C_Data.ParBindDec("SW3", 5, 2, If(IsDBNull(row.Item("SW3")), Nothing, row.Item("SW3").ToString)),
                                      C_Data.ParBindDec("RA3", 5, 2, If(IsDBNull(row.Item("RA3")), Nothing, row.Item("RA3").ToString)),
                                      C_Data.ParBindDec("SW4", 5, 2, If(IsDBNull(row.Item("SW4")), Nothing, row.Item("SW4").ToString)),
                                      C_Data.ParBindDec("RA4", 5, 2, If(IsDBNull(row.Item("RA4")), Nothing, row.Item("RA4").ToString)),
                                      C_Data.ParBindDec("SW5", 5, 2, If(IsDBNull(row.Item("SW5")), Nothing, row.Item("SW5").ToString)),
                                      C_Data.ParBindDec("RA5", 5, 2, If(IsDBNull(row.Item("RA5")), Nothing, row.Item("RA5").ToString)),
                                      C_Data.ParBindDec("SW6", 5, 2, If(IsDBNull(row.Item("SW6")), Nothing, row.Item("SW6").ToString)),
                                      C_Data.ParBindDec("RA6", 5, 2, If(IsDBNull(row.Item("RA6")), Nothing, row.Item("RA6").ToString)),
                                      C_Data.ParBindDec("SW7", 5, 2, If(IsDBNull(row.Item("SW7")), Nothing, row.Item("SW7").ToString)),
                                      C_Data.ParBindDec("RA7", 5, 2, If(IsDBNull(row.Item("RA7")), Nothing, row.Item("RA7").ToString)),
                                      C_Data.ParBindDec("SW8", 5, 2, If(IsDBNull(row.Item("SW8")), Nothing, row.Item("SW8").ToString)),
                                      C_Data.ParBindDec("RA8", 5, 2, If(IsDBNull(row.Item("RA8")), Nothing, row.Item("RA8").ToString)),
                                      C_Data.ParBindDec("SW9", 5, 2, If(IsDBNull(row.Item("SW9")), Nothing, row.Item("SW9").ToString)),
                                      C_Data.ParBindDec("RA9", 5, 2, If(IsDBNull(row.Item("RA9")), Nothing, row.Item("RA9").ToString)),
                                      C_Data.ParBindDec("SW10", 5, 2, If(IsDBNull(row.Item("SW10")), Nothing, row.Item("SW10").ToString)),
                                      C_Data.ParBindDec("RA10", 5, 2, If(IsDBNull(row.Item("RA10")), Nothing, row.Item("RA10").ToString)),
                                      C_Data.ParBindDec("SW11", 5, 2, If(IsDBNull(row.Item("SW11")), Nothing, row.Item("SW11").ToString)),
                                      C_Data.ParBindDec("RA11", 5, 2, If(IsDBNull(row.Item("RA11")), Nothing, row.Item("RA11").ToString)),
                                      C_Data.ParBindDec("SW12", 5, 2, If(IsDBNull(row.Item("SW12")), Nothing, row.Item("SW12").ToString)),
                                      C_Data.ParBindDec("RA12", 5, 2, If(IsDBNull(row.Item("RA12")), Nothing, row.Item("RA12").ToString)),
                                      C_Data.ParBindDec("SW13", 5, 2, If(IsDBNull(row.Item("SW13")), Nothing, row.Item("SW13").ToString)),
                                      C_Data.ParBindDec("RA13", 5, 2, If(IsDBNull(row.Item("RA13")), Nothing, row.Item("RA13").ToString)),
                                      C_Data.ParBindDec("SW14", 5, 2, If(IsDBNull(row.Item("SW14")), Nothing, row.Item("SW14").ToString)),
                                      C_Data.ParBindDec("RA14", 5, 2, If(IsDBNull(row.Item("RA14")), Nothing, row.Item("RA14").ToString)),
                                      C_Data.ParBindDec("SW15", 5, 2, If(IsDBNull(row.Item("SW15")), Nothing, row.Item("SW15").ToString)),
                                      C_Data.ParBindDec("RA15", 5, 2, If(IsDBNull(row.Item("RA15")), Nothing, row.Item("RA15").ToString)),
                                      C_Data.ParBindDec("SW16", 5, 2, If(IsDBNull(row.Item("SW16")), Nothing, row.Item("SW16").ToString)),
                                      C_Data.ParBindDec("RA16", 5, 2, If(IsDBNull(row.Item("RA16")), Nothing, row.Item("RA16").ToString)),
                                      C_Data.ParBindDec("SW17", 5, 2, If(IsDBNull(row.Item("SW17")), Nothing, row.Item("SW17").ToString)),
                                      C_Data.ParBindDec("RA17", 5, 2, If(IsDBNull(row.Item("RA17")), Nothing, row.Item("RA17").ToString)),
                                      C_Data.ParBindDec("SW18", 5, 2, If(IsDBNull(row.Item("SW18")), Nothing, row.Item("SW18").ToString)),
                                      C_Data.ParBindDec("RA18", 5, 2, If(IsDBNull(row.Item("RA18")), Nothing, row.Item("RA18").ToString)),
                                      C_Data.ParBindDec("SW19", 5, 2, If(IsDBNull(row.Item("SW19")), Nothing, row.Item("SW19").ToString)),
                                      C_Data.ParBindDec("RA19", 5, 2, If(IsDBNull(row.Item("RA19")), Nothing, row.Item("RA19").ToString)),
                                      C_Data.ParBindDec("SW20", 5, 2, If(IsDBNull(row.Item("SW20")), Nothing, row.Item("SW20").ToString)),
                                      C_Data.ParBindDec("RA20", 5, 2, If(IsDBNull(row.Item("RA20")), Nothing, row.Item("RA20").ToString)),
                                      C_Data.ParBindDate("GUELTIG_BIS", If(IsDBNull(row.Item("GUELTIG_BIS")), Nothing, row.Item("GUELTIG_BIS")))
                                      )
                Else
                    ' Placeholders {0} to {42} follow the column order of the format arguments
                    ' below: type, species, then SW and RA pairs 1 to 20, then the valid-until
                    ' date. The target is always the first remaining stored ID, whatever ID the
                    ' grid row itself carries.
                    Dim sql As String = "UPDATE TSP_RINDENABZUG SET " &
                                        "BERECHNUNGSART={0}," &
                                        "ID_T_HOLZART={1}," &
                                        "SW1={2}," &
                                        "RA1={3}," &
                                        "SW2={4}," &
                                        "RA2={5}," &
                                        "SW3={6}," &
                                        "RA3={7}," &
                                        "SW4={8}," &
                                        "RA4={9}," &
                                        "SW5={10}," &
                                        "RA5={11}," &
                                        "SW6={12}," &
                                        "RA6={13}," &
                                        "SW7={14}," &
                                        "RA7={15}," &
                                        "SW8={16}," &
                                        "RA8={17}," &
                                        "SW9={18}," &
                                        "RA9={19}," &
                                        "SW10={20}," &
                                        "RA10={21}," &
                                        "SW11={22}," &
                                        "RA11={23}," &
                                        "SW12={24}," &
                                        "RA12={25}," &
                                        "SW13={26}," &
                                        "RA13={27}," &
                                        "SW14={28}," &
                                        "RA14={29}," &
                                        "SW15={30}," &
                                        "RA15={31}," &
                                        "SW16={32}," &
                                        "RA16={33}," &
                                        "SW17={34}," &
                                        "RA17={35}," &
                                        "SW18={36}," &
                                        "RA18={37}," &
                                        "SW19={38}," &
                                        "RA19={39}," &
                                        "SW20={40}," &
                                        "RA20={41}," &
                                        "GUELTIG_BIS={42}" &
                                        " WHERE ID = " & al.Item(0)

                    ' Drops the ID just used, which is the smallest one left, so the next grid row
                    ' updates the next stored ID.
                    al.Remove(al.Item(0))

                    ' Values go into the statement as text. Empty cells become the literal NULL,
                    ' and decimal commas become dots, so 12,5 is written as 12.5. The date is
                    ' converted by TransDate_toSQL. Any reordering here must be mirrored in the
                    ' placeholder numbers above.
                    C_Data.ExecuteSQL(String.Format(sql, uchBerechnungsart.ValueID,
                                                    IIf(IsDBNull(row.Item("ID_T_HOLZART")), "NULL", row.Item("ID_T_HOLZART")),
                                                    IIf(IsDBNull(row.Item("SW1")), "NULL", row.Item("SW1").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA1")), "NULL", row.Item("RA1").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW2")), "NULL", row.Item("SW2").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA2")), "NULL", row.Item("RA2").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW3")), "NULL", row.Item("SW3").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA3")), "NULL", row.Item("RA3").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW4")), "NULL", row.Item("SW4").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA4")), "NULL", row.Item("RA4").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW5")), "NULL", row.Item("SW5").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA5")), "NULL", row.Item("RA5").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW6")), "NULL", row.Item("SW6").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA6")), "NULL", row.Item("RA6").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW7")), "NULL", row.Item("SW7").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA7")), "NULL", row.Item("RA7").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW8")), "NULL", row.Item("SW8").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA8")), "NULL", row.Item("RA8").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW9")), "NULL", row.Item("SW9").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA9")), "NULL", row.Item("RA9").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW10")), "NULL", row.Item("SW10").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA10")), "NULL", row.Item("RA10").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW11")), "NULL", row.Item("SW11").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA11")), "NULL", row.Item("RA11").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW12")), "NULL", row.Item("SW12").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA12")), "NULL", row.Item("RA12").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW13")), "NULL", row.Item("SW13").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA13")), "NULL", row.Item("RA13").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW14")), "NULL", row.Item("SW14").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA14")), "NULL", row.Item("RA14").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW15")), "NULL", row.Item("SW15").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA15")), "NULL", row.Item("RA15").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW16")), "NULL", row.Item("SW16").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA16")), "NULL", row.Item("RA16").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW17")), "NULL", row.Item("SW17").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA17")), "NULL", row.Item("RA17").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW18")), "NULL", row.Item("SW18").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA18")), "NULL", row.Item("RA18").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW19")), "NULL", row.Item("SW19").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA19")), "NULL", row.Item("RA19").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("SW20")), "NULL", row.Item("SW20").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("RA20")), "NULL", row.Item("RA20").ToString.Replace(",", ".")),
                                                    IIf(IsDBNull(row.Item("GUELTIG_BIS")), "NULL", c_format.TransDate_toSQL(row.Item("GUELTIG_BIS").ToString))
                                                    ))
                End If
            End If
        Next

        ' Stored IDs not claimed by a grid row are deleted, each in its own transaction. A failure
        ' shows the exception text, rolls back only that delete and moves on to the next ID. The
        ' inserts and updates above are not part of these transactions.
        For i As Integer = 0 To al.Count - 1
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("wfp_TSP_RINDENABZUG_DEL", C_Data.ParBindInt32("ID", al.Item(i)))
                C_Data.Commit()
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Information, "", "")
                C_Data.Rollback()
            End Try
        Next

        ' The reload shows the database state, including IDs of inserted rows. Passing 0 skips
        ' reselection, so focus is not kept.
        RefreshGrid(0)

        ' Puts back the filter saved at the start, now applied to the reloaded rows.
        If Not vCrit Is Nothing Then
            gvRindenabzug.ActiveFilterCriteria = vCrit
        End If

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Before the row is removed, LINE is renumbered from 1. The counter does not advance on the
    ''' focused row, so it shares its number with the next row. With three rows and row 1 focused,
    ''' the values are 1, 2, 2, which leaves 1, 2 once row 1 is gone. The database row disappears
    ''' only at the next save, when one stored ID goes unclaimed.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If gvRindenabzug.FocusedRowHandle >= 0 Then
            Dim Counter As Integer = 1
            For i As Integer = 0 To gvRindenabzug.RowCount - 1
                gvRindenabzug.SetRowCellValue(gvRindenabzug.GetRowHandle(i), "LINE", Counter)
                If gvRindenabzug.GetRowHandle(i) <> gvRindenabzug.FocusedRowHandle Then
                    Counter += 1
                End If
            Next

            gvRindenabzug.DeleteRow(gvRindenabzug.FocusedRowHandle)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Discards unsaved grid edits by reloading from the database and tries to refocus the row that
    ''' had focus, using its ID. A new row with no ID gives 0, so nothing is reselected. Afterwards
    ''' the form returns to view mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        RefreshGrid(If(IsDBNull(gvRindenabzug.GetFocusedRowCellValue("ID")), 0, gvRindenabzug.GetFocusedRowCellValue("ID")))
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Leaving a row is allowed only while the close button is enabled, which EnableButtons ties to
    ''' view mode. In edit mode, focus is kept on the current row.
    ''' </summary>
    Private Sub gvRindenabzug_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
        e.Allow = bbiClose.Enabled
    End Sub
End Class
