' Wraps a GMap.NET map control in a DevExpress user control that adds a zoom track bar, drop-down
' menus for map provider and access mode, a checkable combo of overlay layers, a tooltip switch,
' address search, GPS positioning and image export. The constructor sets up the track bar first,
' then the map. Outside design mode it then builds the mode menu and the default provider menu,
' and each menu applies its first entry at once. Zoom stays in step through two handlers, each
' guarded by an equality check so the round trip ends. Overlay layers sit on the current provider
' object and are rebuilt from the checked combo items. Events of the inner map are re-raised as
' this control's own events.
Imports System.IO
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Public Class ucGMap
    Private Const minZoomLevel As Integer = 1
    Private Const maxZoomLevel As Integer = 20
    ''' <summary>
    ''' Provider list behind the provider menu; InitMapProvider replaces it, and
    ''' SetMapProvider(String) looks up tags in it, so it must be filled before any provider is
    ''' chosen by tag.
    ''' </summary>
    Private _mapList As New List(Of MapType)
    ''' <summary>
    ''' Data source of the layer combo; item positions in the combo are used as indexes into this
    ''' list.
    ''' </summary>
    Private _mapLayerList As New List(Of MapType)
    ''' <summary>
    ''' Guards gmcGMap_Paint so the track bar zoom is pushed to the map only on the first paint.
    ''' </summary>
    Private _mapLoaded As Boolean
    Public Event Map_OnMarkerClick As MarkerClick
    Public Event Map_OnPolygonBorderClick As PolygonBorderClick
    Public Event Map_OnPolygonClick As PolygonClick
    Public Event Map_OnRouteClick As RouteClick
    Public Event Map_OnRouteEnter As RouteEnter
    Public Event Map_OnRouteLeave As RouteLeave
    Public Event Map_OnSelectionChange As SelectionChange
    Public Event Map_OnMarkerEnter As MarkerEnter
    Public Event Map_OnMarkerLeave As MarkerLeave
    Public Event Map_OnPolygonEnter As PolygonEnter
    Public Event Map_OnPolygonLeave As PolygonLeave
    Public Event Map_MouseUp As System.Windows.Forms.MouseEventHandler
    Public Event Map_MouseMove As System.Windows.Forms.MouseEventHandler
    Public Event Map_MouseDown As System.Windows.Forms.MouseEventHandler
    Public Event Map_MouseClick As System.Windows.Forms.MouseEventHandler
    Public Event Map_TooltipVisibilityChanged As TooltipVisibilityChanged
    Public Event Map_ProviderChanged As MapTypeChanged
    Public Event Map_ViewAreaChanged As MapViewAreaChanged

    Dim _allowChangeTooltipVisibility As Boolean = True
    ''' <summary>
    ''' Shows or hides both the tooltip switch and its label; the switch state, and so the marker
    ''' tooltip mode, is left unchanged.
    ''' </summary>
    Public WriteOnly Property SettingsTooltipVisibility() As Boolean
        Set
            _allowChangeTooltipVisibility = Value
            tsTooltip.Visible = _allowChangeTooltipVisibility
            lbGMapShowTooltip.Visible = _allowChangeTooltipVisibility
        End Set
    End Property
    <ComponentModel.DefaultValue(False)>
    Public Property IsTooltipVisible() As Boolean
        Get
            Return tsTooltip.IsOn
        End Get
        Set
            ' The setter applies the marker tooltip mode directly; Map_TooltipVisibilityChanged is
            ' raised only from the Toggled handler.
            tsTooltip.IsOn = Value
            OnTooltipVisibilityChanged(Value)
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public WriteOnly Property SetZoom() As Integer
        Set
            ' The track bar is written first; the map is set only when the value differs, e.g.
            ' SetZoom = 12 while the map is at 12 leaves the map untouched.
            tbcGMapZoom.EditValue = Value
            If tbcGMapZoom.EditValue <> gmcGMap.Zoom Then
                gmcGMap.Zoom = Value
            End If
        End Set
    End Property


    Public ReadOnly Property Map() As GMapControl
        Get
            Return gmcGMap
        End Get
    End Property

    Public ReadOnly Property CurrentMap() As GMapProvider
        Get
            Return gmcGMap.MapProvider
        End Get
    End Property

    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        tbcGMapZoom.Properties.Maximum = maxZoomLevel
        tbcGMapZoom.Properties.Minimum = minZoomLevel
        tbcGMapZoom.Properties.Labels.Clear()
        ' True when the maximum zoom is even; with 20 this is True, so the loop labels only even
        ' steps 2, 4, …, 20 (ten labels), and an odd maximum would label the odd steps from 1
        ' instead.
        Dim zoomIncrement = Int(maxZoomLevel) Mod 2 = 0
        For i = tbcGMapZoom.Properties.Minimum To tbcGMapZoom.Properties.Maximum
            ' AndAlso binds tighter than Or, so this reads as (even step and even maximum) or (odd
            ' step and odd maximum).
            If i Mod 2 = 0 AndAlso zoomIncrement Or i Mod 2 = 1 AndAlso Not zoomIncrement Then
                Dim trbl As New DevExpress.XtraEditors.Repository.TrackBarLabel With {.Value = i, .Label = i.ToString()}
                tbcGMapZoom.Properties.Labels.Add(trbl)
            End If
        Next

        ' Map setup must follow the track bar setup because InitGmap reads the track bar's
        ' EditValue for the starting zoom.
        InitGmap()
        If Not DesignMode Then
            InitMapMode()
            InitMapProvider()
        End If
    End Sub
    Private Sub InitGmap()
        gmcGMap.MinZoom = minZoomLevel
        gmcGMap.MaxZoom = maxZoomLevel
        ' Falls back to zoom 14 when the track bar has no value yet.
        gmcGMap.Zoom = CDbl(If(tbcGMapZoom.EditValue, 14))
        gmcGMap.MouseWheelZoomType = GMap.NET.MouseWheelZoomType.MousePositionWithoutCenter
        If Not DesignMode Then
            gmcGMap.MapProvider = OpenStreetMapProvider.Instance
            gmcGMap.Manager.Mode = AccessMode.ServerAndCache
            ' UserAgent is a shared property of GMapProvider, so the string applies to tile
            ' requests of every provider in the process.
            GMapProvider.UserAgent = GenerateUserAgent()
            gmcGMap.CanDragMap = True
            Dim x = 48.1420595
            Dim y = 14.4554758
            gmcGMap.Position = New PointLatLng(x, y)
        End If
    End Sub
    Private Function GenerateUserAgent() As String
        Dim assembly = System.Reflection.Assembly.GetEntryAssembly()
        Dim productName = assembly.GetName().Name
        Dim version = assembly.GetName().Version.ToString
        Dim osVersion = System.Environment.OSVersion.Version.ToString
        Dim dotNetVersion = $"{Environment.Version.Major}.{Environment.Version.Minor}"
        Dim companyName = Application.CompanyName
        Dim productShortName = Application.ProductName

        ' Result has the form "EntryName/AssemblyVersion (Windows NT OsVersion; .NET Major.Minor)
        ' CompanyName/MachineName", built from the entry assembly, the OS, the runtime and the
        ' application settings.
        Return $"{productName}/{version} (Windows NT {osVersion}; .NET {dotNetVersion}) {companyName}/{Environment.MachineName}"

    End Function
    Private Sub InitMapMode()
        Dim menu = New DXPopupMenu()
        ' Each item's Tag holds the mode key that SetMapAccessMode maps to an AccessMode and
        ' matches against to show the caption.
        menu.Items.Add(New DXMenuItem("Online && Offline", AddressOf OnMapModeClick) With {.Tag = "SERVERCACHE"})
        menu.Items.Add(New DXMenuItem("Online", AddressOf OnMapModeClick) With {.Tag = "SERVER"})
        menu.Items.Add(New DXMenuItem("Offline", AddressOf OnMapModeClick) With {.Tag = "CACHE"})
        ' Must be assigned before the call below, because SetMapAccessMode reads the captions from
        ' this drop-down menu.
        ddbMapMode.DropDownControl = menu
        ' Applies the first entry ("Online && Offline") as the starting mode by calling the click
        ' handler directly.
        OnMapModeClick(menu.Items(0), Nothing)
    End Sub
    Private Sub OnMapModeClick(sender As Object, e As EventArgs)
        Dim item = TryCast(sender, DXMenuItem)
        SetMapAccessMode(CStr(item.Tag))
    End Sub
    Private Sub OnMapProviderClick(sender As Object, e As EventArgs)
        Dim item = TryCast(sender, DXMenuItem)
        ' The Tag holds the GMapProvider object itself; it is switched first, and only then is
        ' Map_ProviderChanged raised with the same provider.
        SetMapProvider(CType(item.Tag, GMapProvider))
        RaiseEvent Map_ProviderChanged(CType(item.Tag, GMapProvider))
    End Sub

    Private Sub gmcGMap_OnMapTypeChanged(type As GMapProvider) Handles gmcGMap.OnMapTypeChanged
        gmcGMap.Refresh()
        ' Keeps the menu text and the layers in step when the provider is changed from outside,
        ' e.g. through the Map property; when SetMapProvider made the change, the providers
        ' already match and it is not called again.
        If gmcGMap.MapProvider.Equals(type) = False Then SetMapProvider(type)
        ' Layers belong to the provider object, so the checked layers are attached again to the
        ' new provider and the map is reloaded.
        AppendMapLayers(True)
    End Sub

    Private Sub sbPopupAction_Click(sender As Object, e As EventArgs) Handles sbGMapPopupShow.Click
        fpControls.ShowPopup()
    End Sub
    Private Sub sbPopupHide_Click(sender As Object, e As EventArgs) Handles sbGMapPopupHide.Click
        fpControls.HidePopup()
    End Sub

    Private Sub sbZommIn_Click(sender As Object, e As EventArgs) Handles sbGMapZoomIn.Click
        gmcGMap.Zoom += 1
    End Sub

    Private Sub sbZoomOut_Click(sender As Object, e As EventArgs) Handles sbGMapZoomOut.Click
        gmcGMap.Zoom -= 1
    End Sub

    Private Sub tbcZoom_EditValueChanged(sender As Object, e As EventArgs) Handles tbcGMapZoom.EditValueChanged
        ' Equality guard ends the round trip: the map's OnMapZoomChanged writes the zoom back
        ' here, and the second call finds the values equal.
        If tbcGMapZoom.EditValue <> gmcGMap.Zoom Then
            gmcGMap.Zoom = CDbl(tbcGMapZoom.EditValue)
        End If
    End Sub

    Private Sub gmcGMap_OnMapZoomChanged() Handles gmcGMap.OnMapZoomChanged
        ' Keeps the track bar in step with zoom changes from the mouse wheel, the zoom buttons or
        ' code.
        tbcGMapZoom.EditValue = gmcGMap.Zoom
    End Sub

    Private Sub BiGMapSearchPanel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles biGMapSearchPanel.ItemClick
        If fpFind.FlyoutPanelState.IsActive = False Then
            ' Focus is set both before and after the flyout opens, so the search box has input
            ' focus once the panel is shown.
            teGMapSearch.Focus()
            fpFind.ShowPopup()
            teGMapSearch.Focus()
        End If
    End Sub

    Private Sub biGMapClipboard_ItemClick(sender As Object, e As ItemClickEventArgs) Handles biGMapClipboard.ItemClick
        ' Benutzen Sie eine Logikprüfung, um zu überprüfen, ob die Karte gut dargestellt wird.
        Dim bildPfad = Path.Combine(Path.GetTempPath(), ("Karte_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".png"))
        ' GetMapImage returns Nothing when rendering fails, and then nothing is copied; clipboard
        ' errors are swallowed.
        Dim bildMap As Image = GetMapImage()
        If bildMap IsNot Nothing Then
            Try
                Clipboard.SetImage(bildMap)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub biGMapPrintMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles biGMapPrintMap.ItemClick
        ' Benutzen Sie eine Logikprüfung, um zu überprüfen, ob die Karte gut dargestellt wird.
        Dim bildMap As Image = GetMapImage()
        If bildMap IsNot Nothing Then
            Try
                ' Wenn die Karte gut dargestellt wird, hier Ihre Speicherung des Bildes innerhalb eines Dateidialogfenster
                Dim speicherDialog As New SaveFileDialog()
                speicherDialog.Filter = "Bitmap|*.bmp|Jpeg|*.jpg|PNG|*.png"
                speicherDialog.FileName = "Kartenbild_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".png"
                ' The image is written to the chosen file and then opened through the shell with
                ' the "Open" verb, i.e. in the application registered for that file type; any
                ' error in saving or opening is swallowed.
                If speicherDialog.ShowDialog() = DialogResult.OK Then
                    bildMap.Save(speicherDialog.FileName)
                    Using process = New Process
                        process.StartInfo.FileName = speicherDialog.FileName
                        process.StartInfo.UseShellExecute = True
                        process.StartInfo.Verb = "Open" ' Anzeigen mit Standard-Anwendung oder durch Auswahl
                        process.StartInfo.WindowStyle = ProcessWindowStyle.Normal ' Normal anzeigen mit Standard-Anwendung
                        process.Start()
                    End Using
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub biGMapZoomAll_ItemClick(sender As Object, e As ItemClickEventArgs) Handles biGMapZoomAll.ItemClick
        ' Fits the view so that all objects in the map's overlays are visible.
        gmcGMap.ZoomAllGeoObjects()
    End Sub
    Private Sub biGMapActPosition_ItemClick(sender As Object, e As ItemClickEventArgs) Handles biGMapActPosition.ItemClick
        Dim errMessage As String = ""
        Dim actGpsPos = C_GMapComm.ReadGPS_Sensor(errMessage)
        ' Only a non-empty position moves the map; it is then centred there at zoom 14, otherwise
        ' the view stays as it is.
        If actGpsPos.IsEmpty = False Then
            gmcGMap.Position = actGpsPos
            gmcGMap.Zoom = 14
        End If
    End Sub

    Private Sub sbSerach_Click(sender As Object, e As EventArgs) Handles sbGMapSerach.Click
        ' An empty search box just closes the search panel, so the search button also serves as a
        ' close button.
        If teGMapSearch.Text = "" Then
            ' FlyoutPanel schließen
            fpFind.HidePopup()
            Exit Sub
        End If
        Dim adressPoint As Nullable(Of PointLatLng) = Nothing
        Dim GeoCoderStatusCode As GeoCoderStatusCode = GeoCoderStatusCode.Unknow
        Dim prov = GMapProviders.OpenStreetMap
        If prov IsNot Nothing Then
            ' Geocodes the text through OpenStreetMap; the status comes back through the ByRef
            ' argument.
            adressPoint = prov.GetPoint(teGMapSearch.Text, GeoCoderStatusCode)
            ' On success with a point, the map is centred at zoom 13 and the panel is cleared and
            ' closed; on any other outcome the text and the panel stay open so the query can be
            ' edited.
            If GeoCoderStatusCode = GeoCoderStatusCode.Success Then
                If adressPoint.HasValue Then
                    gmcGMap.Position = adressPoint.Value
                    gmcGMap.Zoom = 13
                    teGMapSearch.Text = ""
                    fpFind.HidePopup()
                End If
            End If
        End If
    End Sub

    Public Function GetMapImage() As Image
        Dim bildMap As Image = Nothing
        Try
            ' Any rendering exception is swallowed, so callers must handle a Nothing result.
            bildMap = gmcGMap.ToImage
        Catch ex As Exception
        End Try
        Return bildMap
    End Function
    Public Sub SetMapAccessMode(strMode As String)
        ' Clears the in-memory tile cache so tiles loaded under the previous mode are not reused
        ' from memory.
        GMaps.Instance.MemoryCache.Clear()
        gmcGMap.Manager.Mode = C_GMapComm.GetAccessMode(strMode)
        Dim menu = TryCast(ddbMapMode.DropDownControl, DXPopupMenu)
        ' Finds the menu item whose Tag equals the mode key; for an unknown key none is found and
        ' the caption stays as before.
        Dim mnuItem = menu.Items.Select(Function(i) i).Where(
            Function(m) m.Tag = strMode).FirstOrDefault
        If mnuItem IsNot Nothing Then
            ddbMapMode.Text = mnuItem.Caption
        End If
        ' Before the control has a handle, e.g. during construction, the reload is skipped and the
        ' mode takes effect when the map first loads.
        If gmcGMap.IsHandleCreated Then gmcGMap.ReloadMap()
    End Sub

    Public Sub SetMapProvider(map As GMapProvider)
        ' Goes through the tag lookup so the provider object used is the one stored in _mapList.
        SetMapProvider(map.MapTag)
    End Sub

    Public Sub SetMapProvider(strMapTag As String)
        GMaps.Instance.MemoryCache.Clear()
        Dim map = C_GMapComm.GetMapProviderByName(strMapTag, _mapList)
        ' Assigns only when different, since assigning raises OnMapTypeChanged, whose handler then
        ' re-attaches the layers and reloads.
        If Not gmcGMap.MapProvider.Equals(map.Map) Then
            gmcGMap.MapProvider = map.Map
        End If
        ' Re-attaches the checked layers without reloading; the reload comes from the
        ' OnMapTypeChanged handler when the provider changed, or from callers such as the layer
        ' combo.
        AppendMapLayers(False)
        ddbMapProvider.Text = map.MapName
    End Sub
    Public Sub SetMapLayers(listLayer As List(Of GMapProvider))
        GMaps.Instance.MemoryCache.Clear()
        Dim checkedItemList As New List(Of GMapProvider)

        ' Durch jedes Element gehen.
        For i As Integer = 0 To listLayer.Count - 1
            For Each item As CheckedListBoxItem In ccmbLayers.Properties.Items
                ' Relies on the combo items being in the same order as the bound List(Of MapType),
                ' so an item's index selects its MapType.
                Dim kartLayer = TryCast(ccmbLayers.Properties.DataSource, List(Of MapType))(ccmbLayers.Properties.Items.IndexOf(item))
                If kartLayer.Map.MapTag = listLayer(i).MapTag Then
                    ' Existing layers on the provider are not cleared here; AppendMapLayers
                    ' rebuilds them from the checked items on the next layer close-up or provider
                    ' change.
                    gmcGMap.MapProvider.AddLayer(kartLayer.Map)
                    checkedItemList.Add(listLayer(i))
                    Exit For
                End If
            Next
        Next
        ' Wenn die Liste mindesten ein Element enthält, soll es sie am checkedListBox anzeigen.
        If checkedItemList.Count > 0 Then
            ' The edit value is a list of GMapProvider objects, matching the ValueMember "Map" set
            ' in InitMapLayerProvider.
            ccmbLayers.SetEditValue(checkedItemList)
            ccmbLayers.RefreshEditValue()
        End If
        ' Karte neu Laden
        If gmcGMap.IsHandleCreated Then gmcGMap.ReloadMap()
    End Sub
    Public Sub InitMapProvider()
        Dim mapList = C_GMapComm.GetDefMapProviderList
        InitMapProvider(mapList)
    End Sub

    ''' <summary>
    ''' The list must hold at least one entry, because the first menu item is applied at once; that
    ''' first click also raises Map_ProviderChanged, which reaches nobody when called from the
    ''' constructor.
    ''' </summary>
    Public Sub InitMapProvider(mapList As List(Of MapType))
        _mapList = mapList
        Dim menu = New DXPopupMenu()

        For i = 0 To _mapList.Count - 1
            menu.Items.Add(New DXMenuItem(_mapList(i).MapName, AddressOf OnMapProviderClick) With {.Tag = _mapList(i).Map})
        Next
        ddbMapProvider.DropDownControl = menu
        OnMapProviderClick(menu.Items(0), Nothing)
    End Sub
    Public Sub InitMapLayerProvider(mapList As List(Of MapType))
        _mapLayerList = mapList
        ccmbLayers.Properties.DataSource = _mapLayerList
        ' An empty layer list hides the combo and its label; with layers present, entries flagged
        ' IsStandart start checked.
        ccmbLayers.Visible = (_mapLayerList.Count > 0)
        lcMapLayers.Visible = (_mapLayerList.Count > 0)
        ' Checked values are therefore the MapType.Map provider objects, and captions come from
        ' MapName.
        ccmbLayers.Properties.ValueMember = "Map"
        ccmbLayers.Properties.DisplayMember = "MapName"
        ccmbLayers.Properties.RefreshDataSource()
        ' Liste vorprüfen. 
        If _mapLayerList.Count > 0 Then
            Dim listAllLayerMapType = (From ml In _mapLayerList Where ml.IsStandart)
            Dim listLayerMapType = listAllLayerMapType.ToList
            ' One slot per pre-checked layer; a slot stays Nothing when no combo item has a
            ' matching MapTag, and with no flagged layers the array is empty.
            Dim checkedItemArray(listLayerMapType.Count - 1) As Object
            ' Durch jedes Element gehen.
            For i As Integer = 0 To listLayerMapType.Count - 1
                If listLayerMapType(i) IsNot Nothing Then
                    For Each item As CheckedListBoxItem In ccmbLayers.Properties.Items
                        Dim kartLayer = TryCast(ccmbLayers.Properties.DataSource, List(Of MapType))(ccmbLayers.Properties.Items.IndexOf(item))
                        If kartLayer.Map.MapTag = listLayerMapType(i).Map.MapTag Then
                            gmcGMap.MapProvider.AddLayer(kartLayer.Map)
                            checkedItemArray(i) = listLayerMapType(i).Map
                            Exit For
                        End If
                    Next
                End If
            Next
            ' Wenn die Liste mindesten ein Element enthält, soll es sie am checkedListBox anzeigen.
            If listLayerMapType.Count > 0 Then
                ' Checks the pre-selected items in the combo so that later rebuilds in
                ' AppendMapLayers keep these layers.
                ccmbLayers.SetEditValue(checkedItemArray)
                ccmbLayers.RefreshEditValue()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each inner map event is passed on with the same arguments under a Map_ prefix, so host forms
    ''' handle them without attaching to the GMapControl itself.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles gmcGMap.OnMarkerClick
        RaiseEvent Map_OnMarkerClick(item, e)
    End Sub
    Private Sub gmcGMap_OnMarkerEnter(item As GMapMarker) Handles gmcGMap.OnMarkerEnter
        RaiseEvent Map_OnMarkerEnter(item)
    End Sub
    Private Sub gmcGMap_OnMarkerLeave(item As GMapMarker) Handles gmcGMap.OnMarkerLeave
        RaiseEvent Map_OnMarkerLeave(item)
    End Sub

    Private Sub gmcGMap_OnPolygonClick(item As GMapPolygon, e As MouseEventArgs) Handles gmcGMap.OnPolygonClick
        RaiseEvent Map_OnPolygonClick(item, e)
    End Sub
    Private Sub gmcGMap_OnPolygonBorderClick(item As GMapPolygon, pointPrevious As PointLatLng, e As MouseEventArgs) Handles gmcGMap.OnPolygonBorderClick
        RaiseEvent Map_OnPolygonBorderClick(item, pointPrevious, e)
    End Sub
    Private Sub gmcGMap_OnPolygonEnter(item As GMapPolygon) Handles gmcGMap.OnPolygonEnter
        RaiseEvent Map_OnPolygonEnter(item)
    End Sub
    Private Sub gmcGMap_OnPolygonLeave(item As GMapPolygon) Handles gmcGMap.OnPolygonLeave
        RaiseEvent Map_OnPolygonLeave(item)
    End Sub

    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As MouseEventArgs) Handles gmcGMap.OnRouteClick
        RaiseEvent Map_OnRouteClick(item, e)
    End Sub
    Private Sub gmcGMap_OnRouteEnter(item As GMapRoute) Handles gmcGMap.OnRouteEnter
        RaiseEvent Map_OnRouteEnter(item)
    End Sub
    Private Sub gmcGMap_OnRouteLeave(item As GMapRoute) Handles gmcGMap.OnRouteLeave
        RaiseEvent Map_OnRouteLeave(item)
    End Sub

    Private Sub gmcGMap_OnSelectionChange(Selection As RectLatLng, ZoomToFit As Boolean) Handles gmcGMap.OnSelectionChange
        RaiseEvent Map_OnSelectionChange(Selection, ZoomToFit)
    End Sub
    Private Sub gmcGMap_MouseClick(sender As Object, e As MouseEventArgs) Handles gmcGMap.MouseClick
        RaiseEvent Map_MouseClick(sender, e)
    End Sub
    Private Sub gmcGMap_MouseDown(sender As Object, e As MouseEventArgs) Handles gmcGMap.MouseDown
        RaiseEvent Map_MouseDown(sender, e)
    End Sub
    Private Sub gmcGMap_MouseMove(sender As Object, e As MouseEventArgs) Handles gmcGMap.MouseMove
        RaiseEvent Map_MouseMove(sender, e)
    End Sub
    Private Sub GMapControl1_MouseUp(sender As Object, e As MouseEventArgs) Handles gmcGMap.MouseUp
        RaiseEvent Map_MouseUp(sender, e)
    End Sub
    ''' <summary>
    ''' Shows the tooltips of all markers on the map always, or only on mouse over. Markers whose
    ''' tooltip is never shown (text fields) stay as they are.
    ''' </summary>
    Private Sub OnTooltipVisibilityChanged(isAlwaysVisible As Boolean)
        For Each overlay As GMapOverlay In gmcGMap.Overlays
            For Each marker As GMapMarker In overlay.Markers
                If marker.ToolTipMode <> MarkerTooltipMode.Never Then
                    marker.ToolTipMode = If(isAlwaysVisible, MarkerTooltipMode.Always, MarkerTooltipMode.OnMouseOver)
                End If
            Next
        Next
        ' Repaints at once so the new tooltip mode is visible without waiting for the next map
        ' redraw.
        gmcGMap.Refresh()
    End Sub
    Private Sub tsTooltip_Toggled(sender As Object, e As EventArgs) Handles tsTooltip.Toggled
        OnTooltipVisibilityChanged(tsTooltip.IsOn)
        ' Marker modes are updated before the event is raised, so handlers already see the new
        ' tooltip state.
        RaiseEvent Map_TooltipVisibilityChanged(tsTooltip.IsOn)
    End Sub

    Private Sub AppendMapLayers(bolRefresh As Boolean)
        ' Clears every layer on the current provider, then attaches each checked combo item's
        ' provider, using the item's index into the bound MapType list.
        gmcGMap.MapProvider.ClearLayers()
        For Each item As CheckedListBoxItem In ccmbLayers.Properties.Items
            If item.CheckState = CheckState.Checked Then
                Dim kartLayer = TryCast(ccmbLayers.Properties.DataSource, List(Of MapType))(ccmbLayers.Properties.Items.IndexOf(item))
                gmcGMap.MapProvider.AddLayer(kartLayer.Map)
            End If
        Next
        ' Callers that reload on their own pass False to avoid a second reload.
        If bolRefresh Then gmcGMap.ReloadMap()
    End Sub

    Private Sub CheckedComboBoxEdit1_Properties_CloseUp(sender As Object, e As CloseUpEventArgs) Handles ccmbLayers.Properties.CloseUp
        ' Layers are rebuilt only when the drop-down closes, so checking several items costs a
        ' single reload.
        AppendMapLayers(True)
    End Sub

    Private Function GetSelectedLayersCnt() As Integer
        Dim mCount = 0
        For Each item As CheckedListBoxItem In ccmbLayers.Properties.Items
            ' Counts only fully checked items; indeterminate items are not counted.
            If item.CheckState = CheckState.Checked Then mCount += 1
        Next

        Return mCount
    End Function

    Private Function WaitShow(owner As Control) As IOverlaySplashScreenHandle
        ' Uses an overlay opacity of 100/255, about 0.39.
        Return WaitShow(owner, New OverlayWindowOptions(Nothing, Nothing, Nothing, Nothing, 100 / 255))
    End Function

    Private Function WaitShow(owner As Control, options As OverlayWindowOptions) As IOverlaySplashScreenHandle
        ' Returns Nothing while the owner has no window handle, so callers must check the handle
        ' before closing it.
        If owner.IsHandleCreated Then
            Return SplashScreenManager.ShowOverlayForm(owner, options)
        Else
            Return Nothing
        End If
    End Function
    Private Sub gmcGMap_Paint(sender As Object, e As PaintEventArgs) Handles gmcGMap.Paint
        If Not _mapLoaded Then
            _mapLoaded = True
            ' On the first paint the track bar value is applied to the map again, falling back to
            ' the map's own zoom when the track bar is empty; later paints skip this.
            gmcGMap.Zoom = CDbl(If(tbcGMapZoom.EditValue, gmcGMap.Zoom))
        End If
    End Sub

    Private Sub gmcGMap_OnMapViewAreaChanged() Handles gmcGMap.OnMapViewAreaChanged
        ' Re-raised without arguments; handlers read the new view area from the Map property.
        RaiseEvent Map_ViewAreaChanged()
    End Sub
End Class
