''' <summary>
''' Point-of-interest element whose CreateGeoElement copies the given points into the inherited
''' list, in order and unchanged.
''' </summary>
Public Class GeoPOI
    Inherits GeoElement

    Public Sub New(ByVal lPoint As List(Of GeoPoint))
        MyBase.New(lPoint)
    End Sub

    Public Overrides Sub CreateGeoElement(ByVal lPoint As List(Of GeoPoint))
        For i As Integer = 0 To lPoint.Count - 1
            geoPoints.Add(lPoint(i))
        Next
    End Sub

End Class
