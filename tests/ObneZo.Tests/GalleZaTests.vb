' Tests conversion of coordinates from ETRS89 / UTM 32N to WGS84, reading a shapefile into a
' DataTable, a GeoJSON round trip, polygon closing, and parsing of degree, minute and second
' texts. Each test either builds its input in memory or writes it to its own temporary folder, so
' the tests share no state. Where a result is SQL Server geometry text, the well-known text is cut
' out from between its apostrophes and checked with NetTopologySuite.
Imports System.IO
Imports GalleZa
Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries
Imports Xunit

Public Class GalleZaTests
    ' ETRS89 / UTM 32N: 48.2° N, 11.5° E lies at E 685760.306, N 5341551.854 (Krüger series, GRS80).
    Const UtmE As Double = 685760.306, UtmN As Double = 5341551.854

    <Fact>
    Public Sub UtmPointConvertsToWgs84()
        ' Northing goes in before easting, followed by the source EPSG code 25832 for UTM 32N.
        Dim p As GeoPoint = New C_GeoData(4326).ConvertToWGS84(UtmN, UtmE, 25832)
        ' Six decimals of a degree is about a tenth of a metre, so the result has to match the
        ' reference point almost exactly.
        Assert.Equal(48.2, p.Wgs84_Latit, 6)
        Assert.Equal(11.5, p.Wgs84_Longit, 6)
    End Sub

    <Fact>
    Public Sub ShapefileIsReadAndReprojectedToWgs84()
        ' A fresh folder named with a GUID gives each run its own files, so runs cannot overwrite
        ' one another's shapefile.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "gallezatest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim shpPath As String = Path.Combine(dir, "parcels.shp")
        Dim gf As New GeometryFactory()
        ' Three corners, 100 m east and then 100 m north of the reference point, with the first
        ' coordinate repeated to close the ring, as a polygon needs.
        Dim ring As Coordinate() = {New Coordinate(UtmE, UtmN), New Coordinate(UtmE + 100, UtmN), New Coordinate(UtmE + 100, UtmN + 100), New Coordinate(UtmE, UtmN)}
        Dim attrs As New AttributesTable From {{"NAME", "Wald 1"}, {"NR", 7}}
        Dim features As New List(Of IFeature) From {New Feature(gf.CreatePolygon(ring), attrs)}
        ' The projection text carries only the names of the system, not its parameters, so the
        ' reader has to find UTM 32N from those names alone.
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(features, shpPath, "PROJCS[""ETRS_1989_UTM_Zone_32N"",GEOGCS[""GCS_ETRS_1989""]]")

        Dim shp As New C_ShapeFile(4326, shpPath)
        Dim dt As DataTable = shp.GetDataTable()

        Assert.True(shp.IsValid)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Wald 1", dt.Rows(0)("NAME"))
        Assert.Equal("Polygon", dt.Rows(0)("GEO_TYP"))
        Dim sqlGeo As String = CStr(dt.Rows(0)("SQL_GEO"))
        ' The well-known text lists X before Y, so a ring that starts at 11.5 proves that the
        ' first corner was reprojected to longitude 11.5.
        Assert.StartsWith("geometry::STGeomFromText('POLYGON ((11.5", sqlGeo)
        Assert.EndsWith("', 4326 ).MakeValid () ", sqlGeo)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub GeoJsonRoundTripKeepsPolygonAndProperties()
        Dim pts As New List(Of GeoPoint)
        For Each ll As Double() In {New Double() {48.2, 11.5}, New Double() {48.3, 11.5}, New Double() {48.3, 11.6}}
            ' The constructor and the With block both receive latitude first and longitude second.
            pts.Add(New GeoPoint(ll(0), ll(1), 4326) With {.Wgs84_Latit = ll(0), .Wgs84_Longit = ll(1)})
        Next
        Dim feature As New GeoFeature With {.FeatureType = "POLYGON", .Points = pts, .Properties = New Dictionary(Of String, Object) From {{"NAME", "Wald"}}}

        Dim json As String = C_GeoJson.CreateGeometryGeojsonString(New List(Of GeoFeature) From {feature})
        Dim result As GeometryParsingResult = C_GeoJson.ParseGeometryGeojson(json)

        Assert.True(result.Success)
        Dim back As GeoFeature = Assert.Single(result.Features)
        ' The type is written as "POLYGON" and comes back as "Polygon".
        Assert.Equal("Polygon", back.FeatureType)
        ' The ring is closed on writing: the first point comes again at the end.
        Assert.Equal(4, back.Points.Count)
        ' Index 2 is the third point given (48.3, 11.6), now as X = longitude and Y = latitude.
        Assert.Equal(11.6, back.Points(2).Point_X, 9)
        Assert.Equal(48.3, back.Points(2).Point_Y, 9)
        Assert.Equal(back.Points(0).Point_X, back.Points(3).Point_X)
        Assert.Equal("Wald", back.Properties("NAME"))
    End Sub

    <Fact>
    Public Sub PolygonOfProjectedPointsIsClosed()
        Dim pts As New List(Of GeoPoint) From {New GeoPoint(UtmN, UtmE, 25832), New GeoPoint(UtmN, UtmE + 100, 25832), New GeoPoint(UtmN + 100, UtmE + 100, 25832)}
        Dim poly As New GeoPolygon(pts)

        ' Three projected points plus the repeated first point make four.
        Assert.Equal(4, poly.geoPoints.Count)
        ' Splitting on apostrophes leaves the well-known text as the second piece, since it sits
        ' between the first pair of quotes.
        Dim wkt As String = New GeoObject(New List(Of GeoElement) From {poly}, "POLYGON").SQL_Geometry.Split("'"c)(1)
        Assert.True(New NetTopologySuite.IO.WKTReader().Read(wkt).IsValid)
    End Sub

    <Fact>
    Public Sub CoordinateIsParsedFromDegreesMinutesSeconds()
        ' 48 + 12/60 + 30/3600 = 48.2083333.
        Assert.Equal(48.2083333, CDbl(C_GeoComm.Parse("48°12'30"" N")), 6)
        ' 11 + 30/60 + 45/3600 = 11.5125, and W makes it negative.
        Assert.Equal(-11.5125, CDbl(C_GeoComm.Parse("11°30'45"" W")), 6)
        ' A text with no numbers in it has to fail instead of returning zero.
        Assert.Throws(Of FormatException)(Function() C_GeoComm.Parse("Nord"))
    End Sub

    <Fact>
    Public Sub MultiPolygonIsWrittenAsSeparatePolygons()
        Dim geo As GeoObject = New C_GeoData(4326).ConvertToWGS84("MULTIPOLYGON (((11 48, 11.1 48, 11.1 48.1, 11 48)), ((12 48, 12.1 48, 12.1 48.1, 12 48)))", 4326)

        Dim wkt As String = geo.SQL_Geometry.Split("'"c)(1)
        Dim g As Geometry = New NetTopologySuite.IO.WKTReader().Read(wkt)
        ' Both parts survive as separate geometries.
        Assert.Equal(2, g.NumGeometries)
        ' The first polygon has no interior ring, so the second part was not taken in as a hole of
        ' the first.
        Assert.Equal(0, CType(g.GetGeometryN(0), Polygon).NumInteriorRings)
    End Sub

    <Fact>
    Public Sub PackedSouthernLatitudeAndThreeDigitLongitudeAreRead()
        ' DDMMSS and DDDMMSS: 33°45'12" S, 151°12'30" E.
        Dim c As New C_CoordWGS84("-334512", "1511230")
        Assert.True(c.IsValid)
        ' -(33 + 45/60 + 12/3600) = -33.7533333, with the leading minus marking south. The
        ' longitude's seven digits read as 151 + 12/60 + 30/3600 = 151.2083333.
        Assert.Equal(-33.7533333, CDbl(c.Latitude), 6)
        Assert.Equal(151.2083333, CDbl(c.Longitude), 6)
    End Sub

    <Fact>
    Public Sub DegreesMinutesSecondsKeepTenthsOfSecondsAndThreeDigitDegrees()
        Dim c As New C_CoordWGS84("48 12 3,2", "151°12’30,25""")
        ' The comma is read as a decimal separator: 48 + 12/60 + 3.2/3600 = 48.2008889.
        Assert.Equal(48.2008889, CDbl(c.Latitude), 6)
        ' 151 + 12/60 + 30.25/3600 = 151.2084028, from a typographic apostrophe after the minutes.
        Assert.Equal(151.2084028, CDbl(c.Longitude), 6)
    End Sub
End Class
