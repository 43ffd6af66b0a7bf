Imports System.Linq
Namespace JalreVik.MidetorGenComm

''' <summary>
''' Fluent builder for configuring columns before adding them to module
''' </summary>
Public Class ColumnBuilder
    Private _column As GenColumn
    Private _module As GenModule

    Friend Sub New(pModule As GenModule, id As Integer, field As String)
        _module = pModule
        _column = New GenColumn With {
            .ID = id,
            .Field = field
        }
    End Sub

    Public Function WithLocStringIds(ParamArray locIds As String()) As ColumnBuilder
        ' Appends, so repeated calls add to the list rather than replace it.
        _column.LocStringIds.AddRange(locIds)
        Return Me
    End Function

    Public Function WithCaption(caption As String) As ColumnBuilder
        _column.DefaultCaption = caption
        Return Me
    End Function

    Public Function WithCaptionGroup(group As CaptionGroup) As ColumnBuilder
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
        _column.JoinSQL = joinSQL
        Return Me
    End Function

    Public Function DependsOn(ParamArray columnIds As Integer()) As ColumnBuilder
        ' SqlGenerator processes these ids as join-only before this column: their joins are
        ' emitted first, but they are not selected.
        _column.JoinDependencies.AddRange(columnIds)
        Return Me
    End Function

    Public Function UsesColumns(ParamArray columnIds As Integer()) As ColumnBuilder
        ' These ids get the same join-only processing, and each "@id" token in Field is replaced
        ' by that column's field expression.
        _column.ColumnReferences.AddRange(columnIds)
        Return Me
    End Function

    ''' <summary>
    ''' Pešia funkcia - viditeľné len v presne určených tagoch.
    ''' Použiť: .VisibleInNodes("TOP_DISCIPLINES", "TOP_MUNICIPALITIES")
    ''' </summary>
    Public Function VisibleInNodes(ParamArray contexts As String()) As ColumnBuilder
        ' Exact, case-sensitive match. Every Visible* method replaces any condition set earlier.
        _column.VisibilityCondition = Function(nodeTag) contexts.Contains(nodeTag)
        Return Me
    End Function

    ''' <summary>
    ''' Predvolená funkcia - viditeľné pre všetky nody začínajúce daným prefixom.
    ''' Použiť: .VisibleForNodePrefix("TOP_")
    ''' </summary>
    Public Function VisibleForNodePrefix(prefix As String) As ColumnBuilder
        ' Case-insensitive prefix match, e.g. "TOP_" matches "top_years". The tag must not be
        ' Nothing, or StartsWith throws.
        _column.VisibilityCondition = Function(nodeTag) nodeTag.StartsWith(prefix, StringComparison.OrdinalIgnoreCase)
        Return Me
    End Function

    ''' <summary>
    ''' Podmienená viditeľnosť - vlastná funkcia/lambda.
    ''' Použiť: .VisibleWhen(Function(tag) tag.StartsWith("TOP_"))
    ''' Použiť: .VisibleWhen(Function(tag) tag = "TOP_DISCIPLINES" OrElse tag.StartsWith("TOP_YEAR"))
    ''' </summary>
    Public Function VisibleWhen(condition As Func(Of String, Boolean)) As ColumnBuilder
        _column.VisibilityCondition = condition
        Return Me
    End Function

    ''' <summary>
    ''' Definuje SQL výraz pre ORDER BY. Pokiaľ nie je nastavené, 
    ''' použije sa automaticky pole (Field).
    ''' </summary>
    ''' <param name="expression">SQL výraz pre zoraďovanie (napr. "r.YearRangeId")</param>
    ''' <param name="direction">Smer zoraďovania: "ASC" (vzostupne, default) alebo "DESC" (zostupne)</param>
    Public Function WithOrderBy(expression As String, Optional direction As String = "ASC") As ColumnBuilder
        _column.OrderByExpression = expression
        ' The direction is appended verbatim after the expression in ORDER BY.
        _column.OrderByDirection = direction
        Return Me
    End Function

    ''' <summary>
    ''' Skratka pre zoraďovanie zostupne (DESC).
    ''' </summary>
    Public Function OrderByDesc() As ColumnBuilder
        ' Leaves any expression from WithOrderBy in place; without one, the resolved field
        ' expression is ordered.
        _column.OrderByDirection = "DESC"
        Return Me
    End Function

    Public Function Build() As GenColumn
        ' Each call hands the same column instance to the module, so call it once per chain.
        _module.AddColumn(_column)
        Return _column
    End Function
End Class


End Namespace
