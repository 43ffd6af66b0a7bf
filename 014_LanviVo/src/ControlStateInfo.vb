' Serializable record holding a unique name, type name, location, size and primary screen bounds.
Imports System.Drawing

<Serializable()>
Public Class ControlStateInfo
    Public Property UniqueName() As String

    Public Property TypeName() As String

    Public Property Location() As Point

    Public Property Size() As Size

    Public Property PrimaryScreenBounds() As Rectangle

End Class
