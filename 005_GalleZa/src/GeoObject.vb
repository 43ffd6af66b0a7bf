''' <summary>
''' Builds a SQL Server geometry expression for a set of elements that share one type tag. Each
''' element's points become one coordinate group. The groups are joined with parentheses chosen by
''' the tag, and the result is wrapped in geometry::STGeomFromText with SRID 4326. An empty element
''' list or an unrecognized tag yields the literal ' NULL ' instead of an expression.
''' </summary>
Public Class GeoObject

    Private ReadOnly _geoItems As New List(Of GeoElement)
    Private ReadOnly _epsg As Integer = 0
    Private ReadOnly _geoTyp As String
    Public Sub New(ByVal _l_Items As List(Of GeoElement), ByVal _typ As String)
        ' Stores the caller's list itself in place of the field's initial empty list, so later
        ' changes to that list show up in GeoElements and SQL_Geometry.
        _geoItems = _l_Items
        _geoTyp = _typ
    End Sub

    Private ReadOnly Property Epsg As Integer
        Get
            ' No constructor assigns _epsg, so it stays 0 and this always returns 4326.
            Return If(_epsg = 0, 4326, _epsg)
        End Get
    End Property

    Public ReadOnly Property GeoElements As List(Of GeoElement)
        Get
            Return _geoItems
        End Get
    End Property

    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return GeoElements.Count = 0
        End Get
    End Property

    Public ReadOnly Property GeoTyp As String
        Get
            Return _geoTyp
        End Get
    End Property

    Public ReadOnly Property SQL_Geometry As String
        Get
            Dim returnValue As String
            If _geoItems.Count = 0 Then
                returnValue = " NULL "
            Else
                Dim sCoord As New List(Of String)
                For i1 As Integer = 0 To _geoItems.Count - 1
                    Dim coord As String = ""
                    For i4 As Integer = 0 To _geoItems(i1).geoPoints.Count - 1
                        With _geoItems(i1).geoPoints(i4)
                            ' Writes X then Y, turns decimal commas into points, and adds a comma
                            ' after each pair but the last; points (1.5, 2) and (3, 4) give '1.5
                            ' 2, 3 4 '.
                            coord &= Replace(.Point_X.ToString, ",", ".") & " " & Replace(.Point_Y.ToString, ",", ".") & IIf(i4 <> _geoItems(i1).geoPoints.Count - 1, ",", "") & " "
                        End With
                    Next
                    sCoord.Add(coord)
                Next

                Dim formatSTGeoString As String = "geometry::STGeomFromText('"
                ' Tags outside these four, such as TEXT or SYMBOL, return ' NULL '.
                Select Case GeoTyp
                    Case "POINT"
                        formatSTGeoString &= "POINT ( {0} )', " & Epsg & ")"
                    Case "LINE"
                        formatSTGeoString &= "LINESTRING ( {0} )', " & Epsg & ")"
                    Case "POLYGON"
                        formatSTGeoString &= "POLYGON (( {0} ))', " & Epsg & ")"
                    Case "MULTIPOLYGON"
                        formatSTGeoString &= "MULTIPOLYGON (( {0} ))', " & Epsg & ")"
                    Case Else
                        Return " NULL "
                End Select


                ' A POLYGON tag with several elements switches to MULTIPOLYGON, and its template
                ' has single outer parentheses because each element gets its own double ones
                ' below.
                If GeoTyp = "POLYGON" And sCoord.Count > 1 Then formatSTGeoString = "geometry::STGeomFromText('" & "MULTIPOLYGON ( {0} )', " & Epsg & ")"

                Dim strCoord As String = ""
                If sCoord.Count = 1 Then
                    strCoord = If(GeoTyp = "MULTIPOLYGON", "(" & Join(sCoord.ToArray, "") & ")", Join(sCoord.ToArray, ""))
                ElseIf sCoord.Count > 1 Then
                    For s As Integer = 0 To sCoord.Count - 1
                        ' Each element is wrapped in its own parentheses: two give "(a), (b)"
                        ' inside the outer ones, or "((a)), ((b))" for a polygon.
                        strCoord = strCoord & IIf(strCoord = "", "", ", ") & If(GeoTyp = "POLYGON", "((" & sCoord(s) & "))", "(" & sCoord(s) & ")")
                    Next
                Else
                    Return " NULL "
                End If
                ' One POLYGON element with points (0,0), (1,0), (1,1), (0,0) gives
                ' geometry::STGeomFromText('POLYGON (( 0 0, 1 0, 1 1, 0 0  ))', 4326).
                returnValue = String.Format(formatSTGeoString, strCoord)
            End If
            Return returnValue
        End Get

    End Property

End Class
