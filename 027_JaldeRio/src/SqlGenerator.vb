' Builds a SELECT statement from a list of column IDs of a GenModule. Each selected column adds
' its joins, a select expression and, when they apply, GROUP BY and ORDER BY terms, while the
' caller supplies the base FROM and WHERE text. Building is lazy: the first call to any
' Generate*Part, GenerateSql or SQLOrderColumnIds runs EnsureBuilt, which fills the part lists
' once and caches them, so the settable options must be assigned before that call. Dependencies
' and @id references are processed recursively for their joins only. SQLOrderColumnIds gives the
' column ID behind each select entry, in the same order.
Imports System.Text
Imports System.Text.RegularExpressions
Imports JaldeRio.DALLgen

Public Class SqlGenerator
    Private _module As GenModule
    ''' <summary>
    ''' Duplicates are removed in the constructor. The order sets the SELECT and ORDER BY order and
    ''' the index used in AGR aliases.
    ''' </summary>
    Private _selectedColumnIds As List(Of Integer)
    Private _mainWhereClause As String
    Private _mainFromClause As String
    Private _useGrouping As Boolean
    Private _useUniqueColumnNames As Boolean = False
    Private _SelColumnID_IZ As Integer = 0
    Private _selectParts As New List(Of String)
    Private _fromParts As New List(Of String)
    Private _groupByParts As New List(Of String)
    Private _orderByParts As New List(Of String)
    ''' <summary>
    ''' Holds the IDs already added to SELECT. Join-only processing is tracked separately, so a
    ''' column first met as a dependency can still be selected later.
    ''' </summary>
    Private _processedColumns As New HashSet(Of Integer)
    Private _processedForJoinOnly As New HashSet(Of Integer)
    ''' <summary>
    ''' Keys are trimmed upper-case join texts, so the same join written in a different case or with
    ''' surrounding spaces is added only once.
    ''' </summary>
    Private _addedJoins As New HashSet(Of String)
    Private _addedOrderBy As New HashSet(Of String)
    ''' <summary>
    ''' Runs parallel to _selectParts, with one entry per select item and -1 for the IZ_SEL_ID
    ''' column.
    ''' </summary>
    Private _SQLColumnsIds As New List(Of Integer)
    Private _built As Boolean = False
    'Constructor
    'Priekš def. Aggregation type
    Sub New(genModule As GenModule, selectedColumnIds As List(Of Integer), Optional ByVal useGrouping As Boolean = True,
            Optional ByVal mainFromClause As String = "", Optional ByVal mainWhereClause As String = "")
        _module = genModule
        _selectedColumnIds = selectedColumnIds.Distinct.ToList
        _useGrouping = useGrouping
        _mainWhereClause = mainWhereClause
        _mainFromClause = mainFromClause
    End Sub
    Public WriteOnly Property UseUniqueColumnNames As Boolean
        Set(value As Boolean)
            _useUniqueColumnNames = value
        End Set
    End Property
    Public WriteOnly Property SelColumnIdIZ As Integer
        Set(value As Integer)
            _SelColumnID_IZ = value
        End Set
    End Property
    Public ReadOnly Property SQLOrderColumnIds As IReadOnlyList(Of Integer)
        Get
            EnsureBuilt()
            Return _SQLColumnsIds
        End Get
    End Property


    ''' <summary>
    ''' Puts column ID 1 first: [3,1,5] becomes [1,3,1,5], and Distinct keeps the first occurrence,
    ''' giving [1,3,5]. It has no effect once the SQL has been built.
    ''' </summary>
    Public WriteOnly Property ForceAddColumnID As Boolean
        Set(value As Boolean)
            If value Then
                _selectedColumnIds.Insert(0, 1)
                _selectedColumnIds = _selectedColumnIds.Distinct.ToList
            End If
        End Set
    End Property

    'Vajag lai nesanāk konflikts ar C_SQLSelekcija
    Public Function GenerateSql() As String
        EnsureBuilt()
        Return BuildFinalSql()
    End Function
    Public Function GenerateSqlSelectPart() As String
        EnsureBuilt()
        ' With no select items, for example when every selected column has an empty Field, the
        ' SELECT list falls back to *.
        Dim _SelectPart = If(_selectParts.Count = 0, "*", String.Join(", ", _selectParts))
        Return _SelectPart
    End Function
    Public Function GenerateSqlFromPart() As String
        EnsureBuilt()
        Dim sb As New StringBuilder()
        If Not String.IsNullOrEmpty(_mainFromClause) Then
            sb.Append(_mainFromClause)
        Else
            sb.Append(_module.BaseTable)
        End If
        If _fromParts.Count > 0 Then
            sb.Append(" ")
            sb.Append(String.Join(" ", _fromParts))
        End If
        Return sb.ToString()
    End Function
    Public Function GenerateSqlWherePart() As String
        EnsureBuilt()
        Return If(_mainWhereClause, "")
    End Function
    Public Function GenerateSqlGroupByPart() As String
        EnsureBuilt()
        If Not _useGrouping OrElse _groupByParts.Count = 0 Then
            Return ""
        Else
            Return String.Join(", ", _groupByParts)
        End If
    End Function
    Public Function GenerateSqlOrderByPart() As String
        EnsureBuilt()
        If _orderByParts.Count > 0 Then
            Return String.Join(", ", _orderByParts)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Reset runs before filling, so a build always starts from empty lists. The IZ column is
    ''' handled after all selected columns, so it comes last in SELECT.
    ''' </summary>
    Private Sub EnsureBuilt()
        If _built Then Exit Sub
        Reset()
        For i = 0 To _selectedColumnIds.Count - 1
            ProcessColumn(_selectedColumnIds(i), False, i)
        Next

        AddIZColumnToSelect()

        _built = True
    End Sub
    ''' <summary>
    ''' Skipped for IDs of zero or below and for unknown columns. The column is processed join-only,
    ''' so its joins are present but it gets no GROUP BY or ORDER BY term. With grouping on, a group
    ''' with exactly one row where the column is not null yields that value, and any other group
    ''' yields NULL.
    ''' </summary>
    Private Sub AddIZColumnToSelect()
        Dim col As GenColumn
        Dim colsql As String
        If _SelColumnID_IZ <= 0 Then Return
        col = _module.GetColumn(_SelColumnID_IZ)
        If col Is Nothing Then Return
        ProcessColumn(_SelColumnID_IZ, True, -1)
        colsql = ResolveFieldExpression(col, False, False)
        Dim selPart As String
        If _useGrouping Then
            '(CASE WHEN COUNT(column)=1 THEN MIN(column) ELSE NULL END) AS IZ_SEL_ID 
            selPart = $"(CASE WHEN COUNT({colsql})=1 THEN MIN({colsql}) ELSE NULL END) AS IZ_SEL_ID"
        Else
            selPart = $"{colsql} AS IZ_SEL_ID"
        End If
        _selectParts.Add(selPart)

        _SQLColumnsIds.Add(-1)

    End Sub


    ''' <summary>
    ''' Processes every selected column as join-only to collect just the joins. It calls Reset,
    ''' which also clears the cached build, so the next Generate* call rebuilds from scratch.
    ''' </summary>
    Public Function GenerateFromOnly() As String
        Reset()
        For Each id In _selectedColumnIds
            ProcessColumn(id, True)
        Next
        Dim sb As New StringBuilder()
        If Not String.IsNullOrEmpty(_mainFromClause) Then
            sb.Append(_mainFromClause)
        Else
            sb.Append(_module.BaseTable)
        End If
        If _fromParts.Count > 0 Then
            sb.Append(" ")
            sb.Append(String.Join(" ", _fromParts))
        End If
        Return sb.ToString()
    End Function
    Private Sub Reset()
        _selectParts.Clear()
        _fromParts.Clear()
        _groupByParts.Clear()
        _orderByParts.Clear()
        _processedColumns.Clear()
        _processedForJoinOnly.Clear()
        _addedJoins.Clear()
        _addedOrderBy.Clear()
        _SQLColumnsIds.Clear()
        _built = False
    End Sub
    ''' <summary>
    ''' Returns early only for columns that are already selected. Join-only columns may be processed
    ''' again, and the join key set keeps their joins from being repeated. Dependencies and
    ''' references are handled before the column's own join, so their joins come earlier in FROM. A
    ''' missing ID still takes a SELECT slot as an error literal, which keeps _SQLColumnsIds
    ''' aligned.
    ''' </summary>
    Private Sub ProcessColumn(columnId As Integer, forJoinOnly As Boolean, Optional columnIndex As Integer = -1)
        If _processedColumns.Contains(columnId) Then Return
        If Not forJoinOnly AndAlso _processedForJoinOnly.Contains(columnId) Then
            'column must be processed for select even if was processed for join
            _processedForJoinOnly.Remove(columnId)
        End If
        Dim col As GenColumn = _module.GetColumn(columnId)
        If col Is Nothing Then
            If Not forJoinOnly Then
                'Add ERROR message
                _selectParts.Add($"'!!!Column ID {columnId} not found!!!'")
                _SQLColumnsIds.Add(columnId)
            End If
            Exit Sub
        End If
        ProcessDependencies(col)
        ProcessColumnReferences(col)
        AddJoinIfNeeded(col)

        'If field not exist column IS NOT SELECTED or grouped.
        'It is similar as JoinOnly. But some columns can be ForSelect but Join
        If String.IsNullOrEmpty(col.Field) Then
            _processedForJoinOnly.Add(columnId)
            Exit Sub
        End If

        If forJoinOnly Then
            _processedForJoinOnly.Add(columnId)
        Else
            AddToSelect(col, columnIndex)
            AddToGroupBy(col)
            AddToOrderBy(col)
            _processedColumns.Add(columnId)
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
        Dim joinKey As String = col.JoinSQL.Trim().ToUpper()
        ' Also skipped when the caller's FROM text already contains this join, compared
        ' case-insensitively.
        If String.IsNullOrEmpty(_mainFromClause) OrElse _mainFromClause.IndexOf(col.JoinSQL, StringComparison.OrdinalIgnoreCase) < 0 Then
            If Not _addedJoins.Contains(joinKey) Then
                _fromParts.Add(col.JoinSQL)
                _addedJoins.Add(joinKey)
            End If
        End If
    End Sub
    ''' <summary>
    ''' An alias is needed only when aggregation or a custom resolver makes the two expressions
    ''' differ. Example: Field T.X with AggregateType SUM at index 2, with grouping on and no
    ''' UserAlias, gives SUM(T.X) AS AGR2. UseUniqueColumnNames always forces ColumnAlias.
    ''' </summary>
    Private Sub AddToSelect(col As GenColumn, columnIndex As Integer)
        Dim colsqlOnly = ResolveFieldExpression(col, False, False)

        Dim colsql = ResolveFieldExpression(col, True, False)

        Dim selectPart As String

        If _useGrouping Then
            selectPart = colsql
        Else
            selectPart = colsqlOnly
        End If

        Dim bAddAs As Boolean = False
        bAddAs = colsqlOnly <> colsql

        If _useUniqueColumnNames Then
            selectPart &= " AS " & col.ColumnAlias
        ElseIf bAddAs Then
            Dim v As String = If(Not String.IsNullOrEmpty(col.UserAlias), col.UserAlias, "AGR" & columnIndex)
            selectPart &= " AS " & v
        End If

        _selectParts.Add(selectPart)
        _SQLColumnsIds.Add(col.ID)
    End Sub

    Private Sub AddToGroupBy(col As GenColumn)
        If Not _useGrouping Then Exit Sub

        ' For aggregated columns and NULL fields the expression comes back empty, so those columns
        ' stay out of GROUP BY.
        Dim groupByExpr = ResolveFieldExpression(col, _useGrouping, True)

        If String.IsNullOrEmpty(groupByExpr) Then Exit Sub

        _groupByParts.Add(groupByExpr)
    End Sub
    ''' <summary>
    ''' An OrderByExpression of "NULL" turns ordering off for the column. Without one, the group-by
    ''' form is used, so aggregated columns are not ordered while grouping. Duplicates are detected
    ''' on the trimmed upper-case expression before the direction is appended, so the first column's
    ''' direction wins.
    ''' </summary>
    Private Sub AddToOrderBy(col As GenColumn)
        Dim sOrderExp As String = ""
        If Not String.IsNullOrEmpty(col.OrderByExpression) Then
            If Not col.OrderByExpression = "NULL" Then
                sOrderExp = col.OrderByExpression
            End If
        Else
            sOrderExp = ResolveFieldExpression(col, _useGrouping, True)
        End If
        If Not String.IsNullOrEmpty(sOrderExp) Then
            Dim sLowerOrderExp As String = sOrderExp.Trim.ToUpper
            If Not _addedOrderBy.Contains(sLowerOrderExp) Then
                _addedOrderBy.Add(sLowerOrderExp)
                If Not String.IsNullOrEmpty(col.OrderByDirection) Then sOrderExp = sOrderExp & " " & col.OrderByDirection
                _orderByParts.Add(sOrderExp)
            End If
        End If
    End Sub

    Public Function ResolveFieldExpression(col As GenColumn, agregate As Boolean, inGroupBy As Boolean, Optional ByVal isNgFallback As Boolean = False) As String
        Dim expr As String = col.Field

        'Rozpakotāja calumn reference 
        If isNgFallback Then ProcessColumnReferences(col)
        If col.ColumnReferences IsNot Nothing AndAlso col.ColumnReferences.Count > 0 Then
            For Each refId In col.ColumnReferences
                Dim refCol = _module.GetColumn(refId)
                If refCol Is Nothing Then Continue For
                Dim refExpr As String = ResolveFieldExpression(refCol, False, False, isNgFallback)
                expr = Regex.Replace(expr, $"@{refId}(?!\d)", Function(m) refExpr)
            Next
        End If
        'Ja Columna tiek lietota New Generator vajadzībām
        If isNgFallback Then Return expr
        ' NULL gives no GROUP BY term but stays NULL in SELECT. A CustomResolver takes precedence
        ' over AggregateType. With aggregation, an aggregated column gives nothing for GROUP BY
        ' and AggregateType(expr) elsewhere.
        If inGroupBy AndAlso expr = "NULL" Then
            Return ""
        ElseIf Not inGroupBy AndAlso expr = "NULL" Then
            Return "NULL"
        ElseIf col.CustomResolver IsNot Nothing Then
            Return col.CustomResolver(expr, agregate, inGroupBy)
        ElseIf agregate AndAlso Not String.IsNullOrEmpty(col.AggregateType) Then
            If inGroupBy Then
                Return ""
            Else
                Return $"{col.AggregateType}({expr})"
            End If
        Else
            Return expr
        End If
    End Function
    ''' <summary>
    ''' Clauses are appended in SQL order, and WHERE, GROUP BY and ORDER BY only when they are
    ''' non-empty. GROUP BY is empty whenever grouping is off.
    ''' </summary>
    Private Function BuildFinalSql() As String
        Dim sb As New StringBuilder()
        sb.Append("SELECT ").Append(GenerateSqlSelectPart)
        sb.Append(" FROM ").Append(GenerateSqlFromPart)

        Dim whereClause = GenerateSqlWherePart()
        If Not String.IsNullOrEmpty(whereClause) Then
            sb.Append(" WHERE ").Append(whereClause)
        End If

        Dim groupBy = GenerateSqlGroupByPart()
        If Not String.IsNullOrEmpty(groupBy) Then
            sb.Append(" GROUP BY ").Append(groupBy)
        End If

        Dim ordiby = GenerateSqlOrderByPart()
        If Not String.IsNullOrEmpty(ordiby) Then
            sb.Append(" ORDER BY ").Append(ordiby)
        End If
        Return sb.ToString()
    End Function

End Class
