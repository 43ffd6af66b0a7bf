''' <summary>
''' Holds a name, an integer ID and a tag, which are fixed after construction, plus a TagParent that
''' can be changed later. The constructors fill more fields in turn, and fields not passed stay
''' empty strings. ToString returns only the name. IsEmpty depends only on the ID being 0 and not on
''' the name. Clone passes all four fields to the widest constructor, so setting TagParent on the
''' copy leaves the original unchanged.
''' </summary>
Public Class MyList

   Private ReadOnly _Name As String = ""
   Private ReadOnly _ID As Integer = 0
   Private ReadOnly _Tag As String = ""
   Private _TagParent As String = ""

   Public Sub New(ByVal pName As String, ByVal pID As Integer)
      _Name = pName
      _ID = pID
      _Tag = ""
   End Sub

   Public Sub New(ByVal pName As String, ByVal pID As Integer, ByVal pTag As String)
      _Name = pName
      _ID = pID
      _Tag = pTag
   End Sub

   Public Sub New(ByVal pName As String, ByVal pID As Integer, ByVal pTag As String, ByVal pTagParent As String)
      _Name = pName
      _ID = pID
      _Tag = pTag
      _TagParent = pTagParent
   End Sub

   Public ReadOnly Property Name As String
      Get
         Return _Name
      End Get
   End Property

   Public ReadOnly Property ID As Integer
      Get
         Return _ID
      End Get
   End Property

   Public ReadOnly Property Tag As String
      Get
         Return _Tag
      End Get
   End Property

   Public Property TagParent As String
      Get
         Return _TagParent
      End Get
      Set(value As String)
         _TagParent = value
      End Set
   End Property

   Public Overrides Function ToString() As String
      Return _Name
   End Function

   Public ReadOnly Property IsEmpty As Boolean
      Get
         Return _ID = 0
      End Get
   End Property
   Public Function Clone() As MyList
      Return New MyList(_Name, _ID, _Tag, _TagParent)
   End Function

End Class
