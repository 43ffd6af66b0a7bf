' Turns GeoPoint lists into SQL Server geometry expressions or plain WKT in a configurable target
' SRID, and converts coordinates between EPSG systems with DotSpatial. Each SQL and WKT builder
' first passes its points through ConvertToStandardSrid, which reprojects X/Y into Standard_EPSG
' and carries WGS84 latitude/longitude along on each point. ConvertToWGS84 fills those WGS84
' fields and also decodes stored WKT or WKB into GeoObject elements through NetTopologySuite. The
' shared GetProjection and GetEPSGByName map codes and names to projections and codes. The only
' instance state is the target SRID fixed in the constructor.
Imports DotSpatial.Projections
Imports DotSpatial.Data

Partial Public Class C_GeoData
    ''' <summary>
    ''' Target SRID for all generated geometry, set once in the constructor; zero there is replaced
    ''' by the WGS84 code.
    ''' </summary>
    Private ReadOnly _EPSG As Integer
    ''' <summary>
    ''' Kept as text so it can be passed straight to GetProjection, which switches on string codes;
    ''' numeric uses convert it implicitly.
    ''' </summary>
    Private ReadOnly _WGS84_EPSG As String = "4326"
    ''' <summary>
    ''' SRID written into every STGeomFromText call and used as the reprojection target; it falls
    ''' back to 4326 when _EPSG is 0.
    ''' </summary>
    Public ReadOnly Property Standard_EPSG As Integer
        Get
            Return IIf(_EPSG = Nothing, _WGS84_EPSG, _EPSG)
        End Get
    End Property
    Public ReadOnly Property WGS84_EPSG As Integer
        Get
            Return _WGS84_EPSG
        End Get
    End Property
    ''' <summary>
    ''' Unlike the line and polygon builders, an empty point yields an empty string rather than the
    ''' literal NULL.
    ''' </summary>
    Public Function GetSQL_Geometry_Point(pGeoPoint As GeoPoint) As String
        Dim strSQL As String = ""
        Dim geoPoint As GeoPoint = ConvertToStandardSrid(pGeoPoint)
        If Not geoPoint.IsEmpty Then
            ' Commas are swapped for dots so a culture with a decimal comma still produces valid
            ' WKT, e.g. 16,37 becomes 16.37.
            strSQL = "geometry::STGeomFromText('POINT (" & Replace(geoPoint.Point_X.ToString, ",", ".") & " " & Replace(geoPoint.Point_Y, ",", ".") & ")', " & Standard_EPSG & ")"
        End If
        Return strSQL
    End Function

    ''' <summary>
    ''' Builds a LINESTRING in Standard_EPSG from the converted points. For (16.3, 48.2) and (16.4,
    ''' 48.3) the text is "LINESTRING(16.3 48.2, 16.4 48.3 )" followed by the SRID.
    ''' </summary>
    Public Function GetSQL_Geometry_Line(lPoint As List(Of GeoPoint)) As String
        Dim strSQL As String = "NULL"
        Dim geolPoint As List(Of GeoPoint) = ConvertToStandardSrid(lPoint)
        ' A single point cannot form a line, so it returns the literal NULL for direct splicing
        ' into SQL.
        If geolPoint.Count = 1 Then
            Return strSQL
        End If
        strSQL = "geometry::STGeomFromText('LINESTRING("
        For i As Integer = 0 To geolPoint.Count - 1
            ' Z is written as a third ordinate only when Point_Z is not Nothing; a comma follows
            ' every vertex except the last.
            strSQL &= Replace(geolPoint(i).Point_X.ToString, ",", ".") & " " & Replace(geolPoint(i).Point_Y.ToString, ",", ".") & If(geolPoint(i).Point_Z = Nothing, "", " " & Replace(geolPoint(i).Point_Z.ToString, ",", ".")) & IIf(i <> geolPoint.Count - 1, ",", "") & " "
        Next
        strSQL &= ")', " & Standard_EPSG & ") "
        Return strSQL
    End Function

    Public Function GetSQL_Geometry_Polygon(lPoint As List(Of GeoPoint)) As String
        Dim strSQL As String = "NULL"
        Dim geolPoint As List(Of GeoPoint) = ConvertToStandardSrid(lPoint)
        ' A list of two points or fewer yields the literal NULL so the result can be spliced into SQL as is.
        If geolPoint.Count <= 2 Then
            Return strSQL
        End If
        ' WKT polygon rings must end on their first vertex, so a copy of the first point is
        ' appended when X or Y differs. The list is the new one returned by ConvertToStandardSrid,
        ' so the caller's list is left unchanged.
        If geolPoint(0).Point_X <> geolPoint(geolPoint.Count - 1).Point_X Or geolPoint(0).Point_Y <> geolPoint(geolPoint.Count - 1).Point_Y Then
            geolPoint.Add(New GeoPoint(geolPoint(0).Point_Y, geolPoint(0).Point_X))
        End If
        strSQL = "geometry::STGeomFromText('POLYGON(("
        For i As Integer = 0 To geolPoint.Count - 1
            strSQL = strSQL & Replace(geolPoint(i).Point_X.ToString, ",", ".") & " " & Replace(geolPoint(i).Point_Y.ToString, ",", ".") & IIf(i <> geolPoint.Count - 1, ",", "") & " "
        Next
        ' MakeValid lets SQL Server repair rings that self-intersect or have the wrong orientation
        ' before the geometry is used.
        strSQL = strSQL & "))', " & Standard_EPSG & ").MakeValid() "
        Return strSQL
    End Function
    ''' <summary>
    ''' Same ring building as GetSQL_Geometry_Polygon, but it returns bare WKT without the SQL
    ''' wrapper or SRID, and an empty string instead of NULL when there are too few points.
    ''' </summary>
    Public Function Get_WKTGeometry_Polygon(lPoint As List(Of GeoPoint)) As String
        Dim strSQL As String = ""
        Dim geolPoint As List(Of GeoPoint) = ConvertToStandardSrid(lPoint)
        If geolPoint.Count <= 2 Then
            Return strSQL
        End If
        If geolPoint(0).Point_X <> geolPoint(geolPoint.Count - 1).Point_X Or geolPoint(0).Point_Y <> geolPoint(geolPoint.Count - 1).Point_Y Then
            geolPoint.Add(New GeoPoint(geolPoint(0).Point_Y, geolPoint(0).Point_X))
        End If
        strSQL = "POLYGON(("
        For i As Integer = 0 To geolPoint.Count - 1
            strSQL = strSQL & Replace(geolPoint(i).Point_X.ToString, ",", ".") & " " & Replace(geolPoint(i).Point_Y.ToString, ",", ".") & IIf(i <> geolPoint.Count - 1, ",", "") & " "
        Next
        strSQL = strSQL & "))"
        Return strSQL
    End Function

    ''' <summary>
    ''' Treats the incoming coordinates as being in srid and reprojects them to Standard_EPSG; the
    ''' emitted SRID is always Standard_EPSG.
    ''' </summary>
    Public Function GetSQL_Geometry_Polygon(lPoint As List(Of GeoPoint), srid As Integer) As String
        Dim strSQL As String = "NULL"
        Dim geolPoint As List(Of GeoPoint) = ConvertToStandardSrid(lPoint, srid)
        If geolPoint.Count <= 2 Then
            Return strSQL
        End If
        If geolPoint(0).Point_X <> geolPoint(geolPoint.Count - 1).Point_X Or geolPoint(0).Point_Y <> geolPoint(geolPoint.Count - 1).Point_Y Then
            geolPoint.Add(New GeoPoint(geolPoint(0).Point_Y, geolPoint(0).Point_X))
        End If
        strSQL = "geometry::STGeomFromText('POLYGON(("
        For i As Integer = 0 To geolPoint.Count - 1
            strSQL = strSQL & Replace(geolPoint(i).Point_X.ToString, ",", ".") & " " & Replace(geolPoint(i).Point_Y.ToString, ",", ".") & IIf(i <> geolPoint.Count - 1, ",", "") & " "
        Next
        strSQL = strSQL & "))', " & Standard_EPSG & ").MakeValid() "
        Return strSQL
    End Function

    ''' <summary>
    ''' This overload neither appends a closing vertex nor calls MakeValid, so the points it
    ''' receives must already form a closed ring after reprojection.
    ''' </summary>
    Public Function GetSQL_Geometry_Polygon(lPoint As List(Of GeoPoint), sourceProjection As ProjectionInfo) As String
        Dim strSQL As String = "NULL"
        Dim geolPoint As List(Of GeoPoint) = ConvertToStandardSrid(lPoint, sourceProjection)
        If geolPoint.Count <= 2 Then
            Return strSQL
        End If
        strSQL = "geometry::STGeomFromText('POLYGON(("
        For i As Integer = 0 To geolPoint.Count - 1
            strSQL = strSQL & Replace(geolPoint(i).Point_X.ToString, ",", ".") & " " & Replace(geolPoint(i).Point_Y.ToString, ",", ".") & IIf(i <> geolPoint.Count - 1, ",", "") & " "
        Next
        strSQL = strSQL & "))', " & Standard_EPSG & ") "
        Return strSQL
    End Function

    Public Sub New(_Standrd_SRID As Integer)
        ' A zero SRID means no preference, so the WGS84 code is used instead.
        _EPSG = If(_Standrd_SRID = 0, WGS84_EPSG, _Standrd_SRID)
    End Sub

    ''' <summary>The same for geometry stored as well-known text (GEO_TEXT columns).</summary>
    Public Function ConvertToWGS84(wkt As String, srid As Integer) As GeoObject
        If String.IsNullOrEmpty(wkt) Then Return New GeoObject(New List(Of GeoElement), "")
        ' The text goes through a WKT-to-WKB round trip so that all decoding and reprojection
        ' happen once, in the byte overload.
        Return ConvertToWGS84(New NetTopologySuite.IO.WKBWriter().Write(New NetTopologySuite.IO.WKTReader().Read(wkt)), srid)
    End Function

    ''' <summary>
    ''' Decodes WKB stored in srid into a GeoObject whose points carry WGS84 coordinates. Null or
    ''' unparseable bytes give an empty GeoObject with an empty type.
    ''' </summary>
    Public Function ConvertToWGS84(data As Byte(), srid As Integer) As GeoObject
        Dim geoObj As New GeoObject(New List(Of GeoElement), "")
        If data Is Nothing Then
            Return geoObj
        End If


        Dim geom As NetTopologySuite.Geometries.Geometry = Nothing
        Try
            geom = New NetTopologySuite.IO.WKBReader().Read(data)
        Catch ex As Exception
            Dim strErrorMsg As String = ex.Message
            Return geoObj
        End Try

        Dim featureSet As New FeatureSet()
        ' The geometry is wrapped in a DotSpatial feature inside a feature set, because
        ' reprojection is done on the set; the coordinates are then read back from this feature.
        Dim feature As New DotSpatial.Data.Feature(geom, featureSet)

        featureSet.Projection = GetProjection(srid)

        ' Data already in WGS84 skips reprojection.
        If srid <> 4326 Then
            featureSet.Reproject(GetProjection(4326))
        End If


        Dim numGeometries = feature.Geometry.NumGeometries

        Dim lElements As New List(Of GeoElement)
        Dim strGeoType As String = ""

        ' The first match in this order wins: MultiPoint counts as POINT, LineString and
        ' MultiLineString as LINE, and MultiPolygon and GeometryCollection as POLYGON.
        With feature.Geometry
            If .GeometryType.ToUpper.Contains("POINT", StringComparison.CurrentCultureIgnoreCase) Then
                strGeoType = "POINT"
            ElseIf .GeometryType.ToUpper.Contains("LINE", StringComparison.CurrentCultureIgnoreCase) Then
                strGeoType = "LINE"
            ElseIf .GeometryType.ToUpper.Contains("POLYGON", StringComparison.CurrentCultureIgnoreCase) Then
                strGeoType = "POLYGON"
            ElseIf .GeometryType.ToUpper.Contains("GEOMETRYCOLLECTION", StringComparison.CurrentCultureIgnoreCase) Then
                strGeoType = "POLYGON"
            End If
            For geoItem As Integer = 0 To .NumGeometries - 1
                Dim coords() As NetTopologySuite.Geometries.Coordinate = .GetGeometryN(geoItem).Coordinates

                ' In POLYGON mode, members of a collection that are not polygons are skipped, so a
                ' collection contributes only its polygons.
                If strGeoType = "POLYGON" AndAlso Not .GetGeometryN(geoItem).GeometryType.ToUpper.Contains("POLYGON", StringComparison.CurrentCultureIgnoreCase) Then
                    Continue For
                End If
                Dim lGeoPoint As New List(Of GeoPoint)

                For coordItem = 0 To coords.Length - 1
                    ' Each member's coordinates become one point list. Y is latitude and X is
                    ' longitude, and the WGS84 fields mirror them because the data is now in 4326.
                    lGeoPoint.Add(New GeoPoint(coords(coordItem).Y, coords(coordItem).X, coords(coordItem).Z, 4326) With {.Wgs84_Latit = coords(coordItem).Y, .Wgs84_Longit = coords(coordItem).X})
                Next
                Dim geoElement As GeoElement = Nothing
                Select Case strGeoType
                    Case "POINT"
                        geoElement = New GeoPOI(lGeoPoint)
                    Case "LINE"
                        geoElement = New GeoLine(lGeoPoint)
                    Case "POLYGON"
                        geoElement = New GeoPolygon(lGeoPoint)
                    Case ""
                        If .GetGeometryN(geoItem).GeometryType = "Polygon" Then
                            geoElement = New GeoPolygon(lGeoPoint)
                            strGeoType = "POLYGON"
                        End If
                End Select
                If Not geoElement Is Nothing Then
                    lElements.Add(geoElement)
                End If

            Next
        End With

        Return New GeoObject(lElements, strGeoType)
    End Function
    ''' <summary>
    ''' Convenience overload for a single point; the result is the first and only element of the
    ''' list conversion.
    ''' </summary>
    Public Function ConvertToWGS84(Lat As Double, Lng As Double, sourceSrid As Integer) As GeoPoint
        Dim lGeo As New List(Of GeoPoint) From {New GeoPoint(Lat.ToString, Lng.ToString)}
        Return ConvertToWGS84(lGeo, sourceSrid)(0)
    End Function
    Public Function ConvertToWGS84(geoCoord As GeoPoint, sourceSrid As Integer) As GeoPoint
        Dim lGeo As New List(Of GeoPoint) From {geoCoord}
        Return ConvertToWGS84(lGeo, sourceSrid)(0)
    End Function

    ''' <summary>
    ''' Returns new points that keep the original X/Y and source SRID and gain WGS84
    ''' latitude/longitude. The input list is not modified.
    ''' </summary>
    Public Function ConvertToWGS84(lGeoCoord As List(Of GeoPoint), sourceSrid As Integer) As List(Of GeoPoint)
        Dim lResult As New List(Of GeoPoint)
        ' When the source is already WGS84, no projection is needed: latitude is copied from Y and
        ' longitude from X.
        If sourceSrid = WGS84_EPSG Then
            For i As Integer = 0 To lGeoCoord.Count - 1
                lResult.Add(New GeoPoint(lGeoCoord(i).Point_Y, lGeoCoord(i).Point_X, sourceSrid) With {.Wgs84_Latit = lGeoCoord(i).Point_Y, .Wgs84_Longit = lGeoCoord(i).Point_X})
            Next
            Return lResult
        End If
        Dim proj As ProjectionInfo = GetProjection(sourceSrid)

        ' DotSpatial expects interleaved XY, so n points become 2n doubles. Two points give [x0,
        ' y0, x1, y1], which are reprojected in place.
        Dim At(lGeoCoord.Count * 2 - 1) As Double

        For i As Integer = 0 To lGeoCoord.Count - 1
            At(i * 2) = lGeoCoord(i).Point_X
            At(i * 2 + 1) = lGeoCoord(i).Point_Y
        Next
        ' Heights are not carried through this conversion; every Z passed to the reprojection is
        ' 0.
        Dim z(lGeoCoord.Count - 1) As Double
        For i As Integer = 0 To z.Length - 1
            z(i) = 0
        Next
        Dim projWGS84 As ProjectionInfo = GetProjection(WGS84_EPSG)
        DotSpatial.Projections.Reproject.ReprojectPoints(At, z, proj, projWGS84, 0, lGeoCoord.Count)
        For i As Integer = 0 To lGeoCoord.Count - 1
            ' Reads the transformed pair back from the same interleaved slots: X at 2i is
            ' longitude and Y at 2i+1 is latitude.
            lResult.Add(New GeoPoint(lGeoCoord(i).Point_Y, lGeoCoord(i).Point_X, sourceSrid) With {.Wgs84_Latit = At(i * 2 + 1), .Wgs84_Longit = At(i * 2)})
        Next
        Return lResult
    End Function
    ''' <summary>
    ''' Without a source SRID, the input is assumed to be WGS84.
    ''' </summary>
    Public Function ConvertToStandardSrid(geoCoord As GeoPoint) As GeoPoint
        Return ConvertToStandardSrid(geoCoord, WGS84_EPSG)
    End Function
    Public Function ConvertToStandardSrid(geoCoord As GeoPoint, sourceSrid As Integer) As GeoPoint
        Dim lGeo As New List(Of GeoPoint) From {geoCoord}
        Return ConvertToStandardSrid(lGeo, sourceSrid)(0)
    End Function
    Public Function ConvertToStandardSrid(lGeoCoord As List(Of GeoPoint)) As List(Of GeoPoint)
        Return ConvertToStandardSrid(lGeoCoord, WGS84_EPSG)
    End Function
    ''' <summary>
    ''' Points already in Standard_EPSG keep their X/Y/Z and only get their WGS84 fields computed.
    ''' Any other source is reprojected through the ProjectionInfo overload.
    ''' </summary>
    Public Function ConvertToStandardSrid(lGeoCoord As List(Of GeoPoint), sourceSrid As Integer) As List(Of GeoPoint)
        Dim lResult As New List(Of GeoPoint)
        If sourceSrid = Standard_EPSG Then
            Dim lWgs84 As List(Of GeoPoint) = ConvertToWGS84(lGeoCoord, sourceSrid)
            For i As Integer = 0 To lGeoCoord.Count - 1
                lResult.Add(New GeoPoint(lGeoCoord(i).Point_Y, lGeoCoord(i).Point_X, lGeoCoord(i).Point_Z, sourceSrid) With {.Wgs84_Latit = lWgs84(i).Wgs84_Latit, .Wgs84_Longit = lWgs84(i).Wgs84_Longit})
            Next
            Return lResult
        End If
        Dim proj As ProjectionInfo = GetProjection(sourceSrid)
        Return ConvertToStandardSrid(lGeoCoord, proj)
    End Function

    ''' <summary>
    ''' Moves the points from the given projection into Standard_EPSG; the WGS84 values of the points are kept.
    ''' </summary>
    Public Function ConvertToStandardSrid(lGeoCoord As List(Of GeoPoint), sourceProjection As ProjectionInfo) As List(Of GeoPoint)
        Dim lResult As New List(Of GeoPoint)
        Dim At(lGeoCoord.Count * 2 - 1) As Double
        For i As Integer = 0 To lGeoCoord.Count - 1
            At(i * 2) = lGeoCoord(i).Point_X
            At(i * 2 + 1) = lGeoCoord(i).Point_Y
        Next
        Dim z(lGeoCoord.Count - 1) As Double
        ' z is left at its zero defaults. Only X/Y are reprojected, and each result point keeps
        ' its own Point_Z.
        DotSpatial.Projections.Reproject.ReprojectPoints(At, z, sourceProjection, GetProjection(CStr(Standard_EPSG)), 0, lGeoCoord.Count)
        For i As Integer = 0 To lGeoCoord.Count - 1
            ' Result points are tagged with Standard_EPSG, with Y as the first constructor
            ' argument and X as the second.
            lResult.Add(New GeoPoint(At(i * 2 + 1), At(i * 2), lGeoCoord(i).Point_Z, Standard_EPSG) With {.Wgs84_Latit = lGeoCoord(i).Wgs84_Latit, .Wgs84_Longit = lGeoCoord(i).Wgs84_Longit})
        Next
        Return lResult
    End Function

    ''' <summary>
    ''' Matching is case-insensitive because both the input and the case labels are lowercased.
    ''' Names with no match return 0.
    ''' </summary>
    Public Shared Function GetEPSGByName(strEpsgName As String) As Integer
        Dim uppercaseEpsg = strEpsgName.ToLower
        Select Case uppercaseEpsg.ToLower
            Case "Austria_Lambert".ToLower, "LAM_CC_4730_AUT".ToLower
                Return 31287
            Case "DHDN_3_Degree_Gauss_Zone_4".ToLower
                Return 31468
            Case "S-JTSK_Krovak_East_North".ToLower, "GCS_S_JTSK".ToLower 'Slovakia
                Return 5514
            Case "ETRS89 / ETRS-LAEA".ToLower
                Return 3035
            Case "ETRS_1989_UTM_Zone_32N".ToLower 'Österreich GCS_GCS_ETRS_1989
                Return 25832
            Case Else
                ' Zone names are tested before their shorter forms because "west" is a substring
                ' of "west_zone". For example, "MGI_Austria_GK_West" matches only "west" and gives
                ' 31254, while a name with "West_Zone" gives 31251.
                If uppercaseEpsg.Contains("MGI_Austria".ToLower, StringComparison.CurrentCultureIgnoreCase) Then
                    If uppercaseEpsg.ToLower.Contains("west_zone", StringComparison.CurrentCultureIgnoreCase) Then
                        Return 31251
                    ElseIf uppercaseEpsg.ToLower.Contains("west", StringComparison.CurrentCultureIgnoreCase) Then
                        Return 31254
                    ElseIf uppercaseEpsg.ToLower.Contains("central_zone", StringComparison.CurrentCultureIgnoreCase) Then
                        Return 31252
                    ElseIf uppercaseEpsg.ToLower.Contains("central", StringComparison.CurrentCultureIgnoreCase) Then
                        Return 31255
                    ElseIf uppercaseEpsg.ToLower.Contains("east_zone", StringComparison.CurrentCultureIgnoreCase) Then
                        Return 31253
                    ElseIf uppercaseEpsg.ToLower.Contains("east", StringComparison.CurrentCultureIgnoreCase) Then
                        Return 31256
                    End If
                End If
                Return 0
        End Select
    End Function


    ''' <summary>
    ''' Takes the EPSG code as text, and numeric callers convert implicitly. Some codes map to
    ''' DotSpatial's built-in systems and some to explicit PROJ.4 definitions. Every other code goes
    ''' to FromEpsgCode, so an unknown code fails inside DotSpatial rather than here.
    ''' </summary>
    Public Shared Function GetProjection(pEpsg As String) As ProjectionInfo
        Select Case pEpsg
            Case "4326"
                Return KnownCoordinateSystems.Geographic.World.WGS1984
            Case "3857"
                Return KnownCoordinateSystems.Projected.World.WebMercator
            Case "31468"
                Return KnownCoordinateSystems.Projected.NationalGrids.DHDN3DegreeGaussZone4
            Case "31467"
                Return KnownCoordinateSystems.Projected.NationalGrids.DHDN3DegreeGaussZone3
            Case "31469"
                Return KnownCoordinateSystems.Projected.NationalGrids.DHDN3DegreeGaussZone5
            Case "21781"
                Return KnownCoordinateSystems.Projected.NationalGrids.CH1903LV03
            Case "2056"
                Return KnownCoordinateSystems.Projected.NationalGrids.CH1903LV95
            Case "25833", "25832"
                Return ProjectionInfo.FromEpsgCode(pEpsg)
            Case "2398", "2399"
                Return ProjectionInfo.FromEpsgCode(pEpsg)
            Case "28402", "28403"
                Return ProjectionInfo.FromEpsgCode(pEpsg)
            Case "4647"
                Return ProjectionInfo.FromProj4String("+proj=tmerc +lat_0=0 +lon_0=9 +k=0.9996 +x_0=32500000 +y_0=0 +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +units=m +no_defs ")
            Case "5650"
                Return ProjectionInfo.FromProj4String("+proj=tmerc +lat_0=0 +lon_0=15 +k=0.9996 +x_0=33500000 +y_0=0 +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +units=m +no_defs")
            Case "5514"
                Return ProjectionInfo.FromProj4String("+proj=krovak +lat_0=49.5 +lon_0=24.83333333333333 +alpha=30.28813972222222 +k=0.9999 +x_0=0 +y_0=0 +ellps=bessel +towgs84=589,76,480,0,0,0,0 +units=m +no_defs")
            Case Else
                Return ProjectionInfo.FromEpsgCode(pEpsg)
        End Select
    End Function
End Class
