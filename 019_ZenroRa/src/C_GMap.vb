' Helps drive a GMap.NET map view: it builds the lists of selectable tile providers, finds a
' provider by its stored MapTag, turns a mode string into a cache access mode, reads one position
' from the Windows location sensor, creates markers that carry a GeoTag on a caller's overlay, and
' formats decimal degrees as degrees, minutes and seconds. The class keeps no state of its own.
' Each list is rebuilt on every property read, so callers may change a returned list freely.
' GetMapProviderByName searches GetAllMapProviderList, which extends GetDefMapProviderList.
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GalleZa

Public Class C_GMap
    ''' <summary>
    ''' Standardauswahl MapProvider indentisch mit Page MapProvider
    ''' </summary>
    Public ReadOnly Property GetDefMapProviderList() As List(Of MapType)
        Get
            ' A new list of 13 entries is built on every read, so adding to the result, as
            ' GetAllMapProviderList does, never changes what later callers get.
            Dim defMapsProviderList As New List(Of MapType) From {
                    New MapType("Open Street Map", OpenStreetMapProvider.Instance),
                    New MapType("Open Cycle Map", OpenCycleMapProvider.Instance),
                    New MapType("Bing Map", BingMapProvider.Instance),
                    New MapType("Bing Satellite Map", BingSatelliteMapProvider.Instance),
                    New MapType("Bing Hybrid Map", BingHybridMapProvider.Instance),
                    New MapType("Google Map", GoogleMapProvider.Instance),
                    New MapType("Google Satellite Map", GoogleSatelliteMapProvider.Instance),
                    New MapType("Google Hybrid Map", GoogleHybridMapProvider.Instance),
                    New MapType("Base Map Austria", AustriaBaseHybridMapProvider.Instance),
                    New MapType("Open Topo Map", OpenTopoMapProvider.Instance),
                    New MapType("Outdoor Map", OpenStreet4UMapProvider.Instance),
                    New MapType("Swiss Topo Map", SwissTopoMapProvider.Instance),
                    New MapType("BKG Top50 Germany", Top50DEMapProvider.Instance)
                    }
            Return defMapsProviderList
        End Get
    End Property

    Public ReadOnly Property GetAllMapProviderList() As List(Of MapType)
        Get
            Dim defMapsProviderList As List(Of MapType) = GetDefMapProviderList
            ' Swiss Topo is added only if the default list lacks it, so it appears once however
            ' the default list is edited; with the list as shown, the full list has 16 entries.
            If Not defMapsProviderList.Exists(Function(m) m.Map Is SwissTopoMapProvider.Instance) Then defMapsProviderList.Add(New MapType("Swiss Topo Map", SwissTopoMapProvider.Instance))
            defMapsProviderList.Add(New MapType("NavLog-Germany", NavLogMapProvider.Instance))
            defMapsProviderList.Add(New MapType("WebAtlasDE BB-BE", BrandenburgMapProvider.Instance))
            defMapsProviderList.Add(New MapType("DE basemap.de", DEBasemapMapProvider.Instance))
            Return defMapsProviderList
        End Get
    End Property

    Public Function GetAccessMode(ByVal strMode As String) As AccessMode
        ' Only the exact strings "SERVER" and "CACHE" pick a restricted mode; anything else,
        ' including an empty string, falls back to ServerAndCache.
        Select Case strMode
            Case "SERVER" : Return AccessMode.ServerOnly
            Case "CACHE" : Return AccessMode.CacheOnly
            Case Else : Return AccessMode.ServerAndCache
        End Select
    End Function

    Public Function GetMapProviderByName(ByVal strMapType As String) As MapType
        Return GetMapProviderByName(strMapType, GetAllMapProviderList)
    End Function

    Public Function GetMapProviderByName(ByVal strMapType As String, ByVal mapList As List(Of MapType)) As MapType
        ' An empty list is replaced by the full list; a list that is Nothing fails here on Count.
        If mapList.Count = 0 Then mapList = GetAllMapProviderList

        ' If no entry's MapTag matches, the first entry of the list is returned as the fallback.
        Dim CurrMapProvider As MapType = mapList.Item(0)

        For i = 0 To mapList.Count - 1
            ' The match is made against the provider's MapTag, not the display name, and the first
            ' match ends the search.
            If mapList(i).Map.MapTag = strMapType Then
                CurrMapProvider = mapList(i)
                Select Case strMapType
                    Case "SwissTopoMapProvider"     'Account
                        Exit For
                    Case "NavLogMapDeProvider"      'Account
                        ' For this provider, the entry's UserName is copied onto the provider's
                        ' UserAccount before the provider is returned.
                        mapList(i).Map.UserAccount = mapList(i).UserName
                        Exit For
                    Case Else
                        Exit For
                End Select
            End If
        Next
        Return CurrMapProvider
    End Function

    Public Function ReadGPS_Sensor(ByRef strErrMsg As String) As PointLatLng
        Dim pActualPosition As New PointLatLng
        Dim positionTimeout As TimeSpan = TimeSpan.FromMinutes(3)
        Try

            ' The async access request is blocked on, so this method runs synchronously on the
            ' caller's thread.
            Dim accessStatus As Windows.Devices.Geolocation.GeolocationAccessStatus = Windows.Devices.Geolocation.Geolocator.RequestAccessAsync.GetAwaiter.GetResult

            If accessStatus = Windows.Devices.Geolocation.GeolocationAccessStatus.Allowed Then
                Dim geoLocator As New Windows.Devices.Geolocation.Geolocator()
                Dim pTime As Date = Now
                ' Fixes are requested again until about 5 seconds have passed, but the deadline is
                ' only checked between calls, so one slow GetGeopositionAsync call can run longer.
                While pTime.AddSeconds(5) > Now
                    Dim RefPosition As Windows.Devices.Geolocation.Geoposition = geoLocator.GetGeopositionAsync.GetAwaiter.GetResult
                    If Not RefPosition Is Nothing Then
                        ' A fix is accepted only if its timestamp, converted to local time, is
                        ' less than 3 minutes old; otherwise the loop asks again.
                        If Date.Now - RefPosition.Coordinate.Timestamp.LocalDateTime < positionTimeout Then
                            pActualPosition = New PointLatLng(RefPosition.Coordinate.Point.Position.Latitude, RefPosition.Coordinate.Point.Position.Longitude)
                            Exit While
                        End If
                    End If
                End While
            ElseIf accessStatus = Windows.Devices.Geolocation.GeolocationAccessStatus.Denied Then
                strErrMsg = "Fehler GPS Sensor: Geolocator is Denied"
            ElseIf accessStatus = Windows.Devices.Geolocation.GeolocationAccessStatus.Unspecified Then
                strErrMsg = "Fehler GPS Sensor: Geolocator is Unspecified"
            End If
            ' If no fresh fix arrives or access is not allowed, the default PointLatLng is
            ' returned, so callers must check strErrMsg or the point itself.
            Return pActualPosition
        Catch ex As Exception
            ' After an exception the function ends without a Return, so it also yields the default
            ' PointLatLng.
            strErrMsg = "Fehler GPS Sensor:" & vbNewLine & ex.Message
        End Try
    End Function

    Public Function SetLineMarker(ByVal pPoint As PointLatLng, ByVal pGeoTag As GeoTag, ByRef pOlPointsByRef As GMapOverlay) As GMapMarker
        Dim pOverlayLine As GMapMarker = SetLineMarker(pPoint, pGeoTag, pOlPointsByRef, False)
        Return pOverlayLine
    End Function

    Public Function SetLineMarker(ByVal Point As PointLatLng, ByVal pGeoTag As GeoTag, ByRef pOlPointsByRef As GMapOverlay, ByVal pSelected As Boolean) As GMapMarker
        Dim flagIcon As GMarkerGoogleType
        ' A selected point is drawn as an arrow; otherwise it gets the small green marker.
        If pSelected Then flagIcon = GMarkerGoogleType.arrow Else flagIcon = GMarkerGoogleType.green_small
        Dim pMarker As New GMarkerGoogle(Point, flagIcon)
        pMarker.Tag = pGeoTag
        ' The marker is added to the overlay object that was passed in, and the same marker is
        ' returned so the caller can keep a reference to it.
        pOlPointsByRef.Markers.Add(pMarker)
        Return pMarker
    End Function

    Public Function SetTextfield(ByVal pPoint As PointLatLng, ByVal strTooltip As String, ByVal _tag As GeoTag, ByRef olPoints As GMapOverlay) As GMapMarkerLabel
        ' The tooltip is set never to show, and the text is also stored in ToolTipText.
        Dim m As New GMapMarkerLabel(pPoint, strTooltip) With {
            .ToolTipMode = MarkerTooltipMode.Never,
            .ToolTipText = strTooltip,
            .Tag = _tag
            }
        olPoints.Markers.Add(m)
        Return m
    End Function

    Public Function SetPoint(ByVal Point As PointLatLng, ByVal strTooltip As String, ByVal _tag As GeoTag, ByRef olPoints As GMapOverlay) As GMarkerGoogle
        ' Uses the blue pushpin and adds the marker to the overlay.
        Return SetPoint(Point, strTooltip, _tag, olPoints, GMarkerGoogleType.blue_pushpin, True)
    End Function

    Public Function SetPoint(ByVal Point As PointLatLng, ByVal strTooltip As String, ByVal _tag As GeoTag, ByRef olPoints As GMapOverlay, ByVal icon As GMarkerGoogleType) As GMarkerGoogle
        Return SetPoint(Point, strTooltip, _tag, olPoints, icon, True)
    End Function

    Public Function SetPoint(ByVal Point As PointLatLng, ByVal strTooltip As String, ByVal _tag As GeoTag, ByRef olPoints As GMapOverlay, ByVal icon As GMarkerGoogleType, ByVal addToOverlay As Boolean) As GMarkerGoogle
        Dim flagIcon As GMarkerGoogleType = icon
        Dim m As New GMarkerGoogle(Point, flagIcon) With {
            .Tag = _tag,
            .ToolTipText = If(strTooltip = "", "Lat: " & Point.Lat & "  Long: " & Point.Lng, strTooltip)
        }
        ' With addToOverlay False, the marker is only created and returned, and the caller must
        ' place it.
        If addToOverlay Then olPoints.Markers.Add(m)
        Return m
    End Function

    Public Function CalcGMS(ByVal pDec As Double) As String
        ' 49,558 Nord 9,123 Ost              
        Dim lGrad As Integer
        Dim lMinute As Integer
        Dim dSekunde As Double
        Dim sVorzeichen As String = If(pDec < 0, "-", "")
        ' The absolute value is split and the sign put in front, so -9.123 gives "-9° 7' 22.8''".
        lGrad = CInt(Int(System.Math.Abs(pDec)))
        pDec = System.Math.Abs(pDec) - lGrad
        ' Worked example for 49.558: degrees 49, remainder 0.558 × 60 = 33.48 gives 33 minutes,
        ' and 0.48 × 60 = 28.8 seconds, so the result is "49° 33' 28.8''".
        lMinute = CInt(Int(pDec * 60))
        pDec = pDec * 60 - lMinute
        ' Seconds are rounded to two decimals and written in the current culture's format, so a
        ' German system shows 28,8.
        dSekunde = System.Math.Round(pDec * 60, 2)
        Return sVorzeichen & lGrad & "° " & lMinute & "' " & dSekunde & "''"
    End Function
End Class
