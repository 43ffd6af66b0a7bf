''' <summary>
''' Carries the identifying data of a map object as strings: a type plus IDs for a geo table row, a
''' parent table row and a geo position, all defaulting to the empty string. GeoTag is what the
''' marker helpers store in each marker's Tag; GeoTagPOI extends it with icon choices, an image, a
''' symbol name and a name, adds a rule on when appearance may change, and makes the IDs optional in
''' its constructor.
''' </summary>
Public Class GeoTag
    Protected _typ As String = ""
    Protected _id_parent_geo As String = ""
    Protected _id_parent As String = ""
    Protected _id_geo_position As String = ""

    Public Property GeoTyp As String
        Get
            Return _typ
        End Get
        Set(value As String)
            _typ = value
        End Set
    End Property

    Public Property ID_TABLE_GEO As String
        Get
            Return _id_parent_geo
        End Get
        Set(value As String)
            _id_parent_geo = value
        End Set
    End Property
    Public Property ID_TABLE As String
        Get
            Return _id_parent
        End Get
        Set(value As String)
            _id_parent = value
        End Set
    End Property

    Public Property ID_GEO_POSITION As String
        Get
            Return _id_geo_position
        End Get
        Set(value As String)
            _id_geo_position = value
        End Set
    End Property
    ''' <summary>
    ''' Arguments arrive in the order type, geo table ID, table ID, position ID; the second goes to
    ''' _id_parent_geo and the third to _id_parent.
    ''' </summary>
    Public Sub New(ByVal typGeo As String, ByVal ID_Table_GEO As String, ByVal ID_TABLE As String, ByVal ID_GEO_POSITION As String)

        _typ = typGeo
        _id_parent = ID_TABLE
        _id_parent_geo = ID_Table_GEO
        _id_geo_position = ID_GEO_POSITION

    End Sub
End Class
Public Class GeoTagPOI : Inherits GeoTag
    ''' <summary>
    ''' The default black_small matches the marker helpers' default icon, and orange_mountain is the
    ''' stored inactive icon; both can be replaced through the properties below.
    ''' </summary>
    Private _defIcon As GMap.NET.WindowsForms.Markers.GMarkerGoogleType = GMap.NET.WindowsForms.Markers.GMarkerGoogleType.black_small
    Private _defIconInactive As GMap.NET.WindowsForms.Markers.GMarkerGoogleType = GMap.NET.WindowsForms.Markers.GMarkerGoogleType.orange_mountain
    Protected _symbolName As String = ""
    ''' <summary>
    ''' Together with _isIcon, this flag blocks appearance changes through AllowChangeAppearance.
    ''' </summary>
    Protected _isImage As Boolean = False
    Protected _isIcon As Boolean = False
    Protected _Image As Byte() = Nothing
    Protected _allowChangeApperance As Boolean = True
    Protected _Name As String = ""


    Public Property PoiSymbol As GMap.NET.WindowsForms.Markers.GMarkerGoogleType
        Get
            Return _defIcon
        End Get
        Set(value As GMap.NET.WindowsForms.Markers.GMarkerGoogleType)
            _defIcon = value
        End Set
    End Property
    Public Property PoiSymbolInactive As GMap.NET.WindowsForms.Markers.GMarkerGoogleType
        Get
            Return _defIconInactive
        End Get
        Set(value As GMap.NET.WindowsForms.Markers.GMarkerGoogleType)
            _defIconInactive = value
        End Set
    End Property
    Public Property IsImage As Boolean
        Get
            Return _isImage
        End Get
        Set(value As Boolean)
            _isImage = value
        End Set
    End Property
    Public Property Image As Byte()
        Get
            Return _Image
        End Get
        Set(value As Byte())
            _Image = value
        End Set
    End Property
    Public Property IsSymbol As Boolean
        Get
            Return _isIcon
        End Get
        Set(value As Boolean)
            _isIcon = value
        End Set
    End Property
    Public Property SymbolName As String
        Get
            Return _symbolName
        End Get
        Set(value As String)
            _symbolName = value
        End Set
    End Property
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Reports False whenever IsImage or IsSymbol is set, whatever was stored; the setter still
    ''' stores its value, so clearing both flags brings the stored value back, which starts as True.
    ''' </summary>
    Public Property AllowChangeAppearance As Boolean
        Get
            If IsImage Or IsSymbol Then
                Return False
            Else
                Return _allowChangeApperance
            End If
        End Get
        Set(value As Boolean)
            _allowChangeApperance = value
        End Set
    End Property

    ''' <summary>
    ''' Omitted IDs become empty strings, so GeoTagPOI("POI") is valid and the inherited IDs stay
    ''' empty.
    ''' </summary>
    Public Sub New(ByVal typGeo As String, Optional ByVal ID_Table_GEO As String = "", Optional ByVal ID_TABLE As String = "", Optional ByVal ID_GEO_POSITION As String = "")
        MyBase.New(typGeo, ID_Table_GEO, ID_TABLE, ID_GEO_POSITION)
    End Sub
End Class
