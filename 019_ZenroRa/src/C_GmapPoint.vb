' Describes one point of interest: coordinates, ID, name, tooltip and info text, an image, a
' symbol name, address parts and a change flag. Identity is the ID alone: Equals, the IEquatable
' overload and GetHashCode all use it, so points are matched in lists and dictionaries by ID
' regardless of coordinates. Name and InfoPoi fall back to the tooltip when their own text is
' empty.
Imports GMap.NET
Public Class C_GmapPoint
    Implements IEquatable(Of C_GmapPoint)

    Private _Id As Integer
    Private _Name As String
    Private _lat As Double
    Private _long As Double
    Private _tooltip As String
    Private _info As String
    ''' <summary>
    ''' Starts at 0, 0; no constructor sets it.
    ''' </summary>
    Private _tooltipPosition As PointLatLng = New PointLatLng(0, 0)
    Private _symbol As String
    Private _image As Byte()
    Private _isChanged As Boolean

    Private _ort As String
    Private _PLZ As String
    Private _strasse As String
    Private _land As String

    ''' <summary>
    ''' ID stays 0 here, so every point built this way compares equal to any other point with ID 0.
    ''' </summary>
    Public Sub New(ByVal dLat As Double, ByVal dLong As Double)
        Me.New()
        _lat = dLat
        _long = dLong
    End Sub
    Public Sub New(ByVal ID As Integer, ByVal Name As String, ByVal dLat As Double, ByVal dLong As Double)
        Me.New()
        _lat = dLat
        _long = dLong
        _Id = ID
        _Name = Name
    End Sub
    Public Sub New()
    End Sub

    ''' <summary>
    ''' ID des POI-Punktes / zu Bebilderung / oder Sonstigen Informationen
    ''' </summary>
    ''' <returns></returns>
    Public Property ID As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property
    Public Property Latitude As Double
        Get
            Return _lat
        End Get
        Set(value As Double)
            _lat = value
        End Set
    End Property

    Public Property Longtitude As Double
        Get
            Return _long
        End Get
        Set(value As Double)
            _long = value
        End Set
    End Property
    Public Property Symbol As String
        Get
            Return _symbol
        End Get
        Set(value As String)
            _symbol = value
        End Set
    End Property
    Public Property Tooltip As String
        Get
            Return _tooltip
        End Get
        Set(value As String)
            _tooltip = value
        End Set
    End Property
    Public Property TooltipPosition As PointLatLng
        Get
            Return _tooltipPosition
        End Get
        Set(value As PointLatLng)
            _tooltipPosition = value
        End Set
    End Property

    Public Property InfoPoi As String
        Get
            ' Nothing and "" both count as empty in VB's string comparison, so an unset info text
            ' returns the tooltip, which may itself be Nothing.
            If _info <> "" Then
                Return _info
            Else
                Return _tooltip
            End If
        End Get
        Set(value As String)
            _info = value
        End Set
    End Property

    Public Property MapImage As Byte()
        Get
            Return _image
        End Get
        Set(value As Byte())
            _image = value
        End Set
    End Property

    Public Property AdressPLZ As String
        Get
            Return _PLZ
        End Get
        Set(value As String)
            _PLZ = value
        End Set
    End Property
    Public Property AdressStrasse As String
        Get
            Return _strasse
        End Get
        Set(value As String)
            _strasse = value
        End Set
    End Property
    Public Property AdressLand As String
        Get
            Return _land
        End Get
        Set(value As String)
            _land = value
        End Set
    End Property
    Public Property AdressOrt As String
        Get
            Return _ort
        End Get
        Set(value As String)
            _ort = value
        End Set
    End Property
    Public Property Name As String
        Get
            ' Same fallback as InfoPoi: an empty or Nothing name yields the tooltip, and ToString
            ' inherits it.
            If _Name = "" Then
                Return _tooltip
            Else
                Return _Name
            End If
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
    Public ReadOnly Property IsEmpty As Boolean
        Get
            ' True when either coordinate is exactly 0, so a point at latitude 0, longitude 11.5
            ' counts as empty.
            Return _lat = 0 Or _long = 0
        End Get
    End Property

    ''' <summary>
    ''' Only stored here; nothing in this class sets it.
    ''' </summary>
    Public Property IsChanged As Boolean
        Get
            Return _isChanged
        End Get
        Set(value As Boolean)
            _isChanged = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return "ID: " & ID & "   Name: " & Name
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        End If

        ' Any argument that is not a C_GmapPoint returns False; a match goes to the typed
        ' overload, which overload resolution picks because the argument is typed C_GmapPoint.
        Dim objPoint As C_GmapPoint = TryCast(obj, C_GmapPoint)
        If objPoint Is Nothing Then
            Return False
        Else
            Return Equals(objPoint)
        End If
    End Function

    ' Returns a hash code for this instance.
    Public Overrides Function GetHashCode() As Integer
        ' Returns ID so that points equal by ID share a hash code, matching Equals.
        Return ID
    End Function
    ' Determines whether the specified objPoint is equal to the current point.
    Public Overloads Function Equals(ByVal other As C_GmapPoint) As Boolean Implements System.IEquatable(Of C_GmapPoint).Equals
        ' Return true if the fields match:
        If other Is Nothing Then
            Return False
        End If

        ' Only IDs are compared; two records with different coordinates and names but the same ID
        ' are equal.
        Return Me.ID.Equals(other.ID)
    End Function

End Class
