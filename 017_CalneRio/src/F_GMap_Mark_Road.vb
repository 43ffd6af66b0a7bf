' Opens the map form in one of several modes and returns what the user picked or drew. A private
' Run does the shared setup: it loads texts and the action menu, adds the overlays to the map,
' reads the user's stored provider and applies map settings. It also hooks tooltip and provider
' changes so they are saved per user. Each public entry point calls that setup first, fills the
' overlays with its own markers or route points, then shows the form modally. The marker overloads
' clear and dispose the map control once the dialog closes, so one form instance serves a single
' call.
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports ZenroRa

Imports DevExpress.Office.Services
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Mask


Partial Public Class F_GMap
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcGMapDx As DevExpress.XtraBars.BarAndDockingController


    ''' <summary>
    ''' Every map operation in this class goes through the map inside the embedded control.
    ''' </summary>
    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property


    ''' <summary>
    ''' Shared setup; the overlays must exist on the map before any public overload adds markers or
    ''' route points to them.
    ''' </summary>
    Private Sub Run(ByVal strFormName As String)

        Colstring = MidetorLocCore.C_Loc.LoadColString(2, "312,1054,1160", "")
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim c_fa As New C_FormAction(Me)
        c_fa.InitCustomActionMenu()

        Call EnableButtons()

        MyOverlay = New GMapOverlay
        MyOverlay.Id = "MyOverlay"

        ' The overlays are added in this order, so routes sit beneath the fixed, road and custom
        ' markers.
        With MapControl
            .Overlays.Add(Me.routes)
            .Overlays.Add(Me.FixMark)
            .Overlays.Add(Me.RoadMark)
            .Overlays.Add(Me.MyOverlay)
            AddHandler .OnRouteEnter, New GMap.NET.WindowsForms.RouteEnter(AddressOf MainMap_OnRouteEnter)
            AddHandler .OnRouteLeave, New GMap.NET.WindowsForms.RouteLeave(AddressOf MainMap_OnRouteLeave)
        End With

        ' Stays empty if the user row is missing, and that empty name is then passed to
        ' SetMapProvider.
        MapType = ""
        Dim dt As DataTable
        Dim sqlpars() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User)}
        dt = DorlaVex.C_Data.Table("midetor_USERS_SEL", sqlpars)
        If dt.Rows.Count <> 0 Then
            MapType = dt.Rows(0).Item("GMAP_PROVIDER").ToString
        End If
        dt = Nothing

        ' The provider lists and access mode are loaded before the user's stored provider is
        ' selected.
        ucMap.InitMapProvider(C_Map.GetGmapProviders)
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
        ucMap.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(MapType)

        MapControl.Position = C_Map.GetDefaultPosition()
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()
        AddHandler ucMap.Map_TooltipVisibilityChanged, Sub(x) nf()

        AddHandler ucMap.Map_ProviderChanged, Function(map) C_Map.SetUserMapProvider(map)

        bciPOIMoveMode.Checked = LanviVo.c_LetzteWerte.getBitUser("GMAP_MOVE_POI_CLICK", LanviVo.C_SharedData.ID_User)

        ' Tag and Name both get the entry-point suffix, for example "F_GMap_F_HAB", so LoadFormDX
        ' works with a separate name for each mode.
        Me.Tag = Me.Name & "_" & strFormName

        Me.Name = Me.Name & "_" & strFormName
        LanviVo.C_Position.LoadFormDX(Me)

    End Sub

    ''' <summary>
    ''' Shows caller-supplied markers read-only or editable, hiding the coordinate-takeover button.
    ''' </summary>
    Public Sub Run(ByVal _bolReadOnly As Boolean,
                   ByVal _marker As List(Of GMapMarker))

        Me.bolReadOnly = _bolReadOnly

        Call Run("F_HAB")

        bbiKoorUbernehme.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        For icount As Integer = 0 To _marker.Count - 1
            FixMark.Markers.Add(_marker(icount))
        Next

        MapControl.ZoomAndCenterMarkers("FixMark")

        Me.bolLoad = False

        Me.ShowDialog()

        ' The control is disposed after the dialog closes, so this form cannot be shown again.
        MapControl.Overlays.Clear()
        MapControl.Dispose()

    End Sub

    Public Sub Run(ByVal _bolReadOnly As Boolean,
                   ByVal _point As List(Of ZenroRa.C_GmapPoint))

        Me.bolReadOnly = _bolReadOnly

        Call Run("F_IZ_RIBB")

        bbiKoorUbernehme.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        EnableButtons()

        For icount As Integer = 0 To _point.Count - 1
            ' Each point becomes a POI marker; with tooltips switched on its text is always shown,
            ' otherwise only on mouse-over.
            Dim marker As GMapMarker = C_Map.GetPoiMarker(New PointLatLng(_point(icount).Latitude, _point(icount).Longtitude), True)
            marker.ToolTipText = _point(icount).Tooltip
            marker.ToolTipMode = If(ucMap.IsTooltipVisible, MarkerTooltipMode.Always, MarkerTooltipMode.OnMouseOver)
            FixMark.Markers.Add(marker)
        Next

        MapControl.ZoomAndCenterMarkers("FixMark")

        Me.MaximizeBox = True
        Me.WindowState = FormWindowState.Maximized
        Me.bolLoad = False

        Me.ShowDialog()

        MapControl.Overlays.Clear()
        MapControl.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the first route left in the routes overlay after the dialog closes, or Nothing if
    ''' none was drawn; this path does not dispose the map.
    ''' </summary>
    Public Function RunRoute(ByVal _bolReadOnly As Boolean, ByVal pointStart As GMap.NET.PointLatLng, ByVal pointEnd As GMap.NET.PointLatLng) As GMap.NET.WindowsForms.GMapRoute

        Me.bolReadOnly = _bolReadOnly

        Call Run("F_GMapRoute")

        bbiKoorUbernehme.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        ' An empty point is simply not placed.
        If Not pointStart.IsEmpty Then
            AddStartPoint(pointStart)
        End If

        If Not pointEnd.IsEmpty Then
            AddEndPoint(pointEnd)
        End If

        ' A route is computed through the same button the user would click only when both ends are
        ' known; otherwise the view zooms to whatever was placed.
        If Not pointStart.IsEmpty AndAlso Not pointEnd.IsEmpty Then
            bbiShowRoad.PerformClick()
        Else
            MapControl.ZoomAllGeoObjects()
        End If

        Me.MaximizeBox = True
        Me.WindowState = FormWindowState.Maximized
        Me.bolLoad = False

        Me.ShowDialog()

        Return If(Me.routes.Routes.Count > 0, Me.routes.Routes(0), Nothing)

    End Function

    Public Function Run(ByVal _bolReadOnly As Boolean,
                        ByRef adressPoi As ZenroRa.C_GmapPoint,
                        ByRef _GeoLatit As String,
                        ByRef _GeoLongit As String) As Boolean

        ' Forwards to the five-argument overload with no extra points; the ByRef values pass
        ' straight through, so the caller sees its changes.
        Run = Run(_bolReadOnly, adressPoi, _GeoLatit, _GeoLongit, New List(Of ZenroRa.C_GmapPoint))

    End Function


    ''' <summary>Keeps the user's choice to show the map tooltips (as the other map forms do; no piece held it).</summary>
    Private Sub nf()
        C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
    End Sub
End Class
