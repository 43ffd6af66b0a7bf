''' <summary>
''' Loads a shapefile with DotSpatial, reprojects its features to the SRID given at construction,
''' and returns a copy of its attribute table with two added columns per row: a SQL Server geometry
''' expression built from the feature's WKT and the feature's geometry type name. GetDataTable sets
''' IsValid and ErrMessage, so read them after each call.
''' </summary>
Public Class C_ShapeFile
    Private ReadOnly SRID As Integer
    Private _bolIsValid As Boolean = True
    Private _strErrMessage As String
    Private ReadOnly ShapeFilePath As String
    Dim dataSHP As DataTable = Nothing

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

    Public Function GetDataTable() As DataTable
        Dim listWKT As New List(Of String)
        dataSHP = New DataTable()
        Dim shp As DotSpatial.Data.Shapefile = DotSpatial.Data.Shapefile.OpenFile(ShapeFilePath)
        Try
        Dim geo_data = New C_GeoData(SRID)

        _bolIsValid = True
        ' This value is used when the projection has no name, so an unnamed shapefile is treated
        ' as EPSG 4326.
        Dim EPSG As Integer = 4326
        If shp.Projection.Name IsNot Nothing Then
            EPSG = C_GeoData.GetEPSGByName(shp.Projection.Name)
        End If

        shp.Projection = C_GeoData.GetProjection(CStr(EPSG))
        shp.Reproject(DotSpatial.Projections.ProjectionInfo.FromEpsgCode(SRID))
        dataSHP = shp.DataTable.Copy()
        dataSHP.Columns.Add("SQL_GEO", GetType(String))
        dataSHP.Columns.Add("GEO_TYP", GetType(String))

        Dim intFeature As Integer = 0
        For intFeature = 0 To shp.Features.Count - 1

            Dim textWKT As String = shp.Features(intFeature).Geometry.AsText
            If textWKT.Contains(" Z(") Then
                textWKT = ConvertTo2D(textWKT)
            End If

            ' Features without a matching attribute row are skipped, so they get no geometry text.
            If intFeature <= dataSHP.Rows.Count - 1 Then
                dataSHP.Rows(intFeature)("SQL_GEO") = "geometry::STGeomFromText('" & textWKT & "', " & SRID & " ).MakeValid () "
                dataSHP.Rows(intFeature)("GEO_TYP") = shp.Features(intFeature).Geometry.GeometryType

                Dim coords = shp.Features(intFeature).Geometry.Coordinates
                ' A NaN or infinite Y on the first coordinate after reprojection marks the load as
                ' failed and stops the loop.
                If coords.Length > 0 AndAlso (Double.IsNaN(coords(0).Y) Or Double.IsInfinity(coords(0).Y)) Then
                    _strErrMessage = "Invalid coordinate reference systems"
                    _bolIsValid = False
                    Exit For
                End If
            End If
        Next
        ' Clone keeps the columns but no rows, so a failed load yields an empty table with the
        ' full schema.
        If Not _bolIsValid Then dataSHP = dataSHP.Clone()

        Return dataSHP
        Finally
            shp.Dispose()
        End Try
    End Function

    'Convert WKT to 2D.
    Private Shared Function ConvertTo2D(wkt3D As String) As String
        Dim intBegin As String = wkt3D.Replace(" Z(", "(")
        ' Keeps the first two numbers of each coordinate triple: "POINT Z(1.5 2 3)" becomes
        ' "POINT(1.5 2 3)" and then "POINT(1.5 2)".
        Dim patternLine As String = "(-?\d+\.?\d*)\s+(-?\d+\.?\d*)\s+[\-\d\.e]+"
        Dim replacementLine As String = "$1 $2"
        Return Text.RegularExpressions.Regex.Replace(intBegin, patternLine, replacementLine)
    End Function

End Class
