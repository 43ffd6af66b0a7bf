' Handles the toolbar, grid and detail-field events of an editor for the rail price lines
' (VERTRAG_PREIS_BAHN) of the contract IdVertragKopf. Copying reads the selected rows and inserts
' one new row per source row under the same contract. RefreshGrid then reloads the grid, and the
' copies are selected. The edit switch turns the grid into in-place editing. While it is on, each
' closed cell editor writes its column straight to the database and calls VERTRAG_KOPF_ANDERUNG.
' Station and price edits also use dtBahnDatasource, which valuedata loads, and the
' QueryProcessKey handler that RefreshGrid attaches.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ValvaLia
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class ucVertragPreisBahn_edit
    Inherits ucBaseVertragPreis_Edit

#Region "Controle Manipulation"

    Private Sub bbiKopieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKopieren.ItemClick
        ' The ID check skips the single all-NULL row that RefreshGrid's left join yields for a
        ' contract without price lines, so an empty contract copies nothing.
        If gvPreis.RowCount >= 1 AndAlso Not gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID").ToString = "" Then
            'Zeilen Selektieren
            Dim selectedRows() As Integer = gvPreis.GetSelectedRows()
            'Zeilen kopieren
            Dim strID_list As String = ""
            Dim lngIDNEW As Integer
            For Each rowHandle As Integer In selectedRows
                ' Builds a comma-separated ID list; selected rows with IDs 7 and 9 give "7,9".
                strID_list &= If(strID_list = "", "", ",") & gvPreis.GetRowCellValue(rowHandle, "ID")
            Next
            ' With no selected row the message FE-GL-01 is shown and nothing is inserted.
            If strID_list = "" Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If
            ' Source rows are read in ORDNUNG order, so the copies keep their relative order.
            ' strID_list is then cleared and reused to collect the new IDs.
            Dim strSQL As String = "SELECT * FROM VERTRAG_PREIS_BAHN WHERE ID IN (" & strID_list & ") ORDER BY ORDNUNG"
            strID_list = ""
            Dim dtVertrag As DataTable = C_Data.Table(strSQL)
            ' Each source row first gets an empty row for this contract, and its new ID is read
            ' back through OUTPUT INSERTED. The UPDATE then fills it and sets ORDNUNG to the
            ' contract's current maximum plus one. Empty values become NULL, decimal commas become
            ' points ("12,5" becomes 12.5), quotes in BEZEICHNUNG are doubled, and NICHT_DRUCKEN
            ' becomes 1 only when it is non-null and true.
            For i = 0 To dtVertrag.Rows.Count - 1
                'Neuen Datatensatz Holen
                lngIDNEW = C_Data.Table("declare @ID_NEW table (ID int) " & " INSERT INTO VERTRAG_PREIS_BAHN (ID_VERTRAG) OUTPUT INSERTED.ID into @ID_NEW VALUES ( " & IdVertragKopf & ") " & " SELECT ID FROM @ID_NEW ").Rows(0).Item(0)

                'Fenster Daten kopieren ==========================================================================================
                'Daten kopieren
                C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN" &
                                 " SET " &
                                 " ORDNUNG = (SELECT MAX(ORDNUNG)+1 FROM VERTRAG_PREIS_BAHN WHERE ID_VERTRAG = " & IdVertragKopf & ")," &
                                 " BEZEICHNUNG = " & If(dtVertrag.Rows(i).Item("BEZEICHNUNG").ToString = "", "NULL", " '" & Replace(dtVertrag.Rows(i).Item("BEZEICHNUNG").ToString, "'", "''") & "' ") & ", " & "ID_T_ME = " & If(dtVertrag.Rows(i).Item("ID_T_ME").ToString = "", "NULL", dtVertrag.Rows(i).Item("ID_T_ME")) & "," &
                                 " ID_T_TRANSPORTMITTEL = " & If(dtVertrag.Rows(i).Item("ID_T_TRANSPORTMITTEL").ToString = "", "NULL", dtVertrag.Rows(i).Item("ID_T_TRANSPORTMITTEL").ToString) & "," &
                                 " KM_VON = " & If(dtVertrag.Rows(i).Item("KM_VON").ToString = "", "NULL", Replace(dtVertrag.Rows(i).Item("KM_VON").ToString, ",", ".")) & "," &
                                 " KM_BIS = " & If(dtVertrag.Rows(i).Item("KM_BIS").ToString = "", "NULL", Replace(dtVertrag.Rows(i).Item("KM_BIS").ToString, ",", ".")) & "," &
                                 " ID_T_BAHN_STATION = " & If(dtVertrag.Rows(i).Item("ID_T_BAHN_STATION").ToString = "", "NULL", dtVertrag.Rows(i).Item("ID_T_BAHN_STATION").ToString) & "," &
                                 " DATUM_GUELTIG_BIS = " & If(dtVertrag.Rows(i).Item("DATUM_GUELTIG_BIS").ToString = "", "NULL", c_format.TransDate_toSQL(c_format.to_string(dtVertrag.Rows(i).Item("DATUM_GUELTIG_BIS").ToString, "dd.MM.yyyy"))) & "," &
                                 " NICHT_DRUCKEN = " & If(Not IsDBNull(dtVertrag.Rows(i).Item("NICHT_DRUCKEN")) AndAlso CBool(dtVertrag.Rows(i).Item("NICHT_DRUCKEN")), 1, 0) & "," &
                                 " PREIS = " & If(dtVertrag.Rows(i).Item("PREIS").ToString = "", "NULL", Replace(dtVertrag.Rows(i).Item("PREIS").ToString, ",", ".")) &
                                 " WHERE ID = " & lngIDNEW)

                'Zusammenstellung der Zeilen
                strID_list &= If(strID_list = "", "", ",") & lngIDNEW
            Next
            dtVertrag = Nothing

            ' Reloads the grid and focuses the last copy made.
            RefreshGrid(lngIDNEW)
            'Alle Kopierten Zeilen selektieren
            Dim RowHandleL As Integer
            ' selectedRows has one slot per source row, and one copy was made per row, so its
            ' slots are reused for the handles of the new rows.
            For x_row As Integer = strID_list.Split(",").GetLowerBound(0) To strID_list.Split(",").GetUpperBound(0)
                ' The copies received rising ORDNUNG values and the grid is ordered by ORDNUNG, so
                ' each search starts at the handle found for the previous copy.
                RowHandleL = gvPreis.LocateByDisplayText(RowHandleL, gvPreis.Columns("ID"), CInt(strID_list.Split(",")(x_row)))
                selectedRows(x_row) = RowHandleL
            Next
            'Zeile Rest deselektieren
            gvPreis.UnselectRow(0)
            'Kopierte Zeilen selektieren 
            For Each x_SelectedRows As Integer In selectedRows
                gvPreis.SelectRow(x_SelectedRows)
            Next

            'Fenster Status Geändert
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Switching on locks the toolbar and opens the PREIS editor on the first row. Switching off
    ''' saves and returns to read-only browsing.
    ''' </summary>
    Private Sub btsiEdit_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles btsiEdit.CheckedChanged
        ' While checked, gvPreis_BeforeLeaveRow lets the focus move between rows, and
        ' gvPreis_FocusedRowChanged leaves the detail fields untouched.
        If btsiEdit.Checked Then
            bbiNeu.Enabled = False
            bbiBearbeiten.Enabled = False
            bbiLoschen.Enabled = False
            bbiKopieren.Enabled = False
            bbiUp.Enabled = False
            bbiDown.Enabled = False
            bbiSerienAnderung.Enabled = False
            bbiClose.Enabled = False

            gvPreis.OptionsBehavior.Editable = True
            gvPreis.OptionsSelection.EnableAppearanceFocusedCell = True
            gvPreis.FocusedColumn = gvPreis.Columns("PREIS")
            gvPreis.MoveFirst()
            gvPreis.Focus()
            gvPreis.ShowEditor()
        Else 'click to Save
            ' Closing the editor raises HiddenEditor, which writes the last edited cell before the
            ' reload below reads the table again.
            gvPreis.CloseEditor()
            gvPreis.UpdateCurrentRow()
            gvPreis.OptionsSelection.EnableAppearanceFocusedCell = False
            gvPreis.OptionsBehavior.Editable = False
            EnableButtons(True)

            ' Passing 0 reloads without searching for a row, so focus stays where binding leaves
            ' it.
            RefreshGrid(0)
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Writes only the focused column of the focused row. Only PREIS, ID_T_BAHN_STATION,
    ''' DATUM_GUELTIG_BIS and NICHT_DRUCKEN are editable per RefreshGrid, and each has its own
    ''' branch here. A blank station becomes NULL, and a price "1234,5" is written as 1234.5. A date
    ''' whose value is Nothing is not written at all.
    ''' </summary>
    Private Sub gvPreis_HiddenEditor(sender As Object, e As EventArgs) Handles gvPreis.HiddenEditor
        If gvPreis.FocusedColumn.FieldName = "NICHT_DRUCKEN" Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET " & gvPreis.FocusedColumn.FieldName & " = " & IIf(Not IsDBNull(gvPreis.GetFocusedValue) AndAlso gvPreis.GetFocusedValue, 1, 0) & "" & " WHERE ID = " & gvPreis.GetFocusedRowCellValue("ID"))
            VERTRAG_KOPF_ANDERUNG()
        ElseIf gvPreis.FocusedColumn.FieldName = "ID_T_BAHN_STATION" Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET " & gvPreis.FocusedColumn.FieldName & " = " & If(IsDBNull(gvPreis.GetFocusedValue) OrElse gvPreis.GetFocusedValue.ToString = "", "NULL", gvPreis.GetFocusedValue.ToString) & " WHERE ID = " & gvPreis.GetFocusedRowCellValue("ID"))
            VERTRAG_KOPF_ANDERUNG()
        ElseIf gvPreis.FocusedColumn.FieldName = "PREIS" Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET " & gvPreis.FocusedColumn.FieldName & " = " & IIf(IsDBNull(gvPreis.GetFocusedValue), "NULL", Replace(gvPreis.GetFocusedValue.ToString, ",", ".")) & "" & " WHERE ID = " & gvPreis.GetFocusedRowCellValue("ID"))
            VERTRAG_KOPF_ANDERUNG()
        ElseIf gvPreis.FocusedColumn.FieldName = "DATUM_GUELTIG_BIS" AndAlso gvPreis.GetFocusedValue IsNot Nothing Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET " & gvPreis.FocusedColumn.FieldName & " = " & If(IsDBNull(gvPreis.GetFocusedValue), "NULL", c_format.TransDate_toSQL(c_format.to_string(gvPreis.GetFocusedValue.ToString, "dd.MM.yyyy"))) & " WHERE ID = " & gvPreis.GetFocusedRowCellValue("ID"))
            VERTRAG_KOPF_ANDERUNG()
        End If
    End Sub

    ''' <summary>
    ''' The KM_BIS label turns bold while the value is empty. gvPreis_FocusedRowChanged also calls
    ''' this after loading a row.
    ''' </summary>
    Private Sub ucnKmBis_ValueChanged() Handles ucnKmBis.ValueChanged
        If ucnKmBis.Value = "" Then
            lcKmBis.Font = New System.Drawing.Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, Drawing.FontStyle.Bold)
        Else
            lcKmBis.Font = New System.Drawing.Font(lcKmBis.Font.FontFamily, lcKmBis.Font.Size, Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Enter in KM_BIS moves focus to the save button and then fills an empty description.
    ''' </summary>
    Private Sub ucnLaengeBis_ValuePressEnter() Handles ucnKmBis.ValuePressEnter
        C_Focus.SetFocus(Me, bbiSpeichern)
        AutoGenerateBezeichnung()
    End Sub

    ''' <summary>
    ''' Tab behaves like Enter, whatever its direction.
    ''' </summary>
    Private Sub ucnLaengeBis_ValuePressTab(ByVal pForward As Boolean) Handles ucnKmBis.ValuePressTab
        C_Focus.SetFocus(Me, bbiSpeichern)
        AutoGenerateBezeichnung()
    End Sub

    Private Sub AutoGenerateBezeichnung()
        ' Runs only when the description is empty and at least one source is set. Transport "AB"
        ' with 10 to 50 km gives "AB/10Km - 50Km". "AB" with only 50 gives "AB/50Km", and 10 to 50
        ' without transport gives "10Km - 50Km".
        If uctBezeichnung.Value = "" AndAlso (uchTransportmittel.ValueID <> "" Or ucnKMVon.Value <> "" Or ucnKmBis.Value <> "") Then
            uctBezeichnung.Value += uchTransportmittel.Value
            uctBezeichnung.Value += If(ucnKMVon.Value = "", "", If(uctBezeichnung.Value = "", "", "/") & ucnKMVon.Value & "Km")
            uctBezeichnung.Value += If(ucnKmBis.Value = "", "", If(uctBezeichnung.Value = "", "", If(ucnKMVon.Value = "", "/", " - ")) & ucnKmBis.Value & "Km")

            ' Cuts the result to the field's maximum length.
            uctBezeichnung.Value = Microsoft.VisualBasic.Left(uctBezeichnung.Value, uctBezeichnung.ValueMaxLenght)
        End If
    End Sub

    Private Sub gvPreis_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gvPreis.RowCellStyle
        'Hintergrund eingabe Felder Grau
        If btsiEdit.Checked Then
            ' In edit mode, read-only columns get the read-only background so editable cells stand
            ' out.
            If Not e.Column.OptionsColumn.AllowEdit Then
                e.Appearance.BackColor = C_GridDX.ReadOnlyColor
            End If
        End If
    End Sub

    Private Sub gvPreis_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles gvPreis.CellValueChanging
        'Bahnstationsname übernehmen ==============================================================================================================
        If e.RowHandle >= 0 AndAlso e.Column.FieldName = "ID_T_BAHN_STATION" Then
            If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse e.Value.ToString = "" Then
                gvPreis.SetRowCellValue(e.RowHandle, "T_BAHN_STATION_LANG", DBNull.Value)
            Else
                ' The "0" prefix keeps CInt from failing on a value like "12" only by padding it
                ' to "012", which is still 12.
                Dim intIdBahnStation As Integer = CInt("0" & e.Value.ToString)
                Dim RowBahnStation As DataRow = dtBahnDatasource.AsEnumerable.Where(Function(x) x("ID") = intIdBahnStation).FirstOrDefault()
                ' An ID that is not in the lookup table clears the name.
                If RowBahnStation Is Nothing Then
                    gvPreis.SetRowCellValue(e.RowHandle, "T_BAHN_STATION_LANG", DBNull.Value)
                Else
                    gvPreis.SetRowCellValue(e.RowHandle, "T_BAHN_STATION_LANG", RowBahnStation("LANG").ToString)
                End If
            End If
        End If
    End Sub

    Private Sub gvPreis_DoubleClick(sender As Object, e As EventArgs) Handles gvPreis.DoubleClick
        ' A double-click opens the edit action only when it is enabled and visible, and only if
        ' the click hit a row rather than a header or empty space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvPreis_RowCountChanged(sender As Object, e As EventArgs) Handles gvPreis.RowCountChanged
        ' When the row count changes and a data row is focused, the detail fields are refreshed
        ' through the focus handler, which ignores its arguments.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            'Ereignis auslösen Update aktuelle zeile im Datensegment
            Me.gvPreis_FocusedRowChanged(gvPreis, Nothing)
        End If
    End Sub
#End Region

    Private Sub bbiWeiter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiWeiter.ItemClick
        ' Closes the XtraForm that hosts this control.
        CType(Parent, XtraForm).Close()
    End Sub

#Region "===== VERTRAG Change  ==================================================================================================="
    Private Sub bciEinhAlsVerRechE_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciEinhAlsVerRechE.CheckedChanged
        ' bolLoad keeps the initial state setting from being written back. User changes go to
        ' VERTRAG_KOPF at once as 1 or 0.
        If Not bolLoad Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET IST_EINHEIT_ALS_VERRECH = " & If(bciEinhAlsVerRechE.Checked, 1, 0) & " WHERE VERTRAG_KOPF.ID =" & IdVertragKopf)
        End If
    End Sub

    Private Sub riPreisEinh_QueryProcessKey(sender As Object, e As QueryProcessKeyEventArgs)
        ' Enter in the PREIS editor moves down one row. On the last row it jumps to the first row
        ' of the next column to the right whose name starts with PREIS, not counting PREISSUM.
        If e.KeyData = System.Windows.Forms.Keys.Enter Then
            'nächste Zelle
            If gvPreis.IsLastRow Then
                Dim IntColumnerese As Integer = -1
                For insert_icol As Integer = gvPreis.FocusedColumn.AbsoluteIndex + 1 To gvPreis.Columns.Count - 1
                    If Not gvPreis.Columns(insert_icol).FieldName = "PREISSUM" AndAlso Mid(gvPreis.Columns(insert_icol).FieldName, 1, 5) = "PREIS" Then
                        IntColumnerese = insert_icol
                        Exit For
                    End If
                Next
                ' Without such a column, focus returns to PREIS itself.
                If IntColumnerese = -1 Then
                    For insert_icol As Integer = 0 To gvPreis.Columns.Count - 1
                        If gvPreis.Columns(insert_icol).FieldName = "PREIS" Then
                            IntColumnerese = insert_icol
                            Exit For
                        End If
                    Next
                End If
                gvPreis.FocusedColumn = gvPreis.Columns(IntColumnerese)
                gvPreis.MoveFirst()
            Else
                gvPreis.MoveNext()
            End If
            ' A non-empty typed value is carried into the newly focused cell when that cell is
            ' empty or 0. Typing 25 and Enter fills 25 into the next row if its price is blank.
            If CType(sender, CalcEdit).Value.ToString <> "" Then
                If gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, gvPreis.FocusedColumn).ToString = "" OrElse gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, gvPreis.FocusedColumn) = 0 Then
                    gvPreis.SetRowCellValue(gvPreis.FocusedRowHandle, gvPreis.FocusedColumn, CType(sender, CalcEdit).Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the current contract ID to c_vertrag after each cell write.
    ''' </summary>
    Private Sub VERTRAG_KOPF_ANDERUNG()
        c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)
    End Sub

#End Region

End Class
