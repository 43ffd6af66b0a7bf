' Validates and saves two editable grids on this ribbon form back to their database tables.
' ValidGrid_Transportmittel checks each Transportmittel row, then sends the rows to the database
' as one UNION ALL query and tests the returned table for duplicate TRANSPORTMITTEL values,
' ignoring case. Each SaveGrid method turns every data row into a SELECT of literal values, joins
' these with UNION ALL and runs one MERGE keyed on ID, so the table ends up matching the grid.
' ToSqlNumber normalises numeric cell text for those literals, and the InitNewRow handler seeds
' ORDNUNG for new rows.
Partial Public Class F_A_TSP_JALVEVIA_HA_HS_ME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function ValidGrid_Transportmittel() As Boolean
        Dim validrow As Boolean = True
        ' Commits any value still open in a cell editor, so the checks below read what the user
        ' just typed and not the previous cell value.
        gvTransportmittel.CloseEditor()

        ' Rows whose handle has no DataRow are skipped. The first row that
        ' ValidDataRow_Transportmittel rejects ends validation with False, before the uniqueness
        ' pass runs.
        For i As Integer = 0 To gvTransportmittel.RowCount - 1
            Dim rowhandle As Integer = gvTransportmittel.GetRowHandle(i)

            If Not gvTransportmittel.GetDataRow(rowhandle) Is Nothing Then
                Dim blnReturn As Boolean = ValidDataRow_Transportmittel(rowhandle)
                If Not blnReturn Then
                    validrow = blnReturn
                    Return validrow
                End If
            End If
        Next

        ' Uniqueness is checked among the grid rows, which the save writes as the whole table.
        Dim selstr As List(Of String) = New List(Of String)

        For i As Integer = 0 To gvTransportmittel.RowCount - 1
            Dim rowhandle As Integer = gvTransportmittel.GetRowHandle(i)
            If Not gvTransportmittel.GetDataRow(rowhandle) Is Nothing Then
                ' An empty value becomes '' rather than NULL. Field(Of String) in the query below
                ' then yields an empty string instead of Nothing, so ToLower can be called on it.
                ' Single quotes are doubled: O'Neil becomes 'O''Neil'.
                selstr.Add("SELECT " & If(gvTransportmittel.GetRowCellValue(rowhandle, "TRANSPORTMITTEL").ToString() = "", "''", "'" & Replace(gvTransportmittel.GetRowCellValue(rowhandle, "TRANSPORTMITTEL").ToString(), "'", "''") & "'") & " TRANSPORTMITTEL," & If(gvTransportmittel.GetRowCellValue(rowhandle, "ID_T_TRANSPORTMITTEL").ToString() = "", "''", "'" & Replace(gvTransportmittel.GetRowCellValue(rowhandle, "ID_T_TRANSPORTMITTEL").ToString(), "'", "''") & "'") & " ID_T_TRANSPORTMITTEL")
            End If
        Next
        ' No data rows means no query can be built, and the grid counts as valid.
        If selstr.Count <= 0 Then Return validrow


        Dim dtGrid As DataTable = DorlaVex.C_Data.Table(String.Join(" UNION ALL ", selstr.ToList()))

        For i As Integer = 0 To dtGrid.Rows.Count - 1
            Dim transportmittel As String = dtGrid.Rows(i)("TRANSPORTMITTEL").ToString
            Dim listtransportmittel As String = dtGrid.Rows(i)("ID_T_TRANSPORTMITTEL").ToString
            'check if a row matches specified parameters
            Dim query = From dr In dtGrid Where dr.Field(Of String)("TRANSPORTMITTEL").ToLower = transportmittel.ToLower
            If query.ToList.Count() > 1 Then
                ' Only the first duplicate found is reported, because the loop exits right after
                ' this message. An empty value is shown as <leer>.
                LanviVo.C_MssgBox.ucMssgBox($"{colString("2771")} muss eindeutig sein." & vbNewLine & $"ungültige Werte: [{If(transportmittel = "", "<leer>", transportmittel)}]", LanviVo.ucMssgBoxTyp.Error, "", "")
                validrow = False
                Exit For
            End If
        Next

        Return validrow
    End Function

    Public Sub SaveGrid_HAHSME()
        ' With no data rows there would be no source for the MERGE, so the table is emptied
        ' directly.
        If gvHAHSME.DataRowCount = 0 Then
            DorlaVex.C_Data.Table("DELETE FROM TSP_IMP_JALVEVIA_HA_HS_ME")
            Exit Sub
        End If

        Dim selstr As List(Of String) = New List(Of String)

        For i As Integer = 0 To gvHAHSME.RowCount - 1
            Dim rowhandle As Integer = gvHAHSME.GetRowHandle(i)
            If Not gvHAHSME.GetDataRow(rowhandle) Is Nothing Then
                ' A missing ID becomes 0, which matches no stored row unless one has ID 0, so the
                ' row is inserted. An empty ORDNUNG falls back to the visible index i. Empty text
                ' and ID columns become NULL, numbers go through ToSqlNumber, and text gets quotes
                ' with doubled single quotes.
                selstr.Add("SELECT " & If(gvHAHSME.GetRowCellValue(rowhandle, "ID").ToString = "", "0", ToSqlNumber(gvHAHSME.GetRowCellValue(rowhandle, "ID").ToString)) & " ID," & If(gvHAHSME.GetRowCellValue(rowhandle, "ORDNUNG").ToString() = "", i, ToSqlNumber(gvHAHSME.GetRowCellValue(rowhandle, "ORDNUNG").ToString())) & " ORDNUNG," & If(gvHAHSME.GetRowCellValue(rowhandle, "HA").ToString() = "", "NULL", "'" & Replace(gvHAHSME.GetRowCellValue(rowhandle, "HA").ToString(), "'", "''") & "'") & " HA," & If(gvHAHSME.GetRowCellValue(rowhandle, "HS").ToString() = "", "NULL", "'" & Replace(gvHAHSME.GetRowCellValue(rowhandle, "HS").ToString(), "'", "''") & "'") & " HS," & If(gvHAHSME.GetRowCellValue(rowhandle, "GKL").ToString() = "", "NULL", "'" & Replace(gvHAHSME.GetRowCellValue(rowhandle, "GKL").ToString(), "'", "''") & "'") & " GKL," & If(gvHAHSME.GetRowCellValue(rowhandle, "ME").ToString() = "", "NULL", "'" & Replace(gvHAHSME.GetRowCellValue(rowhandle, "ME").ToString(), "'", "''") & "'") & " ME," & If(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_HOLZART").ToString() = "", "NULL", ToSqlNumber(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_HOLZART").ToString())) & " ID_T_HOLZART," & If(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_HOLZSORTE").ToString() = "", "NULL", ToSqlNumber(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_HOLZSORTE").ToString())) & " ID_T_HOLZSORTE," & If(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_GKL").ToString() = "", "NULL", ToSqlNumber(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_GKL").ToString())) & " ID_T_GKL," & If(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_ME").ToString() = "", "NULL", ToSqlNumber(gvHAHSME.GetRowCellValue(rowhandle, "ID_T_ME").ToString())) & " ID_T_ME")
            End If
        Next

        ' Reached when rows exist but none has a DataRow. The table is then left unchanged.
        If selstr.Count <= 0 Then Return

        Dim selUnion As String = String.Join(" UNION ALL ", selstr.ToList())
        ' The CTE limits the MERGE target to the listed columns. Matching IDs are updated, and
        ' source rows without a match are inserted without their ID, so ID 0 never gets stored.
        ' Stored rows missing from the grid are deleted.
        DorlaVex.C_Data.ExecuteSQL(" WITH T AS ( " +
                    " SELECT TSP.ID ,TSP.ORDNUNG " +
                    " ,TSP.HA ,TSP.HS ,TSP.ME, TSP.GKL " +
                    " ,TSP.ID_T_HOLZART ,TSP.ID_T_HOLZSORTE  " +
                    " ,TSP.ID_T_ME, TSP.ID_T_GKL " +
                    " FROM TSP_IMP_JALVEVIA_HA_HS_ME TSP " +
                    ") " +
                    " MERGE T AS target USING ( " + selUnion + " ) AS Source  " +
                    " ON (target.ID = Source.ID ) " +
                    " WHEN NOT MATCHED BY target THEN " +
                    " INSERT ( ORDNUNG,HA,HS,ME,GKL,ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_ME,ID_T_GKL ) VALUES ( ORDNUNG,HA,HS,ME,GKL,ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_ME,ID_T_GKL  ) " +
                    " WHEN MATCHED  THEN " +
                    " UPDATE SET target.ORDNUNG = Source.ORDNUNG , target.HA = Source.HA, target.HS = Source.HS , target.ME = Source.ME, target.GKL = Source.GKL  , target.ID_T_HOLZART = Source.ID_T_HOLZART , target.ID_T_HOLZSORTE = Source.ID_T_HOLZSORTE , target.ID_T_ME = Source.ID_T_ME , target.ID_T_GKL = Source.ID_T_GKL  " +
                    " WHEN NOT MATCHED BY Source  THEN  " +
                    "  DELETE; ")
    End Sub

    Public Sub SaveGrid_Transportmittel()
        ' Same rule as the HA/HS/ME grid: an empty grid clears the whole table.
        If gvTransportmittel.DataRowCount = 0 Then
            DorlaVex.C_Data.Table("DELETE FROM TSP_IMP_JALVEVIA_TRANSPORTMITTEL")
            Exit Sub
        End If

        Dim selstr As List(Of String) = New List(Of String)

        For i As Integer = 0 To gvTransportmittel.RowCount - 1
            Dim rowhandle As Integer = gvTransportmittel.GetRowHandle(i)
            If Not gvTransportmittel.GetDataRow(rowhandle) Is Nothing Then
                ' The row is built as in SaveGrid_HAHSME, except that an empty TRANSPORTMITTEL is
                ' stored as NULL here, while validation compared it as ''.
                selstr.Add("SELECT " + If(gvTransportmittel.GetRowCellValue(rowhandle, "ID").ToString = "", "0", ToSqlNumber(gvTransportmittel.GetRowCellValue(rowhandle, "ID").ToString)) + " ID," + If(gvTransportmittel.GetRowCellValue(rowhandle, "TRANSPORTMITTEL").ToString() = "", "NULL", "'" & Replace(gvTransportmittel.GetRowCellValue(rowhandle, "TRANSPORTMITTEL").ToString(), "'", "''") & "'") + " TRANSPORTMITTEL," + If(gvTransportmittel.GetRowCellValue(rowhandle, "ID_T_TRANSPORTMITTEL").ToString() = "", "NULL", ToSqlNumber(gvTransportmittel.GetRowCellValue(rowhandle, "ID_T_TRANSPORTMITTEL").ToString())) + " ID_T_TRANSPORTMITTEL")
            End If
        Next

        If selstr.Count <= 0 Then Return

        Dim selUnion As String = String.Join(" UNION ALL ", selstr.ToList())
        ' Same three-way MERGE as SaveGrid_HAHSME: update by ID, insert new rows, delete rows no
        ' longer in the grid.
        DorlaVex.C_Data.ExecuteSQL(" WITH T AS ( " +
                    " SELECT TSP.ID ,TSP.TRANSPORTMITTEL ,TSP.ID_T_TRANSPORTMITTEL  " +
                    " FROM TSP_IMP_JALVEVIA_TRANSPORTMITTEL TSP " +
                    ") " +
                    " MERGE T AS target USING ( " + selUnion + " ) AS Source  " +
                    " ON (target.ID = Source.ID ) " +
                    " WHEN NOT MATCHED BY target THEN " +
                    " INSERT ( TRANSPORTMITTEL, ID_T_TRANSPORTMITTEL  ) VALUES ( TRANSPORTMITTEL, ID_T_TRANSPORTMITTEL  ) " +
                    " WHEN MATCHED  THEN " +
                    " UPDATE SET target.TRANSPORTMITTEL = Source.TRANSPORTMITTEL , target.ID_T_TRANSPORTMITTEL = Source.ID_T_TRANSPORTMITTEL " +
                    " WHEN NOT MATCHED BY Source  THEN  " +
                    "  DELETE; ")


    End Sub

    Private Shared Function ToSqlNumber(text As String) As String
        ' A decimal comma is turned into a dot and the text is parsed with the invariant culture,
        ' so "1,5" yields "1.5" and "12" stays "12". The dot output is valid as an SQL literal.
        ' Text that is not a number throws a FormatException and aborts the save.
        Return Decimal.Parse(Replace(text, ",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub GvHAHSME_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvHAHSME.InitNewRow
        ' Seeds ORDNUNG from the current row count, so a new row carries an order value and the
        ' save only falls back to the row index when the cell was cleared.
        gvHAHSME.SetRowCellValue(e.RowHandle, "ORDNUNG", gvHAHSME.RowCount)
    End Sub
End Class
