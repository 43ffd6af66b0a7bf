' Saved state of a split container: fixed flag, orientation, horizontal flag, splitter distance
' and parent size.
Imports System.Drawing
Imports System.Windows.Forms

<Serializable()>
Public Class SplitterContainerStateInfo : Inherits ControlStateInfo

    Public Property IsSplitterFixed() As Boolean

    Public Property Orientation() As Orientation

    Public Property Horizontal() As Boolean

    Public Property Distance() As Integer

    Public Property SplitterParentSize() As Size
End Class
