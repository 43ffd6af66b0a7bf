''' <summary>
''' Holds a fixed X/Y coordinate with an SRID, a settable Z, and separately settable WGS84 latitude
''' and longitude. The X/Y pair and the WGS84 pair are each rendered as their own SQL Server POINT
''' expression. Every constructor marks the point as filled. A default value such as Empty reports
''' IsEmpty until a WGS84 setter runs. Constructors take Y before X.
''' </summary>
Public Structure GeoPoint
    Public Shared ReadOnly Empty As GeoPoint

    Public ReadOnly Property Point_X As Double
        Get
            Return _point_X
        End Get
    End Property
    Public ReadOnly Property Point_Y As Double
        Get
            Return _point_Y
        End Get
    End Property
    Public Property Point_Z As Double
        Get
            Return _point_Z
        End Get
        Set
            _point_Z = Value
        End Set
    End Property
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return NotEmpty = False
        End Get
    End Property

    Public Property Wgs84_Latit As Double
        Get
            Return _Latit_Wgs84
        End Get
        Set
            _Latit_Wgs84 = Value
            NotEmpty = True
        End Set
    End Property
    Public Property Wgs84_Longit As Double
        Get
            Return _Longit_Wgs84
        End Get
        Set
            _Longit_Wgs84 = Value
            NotEmpty = True
        End Set
    End Property

    Private NotEmpty As Boolean

    ReadOnly _point_epsg As Integer
    ReadOnly _point_X As Double
    ReadOnly _point_Y As Double
    Dim _point_Z As Double

    Dim _Latit_Wgs84 As Double
    Dim _Longit_Wgs84 As Double

    ''' <summary>
    ''' Arguments come as Y then X, and the SRID is fixed at 4326.
    ''' </summary>
    Public Sub New(ByVal _coord_Y As String,
                   ByVal _coord_X As String)
        _point_X = ConvertStringToDecimal(_coord_X)
        _point_Y = ConvertStringToDecimal(_coord_Y)
        _point_epsg = 4326
        NotEmpty = True
    End Sub

    Public Sub New(ByVal _coord_Y As Double,
                   ByVal _coord_X As Double,
                   ByVal _coord_Z As Double,
                   ByVal _srid As Integer)
        _point_X = _coord_X
        _point_Y = _coord_Y
        _point_Z = _coord_Z
        ' An SRID of 0 becomes 4326 here, while the three-argument constructor keeps 0 as given.
        _point_epsg = If(_srid = 0, 4326, _srid)
        NotEmpty = True
    End Sub

    Public Sub New(ByVal _coord_Y As Double,
                   ByVal _coord_X As Double,
                   ByVal _srid As Integer)
        _point_X = _coord_X
        _point_Y = _coord_Y
        _point_epsg = _srid
        NotEmpty = True
    End Sub

    Public Function SQL_Geometry() As String
        ' A zero in either coordinate gives 'NULL' without surrounding spaces, so (0, 5) yields
        ' NULL while (2, 5) with SRID 4326 yields geometry::STGeomFromText('POINT(2 5)',4326).
        If _point_X <> 0 AndAlso _point_Y <> 0 Then
            Return String.Format("geometry::STGeomFromText('POINT({0} {1})',{2})", _point_X.ToString.Replace(",", "."), _point_Y.ToString.Replace(",", "."), _point_epsg)
        Else
            Return "NULL"
        End If
    End Function

    Public Function SQL_Geometry_WGS84() As String
        If _Latit_Wgs84 <> 0 AndAlso _Longit_Wgs84 <> 0 Then
            ' Longitude is written first as the X value, and the SRID is always 4326 whatever
            ' _point_epsg holds.
            Return String.Format("geometry::STGeomFromText('POINT({0} {1})',{2})", _Longit_Wgs84.ToString.Replace(",", "."), _Latit_Wgs84.ToString.Replace(",", "."), 4326)
        Else
            Return "NULL"
        End If
    End Function

End Structure
