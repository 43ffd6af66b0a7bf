''' <summary>
''' Saved tree-list state: the base placement, a list of per-column records and an in-memory buffer.
''' </summary>
<Serializable()> _
Public Class TreeListStateInfo

  Inherits ControlStateInfo

  ''' <summary>
  ''' Although the field is named for widths, it holds full ColumnStateInfo records and is exposed
  ''' as Columns.
  ''' </summary>
  Private myColumnWidths As List(Of ColumnStateInfo)
  Public Property Columns() As List(Of ColumnStateInfo)
    Set(value As List(Of ColumnStateInfo))
      myColumnWidths = value
    End Set
    Get
      Return myColumnWidths
    End Get
  End Property

  Private _ms As System.IO.MemoryStream
  Public Property Buffer() As System.IO.MemoryStream
    Set(value As System.IO.MemoryStream)
      _ms = value
    End Set
    Get
      Return _ms
    End Get
  End Property

  ''' <summary>
  ''' Both the column list and the buffer start empty, not Nothing.
  ''' </summary>
  Public Sub New()
    myColumnWidths = New List(Of ColumnStateInfo)()
    _ms = New System.IO.MemoryStream()
  End Sub
End Class
