Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Text
Imports System.Data

Public Class C_GeoJson

    ''' <summary>
    ''' Only Shared members exist, so the class is never instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "GeoJSON Parsing"

    ''' <summary>
    ''' Parses GeoJSON string and returns a structured result with features
    ''' </summary>
    ''' <param name="geometryJson">GeoJSON string to parse</param>
    ''' <returns>GeometryParsingResult containing parsed features</returns>
    Public Shared Function ParseGeometryGeojson(geometryJson As String) As GeometryParsingResult
        Dim result As New GeometryParsingResult() With {
            .Features = New List(Of GeoFeature),
            .Success = False
        }

        Try
            ' Null text, malformed JSON or a root that is not a JSON object throws here and ends
            ' in the catch with Success False.
            Dim geoJson As JObject = JObject.Parse(geometryJson)
            ' A missing "type" gives Nothing, which falls to Case Else.
            Dim geoType As String = geoJson("type")?.ToString()

            Select Case geoType
                Case "FeatureCollection"
                    ParseFeatureCollection(geoJson, result)
                Case "Feature"
                    ParseSingleFeature(geoJson, result)
                ' GeometryCollection and MultiLineString are not listed at the root and are
                ' reported as unsupported.
                Case "Point", "Polygon", "MultiPoint", "MultiPolygon", "LineString"
                    ParseGeometryDirect(geoJson, result)
                Case Else
                    result.ErrorMessage = $"Unsupported GeoJSON type: {geoType}"
                    ' Returns before Success is set, so an unsupported type always leaves Success
                    ' False.
                    Return result
            End Select

            ' True even when helpers skipped features or coordinates. Their errors are swallowed,
            ' so Features may be shorter than the input or empty.
            result.Success = True
        Catch ex As Exception
            result.ErrorMessage = $"Error parsing geometry: {ex.Message}"
            result.Success = False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Parses GeoJSON byte array and returns a structured result with features
    ''' </summary>
    ''' <param name="geometryBytes">GeoJSON as byte array</param>
    ''' <returns>GeometryParsingResult containing parsed features</returns>
    Public Shared Function ParseGeometryGeojson(geometryBytes As Byte()) As GeometryParsingResult
        Dim result As New GeometryParsingResult() With {
            .Features = New List(Of GeoFeature),
            .Success = False
        }

        Try
            If geometryBytes Is Nothing OrElse geometryBytes.Length = 0 Then
                result.ErrorMessage = "Geometry bytes are null or empty"
                Return result
            End If

            Dim jsonString As String = Encoding.UTF8.GetString(geometryBytes)
            ' Replaces the whole result. The string overload catches its own errors, so its
            ' Success and ErrorMessage are the ones returned.
            result = ParseGeometryGeojson(jsonString)

        Catch ex As Exception
            result.ErrorMessage = $"Error parsing geometry: {ex.Message}"
            result.Success = False
        End Try

        Return result
    End Function

#End Region

