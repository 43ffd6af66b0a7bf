' Shows a modal map dialog where the user places or edits one geo object (plain, symbol, picture
' or text markers, a line or a polygon) and returns its points. Every Run overload forwards to
' RunForm, which loads localized strings, prepares the map through InitMap, applies the caller's
' overlays and view settings, and turns the passed object into markers on goObject. After
' ShowDialog returns, the points are read back from goObject in a form chosen by geoTyp, but only
' when bolChange is True. goObject is the state shared by setup, the editing handlers and the
' result collection.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo
Imports GalleZa
Imports ZenroRa
Imports WfpLocCore
Imports System.Windows.Forms
Imports DorlaVex

Partial Public Class F_GMapEditGeo
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMapDx As BarAndDockingController

    ''' <summary>
    ''' Holds every marker, route and polygon being edited. InitMap adds it to the map, and RunForm
    ''' reads it after the dialog closes.
    ''' </summary>
    Private goObject As New GMapOverlay("GEO")
    Private singlePoiOnly As Boolean = False

    ''' <summary>
    ''' Gates the result: if it is still False after the dialog, RunForm returns an empty list.
    ''' </summary>
    Private bolChange As Boolean = False


#Region "Init-Methoden"
    ''' <summary>
    ''' The type string is compared with "SYMBOL", "PICTURE", "TEXT", "LINE" and "POLYGON". Any
    ''' other value is handled as plain markers.
    ''' </summary>
    Public Sub New(pGeoTyp As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        geoTyp = pGeoTyp

    End Sub

    Private ReadOnly Property MapControl As GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property


    ''' <summary>
    ''' Hidden from designer serialization, so the designer never writes this write-only value into
    ''' form code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property AllowSinglePoiOnly As Boolean
        Set(value As Boolean)
            singlePoiOnly = value
        End Set
    End Property


    ''' <summary>
    ''' Each overload passes Nothing for the other object kinds, so at most one geo object is loaded
    ''' per run.
    ''' </summary>
    Public Function Run(clMapSettings As C_Map.MapSettings) As List(Of C_GmapPoint)
        Return RunForm(clMapSettings, Nothing, Nothing, Nothing)
    End Function

    Public Function Run(clMapSettings As C_Map.MapSettings, gMarker As GMapMarker) As List(Of C_GmapPoint)
        Return RunForm(clMapSettings, gMarker, Nothing, Nothing)
    End Function

    Public Function Run(clMapSettings As C_Map.MapSettings, gRoute As GMapRoute) As List(Of C_GmapPoint)
        Return RunForm(clMapSettings, Nothing, gRoute, Nothing)
    End Function

    Public Function Run(clMapSettings As C_Map.MapSettings, gPolygon As GMapPolygon) As List(Of C_GmapPoint)
        Return RunForm(clMapSettings, Nothing, Nothing, gPolygon)
    End Function

    Private Function RunForm(clMapSettings As C_Map.MapSettings, gMarker As GMapMarker, gRoute As GMapRoute, gPolygon As GMapPolygon) As List(Of C_GmapPoint)

        ' Keys "3598" and "8" of this collection supply the edit toggle texts below.
        ColString = C_Loc.LoadColString(0, "311,205,1111,1160,1240,1296,2046,3812,3813,3814,3815,3816,3817,3818,3819,3820,3598,8", "")

        C_Loc.LoadFormStrings(Me, True)

        Dim AWTAction As New C_FormAction(Me)
        AWTAction.InitCustomActionMenu()

        ritsEditMode.OffText = CStr(ColString("3598"))
        ritsEditMode.OnText = CStr(ColString("8"))

        strGeoGuid = Guid.NewGuid.ToString

        InitMap()

        ' Inserting at Count - 1 keeps goObject, added last in InitMap, above the caller's
        ' overlays. Example: with only goObject present (Count 1), the first overlay goes to index
        ' 0 and goObject moves to index 1. The next overlay goes to index 1, and goObject stays
        ' last.
        For i As Integer = 0 To clMapSettings.Overlays.Count - 1
            MapControl.Overlays.Insert(MapControl.Overlays.Count - 1, clMapSettings.Overlays(i))
        Next

        ' Runs after InitMap, so these values replace its default position.
        MapControl.Position = clMapSettings.MapCenterPoint
        MapControl.Zoom = clMapSettings.MapZoom

        ucMap.SetMapAccessMode(clMapSettings.MapMode)

        ' Without a provider in the settings, the user's default from InitMap stays active.
        If clMapSettings.Map IsNot Nothing Then
            ucMap.SetMapProvider(clMapSettings.Map)
        End If

        ucMap.SetMapLayers(clMapSettings.Layers)

        EnableButtons()

        ' For SYMBOL the marker must be a GMarkerGoogle, and for PICTURE its Tag must be a
        ' GeoTagPOI, or the casts throw. Edit mode is switched on and locked for a single marker.
        If gMarker IsNot Nothing Then

            If geoTyp = "SYMBOL" Then
                AddMarkerSymbolToMap(gMarker.Position, DirectCast(gMarker, GMarkerGoogle).Type.ToString)
            ElseIf geoTyp = "PICTURE" Then
                AddMarkerPictureToMap(gMarker.Position, DirectCast(gMarker.Tag, GeoTagPOI).Image)
            ElseIf geoTyp = "TEXT" Then
                AddMarkerTextToMap(gMarker.Position, gMarker.ToolTipText)
            Else
                AddMarkerToMap(gMarker.Position, False)
            End If

            beiEditMode.EditValue = True
            beiEditMode.Enabled = False

        End If

        ' Each route point becomes a marker, and RepaintGeoLine then draws the line through them.
        ' Edit mode stays switchable here.
        If gRoute IsNot Nothing Then

            For i As Integer = 0 To gRoute.Points.Count - 1
                AddMarkerToMap(gRoute.Points(i), False)
            Next

            beiEditMode.EditValue = True

            RepaintGeoLine(True)

        End If

        If gPolygon IsNot Nothing Then

            ' A polygon of at least 4 points whose first and last points are equal has one copy of
            ' that point removed from the passed polygon's own list. Example: 5 points with P0 =
            ' P4 give 4 markers.
            If gPolygon.Points.Count >= 4 Then
                If gPolygon.Points(0).Lng = gPolygon.Points(gPolygon.Points.Count - 1).Lng Then
                    If gPolygon.Points(0).Lat = gPolygon.Points(gPolygon.Points.Count - 1).Lat Then
                        gPolygon.Points.Remove(gPolygon.Points(gPolygon.Points.Count - 1))
                    End If
                End If
            End If

            For i As Integer = 0 To gPolygon.Points.Count - 1
                AddMarkerToMap(gPolygon.Points(i), False)
            Next

            RepaintGeoPolygon(True)

            beiEditMode.EditValue = True

        End If

        C_Position.LoadFormDX(Me)

        ' Blocks until the form closes; everything below reads the state the user left behind.
        ShowDialog()

        If bolChange Then
            Dim colReturn As New List(Of C_GmapPoint)
            ' Uses the tooltip when the marker has no Tag, otherwise the GeoTagPOI name. A Tag of
            ' any other type throws.
            Dim fillMapMarkerName As Func(Of GMapMarker, String) = Function(marker As GMapMarker) If(marker.Tag Is Nothing, marker.ToolTipText, DirectCast(marker.Tag, GeoTagPOI).Name)

            Select Case geoTyp
                ' POLYGON and LINE return the vertices of the first polygon or route only, each
                ' carrying the tooltip and name of Markers(0). If no polygon or route exists, the
                ' list stays empty.
                Case "POLYGON"
                    If goObject.Polygons.Count < 1 Then
                        Exit Select
                    End If

                    For iPoint As Integer = 0 To goObject.Polygons(0).Points.Count - 1
                        colReturn.Add(New C_GmapPoint(goObject.Polygons(0).Points(iPoint).Lat, goObject.Polygons(0).Points(iPoint).Lng) With {
                            .Tooltip = goObject.Markers(0).ToolTipText,
                            .Name = fillMapMarkerName(goObject.Markers(0))
                        })
                    Next

                Case "LINE"
                    If goObject.Routes.Count < 1 Then
                        Exit Select
                    End If

                    For iPoint As Integer = 0 To goObject.Routes(0).Points.Count - 1
                        colReturn.Add(New C_GmapPoint(goObject.Routes(0).Points(iPoint).Lat, goObject.Routes(0).Points(iPoint).Lng) With {
                            .Tooltip = goObject.Markers(0).ToolTipText,
                            .Name = fillMapMarkerName(goObject.Markers(0))
                        })
                    Next

                Case "PICTURE"
                    For iPoint As Integer = 0 To goObject.Markers.Count - 1
                        ' iPoint is passed as the point's index, so results keep the order of
                        ' goObject.Markers.
                        colReturn.Add(New C_GmapPoint(iPoint, goObject.Markers(iPoint).ToolTipText, goObject.Markers(iPoint).Position.Lat, goObject.Markers(iPoint).Position.Lng) With {
                            .MapImage = DirectCast(goObject.Markers(iPoint).Tag, GeoTagPOI).Image,
                            .Tooltip = goObject.Markers(iPoint).ToolTipText,
                            .Name = fillMapMarkerName(goObject.Markers(iPoint))
                        })
                    Next

                Case "SYMBOL"
                    For iPoint As Integer = 0 To goObject.Markers.Count - 1
                        colReturn.Add(New C_GmapPoint(iPoint, goObject.Markers(iPoint).ToolTipText, goObject.Markers(iPoint).Position.Lat, goObject.Markers(iPoint).Position.Lng) With {
                            .Symbol = DirectCast(goObject.Markers(iPoint), GMarkerGoogle).Type.ToString,
                            .Tooltip = goObject.Markers(iPoint).ToolTipText,
                            .Name = fillMapMarkerName(goObject.Markers(iPoint))
                        })
                    Next

                ' Also covers TEXT, which keeps only position, tooltip and name.
                Case Else
                    For iPoint As Integer = 0 To goObject.Markers.Count - 1
                        colReturn.Add(New C_GmapPoint(iPoint, goObject.Markers(iPoint).ToolTipText, goObject.Markers(iPoint).Position.Lat, goObject.Markers(iPoint).Position.Lng) With {
                            .Tooltip = goObject.Markers(iPoint).ToolTipText,
                            .Name = fillMapMarkerName(goObject.Markers(iPoint))
                        })
                    Next

            End Select

            Return colReturn
        End If

        ' An unchanged dialog yields the same empty list as a dialog in which nothing was drawn.
        Return New List(Of C_GmapPoint)

    End Function

