Imports WfpNGgen.C_Gen
Imports MidetorNGgen.C_Gen
Imports DorlaVex.C_Data

''' <summary>
''' Builds a flat table from the invoice goods lines. Detail rows get STATUS 0 and summary rows get
''' STATUS 1, which the RowStyle handler shows in bold italic.
''' </summary>
Public Class ucArtikel_info

    ' Helper-Konstanten und Klassenvariablen
    Private ReadOnly NumberOfGroups As Integer
    ''' <summary>
    ''' Must be set before GenerateTable, which puts it into the WHERE clause.
    ''' </summary>
    Private ID_Rech_Kopf As Integer

    Public Sub Run(_ID_Rech_Kopf As Integer)

        ID_Rech_Kopf = _ID_Rech_Kopf

        gcMain.DataSource = GenerateTable()
        ' Runs after DataSource so widths fit the loaded rows; the view has ColumnAutoWidth turned
        ' off.
        gvMain.BestFitColumns()

    End Sub

    Private Function GenerateTable() As DataTable

        Dim _retTable As New DataTable

        Dim _Table As New DataTable
        Dim _Row As DataRow

        ' The loop below runs 0 To 11, so this array must keep twelve entries or the loop bound
        ' must change with it.
        Dim _ColumnsLens() As Integer = {
            101,                                   'Pos
            105,                                   'Artikel-Nr
            0,                                     'Bezeichnung
            0,                                     'Mass
            0,                                     'WarenUrspr
            0,                                     'Menge
            0,                                     'Menge_Einheit
            0,                                     'Preis
            0,                                     'Preis_Einheit
            0,                                     'Preis_MEH_Einheit
            0,                                     'Mwst_Proz
            0}                                     'Waren_Total
        Dim _Where As String = ""
        Dim _Select As String = ""
        Dim _From As String = ""
        Dim _OrderBy As String = ""

        ' SELECT und FROM Kommando zusammenbauen
        _Where = "RECH_WAREN.ID_RECH_KOPF = " & ID_Rech_Kopf
        Dim _ViewName As String = "RECH"
        Dim _SortField As New ArrayList

        For xx As Integer = 0 To 11
            Dim _Write As String = ""
            Dim _Column As String = GetColumn(_ViewName, _ColumnsLens(xx), False, False, _Write)
            If _Column <> "" Then
                ' Item(2) is True when the second GetColumn call returns "". Such columns are
                ' summed; all others are keys compared between neighbouring rows.
                _SortField.Add({_Column, _ColumnsLens(xx), GetColumn(_ViewName, _ColumnsLens(xx), True, True, "") = "", _Write})
                _Select = InsertToStr(_Select, _Column)
                _From = GetFrom(_ViewName, _ColumnsLens(xx), _From)
                ' Only key columns go into ORDER BY, so rows with equal keys lie next to each
                ' other for the next-row comparison below.
                If _SortField.Item(_SortField.Count - 1).Item(2) = False Then  ' Für Group's kann nur nach einem Feld sortiert werden (das erste)
                    _OrderBy = _OrderBy & IIf(_OrderBy = "", "", ",") & xx + 1
                End If
            End If
        Next

        Dim _Tabelle As DataTable = Table("SELECT " & _Select & " FROM " & _From & " WHERE " & _Where & " ORDER BY " & _OrderBy)

        Dim _LastMoreRow As Integer

        ' Struktur von Views kopieren und Temporäre Table erzeigen
        For xx As Integer = 0 To _Tabelle.Columns.Count - 1
            _retTable.Columns.Add("Col" & xx, _Tabelle.Columns(xx).DataType)
            _Table.Columns.Add("Col" & xx, _Tabelle.Columns(xx).DataType)
        Next
        ' STATUS sits at index _SortField.Count, one past the query columns. This assumes the
        ' query returns exactly one column per _SortField entry.
        _retTable.Columns.Add("STATUS", GetType(Int32))
        ' Accumulator rows: row 0 feeds the next detail row, rows 1 to NumberOfGroups feed group
        ' levels, and the last row feeds the grand total. With NumberOfGroups 0 there are two
        ' rows.
        For xx As Integer = 0 To NumberOfGroups + 1
            _Table.Rows.Add(_Table.NewRow)
        Next

        ' Checking an find changes, GROUP-Row will be defined too
        For xx As Integer = 0 To _Tabelle.Rows.Count - 1
            ' Stays -1 when every key column equals the next row. Then no row is emitted and the
            ' summed values carry over into the next detail row. For example, two adjacent lines
            ' with equal keys and amounts 10 and 5 show as one line of 15.
            _LastMoreRow = -1
            For cols As Integer = 0 To _SortField.Count - 1
                If _SortField.Item(cols).Item(2) Then
                    ' GROUP-Melder
                    If Not IsDBNull(_Tabelle.Rows(xx).Item(cols)) Then
                        ' Ist Wert in Spalte vorhanden ???
                        For rows As Integer = 0 To _Table.Rows.Count - 1 ' Werte Zusammenzählen ( FOR-Schleife, weil mehr als 2 Level eine Gruppe ausmachen können )
                            ' An empty accumulator takes the value instead of adding to it, so
                            ' clearing a row to DBNull restarts its sum.
                            If IsDBNull(_Table.Rows(rows).Item(cols)) Then
                                _Table.Rows(rows).Item(cols) = _Tabelle.Rows(xx).Item(cols)
                            Else
                                _Table.Rows(rows).Item(cols) = _Table.Rows(rows).Item(cols) + _Tabelle.Rows(xx).Item(cols)
                            End If
                        Next
                    End If

                ElseIf _LastMoreRow = -1 Then
                    ' Vergleich kann nur in dem Fall stattfinden, wenn ds erste MORE in der Feldliste noch NICHT gefunden wurde
                    If xx = _Tabelle.Rows.Count - 1 Then
                        ' Es wurde bis zu letzten Koda kein Unterschied gefunden
                        _LastMoreRow = cols

                    ElseIf Not IsDBNull(_Tabelle.Rows(xx).Item(cols)) And IsDBNull(_Tabelle.Rows(xx + 1).Item(cols)) Then
                        ' Kode im Feld ungleich Grenze des Feldes
                        _LastMoreRow = cols

                    ElseIf IsDBNull(_Tabelle.Rows(xx).Item(cols)) And Not IsDBNull(_Tabelle.Rows(xx + 1).Item(cols)) Then
                        ' Grenze des Feldes ungleich Kode im Feld
                        _LastMoreRow = cols

                    ElseIf Not IsDBNull(_Tabelle.Rows(xx).Item(cols)) AndAlso Not IsDBNull(_Tabelle.Rows(xx + 1).Item(cols)) AndAlso
                               _Tabelle.Rows(xx).Item(cols) <> _Tabelle.Rows(xx + 1).Item(cols) Then
                        ' Kodes im Feld ungleich
                        _LastMoreRow = cols
                    End If
                End If
            Next

            ' On the last source row the first key column always sets a break, so rows merged
            ' before it are still emitted.
            If _LastMoreRow >= 0 Then

                ' Datenzeile kreieren
                _Row = _retTable.NewRow

                ' Detail Reihe wird erzeugt
                For cols As Integer = 0 To _SortField.Count - 1
                    If _SortField.Item(cols).Item(2) = False Then      ' Spalte kein GROUP-Melder
                        ' Tabelle mit Daten von aktuelle Zeile füllen
                        _Row.Item(cols) = _Tabelle.Rows(xx).Item(cols)
                    Else
                        ' Werte für GROUP-Melder aufstellen
                        _Row.Item(cols) = _Table.Rows(0).Item(cols)
                        _Table.Rows(0).Item(cols) = DBNull.Value ' Die Zeile Löschen, da nur die erste Vorkommen verwendet werden kann
                    End If
                Next

                ' Tabelle muss bereits mit 0 gefüllt werden, damit die Zeilen-Typ bei Fertige Tabelle stimmt.
                _Row.Item(_SortField.Count) = 0

                ' ZeilenTeil in _retTable übetragen
                _retTable.Rows.Add(_Row)

                ' Emits one summary row per level, from NumberOfGroups - 1 down to the break
                ' column, innermost first. Each level fills key columns only up to its own index.
                ' With NumberOfGroups 0 this loop runs zero times.
                If _LastMoreRow <= NumberOfGroups Then
                    ' Gruppen Zeilen werden hier gemacht
                    For xxx As Integer = NumberOfGroups - 1 To _LastMoreRow Step -1
                        _Row = _retTable.NewRow
                        For cols = 0 To _SortField.Count - 1
                            If _SortField.Item(cols).Item(2) = False Then      ' Spalte kein GROUP-Melder
                                If cols <= xxx Then
                                    ' Tabelle mit Daten von aktuelle Zeile füllen
                                    _Row.Item(cols) = _Tabelle.Rows(xx).Item(cols)
                                End If
                            Else
                                ' Werte für GROUP-Melder aufstellen
                                _Row.Item(cols) = _Table.Rows(xxx + 1).Item(cols)
                                _Table.Rows(xxx + 1).Item(cols) = DBNull.Value ' Die Zeile Löschen, da nur die erste Vorkommen verwendet werden kann
                            End If
                        Next
                        ' Marks summary rows for bold italic display.
                        _Row.Item(_SortField.Count) = 1
                        ' ZeilenTeil in _retTable übetragen
                        _retTable.Rows.Add(_Row)
                    Next
                End If

            End If

        Next

        ' Letzte Reihe erzeugen ( GROUP total )
        _Row = _retTable.NewRow
        ' Grand total row: key columns stay empty and only summed columns are filled. It is added
        ' even when the query returns no rows, and then holds only DBNull and STATUS 1.
        For cols As Integer = 0 To _SortField.Count - 1
            If _SortField.Item(cols).Item(2) = False Then      ' Spalte kein GROUP-Melder
            Else
                ' Werte für GROUP-Melder aufstellen
                _Row.Item(cols) = _Table.Rows(NumberOfGroups + 1).Item(cols)
                _Table.Rows(NumberOfGroups + 1).Item(cols) = DBNull.Value ' Die Zeile Löschen, da nur die erste Vorkommen verwendet werden kann
            End If
        Next
        _Row.Item(_SortField.Count) = 1
        _retTable.Rows.Add(_Row)

        _Tabelle = Nothing

        Return _retTable

    End Function


    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        ' -----------------------------------------------------------------------------------
        ' Löschen der Standart-Funktionen im Kontext-Menu
        ' -----------------------------------------------------------------------------------
        AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' Only non-negative handles are data rows; group and new-item rows are skipped before GetRow.
    ''' </summary>
    Private Sub gvMain_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvMain.RowStyle
        ' -----------------------------------------------------------------------------------
        ' Styling for GROUP-Anzeige
        ' -----------------------------------------------------------------------------------
        If e.RowHandle >= 0 Then
            ' The last grid column must be STATUS. The comparison category = 1 relies on
            ' late-bound conversion of the string.
            Dim category As String = sender.GetRow(e.RowHandle)(gvMain.Columns.Count - 1).ToString()
            If category = 1 Then
                e.Appearance.FontStyleDelta = FontStyle.Bold Or FontStyle.Italic
            End If
        End If

    End Sub

    ''' <summary>
    ''' Items are hidden, not removed; row and group menus are left unchanged.
    ''' </summary>
    Private Sub AllMenuInVisible(ByRef e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        ' -----------------------------------------------------------------------------------
        ' Löschen der Standart-Funktionen im Kontext-Menu
        ' -----------------------------------------------------------------------------------
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim ColumnMenu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                For zz As Integer = 0 To ColumnMenu.Items.Count - 1
                    ColumnMenu.Items(zz).Visible = False
                Next zz

            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                Dim FooterMenu As DevExpress.XtraGrid.Menu.GridViewFooterMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                For zz As Integer = 0 To FooterMenu.Items.Count - 1
                    FooterMenu.Items(zz).Visible = False
                Next
        End Select
    End Sub

End Class
