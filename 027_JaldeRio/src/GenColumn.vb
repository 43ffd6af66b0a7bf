''' <summary>
''' Builds the SQL text of a column from its expression, given whether the query groups and whether the text goes into GROUP BY.
''' </summary>
Public Delegate Function ColumnExpressionResolver(sqlExpression As String, useGrouping As Boolean, inGroupBy As Boolean) As String
''' <summary>
''' Represents a column definition in a GenModule.
''' </summary>
Public Class GenColumn
    ''' <summary>
    ''' Identifier for the column. Stable ID used when building.
    ''' </summary>
    Public Property ID As Integer
    ''' <summary>
    ''' Either an SQL Field or a Constant
    ''' </summary>
    Public Property Field As String
    ''' <summary>
    ''' Resolver to build a custom sql expression based on the default
    ''' </summary>
    Public Property CustomResolver As ColumnExpressionResolver
    ''' <summary>
    ''' SQL alias name automaically generated
    ''' </summary>
    Public ReadOnly Property ColumnAlias As String
        Get
            ' Column ID 1 is always aliased "ID". Every other ID becomes COL_ plus the number,
            ' e.g. ID 7 gives COL_7. Two columns with the same ID get the same alias.
            If Me.ID = 1 Then Return "ID"
            Return String.Format("COL_{0}", Me.ID)
        End Get
    End Property
    ''' <summary>
    ''' User selected alias name or Space for no alias
    ''' </summary>
    Public Property UserAlias As String = ""
    ''' <summary>
    ''' Numeric, String, etc. zB beim Filter
    ''' </summary>
    ''' <remarks>Format fü3.2 wenn Nachkommastellen</remarks>
    Public ReadOnly Property TypOfField As String
        Get
            ' The "0" test runs first, so any format containing a zero counts as numeric. The date
            ' formats must match exactly, ignoring case. An empty format gives "text".
            If InStr(Me.Format, "0") Then Return "numeric"
            If UCase(Me.Format) = "DD.MM.YYYY HH:MI:SS" Then Return "datetime"
            If UCase(Me.Format) = "DD.MM.YYYY" Then Return "date"
            Return "text"
        End Get
    End Property
    ''' <summary>
    ''' Aggregate function to apply (e.g., SUM, MAX). Null if none.
    ''' </summary>
    Public Property AggregateType As String
    ''' <summary>
    ''' Indicates whether this column should be in GROUP BY.
    ''' </summary>
    Public Property IncludeInGroupBy As Boolean = True

    ''' <summary>
    ''' Locat id of or caption of the column
    ''' </summary>
    Public Property LocStringIds As New List(Of String)
    ''' <summary>
    ''' Standardvalue if in db column do not exist
    ''' </summary>
    Public Property Caption As String
    ''' <summary>
    ''' Datatyp as String
    ''' </summary>
    Public Property TypString As String = ""
    ''' <summary>
    ''' Caption Group, first letter is Prefix 
    ''' </summary>
    Public Property CaptionGroup As StringsColumn
    ''' <summary>
    ''' Localized captions for this column.
    ''' </summary>
    Public Property LocalizedCaption As List(Of StringsColumn)
    ''' <summary>
    ''' False = if there exist caption.xy-CA, no Suffix is displayed 
    ''' </summary>
    ''' <remarks>if there not exist caption.xy-CA, the Prefix is displayed</remarks>
    Public Property AddCaptionSuffix As Boolean
    ''' <summary>
    ''' Optional SQL JOIN expression (e.g., LEFT JOIN Person p ON ...).
    ''' </summary>
    Public Property JoinSQL As String
    ''' <summary>
    ''' IDs of other columns that this column depends on and whose joins must be included.
    ''' </summary>
    Public Property JoinDependencies As List(Of Integer) = New List(Of Integer)()

    ''' <summary>
    ''' Filled by ColumnBuilder.UsesColumns. IDs are appended in call order and duplicates are kept.
    ''' </summary>
    Public Property ColumnReferences As List(Of Integer) = New List(Of Integer)()

    ''' <summary>
    ''' Optional condition to determine at runtime whether this column should be shown.
    ''' Receives nodetag as parameter. Column is invisible if condition is False.
    ''' </summary>
    Public Property VisibilityCondition As Func(Of String, Boolean)

    ''' <summary>
    ''' Custom ORDER BY expression (optional)
    ''' </summary>
    Public Property OrderByExpression As String


    ''' <summary>
    ''' Stays empty until WithOrderBy or OrderByDesc sets it.
    ''' </summary>
    Public Property OrderByDirection As String = ""

    ''' <summary>
    ''' Drives TypOfField. If left empty, the column is treated as text.
    ''' </summary>
    Public Property Format As String = ""

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Friendly representation for debugging.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("[{0}] {1} ({2})", Me.ID, Me.Caption, Me.Field)
    End Function
End Class
