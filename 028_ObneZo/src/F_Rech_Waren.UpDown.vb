' Lets the user manage the line items of the header record shown in gvRechWaren, and fills the
' lookup editors used to edit a line. strTable selects which item table the SQL writes to:
' RECH_WAREN, ANGEBOT_WAREN, VERTRAG_WAREN or AUFTRAG_WAREN. The up and down buttons swap the
' ORDNUNG values of two neighbouring rows. The column menu's sort entries instead renumber every
' row to match the order on screen. bolChange and bolRun record what happened for code that runs
' later, and bbiWeiter only closes the form once the grid holds at least one row.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraGrid.Editors
Imports ObraBex
Imports DorlaVex
Imports LanviVo
Imports DevExpress.XtraEditors
Imports System.Data.Common
Imports CalneRio
Imports DevExpress.AIIntegration.Blazor.Model.Models
Imports DevExpress.Export.Xl
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.Utils.Menu

Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Pressing Ctrl in the number field starts the same handler as a click on the catalogue
    ''' button, so both routes share one code path.
    ''' </summary>
    Private Sub ucnNummer_ValuePressCtrl() Handles ucnNummer.ValuePressCtrl
        sbWarenkatalog.PerformClick()
    End Sub

    ''' <summary>
    ''' Choosing a goods group copies that group's unit (ID, short and long text from T_ME) into the
    ''' unit editor.
    ''' </summary>
    Private Sub uchGruppe_ValueChanged() Handles uchGruppe.ValueChanged
        If uchGruppe.Value <> "" Then
            Dim NewTable As DataTable = C_Data.Table("SELECT T_ME.ID, T_ME.KURZ, T_ME.LANG " &
                                                     "FROM T_ME LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID_T_ME =T_ME.ID " &
                                                     "WHERE T_WAREN_GR.ID =  " & Val(uchGruppe.ValueID))

            ' If the group has no matching unit row, the unit editor keeps whatever it held
            ' before.
            If NewTable.Rows.Count() <> 0 Then
                Dim NewRow As DataRow = NewTable.Rows(0)
                uchEinheit.ValueID = NewRow("ID").ToString()
                uchEinheit.Value = NewRow("KURZ").ToString()
                uchEinheit.ValueLong = NewRow("LANG").ToString()
            End If
        Else
            ' Clearing the group only unlocks the unit editor; the unit value it holds is left as
            ' it is.
            uchEinheit.ValueLock = False
        End If
    End Sub

    ''' <summary>
    ''' Moves the focused line one place down by swapping ORDNUNG with the next row, then reloads
    ''' the grid.
    ''' </summary>
    Private Sub bbiDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDown.ItemClick
        Dim strOrdnung As String
        If gvRechWaren.FocusedRowHandle >= 0 Then
            ' The last row has nowhere to go, so nothing happens; with a single row, index 0
            ' equals RowCount - 1 and the method does nothing.
            If gvRechWaren.GetFocusedDataSourceRowIndex <> gvRechWaren.RowCount - 1 Then
                ' Data source indices start at 0 and ORDNUNG at 1, so the focused row's new
                ' position is index + 2. For index 2 (ORDNUNG 3), the next row gets 3 and the
                ' focused row gets 4.
                strOrdnung = gvRechWaren.GetFocusedDataSourceRowIndex + 2
                ' If strTable matches none of the four cases, no SQL runs, but the grid is still
                ' refreshed and bolChange is still set.
                Select Case strTable
                    Case "RECH_KOPF"
                        ' The focused row is set to NULL first, so the two rows never hold the
                        ' same ORDNUNG value between the statements.
                        C_Data.ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                        ' GetRowHandle turns the data source index of the next row into the row
                        ' handle that GetDataRow expects.
                        C_Data.ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex + 1))("ID"))
                        C_Data.ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                    Case "ANGEBOT_KOPF"
                        C_Data.ExecuteSQL("UPDATE ANGEBOT_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                        C_Data.ExecuteSQL("UPDATE ANGEBOT_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex + 1))("ID"))
                        C_Data.ExecuteSQL("UPDATE ANGEBOT_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                    Case "VERTRAG_KOPF"
                        C_Data.ExecuteSQL("UPDATE VERTRAG_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                        C_Data.ExecuteSQL("UPDATE VERTRAG_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex + 1))("ID"))
                        C_Data.ExecuteSQL("UPDATE VERTRAG_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                    Case "AUFTRAG_KOPF_WAREN"
                        C_Data.ExecuteSQL("UPDATE AUFTRAG_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                        C_Data.ExecuteSQL("UPDATE AUFTRAG_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex + 1))("ID"))
                        C_Data.ExecuteSQL("UPDATE AUFTRAG_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                End Select
                ' The moved row's ID is passed to RefreshGrid, which receives the line that was
                ' just moved.
                RefreshGrid(gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                ' Marks the item order as changed for later code on this form.
                bolChange = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the focused line one place up by swapping ORDNUNG with the previous row; it mirrors
    ''' bbiDown_ItemClick.
    ''' </summary>
    Private Sub bbiUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUp.ItemClick
        Dim strOrdnung As String
        Dim intFocusedRowHandle As Integer
        ' Index 0 is the first row and cannot move up.
        If gvRechWaren.GetFocusedDataSourceRowIndex >= 1 Then
            ' The focused row's new 1-based position equals its current 0-based index. For index 3
            ' (ORDNUNG 4), the previous row gets 4 and the focused row gets 3.
            strOrdnung = gvRechWaren.GetFocusedDataSourceRowIndex
            ' The handle is saved before the updates, so the refresh below reads the ID of the row
            ' that was moved.
            intFocusedRowHandle = gvRechWaren.FocusedRowHandle
            Select Case strTable
                Case "RECH_KOPF"
                    C_Data.ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                    ' The previous row takes the focused row's old position, index + 1, while the
                    ' focused row is briefly NULL.
                    C_Data.ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex - 1))("ID"))
                    C_Data.ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                Case "ANGEBOT_KOPF"
                    C_Data.ExecuteSQL("UPDATE ANGEBOT_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                    C_Data.ExecuteSQL("UPDATE ANGEBOT_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex - 1))("ID"))
                    C_Data.ExecuteSQL("UPDATE ANGEBOT_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                Case "VERTRAG_KOPF"
                    C_Data.ExecuteSQL("UPDATE VERTRAG_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                    C_Data.ExecuteSQL("UPDATE VERTRAG_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex - 1))("ID"))
                    C_Data.ExecuteSQL("UPDATE VERTRAG_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                Case "AUFTRAG_KOPF_WAREN"
                    C_Data.ExecuteSQL("UPDATE AUFTRAG_WAREN SET ORDNUNG = NULL WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
                    C_Data.ExecuteSQL("UPDATE AUFTRAG_WAREN SET ORDNUNG = " & gvRechWaren.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.GetRowHandle(gvRechWaren.GetFocusedDataSourceRowIndex - 1))("ID"))
                    C_Data.ExecuteSQL("UPDATE AUFTRAG_WAREN SET ORDNUNG = " & strOrdnung & " WHERE ID = " & gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID"))
            End Select
            RefreshGrid(gvRechWaren.GetDataRow(intFocusedRowHandle)("ID"))
            bolChange = True

        End If
    End Sub

    ''' <summary>
    ''' Cuts the grid's column and footer menus down to a few entries, and sends the sort entries to
    ''' LvOpenForm so a sort also rewrites ORDNUNG.
    ''' </summary>
    Private Sub gvRechWaren_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvRechWaren.PopupMenuShowing
        Select Case e.MenuType
            Case Is = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim ColMenu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
                Dim newItems As New ArrayList()

                ' Each standard item is hidden or kept. The sort and clear-sort items are hidden
                ' and get a replacement that carries the same caption, image and Tag.
                For i = 0 To ColMenu.Items.Count - 1
                    Select Case ColMenu.Items(i).Tag
                        Case Is = GridStringId.MenuColumnSortAscending, GridStringId.MenuColumnSortDescending

                            ColMenu.Items(i).Visible = False

                            ' Only enabled items get a replacement, so a sort action that is
                            ' unavailable stays unavailable.
                            If ColMenu.Items(i).Enabled Then
                                ' The check item copies the original's checked state, so the
                                ' current sort direction stays marked.
                                Dim newItem = New DevExpress.Utils.Menu.DXMenuCheckItem(ColMenu.Items(i).Caption, DirectCast(ColMenu.Items(i), DevExpress.Utils.Menu.DXMenuCheckItem).Checked, ColMenu.Items(i).GetImage(), AddressOf LvOpenForm)
                                newItem.Tag = ColMenu.Items(i).Tag
                                newItems.Add(newItem)
                            End If

                        Case Is = GridStringId.MenuColumnClearSorting, GridStringId.MenuColumnClearAllSorting
                            ColMenu.Items(i).Visible = False
                            If ColMenu.Items(i).Enabled Then
                                Dim newItem = New DevExpress.Utils.Menu.DXMenuItem(ColMenu.Items(i).Caption, AddressOf LvOpenForm, ColMenu.Items(i).GetImage()) With {.Tag = ColMenu.Items(i).Tag}
                                newItems.Add(newItem)
                            End If

                        ' The two best-fit items are the only original entries left visible.
                        Case Is = GridStringId.MenuColumnBestFit
                            ColMenu.Items(i).Visible = True


                        Case Is = GridStringId.MenuColumnBestFitAllColumns
                            ColMenu.Items(i).Visible = True

                        Case Else
                            ColMenu.Items(i).Visible = False
                    End Select

                Next
                ' Replacements are inserted from index 0 onward, so they appear at the top of the
                ' menu in their original order.
                For i = 0 To newItems.Count - 1
                    ColMenu.Items.Insert(i, newItems(i))
                Next

            ' Every footer (summary) menu item is hidden.
            Case Is = DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                Dim FootMenu As DevExpress.XtraGrid.Menu.GridViewFooterMenu = e.Menu
                For i = 0 To FootMenu.Items.Count - 1
                    FootMenu.Items(i).Visible = False
                Next
        End Select
    End Sub


    ''' <summary>
    ''' Handles the replacement sort items. After the user confirms, it applies the chosen sort to
    ''' DXSelCol and then renumbers ORDNUNG from 1 in the new visible order. If the user declines,
    ''' nothing changes.
    ''' </summary>
    Private Sub LvOpenForm(sender As System.Object, e As System.EventArgs)
        If C_MssgBox.Meldung("SI-HV-03", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
            ' The item's Tag, copied from the original menu item, decides which sort action to
            ' apply.
            Select Case sender.tag

                Case Is = GridStringId.MenuColumnSortAscending
                    If DXSelCol IsNot Nothing Then DXSelCol.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                Case Is = GridStringId.MenuColumnSortDescending
                    If DXSelCol IsNot Nothing Then DXSelCol.SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                Case Is = GridStringId.MenuColumnClearSorting
                    If DXSelCol IsNot Nothing Then DXSelCol.SortOrder = DevExpress.Data.ColumnSortOrder.None
                Case Is = GridStringId.MenuColumnClearAllSorting
                    ' Walks backwards because clearing a column's sort removes it from
                    ' SortedColumns, which would shift the later indices.
                    For i = gvRechWaren.SortedColumns.Count - 1 To 0 Step -1
                        gvRechWaren.SortedColumns(i).SortOrder = DevExpress.Data.ColumnSortOrder.None
                    Next
            End Select
            ' Lets the grid apply the new sort before its rows are read in display order.
            Application.DoEvents()

            ' RECH_WAREN is the default and also covers strTable "RECH_KOPF".
            Dim strWarenTable As String = "RECH_WAREN"
            Select Case strTable
                Case "ANGEBOT_KOPF" : strWarenTable = "ANGEBOT_WAREN"
                Case "VERTRAG_KOPF" : strWarenTable = "VERTRAG_WAREN"
                Case "AUFTRAG_KOPF_WAREN" : strWarenTable = "AUFTRAG_WAREN"
            End Select

            ' Row handle i is the i-th visible row, so the top row gets ORDNUNG 1. With three rows
            ' sorted descending, the rows on screen get 1, 2 and 3 in that order.
            For i As Integer = 0 To gvRechWaren.RowCount - 1
                C_Data.ExecuteSQL("UPDATE " & strWarenTable & " SET ORDNUNG = " & i + 1 & " WHERE ID = " & gvRechWaren.GetRowCellValue(i, "ID"))
                ' The grid cell is updated as well, so the shown ORDNUNG matches the database
                ' without a reload.
                gvRechWaren.SetRowCellValue(i, "ORDNUNG", i + 1)
                ' Set inside the loop, so bolRun stays unchanged when the grid has no rows.
                bolRun = True
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens the Gemarkung help form on the current ID. Only if it returns True is its selection
    ''' copied back and the editor told to take it by "ID".
    ''' </summary>
    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        Dim F As New CalneRio.F_A_T_GEMARKUNG
        If F.RunHelp(uchGemarkung.ValueID, 0, "RECH_WAREN") = True Then
            uchGemarkung.ValueID = F.IdSelect
            uchGemarkung.ValuePressCtrlOK = "ID"
        End If
        ' The help form is disposed whether or not a selection was made.
        F.Dispose()
    End Sub

    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource

        Dim strSQL As String
        ' Lists only rows whose UNZULASSIG is 0 or NULL, in LDNR order. Short and long texts are
        ' aliased as GEMARKUNG_KURZ and GEMARKUNG_LANG.
        strSQL = " SELECT T_GEMARKUNG.ID, T_GEMARKUNG.GEM_KURZ AS GEMARKUNG_KURZ, " & _
             " T_GEMARKUNG.GEM_LANG GEMARKUNG_LANG " & _
             " FROM T_GEMARKUNG " & _
             " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG,0) = 0 " & _
             " ORDER BY T_GEMARKUNG.LDNR "

        C_Comm.uchSQL(uchGemarkung, strSQL)

    End Sub

    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource

        Dim strSQL As String
        ' Uses the same filter and order as the Gemarkung list, but the short and long texts are
        ' aliased simply as KURZ and LANG.
        strSQL = " SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ KURZ,  " & _
             " T_QUASATOR.WO_LANG  LANG " & _
             " FROM T_QUASATOR " & _
             " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 " & _
             " ORDER BY T_QUASATOR.LDNR "

        C_Comm.uchSQL(uchQuasator, strSQL)

    End Sub

    ''' <summary>
    ''' Opens the Quasator help form with the current ID and IdACL; on success the editor is told to
    ''' accept the value by "ID".
    ''' </summary>
    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Dim F As New F_A_T_QUASATOR
        If F.RunHelp(uchQuasator.ValueID, "", IdACL) = True Then
            uchQuasator.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        ' Leaving with an empty grid is refused with message FE-HV-07, and the form stays open.
        If gvRechWaren.RowCount = 0 Then
            C_MssgBox.Meldung("FE-HV-07", ucMssgBoxTyp.OK, "", "")
            Exit Sub
        Else
            ' bolRun is set before closing, so code that runs after the close can tell the user
            ' left through this button.
            bolRun = True
            Me.Close()
        End If
    End Sub

End Class
