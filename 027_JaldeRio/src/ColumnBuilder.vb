''' <summary>
''' Fluent builder for a GenColumn, called by GenModuleBuilder.Column().
''' </summary>
Public Class ColumnBuilder
    ''' <summary>
    ''' The column being built. Every fluent method changes it in place and returns Me, so calls can
    ''' be chained. Calling the same setter again overwrites the earlier value.
    ''' </summary>
    Private _column As GenColumn
    ''' <summary>
    ''' The owner that receives the finished column when Build runs.
    ''' </summary>
    Private _moduleBuilder As ModuleBuilder

    ''' <summary>
    ''' Only ID and Field are set here. Every other member keeps its GenColumn default:
    ''' IncludeInGroupBy is True, the lists are empty and LocalizedCaption is Nothing.
    ''' </summary>
    Friend Sub New(pModuleBuilder As ModuleBuilder, id As Integer, field As String)
        _moduleBuilder = pModuleBuilder
        _column = New GenColumn() With {.ID = id, .Field = field}
    End Sub

    Public Function WithCustomSQLResolver(resolver As ColumnExpressionResolver) As ColumnBuilder
        _column.CustomResolver = resolver
        Return Me
    End Function
    Public Function WithLocStringIds(ParamArray locIds() As String) As ColumnBuilder
        ' AddRange appends, so repeated calls add up and keep any duplicate ids.
        _column.LocStringIds.AddRange(locIds)
        Return Me
    End Function

    Friend Function WithLocCaptions(ParamArray locStrings() As StringsColumn) As ColumnBuilder
        ' LocalizedCaption starts as Nothing, so the list is created on the first call and later
        ' calls append to it.
        If _column.LocalizedCaption Is Nothing Then _column.LocalizedCaption = New List(Of StringsColumn)
        _column.LocalizedCaption.AddRange(locStrings)
        Return Me
    End Function

    Public Function WithCaption(caption As String) As ColumnBuilder
        _column.Caption = caption
        Return Me
    End Function
    Public Function WithCaptionGroup(group As StringsColumn) As ColumnBuilder
        _column.CaptionGroup = group
        Return Me
    End Function
    Public Function ForceAddSuffix() As ColumnBuilder
        _column.AddCaptionSuffix = True
        Return Me
    End Function

    Public Function WithAggregate(aggregateType As String) As ColumnBuilder
        _column.AggregateType = aggregateType
        Return Me
    End Function

    Public Function InGroupBy(include As Boolean) As ColumnBuilder
        _column.IncludeInGroupBy = include
        Return Me
    End Function

    Public Function WithFormat(format As String) As ColumnBuilder
        _column.Format = format
        Return Me
    End Function

    Public Function WithJoin(joinSQL As String) As ColumnBuilder
        ' The text is trimmed and then padded with one space on each side so it can be joined to
        ' other SQL without tokens running together. For example, "LEFT JOIN P p ON x " becomes "
        ' LEFT JOIN P p ON x ".
        _column.JoinSQL = String.Format(" {0} ", joinSQL.Trim())
        Return Me
    End Function

    Public Function DependsOn(ParamArray columnIds() As Integer) As ColumnBuilder
        ' Ids are appended, not replaced, so DependsOn(2) followed by DependsOn(3) leaves 2 and 3.
        _column.JoinDependencies.AddRange(columnIds)
        Return Me
    End Function

    Public Function UsesColumns(ParamArray columnIds() As Integer) As ColumnBuilder
        _column.ColumnReferences.AddRange(columnIds)
        Return Me
    End Function

    Public Function VisibleInNodes(ParamArray contexts() As String) As ColumnBuilder
        ' Each Visible method replaces VisibilityCondition, so only the last one called takes
        ' effect. The captured array is matched by exact, case-sensitive string equality.
        _column.VisibilityCondition = Function(nodeTag) contexts.Contains(nodeTag)
        Return Me
    End Function

    Public Function VisibleForNodePrefix(prefix As String) As ColumnBuilder
        ' Comparison is ordinal and ignores case, so the prefix "ab" accepts the node tag "ABC".
        _column.VisibilityCondition = Function(nodeTag) nodeTag.StartsWith(prefix, StringComparison.OrdinalIgnoreCase)
        Return Me
    End Function

    Public Function VisibleWhen(condition As Func(Of String, Boolean)) As ColumnBuilder
        _column.VisibilityCondition = condition
        Return Me
    End Function

    Public Function IgnoreOrderBy() As ColumnBuilder
        ' Stores the SQL literal NULL as the ORDER BY expression and leaves OrderByDirection as it
        ' was.
        _column.OrderByExpression = "NULL"
        Return Me
    End Function

    ''' <summary>
    ''' The direction text is stored exactly as given, with "ASC" used when it is omitted.
    ''' </summary>
    Public Function WithOrderBy(expression As String, Optional direction As String = "ASC") As ColumnBuilder
        _column.OrderByExpression = expression
        _column.OrderByDirection = direction
        Return Me
    End Function

    ''' <summary>
    ''' Changes only the direction, so an expression set earlier by WithOrderBy is kept.
    ''' </summary>
    Public Function OrderByDesc() As ColumnBuilder
        _column.OrderByDirection = "DESC"
        Return Me
    End Function


    Public Function WithAlias(aliasName As String) As ColumnBuilder
        _column.UserAlias = aliasName
        Return Me
    End Function

    Public Function Build() As GenColumn
        ' Returns the same instance this builder changed, so any setter called after Build still
        ' alters the returned object.
        _moduleBuilder.RegisterColumn(_column)
        Return _column
    End Function
End Class
