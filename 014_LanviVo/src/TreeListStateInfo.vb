' Saved tree list state: one ColumnStateInfo per column plus a raw byte stream.
Imports System.Collections.Generic
Imports System.IO

<Serializable>
Public Class TreeListStateInfo : Inherits ControlStateInfo

    Public Property Columns() As List(Of ColumnStateInfo) = New List(Of ColumnStateInfo)()

    Public Property ms() As MemoryStream = New MemoryStream()
End Class
