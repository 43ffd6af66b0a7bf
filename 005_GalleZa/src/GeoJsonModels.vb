' Plain classes that Newtonsoft.Json serializes into GeoJSON. A feature holds one geometry plus a
' property dictionary. Each geometry subclass sets its type name in both of its constructors, so a
' newly built object already carries its "type" member. Coordinates are raw double arrays, nested
' one level deeper for each step from point to line to polygon rings.
Imports Newtonsoft.Json
Imports System.Collections.Generic

Public Class GeoJsonFeature
    Public Sub New()
        Type = "Feature"
        ' Starts empty so it serializes as {}; if it is set to Nothing it is left out of the
        ' output.
        Properties = New Dictionary(Of String, Object)()
    End Sub

    <JsonProperty("type")>
    Public Property Type As String

    <JsonProperty("id", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Id As Object

    <JsonProperty("geometry")>
    Public Property Geometry As GeoJsonGeometry

    <JsonProperty("properties", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Properties As Dictionary(Of String, Object)
End Class

Public MustInherit Class GeoJsonGeometry
    <JsonProperty("type")>
    Public MustOverride Property Type As String
End Class

Public Class GeoJsonPoint
    Inherits GeoJsonGeometry
    Public Sub New()
        Type = "Point"
    End Sub

    Public Sub New(longitude As Double, latitude As Double)
        type = "Point"
        ' Positions are written longitude first, then latitude.
        Coordinates = New Double() {longitude, latitude}
    End Sub

    <JsonProperty("type")>
    Public Overrides Property Type As String

    <JsonProperty("coordinates")>
    Public Property Coordinates As Double()
End Class

Public Class GeoJsonPolygon
    Inherits GeoJsonGeometry
    Public Sub New()
        Type = "Polygon"
    End Sub

    Public Sub New(outerRing As List(Of Double()))
        type = "Polygon"
        ' The single ring becomes the only element of the ring array, so polygons built here have
        ' no holes.
        Coordinates = New Double()()() {outerRing.ToArray()}
    End Sub

    <JsonProperty("type")>
    Public Overrides Property Type As String

    <JsonProperty("coordinates")>
    Public Property Coordinates As Double()()()
End Class

Public Class GeoJsonLineString
    Inherits GeoJsonGeometry
    Public Sub New()
        Type = "LineString"
    End Sub

    Public Sub New(coordinates As List(Of Double()))
        MyBase.New()
        type = "LineString"
        ' Each list entry becomes one vertex of the line.
        Me.Coordinates = coordinates.ToArray()
    End Sub

    <JsonProperty("type")>
    Public Overrides Property Type As String

    <JsonProperty("coordinates")>
    Public Property Coordinates As Double()()

End Class
