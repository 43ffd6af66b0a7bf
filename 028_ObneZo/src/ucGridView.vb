' Shows query results in a grid with grouped subtotal and grand-total rows, rebuilt whenever
' RefreshGrid is assigned or the user picks a grouping depth from the column header menu.
' GenerateTable builds a SELECT from up to twelve column ids and collapses consecutive rows with
' equal key columns into one detail row. It also inserts subtotal rows when a key column changes.
' showGrid binds the result and hides the trailing STATUS column. NumberOfGroups is the shared
' state: the menu handler sets it, GenerateTable reads it for subtotal depth, and RowStyle draws
' STATUS 1 rows bold italic.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel

Public Class ucGridView

    ''' <summary>
    ''' How many leading key columns get their own subtotal rows; 0 yields only collapsed detail
    ''' rows plus one grand-total row. It also sizes the accumulator table in GenerateTable to
    ''' NumberOfGroups + 2 rows.
    ''' </summary>
    Private NumberOfGroups As Integer = 0

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The assigned value is ignored and any assignment rebuilds the grid; hiding it from
    ''' serialization keeps the designer from writing an assignment into InitializeComponent.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property RefreshGrid As String
        Set(ByVal value As String)
            showGrid()
        End Set
    End Property

    Private Sub showGrid()
        gcMain.DataSource = GenerateTable()
        ' The last column is the STATUS flag appended by GenerateTable; it only drives row
        ' styling, so it is hidden.
        gvMain.Columns(gvMain.Columns.Count - 1).Visible = False
        gvMain.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    Private Function GenerateTable() As DataTable
        Dim retTable As New DataTable
        Dim tempTable As New DataTable
        Dim tempRow As DataRow
        Dim Column() As Integer = New Integer() {59, 57, 54, 71, 0, 0, 0, 0, 0, 0, 0, 0}
        Dim ColNames As String = ""
        Dim tbName As String = ""
        Dim WhereStr As String = ""
        Dim OrderBy As String = ""
        WhereStr = "1=1"
        Dim tableName As String = "HAB"
        Dim NamesPos As New ArrayList
        Dim i As Integer = 0
        Dim colN As String
        Dim Index As String
        'this for loop will fill the queries strings and set the indexes for the table
        'after that I will check if the index change I will cut the table , After that I will add the summaries
        Do While (i <= 11)
            colN = ""
            Index = MidetorNGgen.C_Gen.GetColumn(tableName, Column(i), False, False, colN)
            ' Each NamesPos entry holds the returned index, the column id, a summary flag and
            ' colN. The flag is True when the second GetColumn call returns an empty string, and
            ' such columns are summed rather than treated as keys.
            If Not Index = "" Then
                'when the index do not repeate the just index is not empty
                NamesPos.Add(New Object() {Index, Column(i), (MidetorNGgen.C_Gen.GetColumn(tableName, Column(i), True, True, "") = ""), colN})
                ColNames = MidetorNGgen.C_Gen.InsertToStr(ColNames, Index)
                tbName = MidetorNGgen.C_Gen.GetFrom(tableName, Column(i), tbName)
                If NamesPos.Item(NamesPos.Count - 1)(2) = False Then
                    ' Only key columns are sorted on, by the ordinal i + 1, so rows with equal
                    ' keys arrive adjacent for the collapse below.
                    OrderBy = OrderBy & IIf(OrderBy = "", "", ",") & (i + 1)
                End If
            End If
            i += 1
        Loop

        Dim dtTable As DataTable = DorlaVex.C_Data.Table("SELECT " & ColNames & " FROM " & tbName & " WHERE " & WhereStr & " ORDER BY " & OrderBy)
        For i = 0 To dtTable.Columns.Count - 1
            retTable.Columns.Add("Col" & CStr(i), dtTable.Columns(i).DataType)
            tempTable.Columns.Add("Col" & CStr(i), dtTable.Columns(i).DataType)
        Next
        ' STATUS is 0 for detail rows and 1 for subtotal and grand-total rows; it sits at index
        ' NamesPos.Count because the query returns one column per NamesPos entry.
        retTable.Columns.Add("STATUS", Type.GetType("System.Int32"))

        ' Accumulator rows: row 0 gathers the current detail group, rows 1..NumberOfGroups each
        ' subtotal level, and row NumberOfGroups + 1 the grand total. Every summary value is added
        ' to all of them, and each is cleared when its row is emitted.
        For i = 0 To NumberOfGroups + 1
            tempTable.Rows.Add(tempTable.NewRow)
        Next

        For i = 0 To dtTable.Rows.Count - 1
            Dim SummaryColIndex As Integer = -1
            For j = 0 To NamesPos.Count - 1
                'true represent the summaries 
                If NamesPos.Item(j)(2) Then
                    ' DBNull values are skipped; the first non-null value replaces the
                    ' accumulator's DBNull instead of being added to it.
                    If Not IsDBNull(dtTable.Rows(i).Item(j)) Then
                        For k = 0 To tempTable.Rows.Count - 1
                            If IsDBNull(tempTable.Rows(k).Item(j)) Then
                                tempTable.Rows(k).Item(j) = dtTable.Rows(i).Item(j)
                            Else
                                tempTable.Rows(k).Item(j) += dtTable.Rows(i).Item(j)
                            End If

                        Next
                    End If
                ElseIf SummaryColIndex = -1 Then
                    ' SummaryColIndex becomes the first key column whose value or null-ness
                    ' differs from the next row. On the last row it is the first key column, so
                    ' every level closes there.
                    If i = dtTable.Rows.Count - 1 Then
                        SummaryColIndex = j
                    ElseIf (Not IsDBNull(dtTable.Rows(i).Item(j))) And IsDBNull(dtTable.Rows(i + 1).Item(j)) Then
                        SummaryColIndex = j
                    ElseIf (IsDBNull(dtTable.Rows(i).Item(j))) And (Not IsDBNull(dtTable.Rows(i + 1).Item(j))) Then
                        SummaryColIndex = j
                    ElseIf (Not IsDBNull(dtTable.Rows(i).Item(j))) AndAlso (Not IsDBNull(dtTable.Rows(i + 1).Item(j))) AndAlso (dtTable.Rows(i).Item(j) <> dtTable.Rows(i + 1).Item(j)) Then
                        SummaryColIndex = j
                    End If
                End If
            Next

            ' -1 means the next row has identical keys, so its summaries keep accumulating and
            ' nothing is emitted yet.
            If SummaryColIndex >= 0 Then
                tempRow = retTable.NewRow
                For j = 0 To NamesPos.Count - 1
                    If NamesPos.Item(j)(2) = False Then
                        tempRow.Item(j) = dtTable.Rows(i).Item(j)
                    Else
                        tempRow.Item(j) = tempTable.Rows(0).Item(j)
                        tempTable.Rows(0).Item(j) = DBNull.Value
                    End If
                Next
                tempRow.Item(NamesPos.Count) = 0
                retTable.Rows.Add(tempRow)
                ' With NumberOfGroups = 2, a change in key 0 emits subtotals for map 1 (keys 0..1,
                ' accumulator row 2) then map 0 (key 0, row 1). A change in key 1 emits only map
                ' 1, and a change in key 2 runs the loop zero times.
                If SummaryColIndex <= NumberOfGroups Then
                    For map = NumberOfGroups - 1 To SummaryColIndex Step -1
                        tempRow = retTable.NewRow
                        For j = 0 To NamesPos.Count - 1
                            If NamesPos.Item(j)(2) = False Then
                                ' Key columns past the subtotal level stay DBNull, so the row
                                ' reads as a total for its key prefix.
                                If j <= map Then
                                    tempRow.Item(j) = dtTable.Rows(i).Item(j)
                                End If
                            Else
                                tempRow.Item(j) = tempTable.Rows(map + 1).Item(j)
                                tempTable.Rows(map + 1).Item(j) = DBNull.Value
                            End If
                        Next
                        tempRow.Item(NamesPos.Count) = 1
                        retTable.Rows.Add(tempRow)
                    Next
                End If
            End If
        Next
        ' The grand-total row is always appended; with no query rows its summary cells stay
        ' DBNull.
        tempRow = retTable.NewRow
        For j = 0 To NamesPos.Count - 1
            If Not NamesPos.Item(j)(2) = False Then
                tempRow.Item(j) = tempTable.Rows(NumberOfGroups + 1).Item(j)
                tempTable.Rows(NumberOfGroups + 1).Item(j) = DBNull.Value
            End If
        Next
        tempRow.Item(NamesPos.Count) = 1
        retTable.Rows.Add(tempRow)

        dtTable = Nothing
        Return retTable
    End Function

    Private Sub gvMain_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub
    Private Sub gvMain_RowStyle(ByVal sender As Object, ByVal e As RowStyleEventArgs) Handles gvMain.RowStyle
        ' The last field of the row is STATUS, so subtotal and grand-total rows (1) are drawn bold
        ' italic; negative handles are skipped.
        If (e.RowHandle >= 0 AndAlso sender.GetRow(e.RowHandle)(gvMain.Columns.Count - 1).ToString = 1) Then
            e.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic
        End If
    End Sub

    Private Sub AllMenuInVisible(ByRef e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        ' Footer summary menus are emptied, and column header menus are reduced to the single
        ' Group check item; other menu types pass unchanged.
        Select Case e.MenuType
            Case GridMenuType.Summary
                Dim menu As GridViewFooterMenu = CType(e.Menu, GridViewFooterMenu)
                Dim i As Integer
                For i = 0 To menu.Items.Count - 1
                    menu.Items(i).Visible = False
                Next i
            Case GridMenuType.Column
                Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
                Dim i As Integer
                For i = 0 To menu.Items.Count - 1
                    menu.Items(i).Visible = False
                Next i
                menu.Items.Add(CreateCheckItem("Group", menu.Column, Nothing))
        End Select
    End Sub

    Public Function CreateCheckItem(ByVal caption As String, ByVal column As GridColumn, ByVal image As Image) As DXMenuCheckItem
        ' Checked when the column lies inside the current grouping prefix, e.g. VisibleIndex 1
        ' with NumberOfGroups 2. Tag stores the depth this column would select.
        Dim item As New DXMenuCheckItem(caption, column.VisibleIndex + 1 <= NumberOfGroups, image, New EventHandler(AddressOf OnCanMovedItemClick))
        item.Tag = CInt(column.VisibleIndex + 1)
        Return item
    End Function

    Public Sub OnCanMovedItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As DXMenuCheckItem = CType(sender, DXMenuCheckItem)
        ' Checked selects grouping through the clicked column, e.g. Tag 3 gives three subtotal
        ' levels, while unchecked clears grouping. The grid is rebuilt because the summary rows
        ' come from GenerateTable rather than from grid grouping.
        If item.Checked Then NumberOfGroups = CType(item.Tag, Integer) Else NumberOfGroups = 0
        showGrid()
    End Sub

End Class
