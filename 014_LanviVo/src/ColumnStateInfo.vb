''' <summary>
''' Immutable saved layout of one column: name, visible position, sort position, sort direction and
''' width. Values are set only by the constructors and read back through the read-only properties.
''' </summary>
<Serializable()>
Public Class ColumnStateInfo

    Private ReadOnly _Name As String
    Private ReadOnly _VisIndex As Integer
    Private ReadOnly _SortIndex As Integer
    Private ReadOnly _SortOrder As Integer
    Private ReadOnly _Width As Integer

    ''' <summary>
    ''' Leaves the name Nothing and every number 0, so such a column reports sort index 0 rather
    ''' than the -1 the three-argument constructor gives.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Builds an unsorted column by passing sort index -1 and sort order 0 to the full constructor.
    ''' </summary>
    Public Sub New(ByVal pName As String, ByVal pVisIndex As Integer, ByVal pColWidth As Integer)
        Me.New(pName, pVisIndex, -1, 0, pColWidth)
    End Sub
    Public Sub New(pName As String, pVisIndex As Integer, pSortIndex As Integer, pSortOrder As Integer, pColWidth As Integer)


        _Name = pName
        _VisIndex = pVisIndex
        _SortIndex = pSortIndex
        _SortOrder = pSortOrder
        _Width = pColWidth
    End Sub

    Public ReadOnly Property ColName() As String
        Get
            Return _Name
        End Get
    End Property
    Public ReadOnly Property ColIndex() As Integer
        Get
            Return _VisIndex
        End Get
    End Property
    Public ReadOnly Property ColSortIndex() As Integer
        Get
            Return _SortIndex
        End Get
    End Property
    Public ReadOnly Property ColSortOrder() As Integer
        Get
            Return _SortOrder
        End Get
    End Property
    Public ReadOnly Property ColWidth() As Integer
        Get
            Return _Width
        End Get
    End Property
End Class
