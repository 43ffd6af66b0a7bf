' Drives route planning, tile prefetching, cache clearing and clipboard export from the map form's
' ribbon buttons. Start and end markers in the RoadMark overlay are told apart by the tags
' START_POINT and END_POINT. The show-route handler reads their positions into the shared
' startPoint and endPoint fields, asks a routing provider for a route, draws it in the routes
' overlay and replaces both markers with labelled ones. Placing a new start or end point discards
' any drawn route. Clearing the route also resets both fields.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips
Imports MidetorLocCore
Imports LanviVo
Imports CalbeTra
Imports ValvaLia

Partial Public Class F_GMap
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Keeps at most one start marker: any earlier START_POINT markers are removed before the new
    ''' one is added.
    ''' </summary>
    Private Sub AddStartPoint(ByVal pos As PointLatLng)
        ' Walks backwards so that removing a marker does not shift the indices still to be
        ' visited.
        For count As Integer = RoadMark.Markers.Count - 1 To 0 Step -1
            If RoadMark.Markers(count).Tag = "START_POINT" Then
                RoadMark.Markers.Remove(RoadMark.Markers(count))
            End If
        Next
        ' A drawn route would no longer match the moved start point, so it is dropped until the
        ' route is requested again.
        routes.Routes.Clear()
        Dim start = New GMarkerGoogle(pos, GMarkerGoogleType.green_small_start)
        start.Tag = "START_POINT"
        start.ToolTipText = "Start$"
        RoadMark.Markers.Add(start)
    End Sub

    ''' <summary>
    ''' Mirrors AddStartPoint for the single END_POINT marker, including dropping the now outdated
    ''' route.
    ''' </summary>
    Private Sub AddEndPoint(ByVal pos As PointLatLng)
        For count As Integer = RoadMark.Markers.Count - 1 To 0 Step -1
            If RoadMark.Markers(count).Tag = "END_POINT" Then
                RoadMark.Markers.Remove(RoadMark.Markers(count))
            End If
        Next
        routes.Routes.Clear()
        Dim finish = New GMarkerGoogle(pos, GMarkerGoogleType.red_small)
        finish.Tag = "END_POINT"
        finish.ToolTipText = "End$"
        RoadMark.Markers.Add(finish)
    End Sub

    Private Sub bbiEndPoint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEndPoint.ItemClick
        ' The end point is taken from the current map centre, not from a mouse position.
        AddEndPoint(MapControl.Position)
    End Sub

    Private Sub bbiShowRoute_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiShowRoad.ItemClick
        ' If several markers carry the same tag, the last one in the collection decides the stored
        ' point.
        For count As Integer = 0 To RoadMark.Markers.Count - 1
            If RoadMark.Markers(count).Tag = "START_POINT" Then
                startPoint = RoadMark.Markers(count).Position
            End If

            If RoadMark.Markers(count).Tag = "END_POINT" Then
                endPoint = RoadMark.Markers(count).Position
            End If
        Next

        routes.Routes.Clear()

        ' Each missing point is reported separately, using the caption of the matching ribbon
        ' button in the message.
        If startPoint.IsEmpty Then
            C_MssgBox.Meldung("FE-GM-02{" + bbiStartPoint.Caption + "}", ucMssgBoxTyp.Fehler, "", "")
            Return
        End If

        If endPoint.IsEmpty Then
            C_MssgBox.Meldung("FE-GM-02{" + bbiEndPoint.Caption + "}", ucMssgBoxTyp.Fehler, "", "")
            Return
        End If

        Dim bolGo As Boolean = True
        ' Providers that cannot route give Nothing here; routing then falls back to OpenStreetMap
        ' and the notice is queued for the user.
        Dim map As RoutingProvider = TryCast(MapControl.MapProvider, RoutingProvider)
        Dim routingHinweis As String = ""

        If map Is Nothing Then
            routingHinweis += C_Loc.MeldungText("IN-GM-05{" + Me.bsiKartentyp.Caption + "}{OpenStreetMap}") + vbCrLf
            bolGo = False
            map = GMapProviders.OpenStreetMap
        End If

        Dim r As MapRoute = map.GetRoute(startPoint, endPoint, False, False, CInt(MapControl.Zoom))
        'wenn keine route berechnet, auf OpenStreet nochmal  versuchen
        If r Is Nothing And bolGo And Not map Is GMapProviders.OpenStreetMap Then
            map = GMapProviders.OpenStreetMap
            r = map.GetRoute(startPoint, endPoint, False, False, CInt(MapControl.Zoom))
            routingHinweis += C_Loc.MeldungText("IN-GM-05{" + Me.bsiKartentyp.Caption + "}{OpenStreetMap}") + vbCrLf
            bolGo = False
        End If

        If r IsNot Nothing Then
            Dim yesIn As Boolean
            Dim yesInto As Boolean
            ' A result with two points or fewer is treated the same as no route and ends in the
            ' FE-GM-03 error.
            If r.Points.Count > 2 Then
                ' Endpoints count as matching when they agree to three decimals. For example,
                ' 48.13712 and 48.1368 both round to 48.137 and match, while 48.1375 rounds away
                ' from zero to 48.138 and does not.
                If Math.Round(startPoint.Lat, 3, MidpointRounding.AwayFromZero) = Math.Round(r.From.Value.Lat, 3, MidpointRounding.AwayFromZero) Then
                    If Math.Round(startPoint.Lng, 3, MidpointRounding.AwayFromZero) = Math.Round(r.From.Value.Lng, 3, MidpointRounding.AwayFromZero) Then
                        yesIn = True
                    End If
                End If

                If Math.Round(endPoint.Lat, 3, MidpointRounding.AwayFromZero) = Math.Round(r.To.Value.Lat, 3, MidpointRounding.AwayFromZero) Then
                    If Math.Round(endPoint.Lng, 3, MidpointRounding.AwayFromZero) = Math.Round(r.To.Value.Lng, 3, MidpointRounding.AwayFromZero) Then
                        yesInto = True
                    End If
                End If

                Dim route As New GMapRoute(r.Points, r.Name) With {
                    .IsHitTestVisible = True
                }
                routes.Routes.Add(route)
                ' The old markers are replaced by new ones whose tooltips stay visible, showing
                ' the route name at the start and the formatted route distance at the end.
                Dim startMap As GMapMarker = New GMarkerGoogle(startPoint, GMarkerGoogleType.green_small_start) With {
                    .Tag = "START_POINT",
                    .ToolTipText = "Start$: " + r.Name,
                    .ToolTipMode = MarkerTooltipMode.Always
                }
                Dim endMap As GMapMarker = New GMarkerGoogle(endPoint, GMarkerGoogleType.red_small) With {
                    .Tag = "END_POINT",
                    .ToolTipText = "Ende$: " + C_format.to_string(route.Distance, "0.00"),
                    .ToolTipMode = MarkerTooltipMode.Always
                }
                RemoveMarkers(RoadMark)
                RoadMark.Markers.Add(startMap)
                RoadMark.Markers.Add(endMap)
                MapControl.ZoomAndCenterRoute(route)

                ' Combines the provider fallback notice with the IN-GM-06 note for endpoints that
                ' were moved. A single information box appears only if either applies.
                Dim strNotFound As String = ""
                If bolGo = False Then strNotFound = routingHinweis
                If yesIn = False Or yesInto = False Then strNotFound += C_Loc.MeldungText("IN-GM-06")
                If strNotFound <> "" Then
                    C_MssgBox.ucMssgBox(strNotFound, ucMssgBoxTyp.Information, "", "")
                End If
            Else
                C_MssgBox.Meldung("FE-GM-03{" + routingHinweis + "}", ucMssgBoxTyp.Fehler, "", "")
            End If
        Else
            C_MssgBox.Meldung("FE-GM-03{" + routingHinweis + "}", ucMssgBoxTyp.Fehler, "", "")
        End If
    End Sub

    Private Sub bbiClerarRoute_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClearRoute.ItemClick
        routes.Routes.Clear()
        RemoveMarkers(RoadMark)
        ' Resetting to the default values keeps both fields empty until new markers are read, so a
        ' later show-route request reports the missing points.
        startPoint = Nothing
        endPoint = Nothing
    End Sub

    ''' <summary>
    ''' Tracks the route under the mouse in currentRoute and restores its normal colour when the
    ''' pointer leaves.
    ''' </summary>
    Private Sub MainMap_OnRouteLeave(ByVal item As GMapRoute)
        currentRoute = Nothing
        item.Stroke.Color = Color.MidnightBlue
    End Sub

    Private Sub MainMap_OnRouteEnter(ByVal item As GMapRoute)
        currentRoute = item
        item.Stroke.Color = Color.Red
    End Sub

    Private Sub bbiPrefetch_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrefetch.ItemClick
        ' Prefetching needs ServerAndCache mode; any other mode only produces an error message.
        If MapControl.Manager.Mode <> AccessMode.ServerAndCache Then
            C_MssgBox.Meldung("FE-GM-04", ucMssgBoxTyp.Fehler, "", "")
        Else
            Dim area As RectLatLng = MapControl.SelectedArea
            If Not area.IsEmpty Then
                ' Each zoom level from the current one to the maximum is confirmed separately.
                ' Declining a level asks whether to stop altogether, and answering No there moves
                ' on to the next level.
                For z As Integer = CInt(MapControl.Zoom) To MapControl.MaxZoom
                    If C_MssgBox.Meldung("SI-GM-01{" + CStr(z) + "}", ucMssgBoxTyp.Question_YesNo, "", "") = MsgBoxResult.Yes Then
                        ' Inside this branch the mode is ServerAndCache, so every CacheOnly test
                        ' is false: Shuffle becomes True and Start receives 100 and 1.
                        Dim pf As New TilePrefetcher With {
                            .Overlay = FixMark,
                            .Shuffle = (MapControl.Manager.Mode <> AccessMode.CacheOnly),
                            .Owner = Me,
                            .ShowCompleteMessage = True
                        }
                        pf.Start(area, z, MapControl.MapProvider, IIf(MapControl.Manager.Mode = AccessMode.CacheOnly, 0, 100), IIf(MapControl.Manager.Mode = AccessMode.CacheOnly, 0, 1))
                    ElseIf C_MssgBox.Meldung("SI-GM-02", ucMssgBoxTyp.Question_YesNo, "", "") = MsgBoxResult.Yes Then
                        Exit For
                    End If
                Next
                ' After the loop, the prefetch overlay and the selection are cleared and the map
                ' is reloaded.
                FixMark.Clear()
                MapControl.SelectedArea = RectLatLng.Empty
                MapControl.ReloadMap()
            Else
                C_MssgBox.Meldung("IN-GM-07", ucMssgBoxTyp.Information, "", "")
            End If
        End If
    End Sub

    Private Sub bbiClearCache_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClearCache.ItemClick
        If C_MssgBox.Meldung("SI-GL-20{" & Colstring("1054") & "}", ucMssgBoxTyp.Question_YesNo, "", "") = MsgBoxResult.Yes Then
            Try
                WaitCursor.Show(Me)
                ' Deletes cached tiles older than the current moment, passing Nothing as the
                ' second argument.
                MapControl.Manager.PrimaryCache.DeleteOlderThan(DateTime.Now, Nothing)
                WaitCursor.Close()
                C_MssgBox.Meldung("IN-GM-08", ucMssgBoxTyp.Information, "", "")
            Catch ex As Exception
                ' The wait cursor is closed on both the success and the failure path so it cannot
                ' stay on screen.
                WaitCursor.Close()
                C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Fehler, "", "")
            End Try
        End If
    End Sub

    Private Sub bbiZwischenablage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZwischenablage.ItemClick
        Try
            ' Copies a snapshot of the map control as an image; any failure is shown together with
            ' the exception text.
            Clipboard.SetImage(MapControl.ToImage())
            C_MssgBox.Meldung("IN-GM-09", ucMssgBoxTyp.Information, "", "")
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-37{" + ex.Message + "}", ucMssgBoxTyp.Fehler, "", "")
        End Try
    End Sub

    Private Sub bciPOIMove_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciPOIMoveMode.CheckedChanged
        ' The bolLoad guard keeps the checkbox from being stored while the form is still loading;
        ' afterwards each change is saved per user under GMAP_MOVE_POI_CLICK.
        If bolLoad = False Then
            c_LetzteWerte.setBitUser("GMAP_MOVE_POI_CLICK", Me.bciPOIMoveMode.Checked, C_SharedData.ID_User)
        End If
    End Sub
End Class
