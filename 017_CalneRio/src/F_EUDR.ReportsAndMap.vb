' Adds report selection, grid-to-map linking, map editing and EUDR service actions to the F_EUDR
' form. InitReportsList fills the report-template submenu from EUDR_*.repx files and mirrors those
' entries into the preview popup menu. Focus and row-count changes in gvProducent drive
' SelectGeoObject, which highlights the focused producer's map objects and fits the view to them.
' The add-point, add-polygon and service handlers set isChange when their shared C_EUDR call
' succeeds, then reload the affected data.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Styles
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports System.IO
Imports LanviVo.C_SharedData
Imports LanviVo
Imports ObneZoCore.C_Shared01
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Filtering

Partial Public Class F_EUDR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Bearbeitung via Code"


#End Region


#Region "Report"
    Private Sub InitReportsList()
        Dim bolActiveExists As Boolean

        ' Handlers of the old buttons are detached before the links are cleared, so repeated calls
        ' do not leave stale buttons firing RepTemplate_Changed.
        C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf RepTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        Dim strActiveReport As String = ""

        If System.IO.Directory.Exists(C_SharedData.PathPrintTempLates) = True Then
            Dim di As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim diar1 As IO.FileInfo() = di.GetFiles("EUDR_*.repx")
            Dim dra As IO.FileInfo

            Dim bbi As BarItem
            If strActiveReport = "" OrElse IO.File.Exists(strActiveReport) = False Then
                strActiveReport = ""
                'Report Name
                If diar1.Length = 0 Then
                    bbi = New BarButtonItem(rcEUDR.Manager, ColString("1419"), 85)
                    bbi.Name = "bbiR_" & bbi.Caption
                    bbi.Tag = ""
                    AddHandler bbi.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(bbi)
                End If
            Else
                bbi = New BarButtonItem(rcEUDR.Manager, IO.Path.GetFileNameWithoutExtension(strActiveReport), 85)
                bbi.Name = "bbiR_" & bbi.Caption
                bbi.Tag = strActiveReport
                AddHandler bbi.ItemClick, AddressOf RepTemplate_Changed
                bsiRepTemplate.AddItem(bbi)
            End If

            ' Each template file becomes a button whose Tag holds its full path;
            ' RepTemplate_Changed and the preview handler read the path from that Tag.
            For Each dra In diar1
                If strActiveReport <> dra.FullName Then
                    Dim bbi1 As BarItem = New BarButtonItem(rcEUDR.Manager, IO.Path.GetFileNameWithoutExtension(dra.FullName), 85)
                    bbi1.Name = "bbiR_" & bbi1.Caption
                    bbi1.Tag = dra.FullName
                    AddHandler bbi1.ItemClick, AddressOf RepTemplate_Changed
                    bsiRepTemplate.AddItem(bbi1)
                End If
            Next

        End If

        If strActiveReport <> "" Then
            For ic = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks.Item(ic).Item.Tag = strActiveReport Then
                    RepTemplate_Changed(bsiRepTemplate.ItemLinks.Item(ic), Nothing)
                    bolActiveExists = True
                    Exit For
                End If
            Next
        End If

        ' If no entry matched an active report, the first entry is selected, either the
        ' placeholder or the first file found.
        If bolActiveExists = False And bsiRepTemplate.ItemLinks.Count > 0 Then
            RepTemplate_Changed(bsiRepTemplate.ItemLinks.Item(0), Nothing)
        End If

        ' The submenu is shown only when there is an actual choice, meaning more than one entry.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)


