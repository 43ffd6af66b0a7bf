Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports DorlaVex

Partial Public Class F_BM_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shows the map of the notice's piles (detail tab) or of the notice itself (overview tab) as a
    ''' dialog. Returns True when something on the map was changed, so the caller reloads its piles.
    ''' </summary>
    Public Function Run(ByVal pIdBM_Kopf As Integer, ByVal pOverview As Boolean) As Boolean
        IdBM_Kopf = pIdBM_Kopf
        _startOverview = pOverview
        bolChange = False

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        ucMap.InitMapProvider(CalneRio.C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(CalneRio.C_Map.GetGmapCustomLayersProviders())
        ucMap.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
        MapControl.Position = CalneRio.C_Map.GetDefaultPosition()
        MapControl.Overlays.Add(olGeo)
        MapControl.Overlays.Add(olPOI)
        MapControl.CanDragMap = True

        ' The geo overlay holds the drawn objects of the tab shown: the piles' or the notice's own.
        RefreshGeoPolter(0)
        If _startOverview Then RefreshGeoBM(IdBM_Kopf)
        xtcData.SelectedTabPage = If(_startOverview, xtpOverview, xtpDetail)

        LanviVo.C_Position.LoadFormDX(Me)
        ShowDialog()
        Return bolChange
    End Function

    ''' <summary>
    ''' Reloads the notice's piles (c_BM.GetPolterPOI) into the detail grid and as markers with their
    ''' info labels, and the piles' drawn geo objects (POLTER_GEO); the row of pIdPolter is focused.
    ''' </summary>
    Private Sub RefreshGeoPolter(ByVal pIdPolter As Integer)
        lPoints = c_BM.GetPolterPOI(IdBM_Kopf)

        olPOI.Markers.Clear()
        For Each p As ZenroRa.C_GmapPoint In lPoints
            Dim inner As New GMarkerGoogle(New PointLatLng(p.Latitude, p.Longtitude), GMarkerGoogleType.red_dot)
            inner.Tag = p.ID
            inner.ToolTipText = p.Tooltip
            ' The info label stands at its own tooltip position when one is stored.
            Dim pos As PointLatLng = If(p.TooltipPosition.Lat = 0 AndAlso p.TooltipPosition.Lng = 0, inner.Position, p.TooltipPosition)
            Dim info As New GMapMarkerInfo(inner, pos, p.InfoPoi)
            info.ToolTipMode = If(btsHidePolterInfo.Checked, MarkerTooltipMode.Never, MarkerTooltipMode.Always)
            olPOI.Markers.Add(info)
        Next

        olGeo.Clear()
        Dim ids As String = String.Join(",", lPoints.Select(Function(p) p.ID.ToString))
        CalneRio.C_Map.AddGeoObjects(C_Data.Table("SELECT G.ID, G.ID ID_TABLE_GEO, G.ID_POLTER ID_TABLE, G.ID_GEO_POSITION, G.INFO, G.TYP, GP.GEO.STSrid AS SRID, GP.GEO.STAsBinary() GEO_BINARY " &
                                                  "FROM POLTER_GEO G INNER JOIN GEO_POSITION GP ON GP.ID = G.ID_GEO_POSITION " &
                                                  "WHERE GP.GEO IS NOT NULL AND G.ID_POLTER IN (0" & If(ids = "", "", "," & ids) & ")"), olGeo)

        gcItems.DataSource = Nothing
        gcItems.DataSource = lPoints
        For i As Integer = 0 To lPoints.Count - 1
            If lPoints(i).ID = pIdPolter Then gvItems.FocusedRowHandle = i
        Next

        If olPOI.Markers.Count > 0 Then MapControl.ZoomAndCenterMarkers(olPOI.Id)
    End Sub

    ''' <summary>
    ''' Loads the notice's own drawn geo objects (BM_KOPF_GEO) into the geo overlay and the overview
    ''' grid with the map images stored with the notice's piles.
    ''' </summary>
    Private Sub RefreshGeoBM(ByVal pIdBM_Kopf As Integer)
        olGeo.Clear()
        CalneRio.C_Map.AddGeoObjects(C_Data.Table("SELECT G.ID, G.ID ID_TABLE_GEO, G.ID_BM_KOPF ID_TABLE, G.ID_GEO_POSITION, G.INFO, G.TYP, GP.GEO.STSrid AS SRID, GP.GEO.STAsBinary() GEO_BINARY " &
                                                  "FROM BM_KOPF_GEO G INNER JOIN GEO_POSITION GP ON GP.ID = G.ID_GEO_POSITION " &
                                                  "WHERE GP.GEO IS NOT NULL AND G.ID_BM_KOPF = 0" & pIdBM_Kopf), olGeo)

        lOverviewImages = New List(Of ZenroRa.C_GMapImages)
        For Each p As ZenroRa.C_GmapPoint In lPoints
            If p.MapImage IsNot Nothing Then lOverviewImages.Add(New ZenroRa.C_GMapImages(p.ID, p.Name, p.MapImage))
        Next
        gcOverview.DataSource = Nothing
        gcOverview.DataSource = lOverviewImages

        If olGeo.Markers.Count > 0 OrElse olGeo.Polygons.Count > 0 OrElse olGeo.Routes.Count > 0 Then MapControl.ZoomAllGeoObjects()
    End Sub

End Class
