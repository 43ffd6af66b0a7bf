' Turns a module's column definitions and a list of selected column IDs into one SQL string with
' SELECT, FROM plus joins, optional WHERE, GROUP BY and ORDER BY. GenerateSql and GenerateFromOnly
' both clear the instance's part lists and then pass each selected ID through ProcessColumn.
' ProcessColumn recursively visits join dependencies and referenced columns before adding the
' column's own join. Joins are kept once by their trimmed upper-cased text and are skipped when
' the main FROM clause already contains them. Build state lives in fields, so concurrent calls on
' one instance would mix their parts.
Namespace JalreVik.MidetorGenComm

''' <summary>
''' Generates SQL from module column definitions
''' </summary>
Public Class SqlGenerator
    Private _module As GenModule
    Private _selectedColumnIds As List(Of Integer)
    Private _mainWhereClause As String
    Private _mainFromClause As String
    Private _useGrouping As Boolean

    Private _useUniqueColumnNames As Boolean = False

    Public Sub New(genModule As GenModule, selectedColumnIds As List(Of Integer), Optional useGrouping As Boolean = True, Optional mainFromClause As String = "", Optional mainWhereClause As String = "")
        _module = genModule
        ' Duplicates are removed here, so the index GenerateSql passes for AGR aliases counts
        ' positions in the distinct list.
        _selectedColumnIds = selectedColumnIds.Distinct().ToList()
        _useGrouping = useGrouping
        _mainWhereClause = mainWhereClause
        _mainFromClause = mainFromClause
    End Sub

    ''' <summary>
    ''' When set, each select expression gets the alias ID for column 1 and COL_&lt;id&gt; for every
    ''' other column.
    ''' </summary>
    Public WriteOnly Property UseUniqueColumnNames As Boolean
        Set(value As Boolean)
            _useUniqueColumnNames = value
        End Set
    End Property

    ' SQL parts
    Private _selectParts As New List(Of String)
    Private _fromParts As New List(Of String)
    Private _groupByParts As New List(Of String)
    Private _orderByParts As New List(Of String) ' Nový zoznam pre ORDER BY

    ''' <summary>
    ''' A column is added to _processedColumns only once it has been selected. _processedForJoinOnly
    ''' records columns whose joins were collected without selecting them.
    ''' </summary>
    Private _processedColumns As New HashSet(Of Integer)
    Private _processedForJoinOnly As New HashSet(Of Integer)
    Private _addedJoins As New HashSet(Of String)

    Public Function GenerateSql() As String
        ' The part lists are fields, so without this a second call would append to the first
        ' call's SQL.
        Reset()

        For i = 0 To _selectedColumnIds.Count - 1
            ProcessColumn(_selectedColumnIds(i), False, i)
        Next

        Return BuildFinalSql()
    End Function

    Public Function GenerateFromOnly() As String
        Reset()

        For Each columnId In _selectedColumnIds
            ' With joinOnly set to True, only joins are collected, and nothing goes to SELECT,
            ' GROUP BY or ORDER BY.
            ProcessColumn(columnId, True)
        Next

        Dim sql As New Text.StringBuilder()
        If Not String.IsNullOrEmpty(_mainFromClause) Then
            sql.Append(_mainFromClause)
        Else
            sql.Append(_module.BaseTable)
        End If

        If _fromParts.Count > 0 Then
            sql.Append(" ")
            sql.Append(String.Join(" ", _fromParts))
        End If

        Return sql.ToString()
    End Function

    Private Sub Reset()
        _selectParts.Clear()
        _fromParts.Clear()
        _groupByParts.Clear()
        _orderByParts.Clear()
        _processedColumns.Clear()
        _processedForJoinOnly.Clear()
        _addedJoins.Clear()
    End Sub

    Private Sub ProcessColumn(columnId As Integer, joinOnly As Boolean, Optional columnIndex As Integer = -1)
        ' A join-only visit never adds to _processedColumns, so a column first reached as a
        ' dependency can still be selected later.
        If _processedColumns.Contains(columnId) Then Return

        If Not joinOnly AndAlso _processedForJoinOnly.Contains(columnId) Then
            _processedForJoinOnly.Remove(columnId)
        End If

        Dim col = _module.GetColumn(columnId)
        ' An unknown selected ID shows up as a string literal in SELECT. An unknown dependency is
        ' skipped without any trace.
        If col Is Nothing Then
            If Not joinOnly Then
                _selectParts.Add($"'!!!Column ID {columnId} not found!!!'")
            End If
            Return
        End If

        ' Dependencies go first, so their joins come before this column's join in FROM.
        ProcessDependencies(col)
        ProcessColumnReferences(col)
        AddJoinIfNeeded(col)

        ' If Field is empty - it's just a JOIN placeholder, not a real DB column.
        ' Don't add to SELECT/GROUP BY/ORDER BY, but process dependencies/joins.
        If String.IsNullOrEmpty(col.Field) Then
            _processedForJoinOnly.Add(columnId)
            Return
        End If

        If Not joinOnly Then
            AddToSelect(col, columnIndex)
            AddToGroupBy(col)
            AddToOrderBy(col) ' Volanie metódy pre pridanie do ORDER BY
            _processedColumns.Add(columnId)
        Else
            _processedForJoinOnly.Add(columnId)
        End If
    End Sub

    Private Sub ProcessDependencies(col As GenColumn)
        If col.JoinDependencies Is Nothing OrElse col.JoinDependencies.Count = 0 Then Return

        For Each depId In col.JoinDependencies
            ProcessColumn(depId, True)
        Next
    End Sub

    Private Sub ProcessColumnReferences(col As GenColumn)
        If col.ColumnReferences Is Nothing OrElse col.ColumnReferences.Count = 0 Then Return

        For Each refId In col.ColumnReferences
            ProcessColumn(refId, True)
        Next
    End Sub

    Private Sub AddJoinIfNeeded(col As GenColumn)
        If String.IsNullOrEmpty(col.JoinSQL) Then Return

        ' This upper-cased key lets two joins that differ only in case or outer spaces count as
        ' one.
        Dim joinKey = col.JoinSQL.Trim().ToUpper()

        ' The containment check uses the untrimmed JoinSQL and matches it case-insensitively
        ' anywhere in the main FROM clause.
        If String.IsNullOrEmpty(_mainFromClause) OrElse _mainFromClause.IndexOf(col.JoinSQL, StringComparison.OrdinalIgnoreCase) < 0 Then
            If Not _addedJoins.Contains(joinKey) Then
                _fromParts.Add(col.JoinSQL)
                _addedJoins.Add(joinKey)
            End If

        End If
    End Sub

    Private Sub AddToSelect(col As GenColumn, columnIndex As Integer)
        Dim fieldExpression As String = ResolveFieldExpression(col, False, False)
        Dim groupByFieldExpression As String = ResolveFieldExpression(col, True, False)

        Dim selectExpr As String
        Dim addedAggregateForDuplicateColumn As Boolean = False

        If _useGrouping Then
            selectExpr = groupByFieldExpression
            ' For example, the field Amount with AggregateType SUM at index 2 resolves to Amount
            ' and SUM(Amount), which differ, so the select becomes SUM(Amount) AS AGR2.
            If fieldExpression <> groupByFieldExpression Then
                addedAggregateForDuplicateColumn = True
            End If
        Else
            selectExpr = fieldExpression
        End If

        ' Unique aliases take precedence over the AGR alias.
        If _useUniqueColumnNames Then
            If col.ID = 1 Then
                selectExpr += " AS ID"
            Else
                selectExpr += " AS COL_" & col.ID
            End If
        ElseIf addedAggregateForDuplicateColumn Then
            selectExpr = groupByFieldExpression & " AS AGR" & columnIndex
        End If

        _selectParts.Add(selectExpr)
    End Sub


    Private Sub AddToGroupBy(col As GenColumn)
        If Not _useGrouping OrElse Not col.IncludeInGroupBy Then Return

        ' Aggregated columns resolve to an empty string here, which keeps them out of GROUP BY.
        Dim groupExpr = ResolveFieldExpression(col, _useGrouping, True)
        If Not String.IsNullOrEmpty(groupExpr) Then
            _groupByParts.Add(groupExpr)
        End If
    End Sub

    Private Sub AddToOrderBy(col As GenColumn)
        ' ORDER BY parts are built only in grouping mode, so without grouping the query has no
        ' ORDER BY.
        If Not _useGrouping Then Return

        Dim orderExpr As String
        If Not String.IsNullOrEmpty(col.OrderByExpression) Then
            orderExpr = col.OrderByExpression
        ElseIf col.IncludeInGroupBy Then
            orderExpr = ResolveFieldExpression(col, _useGrouping, True)
        End If

        If Not String.IsNullOrEmpty(orderExpr) Then
            ' The direction is appended only when it is set. ASC is the default from WithOrderBy.
            If Not String.IsNullOrEmpty(col.OrderByDirection) Then
                orderExpr += " " & col.OrderByDirection
            End If
            _orderByParts.Add(orderExpr)
        End If
    End Sub

    Public Function ResolveFieldExpression(col As GenColumn, agregate As Boolean, inGroupBy As Boolean) As String
        Dim fieldExpr = col.Field

        If col.ColumnReferences IsNot Nothing AndAlso col.ColumnReferences.Count > 0 Then
            ' Longer IDs are replaced first so that @12 is not consumed as @1 followed by 2.
            For Each refId In col.ColumnReferences.OrderByDescending(Function(r) r.ToString().Length)
                Dim refCol = _module.GetColumn(refId)
                If refCol IsNot Nothing Then
                    Dim refExpr As String = ResolveFieldExpression(refCol, False, False)
                    fieldExpr = fieldExpr.Replace($"@{refId}", refExpr)
                End If
            Next
        End If


        ' The inGroupBy flag only matters for aggregated columns.
        If agregate AndAlso Not String.IsNullOrEmpty(col.AggregateType) Then
            If inGroupBy Then
                Return ""
            Else
                Return $"{col.AggregateType}({fieldExpr})"
            End If
        Else
            Return fieldExpr
        End If

    End Function

    Private Function BuildFinalSql() As String
        Dim sql As New Text.StringBuilder()
        sql.Append("SELECT ")

        ' This is empty when nothing was selected or when only join placeholders were selected.
        If _selectParts.Count > 0 Then
            sql.Append(String.Join(", ", _selectParts))
        Else
            sql.Append("*")
        End If

        sql.Append(" FROM ")
        If Not String.IsNullOrEmpty(_mainFromClause) Then
            sql.Append(_mainFromClause)
        Else
            sql.Append(_module.BaseTable)
        End If

        If _fromParts.Count > 0 Then
            sql.Append(" ")
            sql.Append(String.Join(" ", _fromParts))
        End If

        If Not String.IsNullOrEmpty(_mainWhereClause) Then
            sql.Append(" WHERE ")
            sql.Append(_mainWhereClause)
        End If

        ' Grouping still needs at least one non-aggregated grouped column to produce a GROUP BY.
        If _useGrouping AndAlso _groupByParts.Count > 0 Then
            sql.Append(" GROUP BY ")
            sql.Append(String.Join(", ", _groupByParts))
        End If

        If _orderByParts.Count > 0 Then
            sql.Append(" ORDER BY ")
            sql.Append(String.Join(", ", _orderByParts))
        End If


        Return sql.ToString()
    End Function
End Class


End Namespace