#Region "Gleiche Items Popupmenu als Report"
        C_Menu.DisposeItems(pmReport.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReport.ItemLinks.Clear()
        ' The handler is removed first because it is added again below in the single-entry case;
        ' without this, each call would add one more subscription.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""

        For i As Integer = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim bbi As New BarButtonItem(rcEUDR.Manager, bsiRepTemplate.ItemLinks.Item(i).Caption, 85)
            bbi.Tag = bsiRepTemplate.ItemLinks.Item(i).Item.Tag
            AddHandler bbi.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReport.ItemLinks.Add(bbi)


        Next


        ' With several templates the preview button becomes a dropdown over pmReport; with one, a
        ' click on the button itself previews the template stored in its Tag.
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If bsiRepTemplate.ItemLinks.Count = 1 Then
                bbiReportPreview.Tag = bsiRepTemplate.ItemLinks.Item(0).Item.Tag
            End If

            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If

#End Region

    End Sub

#End Region

#Region "Enabled"
    Private Function bbiBearbeitenEnabled() As Boolean
        ' Editing requires the button to be enabled and the form not to be in read-only mode.
        Return bbiBearbeiten.Enabled AndAlso Not bolReadOnly
    End Function

#End Region

#Region "Gridview"

    Private Sub gvProducent_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvProducent.FocusedRowChanged
        ' gvProducent.Tag acts as a Boolean switch; while it is False, focus changes do not touch
        ' the map.
        If gvProducent.Tag = False Then Exit Sub
        Dim intProducent As Integer
        If gvProducent.FocusedRowHandle >= 0 Then
            ' Prefixing "0" makes an empty ID convert to 0 instead of failing; for example, ID 42
            ' gives "042", which converts to 42. Without a data row focused, the value stays 0.
            intProducent = "0" & gvProducent.GetDataRow(gvProducent.FocusedRowHandle).Item("ID").ToString
        End If
        SelectGeoObject(intProducent)

    End Sub

    ' Change 2024.11.21 Improvement while loading and clicking filter buttons
    Private Sub gvProducent_RowCountChanged(sender As Object, e As EventArgs) Handles gvProducent.RowCountChanged
        ' The map is redrawn whenever filtering changes the row count, then the focused producer
        ' is highlighted again if a data row is still focused.
        RefreshGmap()
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvProducent_FocusedRowChanged(gvProducent, Nothing)
        End If
    End Sub


#End Region

#Region "GMap"
    Private Sub SelectGeoObject(strID As String)
        Dim MapPoints As List(Of GMap.NET.PointLatLng) = SelectGeoObjects(strID)
        MapControl.Refresh()
        ' With two or more points, a temporary route through all of them is used only to zoom and
        ' center the view; a single point is centered; with none, the view shows all geo objects.
        If MapPoints.Count > 1 Then
            Dim geoRoute As New GMap.NET.WindowsForms.GMapRoute(MapPoints, "helproute")
            MapControl.ZoomAndCenterRoute(geoRoute)
        Else
            If MapPoints.Count = 1 Then
                MapControl.Position = MapPoints.Item(0)
            Else
                MapControl.ZoomAllGeoObjects()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each polygon, route and marker must carry a ZenroRa.GeoTag in its Tag, since every one is
    ''' cast without a check. Objects whose ID_TABLE equals id_Kopf are drawn highlighted and all
    ''' others in normal style.
    ''' </summary>
    Private Function SelectGeoObjects(ByVal id_Kopf As Integer) As List(Of GMap.NET.PointLatLng)
        Dim MapPoints As List(Of GMap.NET.PointLatLng)
        Dim lstPolygons As List(Of GMap.NET.WindowsForms.GMapPolygon)
        Dim lstMarkers As List(Of GMap.NET.WindowsForms.GMapMarker)

        For i As Integer = 0 To olPOI.Polygons.Count - 1
            Dim tagPolygon As ZenroRa.GeoTag = CType(olPOI.Polygons.Item(i).Tag, ZenroRa.GeoTag)
            C_Map.SetPolygonAppearance(olPOI.Polygons.Item(i), tagPolygon.ID_TABLE = id_Kopf)
        Next

        For i As Integer = 0 To olPOI.Routes.Count - 1
            Dim tagRoute As ZenroRa.GeoTag = CType(olPOI.Routes.Item(i).Tag, ZenroRa.GeoTag)
            C_Map.SetLineAppearance(olPOI.Routes.Item(i), tagRoute.ID_TABLE = id_Kopf)
        Next

        For i As Integer = 0 To olPOI.Markers.Count - 1
            Dim tagMarker As ZenroRa.GeoTag = CType(olPOI.Markers.Item(i).Tag, ZenroRa.GeoTag)
            C_Map.SetPoiAppearance(olPOI.Markers.Item(i), tagMarker.ID_TABLE = id_Kopf)
        Next

        MapPoints = New List(Of GMap.NET.PointLatLng)

        ' Only polygon vertices and marker positions go into the returned points, so matching
        ' routes are highlighted but do not affect the zoom.
        lstPolygons = (From p In olPOI.Polygons
                       Where CType(p.Tag, ZenroRa.GeoTag).ID_TABLE = id_Kopf
                       Select p).ToList()
        For i As Integer = 0 To lstPolygons.Count - 1
            MapPoints.AddRange(lstPolygons.Item(i).Points)
        Next

        lstMarkers = (From m In olPOI.Markers
                      Where CType(m.Tag, ZenroRa.GeoTag).ID_TABLE = id_Kopf
                      Select m).ToList()
        For i As Integer = 0 To lstMarkers.Count - 1
            MapPoints.Add(lstMarkers.Item(i).Position)
        Next

        Return MapPoints
    End Function

    Private Sub bbiAddPOI_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPOI.ItemClick
        Dim intProducent As Integer
        If gvProducent.FocusedRowHandle >= 0 Then
            intProducent = "0" & gvProducent.GetDataRow(gvProducent.FocusedRowHandle).Item("ID").ToString
        End If

        ' Without a focused producer with a positive ID, an information message is shown and
        ' nothing is added.
        If intProducent <= 0 Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        ' The producer is reloaded and the form marked changed only when geoAddPoint reports
        ' success.
        If C_EUDR.geoAddPoint(intProducent, ucMap) Then
            RefreshProducent(intProducent)
            isChange = True
        End If
    End Sub

    Private Sub bbiAddPolygon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPolygon.ItemClick
        Dim intProducent As Integer
        If gvProducent.FocusedRowHandle >= 0 Then
            intProducent = "0" & gvProducent.GetDataRow(gvProducent.FocusedRowHandle).Item("ID").ToString
        End If

        If intProducent <= 0 Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        ' Same flow as adding a point, but through geoAddPolygon.
        If C_EUDR.geoAddPolygon(intProducent, ucMap) Then
            RefreshProducent(intProducent)
            isChange = True
        End If
    End Sub
#End Region

#Region "eudrService"

    Private Sub bbiEudrServiceSubmit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEudrServiceSubmit.ItemClick
        ' After a successful submit, the header data and the producer list are reloaded, and
        ' RefreshProducent gets 0 instead of a specific producer ID.
        If C_EUDR.serviceEudr_ExecuteDDSSubmit(Me, IdKopf) Then
            isChange = True
            RefreshData()
            RefreshProducent(0)
        End If
    End Sub

    Private Sub bbiEudrServiceGetInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEudrServiceGetInfo.ItemClick
        ' Follows the same success path as the submit handler, using the get-info service call.
        If C_EUDR.serviceEudr_ExecuteDDSGetInfo(Me, IdKopf) Then
            isChange = True
            RefreshData()
            RefreshProducent(0)
        End If
    End Sub

    Private Sub bbiEudrServiceGetStatment_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEudrServiceGetStatment.ItemClick
        ' Follows the same success path as the submit handler, using the get-statement service
        ' call.
        If C_EUDR.serviceEudr_ExecuteDDSGetStatement(Me, IdKopf) Then
            isChange = True
            RefreshData()
            RefreshProducent(0)
        End If
    End Sub

#End Region
End Class
