' Shows the polters of one IdHabKopf as markers on a GMap.NET map hosted in ucMap, lets the user
' place or drag the marker of the current item, and offers routing and image export through named
' actions. Init must run first: GMapRun creates MyOverlay, the routes and objects overlays and the
' provider, then RefreshData fills MyOverlay from DataSource plus an aggregated query, and the
' parent form's Shown event zooms to all markers. Each marker's Tag holds the polter ID as a
' string, and an unsaved position has an empty Tag. SelectGeoObject, AddPointToPosition, the mouse
' handlers and OnCustomAction all match on that Tag. Coordinates leave through
' OnCoordinatesChanged, always with SRID 4326.
Imports System.Linq
Imports DevExpress.XtraEditors.Controls
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo
Imports DorlaVex
Imports GalleZa
Imports LanreTo
Imports CalneRio
Public Class ucMapPolter
    Public Event OnCustomAction As DataAction
    ''' <summary>
    ''' Raised with 0, latitude, longitude and 4326 when a marker is placed by click, dragged, or
    ''' when the selected polter position is taken over.
    ''' </summary>
    Public Event OnCoordinatesChanged As DataCoordinates
    ''' <summary>
    ''' Concatenated after a literal 0 into the SQL of RefreshData and GetHabMapDefaultPosition, so
    ''' 42 becomes 042, which is still the number 42; it is also passed to GetPolterDatasource when
    ''' no table is assigned.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public IdHabKopf As Integer
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property IsReadOnly As Boolean
    ''' <summary>
    ''' Set only by EnableButtons, as the inverse of its argument; when true it allows placing
    ''' (IdItem 0) or dragging (saved item) the marker.
    ''' </summary>
    Private Property IsEditMode As Boolean
    ''' <summary>
    ''' ID of the polter being edited; 0 means a new polter whose marker carries an empty Tag.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property IdItem As Integer

    ''' <summary>
    ''' GMapRun must come before RefreshData, because it creates MyOverlay, which RefreshData clears
    ''' and fills.
    ''' </summary>
    Public Sub Init()
        GMapRun()
        EnableButtons(True)
        RefreshData()

        ' Without a parent form the initial zoom to all markers is not wired up.
        If ParentForm IsNot Nothing Then
            AddHandler ParentForm.Shown, Sub() OnAction_Map("ZOOM_ALL")
        End If
    End Sub

    Private ReadOnly Property MapControl As GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

    Dim MyOverlay As GMapOverlay
    ''' <summary>
    ''' Without an assigned table, every read calls c_hab.GetPolterDatasource again and nothing is
    ''' cached; RefreshData reads this property once per row.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property DataSource As DataTable
        Get
            If _dtSource Is Nothing Then
                Return c_hab.GetPolterDatasource(IdHabKopf)
            Else
                Return _dtSource
            End If
        End Get
        Set
            _dtSource = Value
        End Set
    End Property

    Private _dtSource As DataTable

    ''' <summary>
    ''' True leaves edit mode, and False enters it.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean)
        IsEditMode = Not pValue
    End Sub

    ''' <summary>
    ''' Rebuilds all polter markers; markers placed or dragged before the call are discarded by the
    ''' Clear.
    ''' </summary>
    Public Sub RefreshData()
        MyOverlay.Clear()

        ' Aggregates HAB rows per polter of this IdHabKopf: sums of STK, KUBATUR and MENGE, and
        ' the distinct LOSNR and T_ME.KURZ values joined by FOR XML PATH. STUFF(...,1,2,'') drops
        ' the leading ', ', so lots A and B give 'A, B'. Only polters with stored geometry are
        ' returned.
        Dim RsltHab As EnumerableRowCollection(Of DataRow) = C_Data.Table(" SELECT POLTER.ID, POLTER.NUMMER as POLTER_NR , GEO_POS_POLTER.GEO.STAsText() as GEO_TEXT, GEO_POS_POLTER.GEO.STSrid as  SRID, " &
 " POL_HAB.STK , POL_HAB.MENGE, POL_HAB.KUBATUR, POL_HAB.HAB_NAME, POL_HAB.LOSNR as LOS_NR , POL_HAB.T_ME_KURZ  " &
 " , dbo.cust_f_wfp_GetPolterToolTip( POLTER.ID,'HAB') CUST_TEXT1 " &
 " FROM POLTER LEFT JOIN GEO_POSITION GEO_POS_POLTER On GEO_POS_POLTER.ID = POLTER.ID_GEO_POSITION " &
 "   LEFT JOIN GEO_POSITION GEO_POS_POLTER_TT On GEO_POS_POLTER_TT.ID = POLTER.ID_GEO_POSITION_TOOLTIP " &
 "   INNER JOIN (  " &
 " SELECT POLTER.ID, SUM(HAB.STK) AS STK, SUM(HAB.KUBATUR) AS KUBATUR, SUM(HAB.MENGE) AS MENGE, MAX(HAB_KOPF.NAME) AS HAB_NAME, " &
 " STUFF((SELECT DISTINCT ', ' + HLK.LOSNR FROM HAB H2 LEFT JOIN HAB_LOS_KOPF HLK ON HLK.ID = H2.ID_LOS_KOPF " &
 "        WHERE H2.ID_POLTER = POLTER.ID AND HLK.LOSNR IS NOT NULL FOR XML PATH(''), TYPE).value('.', 'nvarchar(max)'), 1, 2, '') AS LOSNR, " &
 " STUFF((SELECT DISTINCT ', ' + TM.KURZ FROM HAB H3 LEFT JOIN T_ME TM ON TM.ID = H3.ID_T_ME " &
 "        WHERE H3.ID_POLTER = POLTER.ID AND TM.KURZ IS NOT NULL FOR XML PATH(''), TYPE).value('.', 'nvarchar(max)'), 1, 2, '') AS T_ME_KURZ " &
 " FROM POLTER LEFT JOIN HAB ON HAB.ID_POLTER = POLTER.ID LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = POLTER.ID_HAB_KOPF WHERE HAB_KOPF.ID = 0" & IdHabKopf &
 " GROUP BY POLTER.ID )" &
 " POL_HAB on POL_HAB.ID = POLTER.ID " &
 " WHERE GEO_POS_POLTER.GEO IS NOT NULL " &
 " ").AsEnumerable()

        ' Fetched once, outside the loop, and reused for every tooltip.
        Dim lstTooltipFields As List(Of CheckedListBoxItem) = c_hab.GetTooltipFields()
        For i As Integer = 0 To DataSource.Rows.Count - 1
            Dim Latit As Decimal = 0
            Dim Longit As Decimal = 0

            Dim DataRow As DataRow = DataSource.Rows(i)
            Dim hab_rowId As Integer
            Dim hol_pos_text As String
            Dim hab_text As DataRow

            ' The row SRID tells ConvertToWGS84 the source system; empty coordinates leave Latit
            ' and Longit at 0.
            If DataRow("LATITUDE").ToString <> "" And
               DataRow("LONGITUDE").ToString <> "" Then
                Dim GeoPoint As GeoPoint = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(DataRow("LATITUDE"), DataRow("LONGITUDE")), DataRow("SRID").ToString)
                If Not GeoPoint.IsEmpty Then
                    Latit = GeoPoint.Wgs84_Latit
                    Longit = GeoPoint.Wgs84_Longit
                End If
            End If

            ' Rows without coordinates, or whose conversion came back empty, stay at 0/0 and get
            ' no marker; a real point at exactly 0,0 is skipped as well.
            If Latit = 0 And Longit = 0 Then
                Continue For
            End If

            hab_rowId = DataRow("ID")
            hol_pos_text = ""
            ' Linear search of the aggregated rows by polter ID. With no match, for example a
            ' polter missing from that query, the tooltip is built from the DataSource columns
            ' instead.
            hab_text = RsltHab.Select(Function(r) r).Where(Function(r) r.Field(Of Integer)("ID") = hab_rowId).FirstOrDefault()
            If hab_text IsNot Nothing Then
                hol_pos_text = c_hab.GetPolterTooltip(hab_text, True, lstTooltipFields)
            Else
                hol_pos_text = $"PolterNr.: {DataRow("NUMMER")}{vbCrLf}Kubatur: {DataRow("SUM_HAB_KUBATUR")}{vbCrLf}STK: {DataRow("SUM_HAB_STK")}{vbCrLf}Latit: {Latit}{vbCrLf}Longtit: {Longit}{vbCrLf}Bemerkung: {DataRow("BEMERKUNG")}"
            End If

            ' Loaded markers start inactive, and their Tag is the polter ID.
            AddPolterMarker(New PointLatLng(Latit, Longit), hol_pos_text, DataRow("ID").ToString, False)
            DataRow = Nothing
        Next
    End Sub

    Dim CurrentMarker As GMap.NET.WindowsForms.GMapMarker
    Dim SelPolterMarker As GMap.NET.WindowsForms.GMapMarker

    ''' <summary>
    ''' The tooltip mode is fixed at creation from the current ucMap.IsTooltipVisible value.
    ''' </summary>
    Private Sub AddPolterMarker(ByVal Point As PointLatLng, ByVal Info As String, ByVal ID As String, ByVal IsActive As Boolean)
        Dim m As GMapMarker = C_Map.GetPoiMarker(Point, IsActive)
        m.Tag = ID
        m.ToolTipText = Info
        m.ToolTipMode = If(ucMap.IsTooltipVisible, MarkerTooltipMode.Always, MarkerTooltipMode.OnMouseOver)
        MyOverlay.Markers.Add(m)
    End Sub

    ''' <summary>
    ''' Dispatches action names to map operations; every path returns False, including a successful
    ''' route, so the result never signals success.
    ''' </summary>
    Public Function OnAction_Map(pActionName As String) As Boolean
        Select Case pActionName
            Case "bbiAllePolter", "ZOOM_ALL"
                MapControl.ZoomAndCenterMarkers(MyOverlay.Id)
            Case "bbiGmapRoute"

                ' The route form receives a new list holding the same marker objects, and it is
                ' disposed as soon as Run returns.
                Dim formRoute As F_GMap = New F_GMap()
                Dim markers As List(Of GMap.NET.WindowsForms.GMapMarker) = New List(Of GMap.NET.WindowsForms.GMapMarker)()

                For i As Integer = 0 To MyOverlay.Markers.Count - 1
                    markers.Add(MyOverlay.Markers(i))
                Next

                formRoute.Run(bbiBearbeitenEnabled(), markers)

                formRoute.Dispose()

            Case "bbiExportMap"
                Try
                    ' The image is taken before the dialog opens, so it shows the map as it was.
                    ' Nothing is saved when ToImage returns Nothing or the dialog is cancelled,
                    ' and any exception shows FE-GM-01 with its message.
                    Using sfd As SaveFileDialog = New SaveFileDialog()
                    sfd.Filter = "PNG (*.png)|*.png"
                    sfd.FileName = "Polter Karte "
                    With sfd
                        Using img As Image = MapControl.ToImage()
                        If img IsNot Nothing Then
                            If .ShowDialog() = DialogResult.OK Then
                                img.Save(.FileName)
                                C_MssgBox.Meldung("IN-GM-04{" & .FileName & "}", ucMssgBoxTyp.Information)
                            End If
                        End If
                        End Using
                    End With
                    End Using
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GM-01{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical)
                End Try

            Case "bbiPolterPosition"
                ' Reports the marker's position only when one is set, and clears the reference in
                ' either case.
                If SelPolterMarker IsNot Nothing Then
                    RaiseEvent OnCoordinatesChanged(0, SelPolterMarker.Position.Lat, SelPolterMarker.Position.Lng, 4326)
                End If
                SelPolterMarker = Nothing

            Case "bbiClerarRoute"
                ' Clears the route lines, every marker in objects and both stored endpoints, so
                ' the next route needs new pushpins.
                routes.Routes.Clear()
                RemoveMarkers(objects)
                startPoint = Nothing
                endPoint = Nothing

            Case "bbiStartPoint"
                ' Each call adds another pushpin at the map center; earlier ones stay.
                Dim pointer As GMarkerGoogle = New GMarkerGoogle(MapControl.Position, GMarkerGoogleType.green_pushpin)
                pointer.Tag = "start"
                pointer.ToolTipText = ("start point")
                Dim m As GMarkerGoogle = pointer
                objects.Markers.Add(m)
            Case "bbiEndPoint"
                Dim pointer As GMarkerGoogle = New GMarkerGoogle(MapControl.Position, GMarkerGoogleType.red_pushpin)
                pointer.Tag = "end"
                pointer.ToolTipText = ("end point")
                Dim m As GMarkerGoogle = pointer
                objects.Markers.Add(m)

            Case "bbiShowRoute"
                ' With several start or end pushpins the last one in the overlay wins; if none
                ' exists, the previous startPoint or endPoint is used, which is the default
                ' PointLatLng after a clear.
                For i As Integer = 0 To (objects.Markers.Count) - 1
                    If objects.Markers(i).Tag = "start" Then
                        startPoint = objects.Markers(i).Position
                    End If
                    If objects.Markers(i).Tag = "end" Then
                        endPoint = objects.Markers(i).Position
                    End If
                Next

                ' A map provider without routing support falls back to OpenStreetMap routing.
                Dim prov As RoutingProvider = TryCast(MapControl.MapProvider, RoutingProvider)
                If prov Is Nothing Then
                    prov = GMapProviders.OpenStreetMap
                End If

                ' Both False flags and the current zoom go to the provider as given.
                Dim route As MapRoute = prov.GetRoute(startPoint, endPoint, False, False, CInt(MapControl.Zoom))

                ' With no route, the pushpins and overlays stay as they were.
                If (route Is Nothing) Then
                    Return False
                End If

                Dim r As GMapRoute = New GMapRoute(route.Points, route.Name)
                r.IsHitTestVisible = True
                routes.Routes.Add(r)

                Dim pointerA As GMapMarker = New GMarkerGoogle(startPoint, GMarkerGoogleType.green_big_go)
                pointerA.ToolTipText = "Start: " & route.Name
                pointerA.ToolTipMode = MarkerTooltipMode.Always
                Dim mA As GMapMarker = (pointerA)

                Dim pointerE As GMapMarker = New GMarkerGoogle(endPoint, GMarkerGoogleType.red_big_stop)
                pointerE.ToolTipText = "End: " & endPoint.ToString()
                pointerE.ToolTipMode = MarkerTooltipMode.Always
                Dim [mE] As GMapMarker = (pointerE)

                ' zoom to route
                RemoveMarkers(objects)

                ' The pushpins removed above are replaced by go and stop markers whose tooltips
                ' are always shown.
                objects.Markers.Add(mA)
                objects.Markers.Add([mE])
                MapControl.ZoomAndCenterRoute(r)

            Case Else
                Return False
        End Select
        Return False
    End Function

    ''' <summary>
    ''' objects holds route pushpins and routes holds route lines; both exist from construction, but
    ''' they are on the map only after GMapRun.
    ''' </summary>
    Dim objects As GMapOverlay = New GMapOverlay("objects")
    Dim routes As GMapOverlay = New GMapOverlay("routes")
    Dim currentRoute As GMapRoute = Nothing
    ''' <summary>
    ''' Builds the overlays, restores the user's provider and tooltip setting, and positions the
    ''' map; it must run once, before RefreshData.
    ''' </summary>
    Private Sub GMapRun()

        MyOverlay = New GMapOverlay()
        MyOverlay.Id = "MyOverlay"
        MapControl.Overlays.Add(MyOverlay)

        ' The overlays are added in the order polters, routes, pushpins.
        MapControl.Overlays.Add(routes)
        MapControl.Overlays.Add(objects)

        AddHandler ucMap.Map_OnRouteEnter, AddressOf MainMap_OnRouteEnter
        AddHandler ucMap.Map_OnRouteLeave, AddressOf MainMap_OnRouteLeave

        Dim StartMapProvider As String = "OpenStreetMapProvider"

        ' Without a user row, the start provider stays OpenStreetMapProvider.
        Dim dtUser As DataTable = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
        If dtUser.Rows.Count <> 0 Then StartMapProvider = dtUser.Rows(0).Item("GMAP_PROVIDER").ToString
        dtUser = Nothing

        ' Provider lists are registered before SetMapProvider picks one by name.
        ucMap.InitMapProvider(C_Map.GetGmapProviders)
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(StartMapProvider)

        'start map
        MapControl.Position = C_Map.GetDefaultPosition()
        ' The default position set first is the fallback that GetHabMapDefaultPosition returns
        ' when no address geometry is found.
        MapControl.Position = GetHabMapDefaultPosition()


        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()
        ' Later changes to tooltip visibility and to the provider are saved through C_Map for the
        ' next start.
        AddHandler ucMap.Map_TooltipVisibilityChanged, Sub(t) C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)

        AddHandler ucMap.Map_ProviderChanged, Sub(map) C_Map.SetUserMapProvider(map)

    End Sub

    ''' <summary>
    ''' For a new item this highlights the unsaved marker. For a saved item without a marker, it
    ''' adds an active one at the map center so it can be dragged. It always returns True.
    ''' </summary>
    Public Function OnActionEdit() As Boolean
        If IdItem = 0 Then
            SelectGeoObject("")
        Else
            If Not SelectGeoObject(IdItem) Then
                AddPolterMarker(MapControl.Position, ("Latit: " + MapControl.Position.Lat.ToString() + vbNewLine + "Longtit: " + MapControl.Position.Lng.ToString()), IdItem, True)
            End If
        End If
        Return True
    End Function

    Public Function AddPointToPosition(pID As Integer, pLatitude As Decimal, pLongitude As Decimal, pSRID As Integer) As Boolean
        ' Only the last marker with this ID is replaced. The new marker gets an empty tooltip.
        ' A new pile (ID 0) has the empty Tag of an unsaved marker.
        Dim strID As String = If(pID = 0, "", pID.ToString)
        ' Walks backwards and exits after one removal, so only the last marker with the matching
        ' Tag is removed, and the index stays valid.
        For i As Integer = MyOverlay.Markers.Count - 1 To 0 Step -1
            Dim item = MyOverlay.Markers(i)
            If CStr(item.Tag) = strID Then
                MyOverlay.Markers.Remove(item)
                Exit For
            End If
        Next
        AddPolterMarker(New PointLatLng(pLatitude, pLongitude), "", strID, True)
        MapControl.Position = New PointLatLng(pLatitude, pLongitude)

        Return True
    End Function
    ''' <summary>
    ''' Returns the first DataSource row whose ID equals IdItem, or Nothing.
    ''' </summary>
    Private Function getRowData() As DataRow
        Return DataSource.AsEnumerable().Where(Function(w) w.Field(Of Integer)("ID") = IdItem).FirstOrDefault()
    End Function

    ''' <summary>
    ''' Each marker is cast to GMarkerGoogle and gets the active or inactive look by comparing its
    ''' Tag with strID, and the map centers on the last match. An empty strID selects the unsaved
    ''' marker. Returns whether any marker matched, and the refresh repaints the changed looks.
    ''' </summary>
    Public Function SelectGeoObject(strID As String) As Boolean
        Dim isRet As Boolean = False
        With MyOverlay
            For i As Integer = 0 To (.Markers.Count) - 1
                Dim im As GMarkerGoogle = .Markers(i)
                C_Map.SetPoiAppearance(im, (im.Tag = strID))
                If (im.Tag = strID) Then
                    MapControl.Position = im.Position
                    isRet = True
                End If
            Next
            If (.Markers.Count > 0) Then MapControl.Refresh()
        End With

        Return isRet
    End Function
    ''' <summary>
    ''' Copies the markers first, because removing them while enumerating the same collection would
    ''' invalidate the enumerator.
    ''' </summary>
    Private Sub RemoveMarkers(OL As GMapOverlay)
        Dim lstMarkers As New List(Of GMapMarker)

        For Each item As GMapMarker In OL.Markers
            lstMarkers.Add(item)
        Next
        For Each item As GMapMarker In lstMarkers
            OL.Markers.Remove(item)
        Next
    End Sub

    Dim startPoint As PointLatLng, endPoint As PointLatLng

    ''' <summary>
    ''' Starts from the current position and replaces it only when the address query yields
    ''' convertible coordinates.
    ''' </summary>
    Private Function GetHabMapDefaultPosition() As PointLatLng
        Dim PointMap As PointLatLng = MapControl.Position
        ' The inner TOP 1 picks one address: the ACL address, else the first lot's ID_ADR_WB by
        ' HAB_LOS_KOPF.ID, else the HAB_KOPF_DEF one. If that address has no geometry, the result
        ' is empty and no other address is tried. STY is read as latitude and STX as longitude.
        Dim dt As DataTable = C_Data.Table("SELECT TOP 1 GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE , GP.GEO.STSrid  AS SRID " &
                                           " FROM " &
                                           " (" &
                                           " SELECT TOP 1   ISNULL( ACL.ID_ADR, ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB)) AS ID_ADR  " &
                                           " FROM HAB_KOPF " &
                                           " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                                           " LEFT JOIN HAB_LOS_KOPF on HAB_LOS_KOPF.ID_HAB_KOPF = HAB_KOPF.ID  " &
                                           " LEFT JOIN ACL ON ACL.ID_ADR = HAB_KOPF.ID_ACL " &
                                           " WHERE HAB_KOPF.ID =0" & IdHabKopf & " ORDER BY HAB_LOS_KOPF.ID" &
                                           " ) MAIN " &
                                           " INNER JOIN ADR ON ADR.ID = MAIN.ID_ADR " &
                                           " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION " &
                                           " WHERE GP.GEO IS NOT NULL ")

        If dt.Rows.Count > 0 AndAlso
           dt.Rows(0).Item("LATITUDE").ToString <> "" AndAlso
           dt.Rows(0).Item("LONGITUDE").ToString <> "" Then

            Dim GeoPoint As GeoPoint = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(dt.Rows(0).Item("LATITUDE"), dt.Rows(0).Item("LONGITUDE")), dt.Rows(0).Item("SRID").ToString)
            If Not GeoPoint.IsEmpty Then
                PointMap = New PointLatLng(GeoPoint.Wgs84_Latit, GeoPoint.Wgs84_Longit)
            End If

        End If

        dt = Nothing

        Return PointMap
    End Function

