' Shared helpers for a GMap.NET map: building the lists of selectable providers and picking one by
' tag, turning a mode string into a cache access mode, reading one position from the Windows
' geolocation service, putting markers and labels on an overlay, and formatting decimal degrees.
' Each marker carries a GeoTag in its Tag so the record behind it can be found again.
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Public Class C_GMapComm
    ''' <summary>
    ''' Private so the class is used only through its shared members.
    ''' </summary>
    Private Sub New()

    End Sub
    ''' <summary>
    ''' Builds a new 13-entry list on each call, so callers may change the result freely; each entry
    ''' pairs a caption with the library's shared provider instance.
    ''' </summary>
    Public Shared Function GetDefMapProviderList() As List(Of MapType)
        Dim mapTypeList As New List(Of MapType)

        mapTypeList.Add(New MapType("Open Street Map", OpenStreetMapProvider.Instance))
        mapTypeList.Add(New MapType("Open Cycle Map", OpenCycleMapProvider.Instance))
        mapTypeList.Add(New MapType("Bing Map", BingMapProvider.Instance))
        mapTypeList.Add(New MapType("Bing Satellite Map", BingSatelliteMapProvider.Instance))
        mapTypeList.Add(New MapType("Bing Hybrid Map", BingHybridMapProvider.Instance))
        mapTypeList.Add(New MapType("Google Map", GoogleMapProvider.Instance))
        mapTypeList.Add(New MapType("Google Satellite Map", GoogleSatelliteMapProvider.Instance))
        mapTypeList.Add(New MapType("Google Hybrid Map", GoogleHybridMapProvider.Instance))
        mapTypeList.Add(New MapType("Base Map Austria", AustriaBaseHybridMapProvider.Instance))
        mapTypeList.Add(New MapType("Open Topo Map", OpenTopoMapProvider.Instance))
        mapTypeList.Add(New MapType("Outdoor Map", OpenStreet4UMapProvider.Instance))
        mapTypeList.Add(New MapType("Swiss Topo Map", SwissTopoMapProvider.Instance))
        mapTypeList.Add(New MapType("BKG Top50 Germany", Top50DEMapProvider.Instance))
        Return mapTypeList
    End Function

    ''' <summary>
    ''' Appends three providers to a fresh default list, giving 16 entries without altering what
    ''' GetDefMapProviderList returns.
    ''' </summary>
    Public Shared Function GetAllMapProviderList() As List(Of MapType)
        Dim mapTypeList As List(Of MapType) = GetDefMapProviderList()
        mapTypeList.Add(New MapType("NavLog-Germany", NavLogMapProvider.Instance))
        mapTypeList.Add(New MapType("WebAtlasDE BB-BE", BrandenburgMapProvider.Instance))

        mapTypeList.Add(New MapType("DE basemap.de", DEBasemapMapProvider.Instance))
        Return mapTypeList
    End Function

    ''' <summary>
    ''' "SERVER" and "CACHE" select server-only or cache-only; any other value, Nothing included,
    ''' falls through to server and cache.
    ''' </summary>
    Public Shared Function GetAccessMode(ByVal strMode As String) As AccessMode

        Select Case strMode
            Case "SERVER"
                Return AccessMode.ServerOnly
            Case "CACHE"
                Return AccessMode.CacheOnly

        End Select
        Return AccessMode.ServerAndCache
    End Function

    Public Shared Function GetMapProviderByName(ByVal strMapType As String) As MapType
        Return GetMapProviderByName(strMapType, C_GMapComm.GetAllMapProviderList)
    End Function
    ''' <summary>
    ''' Returns the first entry whose provider MapTag equals strMapType, otherwise the list's first
    ''' entry; an empty list is swapped for the full list, so the fallback is then Open Street Map.
    ''' </summary>
    Public Shared Function GetMapProviderByName(ByVal strMapType As String, ByVal mapList As List(Of MapType)) As MapType


        If mapList.Count = 0 Then
            mapList = GetAllMapProviderList()
        End If

        GetMapProviderByName = mapList(0)
        For intCou As Integer = 0 To mapList.Count - 1

            If mapList(intCou).Map.MapTag = strMapType Then
                GetMapProviderByName = mapList(intCou)
                Select Case strMapType
                    Case "SwissTopoMapProvider"

                    ' Copies the entry's UserName into this provider's UserAccount before the
                    ' entry is returned.
                    Case "NavLogMapDeProvider"
                        mapList(intCou).Map.UserAccount = mapList(intCou).UserName
                End Select
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Lesen Position von Built-In GPS Sensor
    ''' </summary>
    ''' <param name="strErrMsg">Fehlermeldung</param>
    ''' <returns></returns>
    Public Shared Function ReadGPS_Sensor(ByRef strErrMsg As String) As PointLatLng

        ' The default PointLatLng (0, 0) is returned when access is not allowed, no fresh fix
        ' arrives in time, or an exception occurs; strErrMsg is written only for denied or
        ' unspecified access and exceptions, so a timeout leaves it as passed in.
        Dim geoPos As PointLatLng = New PointLatLng
        Dim geoPosGPS As PointLatLng = New PointLatLng
        Dim maxAge As TimeSpan = TimeSpan.FromMinutes(3)

        Try
            ' Waits synchronously on the asynchronous call, blocking the calling thread.
            Dim accessStatus As Windows.Devices.Geolocation.GeolocationAccessStatus = Windows.Devices.Geolocation.Geolocator.RequestAccessAsync().GetAwaiter().GetResult()
            If accessStatus = Windows.Devices.Geolocation.GeolocationAccessStatus.Allowed Then
                ' If DesiredAccuracy or DesiredAccuracyInMeters are not set (or value is 0), DesiredAccuracy.Default is used.
                Dim locator As Windows.Devices.Geolocation.Geolocator = New Windows.Devices.Geolocation.Geolocator()
                Dim dtStart As Date = Now

                ' Retries for about five seconds; the limit is checked before each request, so one
                ' started just before it may run past.
                Do While dtStart.AddSeconds(5) > Now
                    Dim pos As Windows.Devices.Geolocation.Geoposition = locator.GetGeopositionAsync().GetAwaiter().GetResult()
                    If Not pos Is Nothing Then
                        ' Accepts a fix under three minutes old in local time: one stamped two
                        ' minutes ago is taken, one four minutes old triggers another request.
                        If DateTime.Now - pos.Coordinate.Timestamp.LocalDateTime < maxAge Then
                            geoPosGPS = New PointLatLng(pos.Coordinate.Point.Position.Latitude, pos.Coordinate.Point.Position.Longitude)
                            Exit Do

                        End If
                    End If
                Loop
            ElseIf accessStatus = Windows.Devices.Geolocation.GeolocationAccessStatus.Denied Then

                strErrMsg = "Fehler GPS Sensor: Geolocator is Denied"

            ElseIf accessStatus = Windows.Devices.Geolocation.GeolocationAccessStatus.Unspecified Then

                strErrMsg = "Fehler GPS Sensor: Geolocator is Unspecified"

            End If

            geoPos = geoPosGPS

        Catch ex As Exception
            strErrMsg = "Fehler GPS Sensor:" & vbCrLf & ex.Message
        End Try

        Return geoPos

    End Function
    ''' <summary>
    ''' Anzeigen Liniemarker auf der Karte
    ''' </summary>
    ''' <param name="pPoint">Point der anzuzeigen ist</param>
    ''' <param name="pGeoTag"></param>
    ''' <param name="pOlPointsByRef">Overlay Objekt auf der Map</param>
    ''' <returns></returns>
    Public Shared Function SetLineMarker(ByVal pPoint As PointLatLng,
                                         ByVal pGeoTag As GeoTag, ByRef pOlPointsByRef As GMapOverlay) As GMapMarker

        Dim marker As GMapMarker
        marker = SetLineMarker(pPoint, pGeoTag, pOlPointsByRef, False)

        Return marker

    End Function
    ''' <summary>
    ''' Selected markers are small gray, others small purple; the tagged marker is added to the
    ''' overlay and also returned.
    ''' </summary>
    Public Shared Function SetLineMarker(ByVal Point As PointLatLng, ByVal pGeoTag As GeoTag, ByRef pOlPointsByRef As GMapOverlay, ByVal pSelected As Boolean) As GMapMarker

        Dim pMarkerType As GMarkerGoogleType
        If pSelected = True Then
            pMarkerType = GMarkerGoogleType.small_gray
        Else
            pMarkerType = GMarkerGoogleType.small_purple
        End If
        Dim marker As GMarkerGoogle = New GMarkerGoogle(Point, pMarkerType)
        marker.Tag = pGeoTag

        pOlPointsByRef.Markers.Add(marker)
        Return marker

    End Function

    ''' <summary>
    ''' Tooltip mode Never shows no hover tooltip, though ToolTipText still holds the text; the
    ''' tagged label is added to olPoints.
    ''' </summary>
    Public Shared Function SetTextfield(ByVal pPoint As PointLatLng, ByVal strTooltip As String, _tag As GeoTag, ByRef olPoints As GMapOverlay) As GMapMarkerLabel
        Dim label As GMapMarkerLabel
        label = New GMapMarkerLabel(pPoint, strTooltip)

        label.ToolTipMode = MarkerTooltipMode.Never
        label.ToolTipText = strTooltip
        label.Tag = _tag
        olPoints.Markers.Add(label)

        Return label
    End Function

#Region "Setzen GMapMarker"
    Public Shared Function SetPoint(ByVal Point As PointLatLng, ByVal strTooltip As String, _tag As GeoTag, ByRef olPoints As GMapOverlay) As GMarkerGoogle
        Return SetPoint(Point, strTooltip, _tag, olPoints, GMarkerGoogleType.black_small, True)

    End Function

    Public Shared Function SetPoint(Point As PointLatLng, ByVal strTooltip As String, _tag As GeoTag, ByRef olPoints As GMapOverlay, icon As GMarkerGoogleType) As GMarkerGoogle
        Return SetPoint(Point, strTooltip, _tag, olPoints, icon, True)
    End Function
    ''' <summary>
    ''' The other overloads forward here; with addToOverlay False the marker is only built and
    ''' returned and olPoints is not touched.
    ''' </summary>
    Public Shared Function SetPoint(ByVal Point As PointLatLng, ByVal strTooltip As String, ByVal _tag As GeoTag, ByRef olPoints As GMapOverlay, ByVal icon As GMarkerGoogleType, ByVal addToOverlay As Boolean) As GMarkerGoogle
        Dim marker As GMarkerGoogle

        '' Marker
        Dim _icon As GMarkerGoogleType = icon
        marker = New GMarkerGoogle(Point, _icon)
        marker.Tag = _tag


        ' Nothing compares equal to "" in VB, so both get a coordinate tooltip such as "Lat: 48.2
        ' Long: 11.5", with numbers in the current culture's format.
        If strTooltip = "" Then
            marker.ToolTipText = "Lat: " & Point.Lat & "  Long: " & Point.Lng
        Else
            marker.ToolTipText = strTooltip
        End If
        If addToOverlay = True Then
            olPoints.Markers.Add(marker)
        End If
        Return marker

    End Function

#End Region
    ''' <summary>
    ''' Builds a degrees, minutes, seconds string with seconds rounded to two places. Example:
    ''' 48.2575 gives 48°, then 0.2575 × 60 = 15.45 gives 15', then 0.45 × 60 = 27 gives 27''. The
    ''' absolute value is split and the sign put in front, so -48.2575 gives -48° 15' 27''.
    ''' </summary>
    Public Shared Function CalcGMS(ByVal pDec As Double) As String
        Dim strGMS As String
        Dim lngRestStunden As Integer
        Dim dblRestMinuten As Double
        Dim lngGradzahl As Integer

        'Gradzahl
        lngGradzahl = CInt(Int(Math.Abs(pDec)))
        'Nachkommastellen
        dblRestMinuten = Math.Abs(pDec) - lngGradzahl
        'Anzahl Minuten
        lngRestStunden = CInt(Int(dblRestMinuten * 60))

        'Anzahl Sekunden
        Dim pRes As Double = ((dblRestMinuten * 60) - lngRestStunden) * 60

        pRes = Math.Round(pRes, 2)

        ' The sign comes from pDec, not the degrees, so -0.5 gives -0° 30' 0''; seconds follow the
        ' current culture, so a fraction may show a comma.
        strGMS = If(pDec < 0, "-", "") & lngGradzahl & "° " & lngRestStunden & "' " & pRes & "''"

        Return strGMS
    End Function
End Class
