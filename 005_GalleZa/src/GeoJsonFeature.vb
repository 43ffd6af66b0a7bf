Imports Newtonsoft.Json

''' <summary>
''' Represents a GeoFeature with complex properties for parsing purposes
''' Used when converting from GeoJSON to database entities
''' </summary>
Public Class GeoFeature
    ''' <summary>
    ''' Never set by parsing or by row conversion. Only callers fill it.
    ''' </summary>
    Public Property Id As Object
    Public Property FeatureType As String
    Public Property Points As List(Of GeoPoint)
    Public Property Properties As Dictionary(Of String, Object)

    ''' <summary>
    ''' Original coordinate structure from GeoJSON - preserves complex geometry types
    ''' </summary>
    Public Property OriginalCoordinates As Object
End Class

''' <summary>
''' Result of parsing geometry from GeoJSON
''' </summary>
Public Class GeometryParsingResult
    Public Property Features As List(Of GeoFeature)
    ''' <summary>
    ''' True does not mean every feature or coordinate was read.
    ''' </summary>
    Public Property Success As Boolean
    Public Property ErrorMessage As String
End Class

''' <summary>
''' Represents a proper GeoJSON FeatureCollection
''' </summary>
Public Class GeoJsonFeatureCollection
    <JsonProperty("type")>
    Public Property Type As String = "FeatureCollection"

    <JsonProperty("features")>
    Public Property Features As List(Of GeoJsonFeature) = New List(Of GeoJsonFeature)
End Class
