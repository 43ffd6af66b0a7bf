' Base record for a saved control's placement: a unique name, a type name, location and size, plus
' the primary screen's bounds. Subclasses add details for each kind of control, and Serializable
' carries down the hierarchy.
Imports System.Drawing

<Serializable()> _
Public Class ControlStateInfo
  Private myUniqueName As String
  Public Property UniqueName() As String
    Set(value As String)
      myUniqueName = value
    End Set
    Get
      Return myUniqueName
    End Get
  End Property
  Private myTypeName As String
  Public Property TypeName() As String
    Set(value As String)
      myTypeName = value
    End Set
    Get
      Return myTypeName
    End Get
  End Property
  Private myLocation As Drawing.Point
  Public Property Location() As Drawing.Point
    Set(value As Drawing.Point)
      myLocation = value
    End Set
    Get
      Return myLocation
    End Get
  End Property
  Private mySize As Drawing.Size
  Public Property Size() As Drawing.Size
    Set(value As Drawing.Size)
      mySize = value
    End Set
    Get
      Return mySize
    End Get
  End Property

  ''' <summary>
  ''' This is a plain Rectangle value for the primary screen, kept in the same record as Location
  ''' and Size.
  ''' </summary>
  Private myPrimaryScreenBounds As Drawing.Rectangle
  Public Property PrimaryScreenBounds() As Drawing.Rectangle
    Set(value As Drawing.Rectangle)
      myPrimaryScreenBounds = value
    End Set
    Get
      Return myPrimaryScreenBounds
    End Get
  End Property
End Class
