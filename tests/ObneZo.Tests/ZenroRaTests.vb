' These tests build the map user control and check its start position, zoom, provider and access
' mode, then place polygon corners as markers and check tooltips, centring and pixel conversion.
' They also call the shared helpers for provider lookup, access-mode parsing, degree formatting
' and the location sensor. The shared constructor runs once, before the first test touches the
' class, so every control created here sees an entry assembly.
Imports GalleZa
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports Xunit
Imports ZenroRa

Public Class ZenroRaTests

    ''' <summary>
    ''' The map control names the entry assembly in its user agent. A started program has one; the test
    ''' runner's domain has none, so an empty program is run in it once to become its entry assembly.
    ''' </summary>
    Shared Sub New()
        ' When the process already has an entry assembly, nothing is emitted and the domain is
        ' left as it is.
        If Reflection.Assembly.GetEntryAssembly() IsNot Nothing Then Return
        Dim dir = IO.Path.GetTempPath()
        ' Save access needs a directory; the same temp directory is used again when the saved
        ' program is executed.
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(New Reflection.AssemblyName("ZenroRaTestHost"), Reflection.Emit.AssemblyBuilderAccess.Save, dir)
        Dim tb = ab.DefineDynamicModule("ZenroRaTestHost", "ZenroRaTestHost.exe").DefineType("Program")
        Dim main = tb.DefineMethod("Main", Reflection.MethodAttributes.Public Or Reflection.MethodAttributes.Static, GetType(Void), Type.EmptyTypes)
        ' Main holds only a return, so executing the program changes nothing but the entry
        ' assembly.
        main.GetILGenerator().Emit(Reflection.Emit.OpCodes.Ret)
        tb.CreateType()
        ' Without an entry point the saved file could not be executed as a program.
        ab.SetEntryPoint(main)
        ab.Save("ZenroRaTestHost.exe")
        AppDomain.CurrentDomain.ExecuteAssembly(IO.Path.Combine(dir, "ZenroRaTestHost.exe"))
    End Sub

    <Fact>
    Public Sub MapControl_KeepsStartPositionZoomProviderAndAccessMode()
        Using uc As New ucGMap()
            Assert.Equal(48.1420595, uc.Map.Position.Lat)
            Assert.Equal(14.4554758, uc.Map.Position.Lng)
            Assert.Equal(14.0, uc.Map.Zoom)
            ' The default provider is compared by reference with the shared instance, not by name.
            Assert.Same(OpenStreetMapProvider.Instance, uc.CurrentMap)

            uc.SetZoom = 10
            Assert.Equal(10.0, uc.Map.Zoom)

            uc.SetMapProvider("SwissTopoMapProvider")
            Assert.Same(SwissTopoMapProvider.Instance, uc.CurrentMap)
            ' a tag that no entry has falls back to the first entry of the list
            uc.SetMapProvider("NoSuchProvider")
            Assert.Same(OpenStreetMapProvider.Instance, uc.CurrentMap)

            uc.SetMapAccessMode("CACHE")
            Assert.Equal(AccessMode.CacheOnly, uc.Map.Manager.Mode)
            uc.SetMapAccessMode("SERVERCACHE")
            Assert.Equal(AccessMode.ServerAndCache, uc.Map.Manager.Mode)
        End Using
    End Sub

    <Fact>
    Public Sub WfsGeometry_PlacedAsMarkersAndPolygon_ShownWithTooltipsAndPixels()
        ' Coord holds latitude and longitude pairs, giving three corners: (48.1, 14.4), (48.2,
        ' 14.4) and (48.2, 14.6).
        Dim wfs As New WfsData With {.Coord = {48.1D, 14.4D, 48.2D, 14.4D, 48.2D, 14.6D}}
        Dim poly As New GeoPolygon(wfs.Coordinates)
        Using uc As New ucGMap()
            ' The size is set before zooming, so the expected centre pixel is (300, 200).
            uc.Size = New Size(600, 400)
            Dim overlay As New GMapOverlay("geo")
            uc.Map.Overlays.Add(overlay)
            Dim points As New List(Of PointLatLng)
            For Each gp In poly.geoPoints
                ' Point_Y is used as latitude: the first corner's Y of 48.1 must show up as the
                ' first marker's "Lat: 48.1".
                Dim p As New PointLatLng(gp.Point_Y, gp.Point_X)
                points.Add(p)
                C_GMapComm.SetPoint(p, "", New GeoTag(GeoObjectTyp.isPolygon, "1", "2", "3"), overlay)
            Next
            overlay.Polygons.Add(New GMapPolygon(points, "Fläche"))
            ' The expected text is built by concatenating doubles, so its decimal separator
            ' follows the current culture.
            Assert.Equal("Lat: " & 48.1 & "  Long: " & 14.4, overlay.Markers(0).ToolTipText)
            ' The third GeoTag argument is what the marker's tag returns as ID_GEO_POSITION.
            Assert.Equal("3", CType(overlay.Markers(0).Tag, GeoTag).ID_GEO_POSITION)

            uc.IsTooltipVisible = True
            Assert.All(overlay.Markers, Sub(m) Assert.Equal(MarkerTooltipMode.Always, m.ToolTipMode))

            ' the map centres on the geometry; its centre is the middle pixel and the corners lie inside the view
            Assert.True(uc.Map.ZoomAllGeoObjects())
            Assert.InRange(uc.Map.Position.Lat, 48.1, 48.2)
            Dim px = uc.Map.FromLatLngToLocal(uc.Map.Position)
            ' One pixel of slack each way allows for rounding, so X must lie between 299 and 301.
            Assert.InRange(px.X, CLng(uc.Map.Width \ 2) - 1, CLng(uc.Map.Width \ 2) + 1)
            Assert.InRange(px.Y, CLng(uc.Map.Height \ 2) - 1, CLng(uc.Map.Height \ 2) + 1)
            Dim corner = uc.Map.FromLatLngToLocal(New PointLatLng(48.2, 14.6))
            Assert.InRange(corner.X, 0L, CLng(uc.Map.Width))
            Assert.InRange(corner.Y, 0L, CLng(uc.Map.Height))
            Dim back = uc.Map.FromLocalToLatLng(CInt(corner.X), CInt(corner.Y))
            ' CInt rounds the pixel, so the round trip only has to match 48.2 to three decimals.
            Assert.Equal(48.2, back.Lat, 3)
            Assert.NotNull(uc.GetMapImage())
        End Using
    End Sub

    <Fact>
    Public Sub MapRules_ProviderAccountAccessModeDegreesAndGps()
        Dim list As New List(Of MapType) From {
            New MapType("OSM", OpenStreetMapProvider.Instance),
            New MapType("NavLog", NavLogMapProvider.Instance, "kunde1", "geheim")}
        Dim found = C_GMapComm.GetMapProviderByName("NavLogMapDeProvider", list)
        Assert.Equal("NavLog", found.MapName)
        ' The account given to the list entry is then seen on the shared provider instance.
        Assert.Equal("kunde1", NavLogMapProvider.Instance.UserAccount)

        Assert.Equal(AccessMode.ServerOnly, C_GMapComm.GetAccessMode("SERVER"))
        ' A missing mode string falls back to ServerAndCache.
        Assert.Equal(AccessMode.ServerAndCache, C_GMapComm.GetAccessMode(Nothing))
        ' 0.2575 degrees × 60 = 15.45 minutes, and 0.45 × 60 = 27 seconds.
        Assert.Equal("48° 15' 27''", C_GMapComm.CalcGMS(48.2575))

        ' no location service on this machine: no position, and the reason is given
        Dim msg As String = ""
        ' The failure reason comes back through msg, and the returned position stays at zero.
        Dim pos = C_GMapComm.ReadGPS_Sensor(msg)
        Assert.Equal(0.0, pos.Lat)
        Assert.Equal("Fehler GPS Sensor: Geolocator is Unspecified", msg)
    End Sub
End Class
