''' <summary>
''' Holds one column's saved layout: name, visible position, sort position, sort order and width. It
''' is marked Serializable and has a parameterless constructor, so it can be rebuilt member by
''' member when loaded.
''' </summary>
<Serializable()>
Public Class ColumnStateInfo
  Private _colName As String
  Public Property ColName() As String
    Set(value As String)
      _colName = value
    End Set
    Get
      Return _colName
    End Get
  End Property
  Private _colIndex As Integer
  Public Property ColIndex() As Integer
    Set(value As Integer)
      _colIndex = value
    End Set
    Get
      Return _colIndex
    End Get
  End Property
  Private _colSortIndex As Int32
  Public Property ColSortIndex() As Int32
    Set(value As Int32)
      _colSortIndex = value
    End Set
    Get
      Return _colSortIndex
    End Get
  End Property
  Private _colSortOrder As Int32
  Public Property ColSortOrder() As Int32
    Set(value As Int32)
      _colSortOrder = value
    End Set
    Get
      Return _colSortOrder
    End Get
  End Property
  Private _colWidth As Int32
  Public Property ColWidth() As Int32
    Set(value As Int32)
      _colWidth = value
    End Set
    Get
      Return _colWidth
    End Get
  End Property
  Public Sub New()
  End Sub
  ''' <summary>
  ''' This overload fills in -1 for the sort index and 0 for the sort order. For example, New
  ''' ColumnStateInfo("Name", 2, 120) gives ColIndex 2, ColSortIndex -1, ColSortOrder 0 and ColWidth
  ''' 120.
  ''' </summary>
  Public Sub New(pName As String, pVisIndex As Int32, pColWidth As Int32)
    Me.New(pName, pVisIndex, -1, 0, pColWidth)
  End Sub
  Public Sub New(pName As String, pVisIndex As Int32, pSortIndex As Int32, pSortOrder As Int32, pColWidth As Int32)
    _colName = pName
    ' The visible-index argument is stored as ColIndex.
    _colIndex = pVisIndex
    _colSortIndex = pSortIndex
    _colSortOrder = pSortOrder
    _colWidth = pColWidth
  End Sub

End Class