#Region "Mouse Events"
    ''' <summary>
    ''' Markers with an empty Tag are ignored; otherwise the ID goes out with a leading 0, so Tag
    ''' "17" sends "017".
    ''' </summary>
    Private Sub gmcGMap_OnMarkerClick(ByVal item As GMap.NET.WindowsForms.GMapMarker, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        Dim strID As String
        strID = item.Tag
        If strID <> "" Then
            RaiseEvent OnCustomAction("0" & strID, "FOCUS_GRID_ROW")
        End If
    End Sub

    Private Sub gmcGMap_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseClick
        ' Only a new item in edit mode accepts a left click. All unsaved markers are removed
        ' first, so at most one marker with an empty Tag remains.
        If (IdItem = 0 And IsEditMode) AndAlso (e.Button = MouseButtons.Left) Then
            For i As Integer = MyOverlay.Markers.Count - 1 To 0 Step -1
                Dim item = MyOverlay.Markers(i)
                If item.Tag.ToString = "" Then
                    MyOverlay.Markers.Remove(item)
                End If
            Next

            Dim ltln As PointLatLng = MapControl.FromLocalToLatLng(e.X, e.Y)

            AddPolterMarker(ltln, ("Latit: " & ltln.Lat & vbNewLine & "Longtit: " & ltln.Lng), "", True)
            ' The clicked screen point is converted to WGS84 and reported with SRID 4326.
            RaiseEvent OnCoordinatesChanged(0, ltln.Lat, ltln.Lng, 4326)
        End If
    End Sub


    Private Sub gmcGMap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseDown
        ' CurrentMarker is set only by OnMarkerEnter, so dragging starts only when the pointer is
        ' over the current item's marker.
        If bbiBearbeitenEnabled() = False AndAlso e.Button = MouseButtons.Left AndAlso CurrentMarker IsNot Nothing Then
            IsDraggingMarker = True
        End If
    End Sub

    Private Sub gmcGMap_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseMove
        ' Reports the coordinates on every mouse move during a drag, not only when the mouse is
        ' released.
        If bbiBearbeitenEnabled() = False AndAlso (e.Button = MouseButtons.Left And CurrentMarker IsNot Nothing And IsDraggingMarker) Then
            CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
            CurrentMarker.ToolTipText = ("Latit: " + CurrentMarker.Position.Lat.ToString() + vbNewLine + "Longtit: " + CurrentMarker.Position.Lng.ToString())
            RaiseEvent OnCoordinatesChanged(0, CurrentMarker.Position.Lat, CurrentMarker.Position.Lng, 4326)
        End If
    End Sub

    Private IsDraggingMarker As Boolean
    ''' <summary>
    ''' Ends any drag and forgets the hovered marker; the next drag needs a new marker-enter event.
    ''' </summary>
    Private Sub GMapControl1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseUp
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

    Private Sub GMapControl1_OnMarkerEnter(ByVal item As GMap.NET.WindowsForms.GMapMarker) Handles ucMap.Map_OnMarkerEnter
        ' Only the marker whose Tag equals IdItem, on a saved item with editing active and the
        ' control not read-only, can become draggable; other polters cannot be moved.
        If IsReadOnly = False AndAlso bbiBearbeitenEnabled() = False AndAlso IdItem <> 0 Then
            If CStr(item.Tag) = IdItem.ToString Then
                CurrentMarker = item
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The route is reset to MidnightBlue whatever its color was before the hover.
    ''' </summary>
    Private Sub MainMap_OnRouteLeave(ByVal pItem As GMapRoute)
        currentRoute = Nothing
        pItem.Stroke.Color = Color.MidnightBlue
    End Sub

    Private Sub MainMap_OnRouteEnter(ByVal item As GMapRoute)
        currentRoute = item
        item.Stroke.Color = Color.Red
    End Sub

    ''' <summary>
    ''' True only for a saved item (IdItem &gt; 0) that may be edited and is not currently in edit
    ''' mode; it is also the flag passed to the route form.
    ''' </summary>
    Private Function bbiBearbeitenEnabled() As Boolean

        Return IsReadOnly = False AndAlso
                IsEditMode = False AndAlso
                IdItem > 0
    End Function
End Class
