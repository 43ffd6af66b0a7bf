' Reads a shapefile, reprojects it to the SRID given at construction, and returns a copy of its
' attribute table with two extra text columns: a SQL Server geometry expression built from each
' feature's WKT, and the feature's geometry type. Features are matched to table rows by index. Z
' values are stripped from the WKT before the expression is built. If a feature's first
' reprojected Y value is NaN or infinite, the loop stops, IsValid becomes false, ErrMessage is
' set, and an empty table with the same columns is returned. Read IsValid and ErrMessage after
' calling GetDataTable.
Imports DotSpatial.Data
Imports System.Data
Imports NetTopologySuite.Geometries
Imports NetTopologySuite
Imports System.Text.RegularExpressions

Public Class C_ShapeFile
    Private ReadOnly SRID As Integer
    Private _bolIsValid As Boolean = True
    Private _strErrMessage As String
    Private ReadOnly ShapeFilePath As String

    Public Sub New(pStandardSRID As Integer, pStrShapeFile As String)
        SRID = pStandardSRID
        ShapeFilePath = pStrShapeFile
    End Sub

    Public ReadOnly Property IsValid As Boolean
        Get
            Return _bolIsValid
        End Get
    End Property
    Public ReadOnly Property ErrMessage As String
        Get
            Return _strErrMessage
        End Get
    End Property
    Private dataSHP As DataTable = Nothing
    Public Function GetDataTable() As DataTable
        dataSHP = New DataTable
        Dim coordinatestr As List(Of String) = New List(Of String)

        Dim shp As Shapefile = Shapefile.OpenFile(ShapeFilePath)
        Dim mObjGeoData As C_GeoData = New C_GeoData(SRID)
        _bolIsValid = True
        ' Used as the source EPSG code when the shapefile's projection has no name.
        Dim epsgNewID As Integer = 4326
        If shp.Projection.Name IsNot Nothing Then
            epsgNewID = C_GeoData.GetEPSGByName(shp.Projection.Name)
        End If

        ' The resolved source projection is set before reprojecting, so the transform to SRID
        ' starts from it.
        shp.Projection = C_GeoData.GetProjection(epsgNewID)
        shp.Reproject(DotSpatial.Projections.ProjectionInfo.FromEpsgCode(SRID))
        dataSHP = shp.DataTable.Copy
        dataSHP.Columns.Add("SQL_GEO", GetType(String))
        dataSHP.Columns.Add("GEO_TYP", GetType(String))
        For fs = 0 To shp.Features.Count - 1
            Dim geostring As String = shp.Features(fs).Geometry.AsText
            If geostring.Contains(" Z(") Then
                geostring = ConvertTo2D(geostring)
            End If
            ' Features beyond the copied row count get no geometry columns filled.
            If fs <= dataSHP.Rows.Count - 1 Then
                ' For example, WKT "POINT (1 2)" with SRID 4326 gives
                ' "geometry::STGeomFromText('POINT (1 2)', 4326 ).MakeValid () ".
                dataSHP.Rows(fs).Item("SQL_GEO") = "geometry::STGeomFromText('" & geostring & "', " & SRID & " ).MakeValid () "
                dataSHP.Rows(fs).Item("GEO_TYP") = shp.Features(fs).Geometry.GeometryType
                Dim nCoords As Coordinate() = shp.Features(fs).Geometry.Coordinates
                ' Only the first coordinate of each feature is tested.
                If nCoords.Length > 0 AndAlso (Double.IsNaN(nCoords(0).Y) Or Double.IsInfinity(nCoords(0).Y)) Then
                    _strErrMessage = "Invalid coordinate reference systems"
                    _bolIsValid = False
                    Exit For
                End If

            End If
        Next
        shp.Dispose()
        If Not _bolIsValid Then
            ' Clone copies the columns without any rows.
            dataSHP = dataSHP.Clone
        End If
        Return dataSHP
    End Function
    ''' <summary>
    ''' convert 3D Geometry to 2 D
    ''' </summary>
    ''' <param name="wkt3D">WKT 3D Text</param>
    ''' <returns></returns>
    Private Shared Function ConvertTo2D(wkt3D As String) As String
        ' For example, "POINT Z(1 2 3)" becomes "POINT(1 2 3)", and the regex then reduces each
        ' triple to "1 2", giving "POINT(1 2)".
        Dim wkt2D As String = wkt3D.Replace(" Z(", "(")
        ' Define the regex pattern to match coordinates with Z values
        Dim pattern As String = "(-?\d+\.?\d*)\s+(-?\d+\.?\d*)\s+[\-\d\.e]+"

        ' Define the replacement to remove the Z value
        Dim replacement As String = "$1 $2"

        ' Remove the Z value using regex replacement
        Return Regex.Replace(wkt2D, pattern, replacement)
    End Function
End Class