#Region "GeoJSON Creation"

    ''' <summary>
    ''' Creates a proper GeoJSON FeatureCollection from a list of GeoFeature objects
    ''' </summary>
    ''' <param name="lData">List of GeoFeature objects to convert</param>
    ''' <param name="forceCollection">If False and only one feature, returns single Feature instead of FeatureCollection (optional)</param>
    ''' <returns>GeoJSON string with Feature or FeatureCollection</returns>
    ''' <remarks>
    ''' This method creates proper GeoJSON conforming to RFC 7946:
    ''' - FeatureCollection contains an array of Feature objects
    ''' - Each Feature contains a geometry (Point/Polygon) and properties
    ''' - Coordinates follow GeoJSON specification (longitude, latitude)
    ''' - When forceCollection = False and list has exactly one feature, serializes as single Feature
    ''' </remarks>
    Public Shared Function CreateGeometryGeojsonString(lData As List(Of GeoFeature), Optional forceCollection As Boolean = True) As String
        ' Convert GeoFeatures to typed GeoJSON FeatureCollection
        Dim featureCollection = CreateGeoJsonFeatureCollection(lData)

        ' If forceCollection is False and only one feature, serialize as Feature instead of FeatureCollection
        If Not forceCollection AndAlso featureCollection.Features.Count = 1 Then
            ' The count is of converted features, not of lData. Two inputs where one fails
            ' conversion still serialize as a single Feature.
            Dim singleFeature = featureCollection.Features(0)
            Return JsonConvert.SerializeObject(singleFeature)
        End If

        ' Serialize to proper GeoJSON string (FeatureCollection)
        Return JsonConvert.SerializeObject(featureCollection)
    End Function

    ''' <summary>
    ''' Creates GeoJSON as byte array from a list of GeoFeature objects
    ''' </summary>
    ''' <param name="lData">List of GeoFeature objects to convert</param>
    ''' <param name="forceCollection">If False and only one feature, returns single Feature instead of FeatureCollection (optional)</param>
    ''' <returns>GeoJSON as byte array</returns>
    ''' <remarks>
    ''' Converts GeoFeature list to GeoJSON FeatureCollection, then serializes to raw bytes.
    ''' This method is used for storing GeoJSON in database BLOB fields.
    ''' When forceCollection = False and list has exactly one feature, creates GeoJSON Feature instead of FeatureCollection.
    ''' </remarks>
    Public Shared Function CreateGeometryGeojson(lData As List(Of GeoFeature), Optional forceCollection As Boolean = True) As Byte()

        ' Convert GeoFeatures to proper GeoJSON string (with Feature vs FeatureCollection logic)
        Dim jsonString As String = CreateGeometryGeojsonString(lData, forceCollection)

        ' Convert string to bytes
        If String.IsNullOrEmpty(jsonString) Then
            Return Nothing
        End If

        Return Encoding.UTF8.GetBytes(jsonString)
    End Function

    ''' <summary>
    ''' Creates GeoJSON as byte array from a list of DataRow objects
    ''' </summary>
    ''' <param name="lRows">List of DataRow objects to convert</param>
    ''' <param name="forceCollection">If False and only one feature, returns single Feature instead of FeatureCollection (optional)</param>
    ''' <returns>GeoJSON as byte array</returns>
    ''' <remarks>
    ''' Converts DataRow list to GeoFeature list using existing InitGeoObjectWgs84 logic,
    ''' then serializes to proper GeoJSON FeatureCollection as bytes.
    ''' When forceCollection = False and list has exactly one feature, creates GeoJSON Feature instead of FeatureCollection.
    ''' </remarks>
    Public Shared Function CreateGeometryGeojson(lRows As List(Of DataRow), Optional forceCollection As Boolean = True) As Byte()

        ' Convert DataRows to GeoFeatures using existing InitGeoObjectWgs84 logic  
        Dim lGeoFeatures As List(Of GeoFeature) = ConvertDataRowsToGeoFeatures(lRows)

        ' Use existing CreateGeometryGeojson method
        Dim geoJsonBytes As Byte() = CreateGeometryGeojson(lGeoFeatures, forceCollection)
        Return geoJsonBytes

    End Function

    ''' <summary>
    ''' Creates GeoJSON FeatureCollection object from list of GeoFeatures
    ''' </summary>
    ''' <param name="lData">List of GeoFeatures to convert</param>
    ''' <returns>GeoJsonFeatureCollection</returns>
    Public Shared Function CreateGeoJsonFeatureCollection(lData As List(Of GeoFeature)) As GeoJsonFeatureCollection
        Dim featureCollection As New GeoJsonFeatureCollection()

        ' Null or empty input gives a collection with an empty features array. This holds even
        ' when forceCollection is False.
        If lData Is Nothing OrElse lData.Count = 0 Then
            Return featureCollection
        End If

        ' Convert each GeoFeature to typed GeoJSON Feature
        For Each geoFeature As GeoFeature In lData
            Dim typedFeature As GeoJsonFeature = ConvertGeoFeatureToTypedFeature(geoFeature)
            ' Features that cannot be converted are dropped without any error.
            If typedFeature IsNot Nothing Then
                featureCollection.Features.Add(typedFeature)
            End If
        Next

        Return featureCollection
    End Function

    ''' <summary>
    ''' Converts a GeoFeature to typed GeoJSON Feature with proper WGS84 coordinates
    ''' </summary>
    ''' <param name="geoFeature">GeoFeature to convert</param>
    ''' <returns>Typed GeoJsonFeature or Nothing if conversion fails</returns>
    Public Shared Function ConvertGeoFeatureToTypedFeature(geoFeature As GeoFeature) As GeoJsonFeature
        ' A feature without points cannot be written and is dropped by the caller.
        If geoFeature Is Nothing OrElse geoFeature.Points Is Nothing OrElse geoFeature.Points.Count = 0 Then
            Return Nothing
        End If

        Dim typedFeature As New GeoJsonFeature() With {
            .Id = geoFeature.Id
        }

        ' Copy properties safely
        If geoFeature.Properties IsNot Nothing Then
            ' New dictionary, so adding or removing keys later does not touch the source. The
            ' values themselves are shared.
            typedFeature.Properties = New Dictionary(Of String, Object)(geoFeature.Properties)
        End If

        ' Create typed geometry based on FeatureType
        Select Case geoFeature.FeatureType.ToUpper()
            Case "POINT"
                ' Only the first point is written. Any further points are ignored.
                typedFeature.Geometry = CreateTypedPoint(geoFeature.Points(0))
            Case "POLYGON"
                ' With fewer than 3 points the helper returns Nothing. The feature is still
                ' returned, with Geometry Nothing.
                typedFeature.Geometry = CreateTypedPolygon(geoFeature.Points)
            Case "LINESTRING"
                typedFeature.Geometry = CreateTypedLineString(geoFeature.Points)
            Case Else
                Return Nothing
        End Select

        Return typedFeature
    End Function

    ''' <summary>
    ''' Creates a typed GeoJsonPoint from GeoPoint
    ''' </summary>
    Private Shared Function CreateTypedPoint(geoPoint As GeoPoint) As GeoJsonPoint
        ' A WGS84 value of exactly 0 counts as absent. Each axis falls back on its own, so
        ' latitude 0 with longitude 8 writes (8, Point_Y).
        Dim longitude As Double = If(geoPoint.Wgs84_Longit <> 0, geoPoint.Wgs84_Longit, geoPoint.Point_X)
        Dim latitude As Double = If(geoPoint.Wgs84_Latit <> 0, geoPoint.Wgs84_Latit, geoPoint.Point_Y)
        Return New GeoJsonPoint(longitude, latitude)
    End Function

    ''' <summary>
    ''' Creates a typed GeoJsonPolygon from point list
    ''' </summary>
    Private Shared Function CreateTypedPolygon(points As List(Of GeoPoint)) As GeoJsonPolygon
        ' The count is taken before closing, so points A,B,C become the ring A,B,C,A with 4
        ' positions.
        If points.Count < 3 Then Return Nothing

        Dim coords As New List(Of Double())
        For Each geoPoint As GeoPoint In points
            Dim longitude As Double = If(geoPoint.Wgs84_Longit <> 0, geoPoint.Wgs84_Longit, geoPoint.Point_X)
            Dim latitude As Double = If(geoPoint.Wgs84_Latit <> 0, geoPoint.Wgs84_Latit, geoPoint.Point_Y)
            coords.Add(New Double() {longitude, latitude})
        Next

        'Has to be a endpoint == startpoint
        If coords.Count > 0 AndAlso Not coords(0).SequenceEqual(coords.Last) Then
            coords.Add(coords(0))
        End If

        Return New GeoJsonPolygon(coords)
    End Function

    ''' <summary>
    ''' Creates a typed GeoJsonLineString from point list
    ''' </summary>
    Private Shared Function CreateTypedLineString(points As List(Of GeoPoint)) As GeoJsonLineString
        ' Returns Nothing for fewer than 2 points. The caller keeps the feature with Geometry
        ' Nothing.
        If points.Count < 2 Then Return Nothing

        Dim coords As New List(Of Double())
        For Each geoPoint As GeoPoint In points
            Dim longitude As Double = If(geoPoint.Wgs84_Longit <> 0, geoPoint.Wgs84_Longit, geoPoint.Point_X)
            Dim latitude As Double = If(geoPoint.Wgs84_Latit <> 0, geoPoint.Wgs84_Latit, geoPoint.Point_Y)
            coords.Add(New Double() {longitude, latitude})
        Next

        Return New GeoJsonLineString(coords)
    End Function

    ''' <summary>
    ''' Converts DataRows to GeoFeatures using same logic as InitGeoObjectWgs84
    ''' </summary>
    ''' <param name="lRows">List of DataRow objects</param>
    ''' <returns>List of GeoFeature objects</returns>
    Private Shared Function ConvertDataRowsToGeoFeatures(lRows As List(Of DataRow)) As List(Of GeoFeature)
        Dim lData As New List(Of GeoFeature)

        ' Use same instantiation as C_Geometry.InitGeoObjectsWgs84 for WGS84 conversion
        Dim mapData As New C_GeoData(4326)

        ' Same conversion logic as C_Geometry.InitGeoObjectsWgs84
        For Each dr As DataRow In lRows
            ' Each row must have GEO_BINARY and SRID columns. The source SRID is read per row.
            Dim oGeoObjectWgs84 As GeoObject = mapData.ConvertToWGS84(dr("GEO_BINARY"), dr("SRID"))

            ' Empty geometries and types other than POINT and POLYGON are skipped. Only the first
            ' GeoElement is used, so later parts of a multi-part geometry are lost.
            If Not oGeoObjectWgs84.IsEmpty Then
                If oGeoObjectWgs84.GeoTyp = "POINT" Then
                    Dim geoFeature As GeoFeature = CreateFeatureObject("POINT", oGeoObjectWgs84.GeoElements(0).geoPoints, dr)
                    lData.Add(geoFeature)
                ElseIf oGeoObjectWgs84.GeoTyp = "POLYGON" Then
                    Dim geoFeature As GeoFeature = CreateFeatureObject("POLYGON", oGeoObjectWgs84.GeoElements(0).geoPoints, dr)
                    lData.Add(geoFeature)
                End If
            End If
        Next

        Return lData
    End Function

    ''' <summary>
    ''' Converts any GeoJSON object to byte array for database storage
    ''' </summary>
    ''' <param name="geoJsonObject">GeoJSON object (anonymous type or any object)</param>
    ''' <returns>GeoJSON as byte array</returns>
    Private Shared Function ConvertGeoJsonToBytes(geoJsonObject As Object) As Byte()
        Try
            Dim jsonString As String = JsonConvert.SerializeObject(geoJsonObject)
            Dim jsonBytes As Byte() = Encoding.UTF8.GetBytes(jsonString)
            Return jsonBytes
        Catch ex As Exception
            ' Failure yields Nothing rather than an exception.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Converts any GeoJSON object to string
    ''' </summary>
    ''' <param name="geoJsonObject">GeoJSON object (anonymous type or any object)</param>
    ''' <returns>GeoJSON as string</returns>
    Private Shared Function ConvertGeoJsonToString(geoJsonObject As Object) As String
        Try
            Return JsonConvert.SerializeObject(geoJsonObject)
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "GeoJSON Feature Creation"

    ''' <summary>
    ''' Creates a GeoJSON Feature object from a single GeoFeature typed structure
    ''' </summary>
    ''' <param name="geo">GeoFeature to convert</param>
    ''' <returns>GeoJSON Feature object</returns>
    Private Shared Function CreateFeature(geo As GeoFeature) As Object
        ' Convert to typed structure and then to anonymous type for JSON serialization
        Dim typedFeature As GeoJsonFeature = ConvertGeoFeatureToTypedFeature(geo)
        ' Features that cannot be converted yield Nothing.
        If typedFeature Is Nothing Then Return Nothing

        ' Convert typed feature to anonymous type for JSON serialization
        Return ConvertTypedFeatureToAnonymous(typedFeature)
    End Function

    ''' <summary>
    ''' Converts typed GeoJsonFeature to anonymous type for JSON serialization
    ''' </summary>
    ''' <param name="typedFeature">Typed GeoJsonFeature</param>
    ''' <returns>Anonymous object for JSON serialization</returns>
    Private Shared Function ConvertTypedFeatureToAnonymous(typedFeature As GeoJsonFeature) As Object
        ' Convert typed geometry to anonymous geometry object
        Dim geometryObj As Object = Nothing

        ' Only Point and Polygon are mapped. Any other geometry, including GeoJsonLineString,
        ' leaves geometry Nothing.
        If TypeOf typedFeature.Geometry Is GeoJsonPoint Then
            Dim point As GeoJsonPoint = DirectCast(typedFeature.Geometry, GeoJsonPoint)
            geometryObj = New With {.type = "Point", .Coordinates = point.Coordinates}
        ElseIf TypeOf typedFeature.Geometry Is GeoJsonPolygon Then
            Dim polygon As GeoJsonPolygon = DirectCast(typedFeature.Geometry, GeoJsonPolygon)
            geometryObj = New With {.type = "Polygon", .Coordinates = polygon.Coordinates}
        End If

        ' Return typed anonymous feature object
        Return New With {
            .type = "Feature",
            .geometry = geometryObj,
            .Properties = typedFeature.Properties
        }
    End Function

    ' Helper functions to get valid WGS84 coordinates (fallback to X/Y if WGS84 not available)
    Private Shared Function GetLongitude(geoPoint As GeoPoint) As Double
        ' Same zero-means-absent fallback as CreateTypedPoint, applied per axis.
        Return If(geoPoint.Wgs84_Longit = 0, geoPoint.Point_X, geoPoint.Wgs84_Longit)
    End Function

    Private Shared Function GetLatitude(geoPoint As GeoPoint) As Double
        Return If(geoPoint.Wgs84_Latit = 0, geoPoint.Point_Y, geoPoint.Wgs84_Latit)
    End Function

    ''' <summary>
    ''' Creates a GeoJSON Feature object with WGS84 coordinates and DataRow properties
    ''' </summary>
    ''' <param name="geometryType">Geometry type (POINT, POLYGON, etc.)</param>
    ''' <param name="points">List of GeoPoints with WGS84 coordinates</param>
    ''' <param name="dr">DataRow containing properties</param>
    ''' <returns>GeoFeature object</returns>
    Private Shared Function CreateFeatureObject(geometryType As String, points As List(Of GeoPoint), dr As DataRow) As GeoFeature

        ' Extract properties from DataRow
        Dim properties As New Dictionary(Of String, Object)
        For Each sColumn As DataColumn In dr.Table.Columns
            Select Case sColumn.ColumnName
                ' Key and geometry columns are kept out of properties.
                Case "USE_EXPORT", "ID", "ID_EUDR_PRODUZENT", "SRID", "GEO_BINARY", "TYP"
                Case Else
                    Dim oValue As Object = dr(sColumn.ColumnName)
                    ' Null and DBNull columns are left out entirely rather than written as null.
                    If oValue IsNot Nothing AndAlso Not IsDBNull(oValue) Then
                        properties(sColumn.ColumnName) = oValue
                    End If
            End Select
        Next

        ' Id stays unset, and the ID column is excluded above, so features built from rows carry
        ' no identifier.
        Dim geoFeature As New GeoFeature

        geoFeature.FeatureType = geometryType
        geoFeature.Points = points
        geoFeature.Properties = properties

        Return geoFeature
    End Function

