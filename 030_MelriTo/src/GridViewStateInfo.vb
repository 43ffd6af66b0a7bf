''' <summary>
''' Saved grid state: the base placement plus a list of column widths and an in-memory byte buffer.
''' </summary>
<Serializable()> _
Public Class GridViewStateInfo

  Inherits ControlStateInfo

  Private myColumnWidths As List(Of Int32)
  Public Property ColumnWidths() As List(Of Int32)
    Set(value As List(Of Int32))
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
  ''' Both members start empty rather than Nothing, so a fresh instance can be written or filled
  ''' without null checks.
  ''' </summary>
  Public Sub New()
    myColumnWidths = New List(Of Int32)()
    _ms = New System.IO.MemoryStream()
  End Sub
End Class
