' Model classes for GeoJSON geometries serialized with Newtonsoft.Json. Each subclass sets its
' fixed "type" string in both constructors. Its coordinates are nested to the depth that type
' needs: one position, a list of positions, or a list of rings.
Imports Newtonsoft.Json

Public MustInherit Class GeoJsonGeometry
    <JsonProperty("type")>
    Public MustOverride Property Type As String
End Class

Public Class GeoJsonPoint
    Inherits GeoJsonGeometry

    <JsonProperty("type")>
    Public Overrides Property Type As String

    <JsonProperty("coordinates")>
    Public Property Coordinates As Double()

    Public Sub New()
        Type = "Point"
    End Sub
    ''' <summary>
    ''' Coordinates are stored longitude first, matching GeoJSON position order.
    ''' </summary>
    Public Sub New(longitude As Double, latitude As Double)
        Type = "Point"
        Coordinates = {longitude, latitude}
    End Sub
End Class
Public Class GeoJsonPolygon
    Inherits GeoJsonGeometry

    <JsonProperty("type")>
    Public Overrides Property Type As String

    <JsonProperty("coordinates")>
    Public Property Coordinates As Double()()()

    Public Sub New()
        Type = "Polygon"
    End Sub
    Public Sub New(outerRing As List(Of Double()))
        Type = "Polygon"
        ' Only one ring is stored, so the polygon has no holes, and the ring is not closed
        ' automatically.
        Coordinates = {outerRing.ToArray}
    End Sub

End Class
Public Class GeoJsonLineString
    Inherits GeoJsonGeometry

    <JsonProperty("type")>
    Public Overrides Property Type As String

    <JsonProperty("coordinates")>
    Public Property Coordinates As Double()()

    Public Sub New()
        Type = "LineString"
    End Sub
    Public Sub New(coordinates As List(Of Double()))
        Type = "LineString"
        ' Me is needed because the parameter has the same name as the property.
        Me.Coordinates = coordinates.ToArray()
    End Sub
End Class