#End Region

#Region "GeoJSON Parsing Helper Methods"

    ''' <summary>
    ''' Parses a single feature from GeoJSON
    ''' </summary>
    Private Shared Sub ParseSingleFeature(feature As JObject, result As GeometryParsingResult)
        ' Any error skips just this feature and is not reported. Success stays True.
        Try
            ' A "geometry": null value cannot be cast to JObject and throws, so the feature is
            ' skipped. The IsNot Nothing check only covers a missing key.
            Dim geometry As JObject = CType(feature("geometry"), JObject)
            Dim properties As JObject = CType(feature("properties"), JObject)

            If geometry IsNot Nothing Then
                Dim geoFeature As GeoFeature = ParseGeometry(geometry)
                If properties IsNot Nothing Then
                    geoFeature.Properties = ParseProperties(properties)
                End If
                result.Features.Add(geoFeature)
            End If

        Catch ex As Exception
            ' Skip invalid features
        End Try
    End Sub

    ''' <summary>
    ''' Parses direct geometry GeoJSON (not wrapped in feature)
    ''' </summary>
    Private Shared Sub ParseGeometryDirect(geoJson As JObject, result As GeometryParsingResult)
        ' No Try here, so an error in a bare geometry fails the whole parse.
        Dim geoFeature As GeoFeature = ParseGeometry(geoJson)
        result.Features.Add(geoFeature)
    End Sub

    ''' <summary>
    ''' Parses FeatureCollection
    ''' </summary>
    Private Shared Sub ParseFeatureCollection(geoJson As JObject, result As GeometryParsingResult)
        ' A "features" value that is not an array throws and fails the whole parse.
        Dim features As JArray = CType(geoJson("features"), JArray)

        If features IsNot Nothing Then
            ' The cast happens outside ParseSingleFeature. A non-object element throws and fails
            ' the whole parse instead of being skipped.
            For Each feature As JObject In features
                ParseSingleFeature(feature, result)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Parses geometry object and extracts coordinates
    ''' </summary>
    Private Shared Function ParseGeometry(geometry As JObject) As GeoFeature
        ' OriginalCoordinates keeps the raw token, including holes and extra rings that Points
        ' drops.
        Dim geoFeature As New GeoFeature() With {
            .Points = New List(Of GeoPoint)(),
            .Properties = New Dictionary(Of String, Object)(),
            .FeatureType = geometry("type")?.ToString(),
            .OriginalCoordinates = geometry("coordinates")
        }

        Dim geomType As String = geoFeature.FeatureType
        Dim coordinates As JToken = geoFeature.OriginalCoordinates

        ' A missing geometry type throws here. Unlisted types such as MultiLineString leave Points
        ' empty.
        Select Case geomType.ToUpper()
            Case "POINT"
                ParsePointCoordinates(coordinates, geoFeature)
            Case "MULTIPOINT"
                ParseMultiPointCoordinates(coordinates, geoFeature)
            Case "POLYGON"
                ParsePolygonCoordinates(coordinates, geoFeature)
            Case "MULTIPOLYGON"
                ParseMultiPolygonCoordinates(coordinates, geoFeature)
            Case "LINESTRING"
                ParseLineStringCoordinates(coordinates, geoFeature)
        End Select

        Return geoFeature
    End Function

    ''' <summary>
    ''' Parses point coordinates
    ''' </summary>
    Private Shared Sub ParsePointCoordinates(coordinates As JToken, result As GeoFeature)
        Try
            Dim coord As JArray = CType(coordinates, JArray)
            If coord.Count >= 2 Then
                ' Only the first two values are read, so altitude is ignored.
                Dim x As Double = CDbl(coord(0))
                Dim y As Double = CDbl(coord(1))
                ' Passed as y, x, the reverse of GeoJSON's [x, y] order. CStr formats with the
                ' current culture.
                result.Points.Add(New GeoPoint(CStr(y), CStr(x)))
            End If
        Catch
            ' Skip invalid coordinates
        End Try
    End Sub

    ''' <summary>
    ''' Parses multi-point coordinates
    ''' </summary>
    Private Shared Sub ParseMultiPointCoordinates(coordinates As JToken, result As GeoFeature)
        Try
            Dim coordArray As JArray = CType(coordinates, JArray)
            For Each coord As JArray In coordArray
                If coord.Count >= 2 Then
                    Dim x As Double = CDbl(coord(0))
                    Dim y As Double = CDbl(coord(1))
                    result.Points.Add(New GeoPoint(CStr(y), CStr(x)))
                End If
            Next
        Catch
            ' Skip invalid coordinates
        End Try
    End Sub

    ''' <summary>
    ''' Parses polygon coordinates (takes outer ring only)
    ''' </summary>
    Private Shared Sub ParsePolygonCoordinates(coordinates As JToken, result As GeoFeature)
        Try
            Dim polygonRings As JArray = CType(coordinates, JArray)
            If polygonRings.Count > 0 Then
                ' Take outer ring (first array)
                Dim outerRing As JArray = CType(polygonRings(0), JArray)
                ' The ring is taken as given, including its closing point.
                For Each coord As JArray In outerRing
                    If coord.Count >= 2 Then
                        Dim x As Double = CDbl(coord(0))
                        Dim y As Double = CDbl(coord(1))
                        result.Points.Add(New GeoPoint(CStr(y), CStr(x)))
                    End If
                Next
            End If
        Catch
            ' Skip invalid coordinates
        End Try
    End Sub

    ''' <summary>
    ''' Parses multipolygon coordinates (takes the outer ring of each polygon)
    ''' </summary>
    Private Shared Sub ParseMultiPolygonCoordinates(coordinates As JToken, result As GeoFeature)
        Try
            Dim multiPolygon As JArray = CType(coordinates, JArray)
            ' Outer rings of all polygons are concatenated into one flat list, and the boundaries
            ' between polygons are lost.
            For Each polygon As JArray In multiPolygon
                If polygon.Count > 0 Then
                    ' Take outer ring of this polygon
                    Dim outerRing As JArray = CType(polygon(0), JArray)
                    For Each coord As JArray In outerRing
                        If coord.Count >= 2 Then
                            Dim x As Double = CDbl(coord(0))
                            Dim y As Double = CDbl(coord(1))
                            result.Points.Add(New GeoPoint(CStr(y), CStr(x)))
                        End If
                    Next
                End If
            Next
        Catch
            ' Skip invalid coordinates
        End Try
    End Sub

    ''' <summary>
    ''' Parses linestring coordinates
    ''' </summary>
    Private Shared Sub ParseLineStringCoordinates(coordinates As JToken, result As GeoFeature)
        Try
            Dim coordArray As JArray = CType(coordinates, JArray)
            For Each coord As JArray In coordArray
                If coord.Count >= 2 Then
                    Dim x As Double = CDbl(coord(0))
                    Dim y As Double = CDbl(coord(1))
                    result.Points.Add(New GeoPoint(CStr(y), CStr(x)))
                End If
            Next
        Catch
            ' Skip invalid coordinates
        End Try
    End Sub

    ''' <summary>
    ''' Parses properties from GeoJSON
    ''' </summary>
    Private Shared Function ParseProperties(properties As JObject) As Dictionary(Of String, Object)
        Dim props As New Dictionary(Of String, Object)()

        Try
            For Each prop As KeyValuePair(Of String, JToken) In properties
                ' A failure partway keeps the keys already read. The dictionary is not emptied.
                props(prop.Key) = prop.Value?.ToObject(Of Object)()
            Next
        Catch
            ' Return empty dictionary if parsing fails
        End Try

        Return props
    End Function

#End Region

End Class
