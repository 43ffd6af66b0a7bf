''' <summary>
''' Parses latitude and longitude text into two Decimal degree values and exposes them as DMS, DM or
''' decimal-degree strings and as spatial SQL literals. The constructor normalises each string
''' through C_GeoComm and parses it with the current culture's decimal separator. It then reads any
''' value that carries a degree sign, or whose magnitude exceeds 1000, as packed degree, minute and
''' second digits. Any exception leaves both values at zero and IsValid False. The fields are
''' read-only, so every getter formats the same pair, delegating the formatting to C_GeoComm.
''' </summary>
Public Class C_CoordWGS84
    Private ReadOnly _lat, _lon As Decimal
    Private ReadOnly _isValid As Boolean = True
    Public Sub New(_Latitude As String, _Longitude As String)
        Try
            ' The degree sign is looked for in the raw text, before NormalizeCoordinate runs, so
            ' the flag reflects what the caller passed.
            Dim hasLatDegr As Boolean = InStr(_Latitude, "°") <> 0
            Dim hasLonDegr As Boolean = InStr(_Longitude, "°") <> 0
            _Latitude = C_GeoComm.NormalizeCoordinate(_Latitude)
            _Longitude = C_GeoComm.NormalizeCoordinate(_Longitude)
            ' Format(0, "0.0") yields "0,0" or "0.0" under the current culture, so its second
            ' character is the culture's decimal separator; both inputs are rewritten to it before
            ' CDec, which parses with that culture. If neither case matches, both values keep
            ' their default of zero.
            Select Case Mid(Format(0, "0.0"), 2, 1)
                Case ","
                    _lat = CDec(_Latitude.Replace(".", ","))
                    _lon = CDec(_Longitude.Replace(".", ","))
                Case "."
                    _lat = CDec(_Latitude.Replace(",", "."))
                    _lon = CDec(_Longitude.Replace(",", "."))
            End Select
            ' A plain decimal latitude can never exceed 90, so a larger value is taken as DDMMSS
            ' digits: "452030" splits into degrees "45", minutes "20" and seconds "30".
            If hasLatDegr Or Math.Abs(_lat) > 1000 Then
                ' The sign is stripped so it cannot shift the fixed digit positions, and it is
                ' reapplied after conversion.
                Dim latText As String = _Latitude.TrimStart("-"c)
                _lat = C_GeoComm.DegreesMinutesSecondsToDecimal(Mid(latText, 1, 2), Mid(latText, 3, 2), Mid(latText, 5))
                If _Latitude.StartsWith("-") Then _lat = -_lat
            End If
            If hasLonDegr Or Math.Abs(_lon) > 1000 Then
                Dim lonText As String = _Longitude.TrimStart("-"c)
                ' Longitude degrees may need three digits: 1234530 (at least 1000000) splits into
                ' "123", "45", "30", while 452030 splits into "45", "20", "30".
                Dim lonDegLen As Integer = If(Math.Abs(_lon) >= 1000000, 3, 2)
                _lon = C_GeoComm.DegreesMinutesSecondsToDecimal(Mid(lonText, 1, lonDegLen), Mid(lonText, lonDegLen + 1, 2), Mid(lonText, lonDegLen + 3))
                If _Longitude.StartsWith("-") Then _lon = -_lon
            End If
        Catch ex As Exception
            ' Any parse or conversion error lands here; _isValid can only be set inside the
            ' constructor.
            _lat = 0
            _lon = 0
            _isValid = False
        End Try
    End Sub

    Public ReadOnly Property IsValid As Boolean
        Get
            Return _isValid
        End Get
    End Property
    Public ReadOnly Property IsValidWGS84 As Boolean
        Get
            ' Also requires C_GeoComm to accept the values as WGS84; CStr formats them with the
            ' current culture.
            Return _isValid AndAlso C_GeoComm.IsValidWGS84(CStr(_lat), CStr(_lon))
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' Returns an empty string for invalid input instead of "0 - 0" in DMS form.
        Return If(IsValid, String.Format("{0} - {1}", Latitude_DMS, Longitude_DMS), "")
    End Function

    Public ReadOnly Property Latitude As Decimal
        Get
            Dim tmpLat As Decimal = _lat : Return tmpLat
        End Get
    End Property
    Public ReadOnly Property Longitude As Decimal
        Get
            Dim tmpLon As Decimal = _lon : Return tmpLon
        End Get
    End Property

    ''' <summary>
    ''' The parameterless forms use fixed precision without trimming zeros: 2 places for DMS, 3 for
    ''' DM and 7 for D.
    ''' </summary>
    Public ReadOnly Property Latitude_DMS As String
        Get
            Return C_GeoComm.DegreesMinutesSecondsFromDecimal(_lat, 2, False)
        End Get
    End Property
    Public ReadOnly Property Longitude_DMS As String
        Get
            Return C_GeoComm.DegreesMinutesSecondsFromDecimal(_lon, 2, False)
        End Get
    End Property
    Public ReadOnly Property Latitude_DMS(DecimalPlaces As Integer, CutZeros As Boolean) As String
        Get
            Return C_GeoComm.DegreesMinutesSecondsFromDecimal(_lat, DecimalPlaces, CutZeros)
        End Get
    End Property
    Public ReadOnly Property Longitude_DMS(DecimalPlaces As Integer, CutZeros As Boolean) As String
        Get
            Return C_GeoComm.DegreesMinutesSecondsFromDecimal(_lon, DecimalPlaces, CutZeros)
        End Get
    End Property

    Public ReadOnly Property Latitude_DM As String
        Get
            Return C_GeoComm.DegreesMinutesFromDecimal(_lat, 3, False)
        End Get
    End Property
    Public ReadOnly Property Longitude_DM As String
        Get
            Return C_GeoComm.DegreesMinutesFromDecimal(_lon, 3, False)
        End Get
    End Property
    Public ReadOnly Property Latitude_DM(DecimalPlaces As Integer, CutZeros As Boolean) As String
        Get
            Return C_GeoComm.DegreesMinutesFromDecimal(_lat, DecimalPlaces, CutZeros)
        End Get
    End Property
    Public ReadOnly Property Longitude_DM(DecimalPlaces As Integer, CutZeros As Boolean) As String
        Get
            Return C_GeoComm.DegreesMinutesFromDecimal(_lon, DecimalPlaces, CutZeros)
        End Get
    End Property

    Public ReadOnly Property Latitude_D As String
        Get
            Return C_GeoComm.DegreesFromDecimal(_lat, 7, False)
        End Get
    End Property
    Public ReadOnly Property Longitude_D As String
        Get
            Return C_GeoComm.DegreesFromDecimal(_lon, 7, False)
        End Get
    End Property
    Public ReadOnly Property Latitude_D(DecimalPlaces As Integer, CutZeros As Boolean) As String
        Get
            Return C_GeoComm.DegreesFromDecimal(_lat, DecimalPlaces, CutZeros)
        End Get
    End Property
    Public ReadOnly Property Longitude_D(DecimalPlaces As Integer, CutZeros As Boolean) As String
        Get
            Return C_GeoComm.DegreesFromDecimal(_lon, DecimalPlaces, CutZeros)
        End Get
    End Property

    ''' <summary>
    ''' Fills the ByRef degree, minute and second parts and returns C_GeoComm's success flag.
    ''' </summary>
    Public Function Longitude_DMSValues(ByRef degree As Decimal, ByRef min As Decimal, ByRef sec As Decimal) As Boolean
        Return C_GeoComm.DegreesMinutesSecondsFromDecimal(_lon, degree, min, sec)
    End Function
    Public Function Latitude_DMSValues(ByRef degree As Decimal, ByRef min As Decimal, ByRef sec As Decimal) As Boolean
        Return C_GeoComm.DegreesMinutesSecondsFromDecimal(_lat, degree, min, sec)
    End Function

    ''' <summary>
    ''' Oracle SDO point: 2001 is a 2-D point and 8307 is Oracle's WGS84 SRID. Longitude comes
    ''' first, and commas become dots so the SQL text does not depend on the culture.
    ''' </summary>
    Public ReadOnly Property Field_Oracle As String
        Get
            Try
                Return "SDO_GEOMETRY(2001, 8307,SDO_POINT_TYPE(" & _lon.ToString.Replace(",", ".") & "," & _lat.ToString.Replace(",", ".") & ",NULL), NULL, NULL)"
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    Public ReadOnly Property Field_SQL As String
        Get
            Try
                ' WKT POINT order is x y, that is longitude then latitude, with SRID 4326 for
                ' WGS84.
                Return String.Format("geography::STGeomFromText('POINT({0} {1})',{2})", _lon.ToString.Replace(",", "."), _lat.ToString.Replace(",", "."), 4326)
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    Public ReadOnly Property Field_SQL_Geometry As String
        Get
            Try
                Return String.Format("geometry::STGeomFromText('POINT({0} {1})',{2})", _lon.ToString.Replace(",", "."), _lat.ToString.Replace(",", "."), 4326)
            Catch ex As Exception
                ' Unlike the other Field properties, this one falls back to a SQL NULL literal
                ' rather than an empty string.
                Return " NULL "
            End Try
        End Get
    End Property
End Class
