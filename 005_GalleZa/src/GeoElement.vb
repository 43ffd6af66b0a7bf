''' <summary>
''' Abstract base that holds an ordered list of GeoPoint. Its constructor passes the input list to
''' the subclass's CreateGeoElement, which fills that list.
''' </summary>
Public MustInherit Class GeoElement

    Private ReadOnly _geoPoints As New List(Of GeoPoint)

    Public Sub New(ByVal _l_object As List(Of GeoPoint))
        CreateGeoElement(_l_object)
    End Sub

    Public ReadOnly Property geoPoints As List(Of GeoPoint)
        Get
            Return _geoPoints
        End Get
    End Property

    Public MustOverride Sub CreateGeoElement(lPoint As List(Of GeoPoint))

End Class
