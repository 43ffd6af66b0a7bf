' Saved splitter-container state: whether the splitter is fixed, its orientation, a separate
' horizontal flag, the splitter distance and the parent's size.
Imports System.Drawing
Imports System.Windows.Forms

<Serializable()> _
Public Class SplitterContainerStateInfo
  Inherits ControlStateInfo

  Private myIsSplitterFixed As Boolean
  Public Property IsSplitterFixed() As Boolean
    Set(value As Boolean)
      myIsSplitterFixed = value
    End Set
    Get
      Return myIsSplitterFixed
    End Get
  End Property

  Private myOrientation As Orientation
  Public Property Orientation() As Orientation
    Set(value As Orientation)
      myOrientation = value
    End Set
    Get
      Return myOrientation
    End Get
  End Property

  ''' <summary>
  ''' This flag is separate from Orientation and not derived from it; each one is set on its own.
  ''' </summary>
  Private isHorizontal As Boolean
  Public Property Horizontal() As Boolean
    Set(value As Boolean)
      isHorizontal = value
    End Set
    Get
      Return isHorizontal
    End Get
  End Property
  Private myDistance As Integer
  Public Property Distance() As Integer
    Set(value As Integer)
      myDistance = value
    End Set
    Get
      Return myDistance
    End Get
  End Property
  ''' <summary>
  ''' This is a Size value for the splitter's parent, kept in the same record as Distance.
  ''' </summary>
  Private mySplitterParentSize As Size
  Public Property SplitterParentSize() As Size
    Set(value As Size)
      mySplitterParentSize = value
    End Set
    Get
      Return mySplitterParentSize
    End Get
  End Property
End Class
