' Holds one feature record: an ID, its XML element, a flat coordinate array with an axis-order
' flag, and string attributes. Coord and InvertedCoordinate must be set before Coordinates is
' read, which pairs the array into points.
Imports System.Xml.Linq

Imports GalleZa

Public Class WfsData

    Private _ID As String = ""
    Private _invertedCoord As Boolean
    Private _coord() As Decimal
    Private _element As XElement

    Public Sub New()
        _data = New Dictionary(Of String, String)
    End Sub
    Private ReadOnly _data As Dictionary(Of String, String)
    Public Property ID As String
        Get
            Return _ID
        End Get
        Set(value As String)
            _ID = value

        End Set
    End Property
    Public Property XData As XElement
        Get
            Return _element
        End Get
        Set(value As XElement)
            _element = value
        End Set
    End Property
    Public WriteOnly Property Coord As Decimal()
        Set(value As Decimal())
            _coord = value
        End Set
    End Property
    Public WriteOnly Property InvertedCoordinate() As Boolean
        Set(value As Boolean)
            _invertedCoord = value
        End Set
    End Property

    Public ReadOnly Property Coordinates As List(Of GeoPoint)
        Get
            Coordinates = New List(Of GeoPoint)

            ' Each pair of values becomes one GeoPoint, built fresh on each read: [a, b, c, d]
            ' gives (a, b) and (c, d), or (b, a) and (d, c) when inverted; values are passed as
            ' strings in the current culture's format.
            For intCou As Integer = 0 To CInt(_coord.Length / 2) - 1

                If _invertedCoord Then

                    Coordinates.Add(New GeoPoint(CStr(_coord((intCou * 2) + 1)), CStr(_coord(intCou * 2))))
                Else

                    Coordinates.Add(New GeoPoint(CStr(_coord(intCou * 2)), CStr(_coord((intCou * 2) + 1))))
                End If

            Next

        End Get
    End Property
    Public Sub AddData(ByVal strKey As String, ByVal strValue As String)
        ' The first value stored for a key wins; later duplicates are ignored.
        If Not _data.ContainsKey(strKey) Then _data.Add(strKey, strValue)

    End Sub
    Public Function GetData(ByVal strKey As String) As String
        If (_data.ContainsKey(strKey) = True) Then
            Return _data(strKey)
        End If

        ' Missing keys return an empty string instead of failing.
        Return ""
    End Function
End Class
