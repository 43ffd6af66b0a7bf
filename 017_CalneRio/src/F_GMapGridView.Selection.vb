' Lets the user outline an area on the map and filter the grid to the points of interest inside
' it. Clicked points become markers on the olFilter overlay, and RepaintGeoPolygon joins them into
' a single polygon once there are at least three. The filter button collects the IDs of the
' visible olPOI markers inside that polygon into lFilterPoiIds, then refreshes the grid. Clearing
' or deleting points shrinks or resets the overlay and that list, and every handler ends with
' EnableButtons.
Imports DevExpress.XtraBars.Docking2010.Base
Imports DevExpress.XtraLayout
Imports DevExpress.XtraScheduler.Native
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports ZenroRa

Partial Public Class F_GMapGridView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Ribbonbar"

    ''' <summary>
    ''' Markers, polygons and collected IDs are cleared in every case; passing True also switches
    ''' selection mode off.
    ''' </summary>
    Private Sub ClearSelection(bolClearAll As Boolean)
        If bolClearAll = True Then bbiSelectionActive.Down = False
        olFilter.Markers.Clear()
        olFilter.Polygons.Clear()
        lFilterPoiIds.Clear()
    End Sub

    Private Sub bbiSelectionStart_DownChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelectionActive.DownChanged
        EnableButtons()
    End Sub

    Private Sub bbiSelectionClear_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelectionClear.ItemClick
        ClearSelection(True)
        gridView.RefreshData()
        EnableButtons()
    End Sub


    Private Sub bbiDeleteLastPoint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteLastPoint.ItemClick
        If olFilter.Markers.Count() > 0 Then
            ' Exit For stops after the first pass, so only the most recently placed marker is
            ' removed.
            For i = (olFilter.Markers.Count() - 1) To 0 Step -1
                olFilter.Markers.RemoveAt(i)
                Exit For
            Next
            ' Passing False makes the polygon disappear once fewer than three markers remain.
            RepaintGeoPolygon(False)
        End If

        If olFilter.Markers.Count() = 0 Then
            ClearSelection(True)
        End If

        EnableButtons()
    End Sub

    Private Sub bbiSelectionFilter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelectionFilter.ItemClick
        Dim geoPolygon As List(Of PointLatLng)

        lFilterPoiIds.Clear()

        If olFilter.Polygons.Count = 0 Then
            C_MssgBox.Meldung("FE-GM-13", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        ' Only the first polygon is used; RepaintGeoPolygon never keeps more than one.
        geoPolygon = olFilter.Polygons(0).Points

        Dim direction As List(Of GMapMarker) = olPOI.Markers.Where(Function(m) m.IsVisible() = True AndAlso IsPointInPolygon(m.Position, geoPolygon)).ToList()

        For Each marker As GMapMarker In direction
            If marker.Tag IsNot Nothing Then
                ' The Tag is cast through GeoTagPOI to GeoTag to read ID_TABLE, and the "0" prefix
                ' goes before CInt, so "42" becomes "042" and then 42.
                lFilterPoiIds.Add(CInt("0" & DirectCast(DirectCast(marker.Tag, GeoTagPOI), GeoTag).ID_TABLE))
            End If
        Next

        gridView.RefreshData()

        ' Selection mode ends after each filter run, so further clicks no longer add points.
        If Me.isSelectionActive() = True Then bbiSelectionActive.Down = False

        If lFilterPoiIds.Count() = 0 Then
            C_MssgBox.Meldung("FE-GM-13", ucMssgBoxTyp.Information, "", "")
        End If

        EnableButtons()
    End Sub

    ''' <summary>
    ''' Ray casting with the even-odd rule: j trails i, so each edge (j,i) is tested, including the
    ''' closing edge from the last vertex to the first. For the square with lat and lng from 0 to 2
    ''' and point (1,1), only the edges at lng 0 and lng 2 span lat 1. Only the crossing at lng 2
    ''' lies east of the point, so there is one toggle and the point is inside. The first test
    ''' guarantees different latitudes, so the division cannot be by zero.
    ''' </summary>
    Private Function IsPointInPolygon(point As PointLatLng, polygon As List(Of PointLatLng)) As Boolean
        Dim isInside As Boolean = False
        Dim j As Integer = polygon.Count() - 1

        For i As Integer = 0 To polygon.Count() - 1
            If (polygon(i).Lat > point.Lat) <> (polygon(j).Lat > point.Lat) AndAlso
                point.Lng < (polygon(j).Lng - polygon(i).Lng) * (point.Lat - polygon(i).Lat) / (polygon(j).Lat - polygon(i).Lat) + polygon(i).Lng Then
                isInside = Not isInside
            End If
            j = i
        Next

        Return isInside
    End Function

    Private Sub RepaintGeoPolygon(bolForward As Boolean)

        ' With three or more markers, the polygon is rebuilt from all marker positions in
        ' placement order and replaces any earlier one.
        If olFilter.Markers.Count() > 2 Then
            Dim pointList As New List(Of PointLatLng)

            For Each marker As GMapMarker In olFilter.Markers
                pointList.Add(marker.Position)
            Next

            For i = olFilter.Polygons.Count() - 1 To 0 Step -1
                olFilter.Polygons.RemoveAt(i)
            Next

            Dim geoPolygon As New GMapPolygon(pointList, "VerbindungsPolygon") With {.IsHitTestVisible = True}
            olFilter.Polygons.Add(geoPolygon)
        Else
            ' When adding a point (True), fewer than three markers leave the overlay unchanged;
            ' when deleting a point, any polygon is removed.
            If bolForward = False Then
                If olFilter.Markers.Count < 3 Then
                    For i = olFilter.Polygons.Count() - 1 To 0 Step -1
                        olFilter.Polygons.RemoveAt(i)
                    Next
                End If
            End If
        End If
    End Sub
#End Region

#Region "Map Functions"

    Private Sub AddFilterMarkerToMap(pointPosition As PointLatLng)
        ' The new point is tagged "POLYGON" and placed on the filter overlay before the outline is
        ' redrawn.
        C_GMapComm.SetLineMarker(pointPosition, New GeoTagPOI("POLYGON"), olFilter)
        RepaintGeoPolygon(True)

        EnableButtons()
    End Sub
#End Region

End Class
