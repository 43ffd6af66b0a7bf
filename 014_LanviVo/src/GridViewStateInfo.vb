' Saved grid state: a list of column widths plus a raw byte stream, which
' MemoryStreamJsonConverter can write as bytes.
Imports System.Collections.Generic
Imports System.IO

<Serializable()>
Public Class GridViewStateInfo : Inherits ControlStateInfo

    Public Property ColumnWidths() As List(Of Integer) = New List(Of Integer)()

    Public Property ms() As MemoryStream = New MemoryStream()
End Class