#End Region

#Region "Map"

    Private Sub InitMap()
        'Karte vorbereiten...
        Dim strUserDefaultMapProvider As String = ""
        Const strSQL As String = "wfp_USERS_SEL"
        Dim SqlPar() As Microsoft.Data.SqlClient.SqlParameter
        Dim tblMapUser As DataTable

        ' The first row of wfp_USERS_SEL for the current user supplies GMAP_PROVIDER. If no row
        ' comes back, the provider name stays "".
        SqlPar = {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
        tblMapUser = C_Data.Table(strSQL, SqlPar)
        If tblMapUser.Rows.Count <> 0 Then
            strUserDefaultMapProvider = tblMapUser.Rows(0)("GMAP_PROVIDER").ToString
        End If
        tblMapUser = Nothing

        'Karten-Provider initialisieren....
        ucMap.InitMapProvider(C_Map.GetGmapProviders)

        'Kartenlayer-Provider initialisieren....
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)

        ' The access mode is taken from the options here, and RunForm later overrides it with the
        ' caller's MapMode.
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))

        ucMap.SetMapProvider(strUserDefaultMapProvider)

        MapControl.Position = C_Map.GetDefaultPosition()
        ' Added last so that the overlay inserts in RunForm land beneath it.
        MapControl.Overlays.Add(goObject)

        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()
        AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf TooltipVisibilityChanged

        ' Each provider change the user makes is handed to C_Map.SetUserMapProvider.
        AddHandler ucMap.Map_ProviderChanged, AddressOf C_Map.SetUserMapProvider

        MapControl.CanDragMap = True

    End Sub

#End Region

#Region "Create/edit GeoObjects"

    ''' <summary>
    ''' Clears the drag state and the current marker, so a drag that started in one mode does not
    ''' carry on into the other.
    ''' </summary>
    Private Sub ritsEditMode_Toggled(sender As Object, e As EventArgs) Handles ritsEditMode.Toggled
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

#End Region


    ''' <summary>The user's choice to show the tooltips always is stored for the next map.</summary>
    Private Sub TooltipVisibilityChanged(isAlwaysVisible As Boolean)
        C_Map.SetTooltipVisibility(isAlwaysVisible)
    End Sub
End Class
