' Lets the user draw a shape or place points on a map in a modal dialog, and returns their
' coordinates to the caller. Run prepares localized strings, the map provider and the caller's
' overlay, then blocks in ShowDialog. Left clicks add markers to the GEO overlay, and in line or
' polygon mode the repaint methods rebuild a single route or polygon from all marker positions.
' The save button checks the shape for the mode in geoTyp, sets bolChange and closes. Run then
' turns the first polygon, the first route or all markers into C_GmapPoint items; any other way of
' closing leaves bolChange false and yields an empty list.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo
Imports MidetorLocCore
Imports MidetorNGgen
Imports DorlaVex.C_Data

Partial Public Class F_GMapAddGeo
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMapDx As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Holds everything the user draws: the markers plus at most one route or polygon rebuilt from
    ''' them. Its Id "GEO" is what gmcGMap_OnMarkerEnter checks to tell user markers from the
    ''' caller's.
    ''' </summary>
    Private goObject As New GMap.NET.WindowsForms.GMapOverlay("GEO")
    ''' <summary>
    ''' Only written through AllowSinglePoiOnly, which has to be set before Run is called.
    ''' </summary>
    Private singlePoiOnly As Boolean = False

    ''' <summary>
    ''' Becomes True only in bbiSpeichern_ItemClick after the shape passes its checks, and Run
    ''' returns data only when it is True.
    ''' </summary>
    Private bolChange As Boolean = False

    ''' <summary>
    ''' pGeoTyp picks the mode that Run and the save button switch on: "POLYGON", "LINE", "PICTURE",
    ''' "SYMBOL", or anything else for plain markers.
    ''' </summary>
    Public Sub New(pGeoTyp As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        geoTyp = pGeoTyp
    End Sub

    ''' <summary>
    ''' Shortcut to the GMapControl wrapped by ucMap.
    ''' </summary>
    Private ReadOnly Property MapControl As GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

    ''' <summary>
    ''' Wert muss vor dem Aufruf auf true gesetzt werden. vor allem, wenn mit Kartenausschnitt aufgerufen.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property AllowSinglePoiOnly As Boolean
        Set(ByVal value As Boolean)
            singlePoiOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Passes an empty "PARENT" overlay, so the main overload always has an overlay to insert.
    ''' </summary>
    Public Function Run(centerPoint As GMap.NET.PointLatLng, intZoomlevel As Integer) As List(Of ZenroRa.C_GmapPoint)
        Dim overlay As New GMap.NET.WindowsForms.GMapOverlay("PARENT")
        Return Run(centerPoint, intZoomlevel, overlay)
    End Function

    Public Function Run(centerPoint As GMap.NET.PointLatLng, intZoomlevel As Integer, origOverlay As GMapOverlay) As List(Of ZenroRa.C_GmapPoint)
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "311,205,1111,1160,1240,1296,2046,3812,3814", "")

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim c_Action As New C_FormAction(Me)
        c_Action.InitCustomActionMenu()

        ' A fresh identifier is generated on every Run call.
        strGeoGuid = System.Guid.NewGuid.ToString()

        InitMap()
        ' Inserting at index 0 puts the caller's overlay ahead of the GEO overlay added in
        ' InitMap, so the user's drawing is rendered on top of it.
        MapControl.Overlays.Insert(0, origOverlay)
        ' Has to follow InitMap, because InitMap sets the default position and would otherwise
        ' override the caller's center.
        MapControl.Position = centerPoint
        MapControl.Zoom = intZoomlevel

        EnableButtons()

        C_Position.LoadFormDX(Me)
        ' Blocks until the save or cancel button calls Close; goObject is read only after that.
        Me.ShowDialog()
        If bolChange Then
            Dim goOF As New List(Of ZenroRa.C_GmapPoint)

            Select Case geoTyp
                Case "POLYGON"

                    ' Only the first polygon is read. The repaint methods clear all polygons
                    ' before adding one, so there is at most one, and its vertices are the marker
                    ' positions at the last repaint.
                    If goObject.Polygons.Count >= 1 Then
                        For idx As Integer = 0 To goObject.Polygons(0).Points.Count - 1
                            goOF.Add(New ZenroRa.C_GmapPoint(goObject.Polygons(0).Points(idx).Lat, goObject.Polygons(0).Points(idx).Lng))
                        Next
                    End If
                Case "LINE"
                    If goObject.Routes.Count >= 1 Then
                        For idx As Integer = 0 To goObject.Routes(0).Points.Count - 1
                            goOF.Add(New ZenroRa.C_GmapPoint(goObject.Routes(0).Points(idx).Lat, goObject.Routes(0).Points(idx).Lng))
                        Next
                    End If
                ' Every marker's Tag must be a ZenroRa.GeoTagPOI, otherwise CType throws an
                ' InvalidCastException. The list index becomes the point's number.
                Case "PICTURE"
                    For idx As Integer = 0 To goObject.Markers.Count - 1
                        goOF.Add(New ZenroRa.C_GmapPoint(idx,
                                                             goObject.Markers(idx).ToolTipText,
                                                             goObject.Markers(idx).Position.Lat,
                                                             goObject.Markers(idx).Position.Lng) With {
                                                                      .Tooltip = goObject.Markers(idx).ToolTipText,
                                                                      .MapImage = CType(goObject.Markers(idx).Tag, ZenroRa.GeoTagPOI).Image
                                                                  })

                    Next
                ' Every marker must be a GMarkerGoogle. The enum name of its Type is returned as
                ' the symbol text.
                Case "SYMBOL"
                    For idx As Integer = 0 To goObject.Markers.Count - 1
                        goOF.Add(New ZenroRa.C_GmapPoint(idx,
                                                             goObject.Markers(idx).ToolTipText,
                                                             goObject.Markers(idx).Position.Lat,
                                                             goObject.Markers(idx).Position.Lng) With {
                                                                      .InfoPoi = goObject.Markers(idx).ToolTipText,
                                                                      .Symbol = CType(goObject.Markers(idx), GMarkerGoogle).Type.ToString()
                                                                  })

                    Next
                Case Else
                    For idx As Integer = 0 To goObject.Markers.Count - 1
                        goOF.Add(New ZenroRa.C_GmapPoint(idx,
                                                             goObject.Markers(idx).ToolTipText,
                                                             goObject.Markers(idx).Position.Lat,
                                                             goObject.Markers(idx).Position.Lng))

                    Next
            End Select



            Return goOF

        Else
            Return New List(Of ZenroRa.C_GmapPoint)
        End If

    End Function


    Private Sub InitMap()
        Dim strGMapProvider As String = ""
        ' Reads the current user's saved map provider. If no user row is found, strGMapProvider
        ' stays an empty string and is passed to SetMapProvider as it is.
        Dim tabUser As DataTable = Table("midetor_USERS_SEL",
                                         New Microsoft.Data.SqlClient.SqlParameter() {ParBindInt32("ID_USERS", C_SharedData.ID_User)})
        If tabUser.Rows.Count <> 0 Then
            strGMapProvider = tabUser.Rows(0)("GMAP_PROVIDER").ToString()
        End If
        tabUser = Nothing

        ' The provider lists are registered before SetMapProvider so that the saved provider name
        ' can be resolved among them.
        ucMap.InitMapProvider(C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strGMapProvider)
        MapControl.Position = C_Map.GetDefaultPosition()


        MapControl.Overlays.Add(goObject)
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility()
        ' Both handlers write the user's tooltip and provider changes back through C_Map, so the
        ' next dialog starts with the same settings.
        AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf C_Map.SetTooltipVisibility

        AddHandler ucMap.Map_ProviderChanged, Function(map As GMapProvider) C_Map.SetUserMapProvider(map)

        MapControl.CanDragMap = True
    End Sub

    Private Sub gmcGMap_OnMarkerEnter(item As GMapMarker) Handles ucMap.Map_OnMarkerEnter
        ' Only markers of the GEO overlay can become the drag target. Entering a marker of any
        ' other overlay, such as the caller's, clears it.
        If item.Overlay.Id = "GEO" Then
            CurrentMarker = item
        Else
            CurrentMarker = Nothing
        End If
    End Sub

    Private Sub gmcGMap_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseUp
        ' Ends any drag on button release, so the next move no longer repositions the previous
        ' marker.
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub


    Private Sub gmcGMap_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            ' Converts the click's pixel coordinates into latitude and longitude. Every left click
            ' adds a point, including clicks made while the map is being dragged.
            Dim lat As Double = MapControl.FromLocalToLatLng(e.X, e.Y).Lat
            Dim lng As Double = MapControl.FromLocalToLatLng(e.X, e.Y).Lng
            Dim p As New GMap.NET.PointLatLng(lat, lng)
            AddMarkerToMap(p)

        End If
    End Sub


    Private Sub gmcGMap_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseMove
        ' Moves a marker only while the left button is held, a GEO marker is current and the drag
        ' flag is set.
        If e.Button = System.Windows.Forms.MouseButtons.Left And CurrentMarker IsNot Nothing And IsDraggingMarker = True Then
            If CurrentMarker.IsVisible Then
                ' The Tag must be a ZenroRa.GeoTag. Markers whose GeoTyp starts with LINE or
                ' POLYGON keep their position, so the vertices of a drawn shape are not moved
                ' here.
                If Not (CType(CurrentMarker.Tag, ZenroRa.GeoTag).GeoTyp.StartsWith("LINE") Or CType(CurrentMarker.Tag, ZenroRa.GeoTag).GeoTyp.StartsWith("POLYGON")) Then
                    CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
                End If
            End If
        End If
    End Sub

    Private Sub EnableButtons()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Select Case geoTyp
            Case "POLYGON"

                If goObject.Polygons.Count < 1 Then
                    'MsgBox meldung FE-GM-05 Punkte hinzufügen
                    C_MssgBox.Meldung("FE-GM-05", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub ' keine Punkte
                Else
                    Dim listGeoPoint As New List(Of GalleZa.GeoPoint)
                    For idx As Integer = 0 To goObject.Polygons(0).Points.Count - 1
                        listGeoPoint.Add(New GalleZa.GeoPoint(goObject.Polygons(0).Points(idx).Lat, goObject.Polygons(0).Points(idx).Lng))
                    Next
                    ' Builds SQL geometry text from the vertices. If that text is "NULL",
                    ' bolIsPolygon stays False and FE-GM-07 is shown.
                    Dim geo As String = New GalleZa.C_GeoData(4326).GetSQL_Geometry_Polygon(listGeoPoint)
                    Dim bolIsPolygon As Boolean = False
                    If Trim(geo) <> "NULL" Then

                    ' Lets SQL Server classify the geometry. A result such as "LineString" is
                    ' uppercased to "LINESTRING", fails the "POLYGON" comparison and is rejected.
                    Dim dt As DataTable = Table("SELECT UPPER(" & Trim(geo) & ".STGeometryType()) ")
                    If dt.Rows.Count > 0 Then
                        If dt.Rows(0)(0) = "POLYGON" Then
                            bolIsPolygon = True
                        End If
                    End If
                    dt = Nothing
                    End If

                    If Not bolIsPolygon Then

                        'MsgBox meldung FE-GM-07 Punkte hinzufügen
                        C_MssgBox.Meldung("FE-GM-07", ucMssgBoxTyp.Critical, "", "")
                        Exit Sub 'kein Polygon
                    End If
                End If
            Case "LINE"
                ' A route exists only once RepaintGeoLine has seen at least two markers, so fewer
                ' points end here with FE-GM-09.
                If goObject.Routes.Count < 1 Then
                    'MsgBox meldung FE-GM-09 Punkte hinzufügen
                    C_MssgBox.Meldung("FE-GM-09", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub ' keine Punkte
                End If
            Case Else
                ' PICTURE, SYMBOL and plain modes need at least one marker.
                If goObject.Markers.Count < 1 Then
                    C_MssgBox.Meldung("FE-GM-10", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub ' keine Punkte
                End If

        End Select


        ' Set just before Close, so Run sees True when ShowDialog returns.
        bolChange = True
        Me.Close()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bolChange = False
        Me.Close()
    End Sub


    'Speichern, Positionen usw. schliesst das Formular 
    Private Sub F_GMapPrintAssistent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Runs on every way of closing, matching the C_Position.LoadFormDX call in Run.
        C_Position.SaveFormDX(Me)


    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        DeleteObject()
    End Sub

    Private Sub bbiDeleteLastPoint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteLastPoint.ItemClick
        If goObject.Markers.Count > 0 Then

            ' The loop exits after its first pass, so only the marker at the end of the collection
            ' is removed.
            For Idx As Integer = goObject.Markers.Count - 1 To 0 Step -1
                goObject.Markers.RemoveAt(Idx)
                Exit For
            Next
            ' Rebuilds the shape with bolForward False, so a shape that falls below its minimum
            ' point count is removed instead of being left behind.
            Select Case geoTyp.ToString()
                Case "POLYGON"
                    RepaintGeoPolygon(False)
                Case "LINE"
                    RepaintGeoLine(False)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' With two or more markers, all routes are cleared and one route is rebuilt through every
    ''' marker in collection order, which keeps Routes(0) current for Run and the save check. With
    ''' three markers, deleting one gives a two-point route, and deleting another removes the route.
    ''' </summary>
    Private Sub RepaintGeoLine(bolForward As Boolean)
        If goObject.Markers.Count > 1 Then
            Dim route As GMap.NET.WindowsForms.GMapRoute
            Dim points As New List(Of PointLatLng)
            For Each mark As GMapMarker In goObject.Markers
                points.Add(mark.Position)
            Next

            For idx As Integer = goObject.Routes.Count - 1 To 0 Step -1
                goObject.Routes.RemoveAt(idx)
            Next
            route = New GMap.NET.WindowsForms.GMapRoute(points, "Line")
            route.IsHitTestVisible = True
            goObject.Routes.Add(route)

        Else
            ' With bolForward True, an existing route is kept even when fewer than two markers
            ' remain.
            If bolForward = False AndAlso goObject.Markers.Count < 2 Then
                For idx As Integer = goObject.Routes.Count - 1 To 0 Step -1
                    goObject.Routes.RemoveAt(idx)
                Next
            End If
        End If
        SetCaption()
    End Sub

    ''' <summary>
    ''' Same scheme as RepaintGeoLine, but it needs at least three markers. Deleting a point from a
    ''' triangle removes the polygon, and the save button then reports FE-GM-05.
    ''' </summary>
    Private Sub RepaintGeoPolygon(bolForward As Boolean)
        If goObject.Markers.Count > 2 Then
            Dim pol As GMap.NET.WindowsForms.GMapPolygon
            Dim points As New List(Of PointLatLng)
            For Each mark As GMapMarker In goObject.Markers
                points.Add(mark.Position)
            Next

            For idx As Integer = goObject.Polygons.Count - 1 To 0 Step -1
                goObject.Polygons.RemoveAt(idx)
            Next

            pol = New GMap.NET.WindowsForms.GMapPolygon(points, "VerbindungsPolygon")
            pol.IsHitTestVisible = True
            goObject.Polygons.Add(pol)
        Else
            ' With bolForward True and fewer than three markers, an existing polygon is left
            ' untouched.
            If bolForward = False AndAlso goObject.Markers.Count < 3 Then
                For idx As Integer = goObject.Polygons.Count - 1 To 0 Step -1
                    goObject.Polygons.RemoveAt(idx)
                Next
            End If
        End If
        SetCaption()
    End Sub


End Class
