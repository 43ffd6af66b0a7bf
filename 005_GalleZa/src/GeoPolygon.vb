Public Class GeoPolygon
    Inherits GeoElement

    Public Sub New(ByVal lPoint As List(Of GeoPoint))
        MyBase.New(lPoint)
    End Sub

    Public Overrides Sub CreateGeoElement(ByVal lPoint As List(Of GeoPoint))
        For i As Integer = 0 To lPoint.Count - 1
            geoPoints.Add(lPoint(i))
        Next
        ' Appends the first point when first and last differ in WGS84 latitude or longitude or in
        ' X or Y, closing the ring; an empty list adds nothing.
        If lPoint.Count > 0 Then
            If lPoint(0).Wgs84_Latit <> lPoint(lPoint.Count - 1).Wgs84_Latit Or lPoint(0).Wgs84_Longit <> lPoint(lPoint.Count - 1).Wgs84_Longit Or
               lPoint(0).Point_X <> lPoint(lPoint.Count - 1).Point_X Or lPoint(0).Point_Y <> lPoint(lPoint.Count - 1).Point_Y Then
                geoPoints.Add(lPoint(0))
            End If
        End If
    End Sub

End Class
