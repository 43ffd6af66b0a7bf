' Shows the Polter locations of one BM_KOPF record as markers on a GMap overlay and keeps the
' selected marker in step with a Polter grid view that the caller owns. The constructor hooks the
' grid's focus event and sets up the map, then Run loads the markers through RefreshPolterPOI.
' When the grid focus moves, the map zooms to the matching marker, and clicking a marker focuses
' the matching grid row. The grid's Tag acts as a flag: while it is False the focus handler skips
' zooming, so the control can move the focus itself without the map jumping. Two ribbon buttons
' save the visible map as a JPEG in POLTER.BM_KARTE or BM_KOPF.KARTE.
Option Explicit On

Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.IO
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports ZenroRa
Imports WfpLocCore
Imports CalneRio
Imports JaldeRio

Public Class ucMapBM
    ''' <summary>
    ''' Holds one marker per Polter, and each marker's Tag carries its Polter ID. ZoomPolterByID and
    ''' the marker-click handler use that ID to match markers to grid rows.
    ''' </summary>
    Private olPolter As GMapOverlay = New GMapOverlay("POLTER")
    Private bolReadOnly As Boolean
    Private IdBmKopf As Integer
    Private GridViewPolter As GridView
    ''' <summary>
    ''' ID of the focused Polter grid row, or 0 when no data row is focused; EnableButtons and the
    ''' Polter image button check it.
    ''' </summary>
    Private Id_Polter As Integer = 0
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "1111,1160,1240,1296", "")

    Public Sub New(ByVal pIdBmKopf As Integer, ByRef pPolterGridViewByRef As GridView)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        IdBmKopf = pIdBmKopf
        GridViewPolter = pPolterGridViewByRef
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        ' The grid belongs to the caller, and only its reference is kept here, so focus changes
        ' made anywhere on that grid reach this control.
        AddHandler GridViewPolter.FocusedRowChanged, AddressOf GridPolter_FocusedRowChanged
        InitMap()
    End Sub
    Private Sub InitMap()
        Dim GmapProvider As String = ""
        Dim strSQL As String = "wfp_USERS_SEL"
        Dim dt As DataTable
        Dim params() As Microsoft.Data.SqlClient.SqlParameter = {
                                                 C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
        dt = C_Data.Table(strSQL, params)

        ' If the user row is missing, the provider name passed to SetMapProvider stays empty.
        If dt.Rows.Count <> 0 Then
            GmapProvider = dt.Rows(0)("GMAP_PROVIDER").ToString
        End If
        dt = Nothing

        ucMap.InitMapProvider(C_Map.GetGmapProviders)
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(GmapProvider)
        Me.MapControl.Position = C_Map.GetDefaultPosition
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility
        AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf Map_TooltipVisibilityChanged
        ' The overlay is attached here once; RefreshPolterPOI only clears and refills its markers.
        Me.MapControl.Overlays.Add(Me.olPolter)
        Me.MapControl.CanDragMap = True

    End Sub


    Private ReadOnly Property MapControl As GMapControl
        Get
            Return ucMap.Map
        End Get

    End Property


    ''' <summary>
    ''' Set Readonly status
    ''' </summary>
    Public Sub SetReadOnly(ByVal _bolReadOnly As Boolean)
        bolReadOnly = _bolReadOnly
        EnableButtons()
    End Sub
    ''' <summary>
    ''' The Kartentyp and access-mode items are always hidden. The Polter image also needs a focused
    ''' Polter, so a focus change must call this again.
    ''' </summary>
    Private Sub EnableButtons()

        bsiKartentyp.Visibility = BarItemVisibility.Never
        bsiAccessMode.Visibility = BarItemVisibility.Never
        bbiImageMapBM.Enabled = Not bolReadOnly
        bbiImageMapPolter.Enabled = Id_Polter <> 0 AndAlso Not bolReadOnly
    End Sub


    Private Sub GridPolter_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Id_Polter is reset first so it stays 0 for a null sender or when no data row is focused.
        Id_Polter = 0
        If sender Is Nothing Then
            ZoomAllPolter()
            EnableButtons()
            Exit Sub
        End If
        Dim view As GridView = DirectCast(sender, GridView)
        ' A negative handle means no data row is focused. Zooming happens only while the grid's
        ' Tag holds True.
        If view.FocusedRowHandle < 0 Then
            If view.Tag = True Then ZoomAllPolter()
        Else
            ' The focused row's ID column must convert to Integer.
            Dim id As Integer = CInt(view.GetDataRow(view.FocusedRowHandle)("ID"))
            Id_Polter = id
            If view.Tag = True Then    'Handle wird manuell auf false gesetzt und am ende der Handle wieder auf true gesetzt
                ZoomPolterByID(id)
            End If
        End If
        EnableButtons()
    End Sub
    Public Sub ShowRibbonBar(ByVal bolValue As Boolean, ByVal isFloat As Boolean)
        Me.rcMap.Visible = bolValue
        ' The close group is shown only when the control is floating.
        rpgClose.Visible = isFloat
        Me.PerformLayout()
    End Sub
    Public Sub ShowRibbonBar(ByVal bolValue As Boolean)
        ShowRibbonBar(bolValue, False)
    End Sub

#Region "Polter Funktionen"
    Public Sub ZoomAllPolter()
        SetPolterPOI_Icon(Nothing)

        ' After fitting all markers, the map zooms out one level so the outermost markers are not
        ' at the edge. With no markers the view is left as it is.
        If olPolter.Markers.Count > 0 Then
            MapControl.ZoomAndCenterMarkers(olPolter.Id)
            MapControl.Zoom -= 1
        End If
    End Sub
    Public Sub ZoomPolterByID(ByVal IdPolter As Integer)
        ' Only the first marker whose Tag matches is used. An unknown ID, say 17 with no such
        ' marker, falls back to showing all markers.
        Dim myMarker As List(Of GMapMarker) = (From p As GMapMarker In olPolter.Markers Where CInt(p.Tag) = IdPolter Select p).ToList
        If myMarker.Count = 0 Then
            ZoomAllPolter()
        Else
            SetPolterPOI_Icon(CType(myMarker(0), GMarkerGoogle))
            MapControl.Position = myMarker(0).Position
            MapControl.Zoom = 14
        End If
    End Sub

    Private Sub SetPolterPOI_Icon(ByVal selMarker As GMarkerGoogle)
        ' Every marker is cast to GMarkerGoogle, which holds because AddPOI returns each added
        ' marker as GMarkerGoogle. Passing Nothing leaves all markers unselected.
        For i As Integer = 0 To olPolter.Markers.Count - 1
            CType(olPolter.Markers(i), GMarkerGoogle).Type = C_Map.GetPoiMarkerIcon(False)
        Next
        If selMarker IsNot Nothing Then selMarker.Type = C_Map.GetPoiMarkerIcon(True)

    End Sub
    ''' <summary>
    ''' Durchführung des Usercontrols
    ''' </summary>
    Public Sub Run(ByVal _id_kopfBm As Integer, ByVal _bolReadOnly As Boolean)
        ' Unlike SetReadOnly, this does not call EnableButtons, so the buttons pick up the new
        ' flag at the next SetReadOnly call or focus change.
        bolReadOnly = _bolReadOnly
        IdBmKopf = _id_kopfBm
        RefreshPolterPOI(IdBmKopf)
    End Sub
    Public Sub RefreshPolterPOI(ByVal id_kopfBm As Integer)
        ' Clearing first means repeated calls replace the markers instead of duplicating them.
        olPolter.Markers.Clear()
        Dim listPoi As List(Of C_GmapPoint) = c_BM.GetPolterPOI(id_kopfBm)
        For i As Integer = 0 To listPoi.Count - 1

            AddPOI(listPoi(i).ID, New PointLatLng(listPoi(i).Latitude, listPoi(i).Longtitude), listPoi(i).Tooltip)
        Next
        ZoomAllPolter()
    End Sub


    Private Function AddPOI(ByVal ID_Polter As Integer, ByVal poi As PointLatLng, ByVal strTooltip As String) As GMarkerGoogle
        Dim marker As GMapMarker = C_Map.GetPoiMarker(poi, False)
        marker.Tag = ID_Polter
        marker.ToolTipText = strTooltip
        ' The tooltip mode follows the map's tooltip setting at the moment the marker is created.
        marker.ToolTipMode = If(ucMap.IsTooltipVisible, MarkerTooltipMode.Always, MarkerTooltipMode.OnMouseOver)
        olPolter.Markers.Add(marker)
        Return CType(marker, GMarkerGoogle)
    End Function

#End Region

#Region "Eventhandlers"

    Private Sub bbiZoomAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZoomAll.ItemClick
        ZoomAllPolter()
    End Sub


    Private Sub gmcGMap_OnMarkerClick(item As GMap.NET.WindowsForms.GMapMarker, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        Dim rowHandle As Integer
        ' Searching starts at row handle 0 and matches the ID column's display text against the
        ' marker Tag; Integer.MinValue is the grid's not-found result.
        rowHandle = GridViewPolter.LocateByDisplayText(rowHandle, GridViewPolter.Columns("ID"), CStr(item.Tag))
        If rowHandle <> Integer.MinValue Then
            ' With Tag False, the focus handler still records Id_Polter and updates the buttons
            ' but does not zoom; the clicked marker is highlighted below instead.
            GridViewPolter.Tag = False
            GridViewPolter.FocusedRowHandle = rowHandle
            GridViewPolter.Tag = True
        End If
        SetPolterPOI_Icon(CType(item, GMarkerGoogle))
    End Sub
    Private Sub gmcGMap_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseDown

    End Sub


    Private Sub bbiImageMapPolter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImageMapPolter.ItemClick
        If Id_Polter = 0 Then Exit Sub
        ' Captures the map exactly as currently shown and stores it as JPEG bytes.
        Dim MapImage As Image = Me.MapControl.ToImage()
        Dim ms As New IO.MemoryStream
        MapImage.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        Dim BlobData As Byte() = ms.ToArray()
        ms.Dispose()
        MapImage.Dispose()
        Dim params() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindVarBinary("@DOKUMENT_FILE", BlobData)}
        ' The ID is appended after a literal 0, so Id_Polter 35 gives "WHERE ID =035", which
        ' compares as 35. The image travels as a parameter.
        C_Data.ExecuteSQL("UPDATE POLTER SET " &
                          " DATUM_ANDERUNG = GETDATE() , ID_USERS_ANDERUNG =" & C_SharedData.ID_User &
                          ", BM_KARTE = @DOKUMENT_FILE WHERE ID =0" & Id_Polter, params)
        Dim rowHandle As Integer = GridViewPolter.LocateByDisplayText(rowHandle, GridViewPolter.Columns("ID"), CStr(Id_Polter))
        If rowHandle <> Integer.MinValue Then
            If GridViewPolter.Columns("BM_KARTE") IsNot Nothing Then
                ' Writing the cell lets the grid show the new image without a reload. The focus
                ' then leaves the row and returns to it with Tag False, which raises the focus
                ' events without re-zooming.
                GridViewPolter.SetRowCellValue(rowHandle, "BM_KARTE", BlobData)
                GridViewPolter.Tag = False
                GridViewPolter.FocusInvalidRow()
                GridViewPolter.FocusedRowHandle = CInt(rowHandle)
                GridViewPolter.Tag = True
            End If
        End If
    End Sub


    Private Sub bbiImageMapBM_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImageMapBM.ItemClick
        Dim MapImage As Image = Me.MapControl.ToImage()
        Dim ms As New IO.MemoryStream
        MapImage.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        Dim BlobData As Byte() = ms.ToArray()
        ms.Dispose()
        MapImage.Dispose()
        Dim params() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindVarBinary("@DOKUMENT_FILE", BlobData)}
        C_Data.ExecuteSQL("UPDATE BM_KOPF SET " &
                          " DATUM_ANDERUNG = GETDATE() , ID_USERS_ANDERUNG =" & C_SharedData.ID_User &
                          ", KARTE = @DOKUMENT_FILE WHERE ID =0" & IdBmKopf, params)
        ' Moves the grid focus off its row; if the focus actually changes and Tag holds True, the
        ' handler clears Id_Polter and zooms to all markers.
        GridViewPolter.FocusInvalidRow()
    End Sub


    Private Sub bbiActualPosition_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiActualPosition.ItemClick
        Dim strErrMsg As String = ""
        Dim pos As GMap.NET.PointLatLng = C_GMapComm.ReadGPS_Sensor(strErrMsg)

        ' An empty position with no error text leaves the map unchanged and shows no message.
        If Not pos.IsEmpty Then
            MapControl.Position = pos
        ElseIf strErrMsg <> "" Then
            C_MssgBox.ucMssgBox(strErrMsg, ucMssgBoxTyp.ucError, "", "")
        End If
    End Sub
    Private Sub bbiGmapRoute_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGmapRoute.ItemClick
        Dim frm As New F_GMap
        Dim alMarkers As List(Of GMapMarker) = New List(Of GMapMarker)

        ' The markers are copied into a new list before they are passed to the route form.
        For i As Integer = 0 To olPolter.Markers.Count - 1
            alMarkers.Add(olPolter.Markers(i))
        Next


        frm.Run(True, alMarkers)
        frm.Dispose()
    End Sub

    Private Sub bbiDockDocument_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDockDocument.ItemClick

        ShowRibbonBar(False)
        ' Parent must be a WidgetContainer, otherwise DirectCast throws; the ribbon is hidden
        ' before the document is docked.
        DirectCast(Parent, WidgetContainer).Manager.View.Controller.Dock(DirectCast(Parent, WidgetContainer).Document)

    End Sub


#End Region


    Private Sub Map_TooltipVisibilityChanged(ByVal Visibility As Boolean)
        ' The event's argument is ignored; the current value of ucMap.IsTooltipVisible is the one
        ' stored.
        C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
    End Sub


End Class
