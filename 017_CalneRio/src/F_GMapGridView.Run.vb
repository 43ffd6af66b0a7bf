' Keeps a map in step with a DevExpress grid view owned by the caller. Run attaches handlers to
' that grid, builds the map and loads geo objects for the IDs of the grid's data rows. Focusing a
' grid row selects and zooms to its object, and clicking a map object focuses the matching row.
' While selection mode is on, left clicks add filter markers, and a non-empty lFilterPoiIds makes
' the grid's custom row filter hide rows whose ID is not listed. bolHandelAction stops
' single-point recentering while the form itself moves the grid focus, and the grid handlers are
' removed on closing.
Imports CalbeTra.c_mdi
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports WfpLocCore
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports ZenroRa
Imports CalneRio.C_Map
Imports System.Linq
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_GMapGridView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMapDx As DevExpress.XtraBars.BarAndDockingController

#Region "---Extern Classe----"
#End Region
#Region "---Variable declarations---"

    ' Grid View

#End Region

#Region "---Selfmade Properties---"
    ''' <summary>
    ''' Hidden from designer serialization, so the designer never writes a nodeTag value into the
    ''' generated initialization code.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibilityAttribute(
   System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ActualNodeTag() As String
        Set(ByVal value As String)
            nodeTag = value
        End Set
    End Property

#End Region

#Region "---Extern Properties---"
#End Region

#Region "---Extern Fields---"
#End Region

#Region "---Constructor---"
#End Region

#Region "----Properties---"
    Private ReadOnly Property MapControl As GMap.NET.WindowsForms.GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property
#End Region

#Region "---Public Methods---"

    ''' <summary>
    ''' nodeTag and gridView must be set before InitMap and RefreshGmap, which read both.
    ''' bolHandelAction is set only after the first refresh, so a single-point selection during
    ''' loading does not move the map. Always returns True.
    ''' </summary>
    Public Function Run(ByVal pNodeTag As String, ByVal pGridView As GridView) As Boolean
        C_Loc.LoadFormStrings(Me)

        Dim loFAction As New C_FormAction(Me)
        loFAction.InitCustomActionMenu()

        nodeTag = pNodeTag
        gridView = pGridView
        Call LanviVo.C_Position.LoadFormDX(Me)
        ' These handlers sit on a grid owned elsewhere, so FormClosing must remove them or the
        ' grid keeps calling into the closed form.
        AddHandler pGridView.CustomRowFilter, AddressOf gv_CustomRowFilter
        AddHandler pGridView.FocusedRowChanged, AddressOf gv_FocusedRowChanged
        AddHandler pGridView.RowCountChanged, AddressOf gv_RowCountChanged

        EnableButtons()

        InitMap()
        RefreshGmap(True, True)

        bolHandelAction = True

        Me.Show()

        Return True
    End Function
    Private Sub gv_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)

        Dim view As GridView = CType(sender, GridView)
        ' Without a usable ID column, the focus change falls back to ID 0.
        If GetColumNameID() = "" Then
            SelectGeoObject(0)
            Return
        End If
        If view.FocusedRowHandle < 0 Then
            SelectGeoObject(0)
            Return
        End If
        ' The "0" prefix keeps CInt in SelectGeoObject from failing on an empty value: "" becomes
        ' "0", and "42" becomes "042", which is 42.
        SelectGeoObject("0" + view.GetDataRow(view.FocusedRowHandle).Item(GetColumNameID).ToString)
    End Sub

    Private Sub gv_RowCountChanged(sender As Object, e As EventArgs)
        RefreshGmap(True, False)
    End Sub
    ''' <summary>
    ''' Filters only while the map selection has produced POI IDs. With {5, 7}, a row with ID 6 is
    ''' hidden and rows 5 and 7 stay visible. With an empty list, every row is shown.
    ''' </summary>
    Private Sub gv_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs)
        Dim varColumName As Object = GetColumNameID()
        If varColumName = "" Then
            Return
        End If
        If lFilterPoiIds.Count = 0 Then
            Return
        End If
        ' ListSourceRow indexes the underlying DataView, not a grid row handle. A DBNull ID is
        ' treated as 0.
        Dim dv As DataView = TryCast(TryCast(sender, GridView).DataSource, DataView)
        Dim id As Integer = If(IsDBNull(dv(e.ListSourceRow).Item(varColumName)), 0, Convert.ToInt32(dv(e.ListSourceRow).Item(varColumName)))
        If lFilterPoiIds.Contains(id) = False Then
            e.Visible = False
            e.Handled = True
        End If

    End Sub
    Private Sub EnableButtons()
        ' Delete-last-point is shown only in selection mode. The other buttons depend on what the
        ' filter overlay and the filter ID list currently hold.
        bbiDeleteLastPoint.Visibility = If(isSelectionActive(), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiDeleteLastPoint.Enabled = olFilter.Markers.Count > 0
        bbiSelectionFilter.Enabled = olFilter.Polygons.Count > 0
        bbiSelectionClear.Enabled = olFilter.Markers.Count > 0 Or olFilter.Polygons.Count > 0 Or lFilterPoiIds.Count > 0

    End Sub
    Public Sub CloseForm()
        bbiClose.PerformClick()
    End Sub
    ''' <summary>
    ''' The public overload always forces a refresh, which also clears the current selection.
    ''' </summary>
    Public Sub RefreshGmap(ByVal zoomToAll As Boolean)
        RefreshGmap(zoomToAll, True)
    End Sub
    ''' <summary>
    ''' Rebuilds the POI overlay from the IDs of the grid's data rows, queried through the map
    ''' stored procedure, then restores the focused row's selection or falls back to the default
    ''' view.
    ''' </summary>
    Private Sub RefreshGmap(ByVal zoomToAll As Boolean, ByVal forceRefresh As Boolean)
        olPOI.Clear()
        If forceRefresh Then ClearSelection(True)

        If gridView.Columns.Item(GetColumNameID) Is Nothing Then Return
        Dim lIds As New List(Of Integer)
        For intRow As Integer = 0 To gridView.DataRowCount - 1
            Dim strRowId As String = gridView.GetDataRow(intRow).Item(GetColumNameID).ToString
            ' Empty IDs, such as DBNull rendered as text, are skipped. Any other value must be
            ' numeric for CInt.
            If strRowId <> "" Then lIds.Add(CInt(strRowId))
        Next
        Dim lStrIds As List(Of String) = lIds.Distinct.Select(Function(s) s.ToString()).ToList
        Dim strIDs As String = ""
        ' More than 500 distinct IDs are sent in batches of 400. For example, 1,050 IDs give calls
        ' with 400, 400 and 250 IDs. At 500 or fewer, a single call is made.
        If lStrIds.Count > 500 Then
            Dim lStrIdsTmp As New List(Of String)
            For i As Integer = 0 To lStrIds.Count - 1
                lStrIdsTmp.Add(lStrIds(i))
                ' The second test flushes the last, partial batch.
                If lStrIdsTmp.Count = 400 Or i = lStrIds.Count - 1 Then
                    strIDs = Join(lStrIdsTmp.ToArray, ",")
                    Dim dtGeoObjects As DataTable = DorlaVex.C_Data.Table("wfp_MAP_MODULE_SEL",
                                                  DorlaVex.C_Data.ParBindNVarCh("pNodeTag", nodeTag.Length, nodeTag),
                                                  DorlaVex.C_Data.ParBindInt32("pID_USERS", ID_User),
                                                  DorlaVex.C_Data.ParBindInt32("pID_ACL", ID_ACL),
                                                  DorlaVex.C_Data.ParBindNVarCh("pIDs", strIDs.Length, strIDs))
                    AddGeoObjects(CorrectDataTable(dtGeoObjects), olPOI)
                    lStrIdsTmp = New List(Of String)
                End If
            Next
        Else
            If lStrIds.Count > 0 Then
                strIDs = Join(lStrIds.ToArray, ",")
                Dim dtGeoObjects As DataTable = DorlaVex.C_Data.Table("wfp_MAP_MODULE_SEL",
                                                  DorlaVex.C_Data.ParBindNVarCh("pNodeTag", nodeTag.Length, nodeTag),
                                                  DorlaVex.C_Data.ParBindInt32("pID_USERS", ID_User),
                                                  DorlaVex.C_Data.ParBindInt32("pID_ACL", ID_ACL),
                                                  DorlaVex.C_Data.ParBindNVarCh("pIDs", strIDs.Length, strIDs))
                AddGeoObjects(CorrectDataTable(dtGeoObjects), olPOI)
            End If
        End If

        ' Only when something was loaded does the focused row get reselected. Otherwise the map
        ' resets to zoom 12 at the default position.
        If olPOI.Markers.Count > 0 Or olPOI.Polygons.Count > 0 Or olPOI.Routes.Count > 0 Then
            If gridView.FocusedRowHandle >= 0 Then
                If gridView.GetDataRow(gridView.FocusedRowHandle) IsNot Nothing Then
                    SelectGeoObject(gridView.GetDataRow(gridView.FocusedRowHandle).Item(GetColumNameID).ToString)
                Else
                    SelectGeoObject(0)
                End If

            End If

            If zoomToAll Then MapControl.ZoomAllGeoObjects()
        Else
            MapControl.Zoom = 12
            MapControl.Position = GetDefaultPosition()
        End If
    End Sub
    ''' <summary>
    ''' Works on a copy, so the caller's table is unchanged. It adds ID_TABLE, ID_TABLE_GEO,
    ''' ID_GEO_POSITION and TYP to every row, copying both table IDs from ID, setting the position
    ''' to 0 and marking the row as "POI". The click handlers below look up grid rows by a tag's
    ''' ID_TABLE.
    ''' </summary>
    Private Function CorrectDataTable(ByVal dt As DataTable) As DataTable
        Dim dtResult As DataTable = dt.Copy
        dtResult.Columns.Add("ID_TABLE", GetType(Integer))
        dtResult.Columns.Add("ID_TABLE_GEO", GetType(Integer))
        dtResult.Columns.Add("ID_GEO_POSITION", GetType(Integer))
        dtResult.Columns.Add("TYP", GetType(String))

        For intRow As Integer = 0 To dtResult.Rows.Count - 1
            dtResult.Rows(intRow)("ID_TABLE") = dtResult.Rows(intRow)("ID")
            dtResult.Rows(intRow)("ID_TABLE_GEO") = dtResult.Rows(intRow)("ID")
            dtResult.Rows(intRow)("ID_GEO_POSITION") = 0
            dtResult.Rows(intRow)("TYP") = "POI"
        Next
        Return dtResult
    End Function
#End Region

#Region "---Private Methods---"

    ''' <summary>
    ''' Reads the user's saved provider name, which stays empty if the user row is missing. Provider
    ''' and layer lists are registered before the access mode and provider are chosen.
    ''' </summary>
    Private Sub InitMap()
        Dim strProvider As String = ""
        Dim dtUser = DorlaVex.C_Data.Table("wfp_USERS_SEL",
                                             DorlaVex.C_Data.ParBindInt32("ID_USERS", ID_User))
        If dtUser.Rows.Count <> 0 Then
            strProvider = dtUser.Rows(0).Item("GMAP_PROVIDER").ToString
        End If

        dtUser = Nothing

        ucMap.InitMapProvider(GetGmapProviders)
        ucMap.InitMapLayerProvider(GetGmapCustomLayersProviders)

        ucMap.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strProvider)
        MapControl.Position = GetDefaultPosition()

        ' The filter overlay is added first, so POI objects are drawn above it.
        MapControl.Overlays.Add(olFilter)
        MapControl.Overlays.Add(olPOI)

        ucMap.SettingsTooltipVisibility = False
        ucMap.IsTooltipVisible = True
        ' For node tag "BM", provider changes are not stored for the user.
        If nodeTag <> "BM" Then

            AddHandler ucMap.Map_ProviderChanged, Sub(map As GMap.NET.MapProviders.GMapProvider) SetUserMapProvider(map)

        End If
        MapControl.CanDragMap = True
    End Sub
    ''' <summary>
    ''' Takes a numeric string. Several points are fitted through a temporary route that is never
    ''' added to an overlay. One point recenters the map only while bolHandelAction is True. No
    ''' points zoom to all objects.
    ''' </summary>
    Private Sub SelectGeoObject(ByVal strID As String)

        Dim geoPointsList As List(Of PointLatLng) = SelectGeoObjects(CInt(strID), olPOI)
        MapControl.Refresh()
        If geoPointsList.Count > 1 Then
            Dim roadM = New GMap.NET.WindowsForms.GMapRoute(geoPointsList, "helproute")
            MapControl.ZoomAndCenterRoute(roadM)
        ElseIf geoPointsList.Count = 1 Then
            If bolHandelAction Then
                MapControl.Position = geoPointsList.Item(0)
            End If
        Else
            MapControl.ZoomAllGeoObjects()
        End If
    End Sub

    ''' <summary>
    ''' Polygon, route and marker clicks each focus the grid row whose ID matches the tag's
    ''' ID_TABLE. Items without a tag are ignored.
    ''' </summary>
    Private Sub gmcGMap_OnPolygonClick(ByVal item As GMap.NET.WindowsForms.GMapPolygon, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnPolygonClick
        If item.Tag IsNot Nothing Then
            Dim strID As String = CType(item.Tag, GeoTag).ID_TABLE
            SelectRowID(strID)
        End If
    End Sub
    Private Sub gmcGMap_OnRouteClick(ByVal item As GMap.NET.WindowsForms.GMapRoute, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnRouteClick
        If item.Tag IsNot Nothing Then
            Dim strID As String = CType(item.Tag, GeoTag).ID_TABLE
            SelectRowID(strID)
        End If

    End Sub
    Private Sub gmcGMap_OnMarkerClick(ByVal item As GMap.NET.WindowsForms.GMapMarker, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        If item.Tag IsNot Nothing Then
            Dim strID As String = CType(item.Tag, GeoTag).ID_TABLE
            SelectRowID(strID)
        End If
    End Sub
    Private Sub ucMap_Map_MouseClick(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseClick
        ' Only left clicks in selection mode add a filter point. DoEvents lets the map repaint the
        ' new marker at once.
        If isSelectionActive() AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            Dim x As Double = MapControl.FromLocalToLatLng(e.X, e.Y).Lat
            Dim y As Double = MapControl.FromLocalToLatLng(e.X, e.Y).Lng
            Dim p As New PointLatLng(x, y)
            AddFilterMarkerToMap(p)
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' rowHandle starts at 0, so the search runs from the first row. Integer.MinValue means not
    ''' found. If the row is already focused, nothing happens.
    ''' </summary>
    Private Sub SelectRowID(ByVal strID As String)
        Dim rowHandle As Integer
        rowHandle = gridView.LocateByDisplayText(rowHandle, gridView.Columns.Item(GetColumNameID), strID)

        If rowHandle <> Integer.MinValue AndAlso rowHandle <> gridView.FocusedRowHandle Then
            ' Cleared so that the resulting FocusedRowChanged does not recenter the map away from
            ' where the user clicked. It is restored after DoEvents has processed that event.
            bolHandelAction = False
            gridView.ClearSelection()
            If gridView.GridControl.FindForm IsNot Nothing Then
                CType(gridView.GridControl, Control).BringToFront()
                CType(gridView.GridControl.FindForm, Windows.Forms.Form).Focus()
            End If

            gridView.GridControl.Focus()
            gridView.Focus()
            gridView.FocusedRowHandle = rowHandle
            gridView.MakeRowVisible(rowHandle)
            gridView.SelectRow(rowHandle)

#Region "Related to W10 Error UX"
            System.Windows.Forms.Application.DoEvents()
#End Region
            bolHandelAction = True
        End If
    End Sub
    Private Function GetFocusedID() As Integer
        If gridView.FocusedRowHandle >= 0 Then
            ' The "0" prefix turns an empty ID into 0.
            GetFocusedID = CInt("0" + gridView.GetDataRow(gridView.FocusedRowHandle).Item(GetColumNameID).ToString)
        Else
            GetFocusedID = 0
        End If
    End Function
    ''' <summary>
    ''' Caches the ID column name on first success, preferring "ID" over "IZ_SEL_ID". If neither
    ''' column exists, it returns "" and checks again on every call.
    ''' </summary>
    Private Function GetColumNameID()
        If columnID = "" Then
            If gridView.Columns("ID") IsNot Nothing Then
                columnID = "ID"
            ElseIf gridView.Columns("IZ_SEL_ID") IsNot Nothing Then
                columnID = "IZ_SEL_ID"
            End If
        End If
        Return columnID
    End Function
#End Region

#Region "---Events---"

    ' Close Forms
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ' Close Form Cleanup
    Private Sub F_GMapPrintAssistent_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the handlers that Run attached to the external grid.
        RemoveHandler gridView.CustomRowFilter, AddressOf gv_CustomRowFilter
        RemoveHandler gridView.FocusedRowChanged, AddressOf gv_FocusedRowChanged
        RemoveHandler gridView.RowCountChanged, AddressOf gv_RowCountChanged
        CalbeTra.c_mdi.MDIFormClose(Me.Handle, False, ID_User)
        ' Saves the layout that Run loaded through LoadFormDX.
        Call SaveFormDX(Me)
    End Sub
#End Region

    Private Sub F_GMapGridView_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Selects ID 0 once the form is visible. If that yields no points, SelectGeoObject zooms
        ' to all objects.
        SelectGeoObject("0")
    End Sub

    Private Function isSelectionActive() As Boolean
        ' Selection mode is the pressed state of the toggle button.
        Return bbiSelectionActive.Down
    End Function
End Class

#Region "---Class Extends---"
#End Region
