' A typed list of ColRow records built on CollectionBase, where each typed member hands off to the
' base List, whose IList calls run OnValidate before adding, inserting, setting or removing an
' element.
Imports System.ComponentModel

Public Class dtCollection
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    Default Public Property Item(ByVal index As Integer) As ColRow
        Get
            ' The cast cannot fail, because OnValidate admits only ColRow instances into the list.
            Return CType(List(index), ColRow)
        End Get
        Set(ByVal Value As ColRow)
            List(index) = Value
        End Set
    End Property

    Public Function Add(ByVal value As ColRow) As Integer
        ' Returns the zero-based index the new row received, e.g. 0 for the first row added.
        Return List.Add(value)
    End Function

    Public Function IndexOf(ByVal value As ColRow) As Integer
        ' ColRow does not override Equals, so IndexOf, Contains and Remove match by reference, not
        ' by ID or text.
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As ColRow)
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As ColRow)
        List.Remove(value)
    End Sub

    Public Function Contains(ByVal value As ColRow) As Boolean
        Return (List.Contains(value))
    End Function

    Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
    End Sub

    Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
    End Sub

    Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
    End Sub

    Protected Overrides Sub OnValidate(ByVal value As Object)
        ' Subclasses of ColRow also pass this check, and a Nothing value fails at the GetType
        ' call.
        If Not GetType(ColRow).IsAssignableFrom(value.GetType()) Then
            Throw New ArgumentException("value must be of type Row.", "value")
        End If
    End Sub

End Class

Public Class ColRow
    Private _ID As Integer
    Private _Value As String
    Private _ValueLong As String

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = Value
        End Set
    End Property
    ''' <summary>
    ''' The attribute is metadata only, so _Value stays Nothing until it is assigned.
    ''' </summary>
    <DefaultValue("")>
    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property
    <DefaultValue("")>
    Public Property ValueLong() As String
        Get
            Return _ValueLong
        End Get
        Set(ByVal value As String)
            _ValueLong = value
        End Set
    End Property
End Class
