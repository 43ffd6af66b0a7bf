' Shows the geo objects (polygons, routes, markers) belonging to the rows of gvData on a map and
' ties each object to a row through the ID_TABLE of its tag. InitGMap sets up the map from the
' current user's stored provider. The Add buttons open F_GMapAddGeo, save what comes back for the
' focused row and redraw through RefreshGmap. Selecting a row highlights its objects and fits the
' view to them. A left click on an object focuses its row, and a right click deletes it after
' confirmation. The file also exports the view as PNG and builds the column-model menu.
Imports DevExpress.XtraBars
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports ZenroRa

Partial Public Class F_A_GTO_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitGMap()
        ' Overlays are cleared first so the setup starts from an empty map. Only the first row
        ' returned for the current user supplies the provider name.
        MapControl.Overlays.Clear()

        Dim MapProvider As String = String.Empty
        Dim Sql = "midetor_USERS_SEL"
        Dim Par As SqlParameter() = {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
        Dim dt = C_Data.Table(Sql, Par)
        If dt.Rows.Count <> 0 Then
            MapProvider = dt.Rows(0).Item("GMAP_PROVIDER").ToString
        End If
        dt = Nothing

        ' The provider and layer lists and the access mode are given to ucMap before the user's
        ' provider is selected.
        ucMap.InitMapProvider(C_Map.GetGmapProviders)
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(MapProvider)

        MapControl.Position = C_Map.GetDefaultPosition
        MapControl.CanDragMap = True
        ucMap.IsTooltipVisible = C_Map.GetTooltipVisibility
        ' Later tooltip toggles on ucMap are forwarded to C_Map.SetTooltipVisibility.
        AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf C_Map.SetTooltipVisibility
    End Sub

#Region "Overlay - MenuItem_Click"
    ''' <summary>
    ''' A negative handle means no data row is focused, so nothing can be attached. The ID of the
    ''' focused row, together with TableName, becomes the owner of the new object.
    ''' </summary>
    Private Sub bbiAddPOI_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPOI.ItemClick
        If gvData.FocusedRowHandle < 0 Then Exit Sub
        Dim ID_Kopf As String = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString

        Dim midetorFrm As New F_GMapAddGeo("POINT")
        ' The dialog starts at the current map position and zoom and receives the overlay returned
        ' by C_Map.CopyOverlay(gOverlay).
        Dim colGmapPoint = midetorFrm.Run(MapControl.Position, MapControl.Zoom, C_Map.CopyOverlay(gOverlay))
        midetorFrm.Dispose()

        ' An empty result saves nothing. Otherwise the object is stored with 0 as its second
        ' argument, the map is redrawn and bolChange records the edit.
        If colGmapPoint.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("POINT", 0, colGmapPoint, ID_Kopf, TableName)
            RefreshGmap(False)
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Same flow as bbiAddPOI_ItemClick, with the geo type TEXT.
    ''' </summary>
    Private Sub bbiAddText_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddText.ItemClick
        If gvData.FocusedRowHandle < 0 Then Exit Sub
        Dim ID_Kopf As String = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString

        Dim midetorFrm As New F_GMapAddGeo("TEXT")
        Dim colGmapPoint = midetorFrm.Run(MapControl.Position, MapControl.Zoom, C_Map.CopyOverlay(gOverlay))
        midetorFrm.Dispose()

        If colGmapPoint.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("TEXT", 0, colGmapPoint, ID_Kopf, TableName)
            RefreshGmap(False)
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Same flow as bbiAddPOI_ItemClick, with the geo type LINE.
    ''' </summary>
    Private Sub bbiAddLine_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddLine.ItemClick
        If gvData.FocusedRowHandle < 0 Then Exit Sub
        Dim ID_Kopf As String = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString

        Dim midetorFrm As New F_GMapAddGeo("LINE")
        Dim colGmapPoint = midetorFrm.Run(MapControl.Position, MapControl.Zoom, C_Map.CopyOverlay(gOverlay))
        midetorFrm.Dispose()

        If colGmapPoint.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("LINE", 0, colGmapPoint, ID_Kopf, TableName)
            RefreshGmap(False)
            bolChange = True
        End If

    End Sub

    ''' <summary>
    ''' Same flow as bbiAddPOI_ItemClick, with the geo type POLYGON.
    ''' </summary>
    Private Sub bbiAddPolygon_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPolygon.ItemClick
        If gvData.FocusedRowHandle < 0 Then Exit Sub
        Dim ID_Kopf As String = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString

        Dim midetorFrm As New F_GMapAddGeo("POLYGON")
        Dim colGmapPoint = midetorFrm.Run(MapControl.Position, MapControl.Zoom, C_Map.CopyOverlay(gOverlay))
        midetorFrm.Dispose()

        If colGmapPoint.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("POLYGON", 0, colGmapPoint, ID_Kopf, TableName)
            RefreshGmap(False)
            bolChange = True
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Highlights the objects of one row and fits the view to their coordinates. A polygon with 4
    ''' corners gives 4 points, which become a temporary route used only for ZoomAndCenterRoute. A
    ''' single POI gives 1 point, and the map just recentres on it. No points means the view zooms
    ''' to all objects.
    ''' </summary>
    Private Sub SelectGeoObject(ByVal strID As String)
        Dim lstPunkte = SelectGeoObjects(strID, gOverlay)
        MapControl.Refresh()

        If lstPunkte.Count > 1 Then
            Dim midetorRoute As New GMapRoute(lstPunkte, "helproute")
            MapControl.ZoomAndCenterRoute(midetorRoute)
        ElseIf lstPunkte.Count = 1 Then
            MapControl.Position = lstPunkte(0)
        Else
            MapControl.ZoomAllGeoObjects()
        End If
    End Sub

    ''' <summary>
    ''' Collects the objects whose tag matches id_Kopf and takes them out of gOverlay. It then
    ''' resets the appearance of the objects left behind and puts the matched ones back,
    ''' highlighted, at the end of their collections. It returns the polygon and route points first,
    ''' then the marker positions.
    ''' </summary>
    Private Function SelectGeoObjects(ByVal id_Kopf As Integer, ByRef gOverlay As GMapOverlay) As List(Of PointLatLng)
        Dim Coords As New List(Of PointLatLng)

        'Polygon markiert?
        Dim ColPolygon = (From p In gOverlay.Polygons Where CType(p.Tag, GeoTag).ID_TABLE = id_Kopf Select p).ToList
        For i = 0 To ColPolygon.Count - 1
            Coords.AddRange(ColPolygon(i).Points)
            gOverlay.Polygons.Remove(ColPolygon(i))
        Next

        'Route markiert?
        Dim ColRoute = (From r In gOverlay.Routes Where CType(r.Tag, GeoTag).ID_TABLE = id_Kopf Select r).ToList
        For i = 0 To ColRoute.Count - 1
            Coords.AddRange(ColRoute(i).Points)
            gOverlay.Routes.Remove(ColRoute(i))
        Next

        'Marker markiert?
        Dim ColMarker = (From m In gOverlay.Markers Where CType(m.Tag, GeoTag).ID_TABLE = id_Kopf Select m).ToList
        For i = 0 To ColMarker.Count - 1
            gOverlay.Markers.Remove(ColMarker(i))
        Next

        'Rest auf normales Objekt zurücksetzen
        For i = 0 To gOverlay.Polygons.Count - 1
            If CType(gOverlay.Polygons(i).Tag, GeoTagPOI).AllowChangeAppearance Then C_Map.SetPolygonAppearance(gOverlay.Polygons(i), False)
        Next
        For i = 0 To gOverlay.Routes.Count - 1
            If CType(gOverlay.Routes(i).Tag, GeoTagPOI).AllowChangeAppearance Then C_Map.SetLineAppearance(gOverlay.Routes(i), False)
        Next
        For i = 0 To gOverlay.Markers.Count - 1
            If CType(gOverlay.Markers(i).Tag, GeoTagPOI).AllowChangeAppearance Then
                ' Only label (text) and GMarkerGoogle (POI) markers have an appearance to reset.
                ' Other marker types are left as they are.
                If TypeOf gOverlay.Markers(i) Is GMapMarkerLabel Then
                    C_Map.SetTextAppearance(gOverlay.Markers(i), False)
                ElseIf TypeOf gOverlay.Markers(i) Is GMarkerGoogle Then
                    C_Map.SetPoiAppearance(gOverlay.Markers(i), False)
                End If
            End If
        Next

        'Markierte hinzufügen
        For i = 0 To ColPolygon.Count - 1
            C_Map.SetPolygonAppearance(ColPolygon(i), True)
            gOverlay.Polygons.Add(ColPolygon(i))
        Next

        For i = 0 To ColRoute.Count - 1
            C_Map.SetLineAppearance(ColRoute(i), True)
            gOverlay.Routes.Add(ColRoute(i))
        Next

        For i = 0 To ColMarker.Count - 1
            ' Marker positions are added to Coords only here, after all the polygon and route
            ' points.
            Coords.Add(ColMarker(i).Position)
            gOverlay.Markers.Add(ColMarker(i))
            If TypeOf ColMarker(i) Is GMapMarkerLabel Then
                C_Map.SetTextAppearance(ColMarker(i), True)
            ElseIf TypeOf ColMarker(i) Is GMarkerGoogle Then
                C_Map.SetPoiAppearance(ColMarker(i), True)
            End If
        Next

        Return Coords
    End Function

    Private Sub bbiAlleZeigen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleZeigen.ItemClick
        MapControl.ZoomAllGeoObjects()
    End Sub

    'Kartenausdruck aktuelle Ansicht
    Private Sub bbiExportMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportMap.ItemClick
        Try
            ' ToImage captures the current view. Both Using blocks dispose the dialog and the
            ' image. Nothing is written if there is no image or the dialog is not confirmed. Any
            ' exception is reported under FE-GM-01 with its message.
            Using SaveFileDialog1 = New SaveFileDialog()
            SaveFileDialog1.Filter = "PNG (*.png)|*.png"
            SaveFileDialog1.FileName = "Kartenausdruck"
            Using nmen_printimage = MapControl.ToImage

            If nmen_printimage IsNot Nothing Then
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    nmen_printimage.Save(SaveFileDialog1.FileName)
                    ' The saved path is placed in braces after the message key.
                    C_MssgBox.Meldung("IN-GM-04{" & SaveFileDialog1.FileName & "}", ucMssgBoxTyp.Info, "", "")
                End If
            End If
            End Using
            End Using
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GM-01{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Error, "", "")
        End Try
    End Sub

#Region "Overlay - MouseClick - DoubleClick"
    'FloorClick: delete & locate
    Private Sub gmcGMap_OnPolygonClick(item As GMapPolygon, e As MouseEventArgs) Handles ucMap.Map_OnPolygonClick
        ' A right click takes the delete path. It is refused in read-only mode or when the object
        ' does not belong to the focused row. The object is removed from the overlay before
        ' GeoObject_Delete is called with its tag.
        If e.Button = MouseButtons.Right Then
            If bolReadOnly Then Exit Sub
            If Not AllowDeleteGeoObject(item.Tag) Then Exit Sub

            If C_MssgBox.Meldung("SI-GL-25", LanviVo.ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                gOverlay.Polygons.Remove(item)
                c_geo_typ_object.GeoObject_Delete(item.Tag)
                bolChange = True
            End If
        Else
            ' Any other button locates the row whose ID display text equals the object's ID_TABLE,
            ' searching from row handle 0.
            Dim TagId = CType(item.Tag, GeoTag).ID_TABLE
            Dim rowIndex As Integer
            rowIndex = gvData.LocateByDisplayText(rowIndex, gvData.Columns("ID"), TagId)
            ' Integer.MinValue is the DevExpress invalid row handle, returned when no row matches.
            ' Focus changes only for a found row that is not already focused.
            If Not rowIndex = Integer.MinValue AndAlso (Not rowIndex = gvData.FocusedRowHandle) Then
                gvData.FocusedRowHandle = rowIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same delete-or-locate logic as gmcGMap_OnPolygonClick, applied to routes.
    ''' </summary>
    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As MouseEventArgs) Handles ucMap.Map_OnRouteClick
        If e.Button = MouseButtons.Right Then

            If bolReadOnly Then Exit Sub
            If Not AllowDeleteGeoObject(item.Tag) Then Exit Sub

            If C_MssgBox.Meldung("SI-GL-25", LanviVo.ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                gOverlay.Routes.Remove(item)
                c_geo_typ_object.GeoObject_Delete(item.Tag)
                bolChange = True
            End If
        Else
            Dim TagId = CType(item.Tag, GeoTag).ID_TABLE
            Dim rowIndex As Integer
            rowIndex = gvData.LocateByDisplayText(rowIndex, gvData.Columns("ID"), TagId)
            If Not rowIndex = Integer.MinValue AndAlso (Not rowIndex = gvData.FocusedRowHandle) Then
                gvData.FocusedRowHandle = rowIndex
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same logic for markers, with the confirmation key SI-GM-04 in place of SI-GL-25.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        If e.Button = MouseButtons.Right Then
            If bolReadOnly Then Exit Sub
            If AllowDeleteGeoObject(item.Tag) Then
                If C_MssgBox.Meldung("SI-GM-04", LanviVo.ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                    gOverlay.Markers.Remove(item)
                    c_geo_typ_object.GeoObject_Delete(item.Tag)
                    bolChange = True
                End If
            End If
        Else
            Dim TagId = CType(item.Tag, GeoTag).ID_TABLE
            Dim rowIndex As Integer
            rowIndex = gvData.LocateByDisplayText(rowIndex, gvData.Columns("ID"), TagId)
            If Not rowIndex = Integer.MinValue AndAlso (Not rowIndex = gvData.FocusedRowHandle) Then
                gvData.FocusedRowHandle = rowIndex
            End If
        End If
    End Sub

    Private Sub gvData_HiddenEditor(sender As Object, e As System.EventArgs) Handles gvData.HiddenEditor
        ' Redraws only while the form is visible and the filter panel text differs from
        ' LastFilter.
        If Me.Visible AndAlso LastFilter <> gvData.FilterPanelText Then
            RefreshGmap(True)
        End If
    End Sub

    Private Sub gvData_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' sender is late-bound here. When the focused handle still yields a data row, the focus
        ' handler runs again as if the focus had changed.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvData_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub
#End Region

#Region "Menu"
    ''' <summary>
    ''' With no focused row this shows FE-GL-01. An object owned by another row returns False with
    ''' no message.
    ''' </summary>
    Private Function AllowDeleteGeoObject(ByVal objTag As GeoTag) As Boolean
        If gvData.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Error, "", "")
            Return False
        End If

        ' The ID is read as text and converted implicitly to Integer for the comparison.
        Dim ID_Kopf As Integer = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        If objTag.ID_TABLE <> ID_Kopf Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the column-model submenu for the key formed from the form name and TableName.
    ''' oldID_Model = -1 marks the first build: ID_Model is forced to 0 so the database default can
    ''' be taken.
    ''' </summary>
    Private Sub InitModelle_Spalten(ByVal oldID_Model As Integer, ByVal ID_Model As Integer)
        Dim HilfsObjName = Me.Name & "_" & TableName

        If oldID_Model = -1 Then ID_Model = 0

        ' The old items are passed to C_Menu.DisposeItems together with the Model_Changed handler
        ' before the links are cleared.
        C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()

        ' Entry 0 is fixed, with an empty Tag and Name 0. Each database row then adds an entry
        ' with caption NAME, Tag MODEL and Name ID.
        Dim bbi = New DevExpress.XtraBars.BarButtonItem(rcTabelle.Manager, ColString("214"))
        bbi.Tag = ""
        bbi.Name = 0
        bsiModel_Spalten.AddItem(bbi)
        AddHandler bbi.ItemClick, AddressOf Model_Changed

        Dim Sql = "midetor_MODELS_REL_SEL"
        Dim Par As SqlParameter() = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                     C_Data.ParBindNVarCh("RELATION", 70, HilfsObjName)}
        Dim dt = C_Data.Table(Sql, Par)
        For i = 0 To dt.Rows.Count - 1
            bbi = New DevExpress.XtraBars.BarButtonItem(rcTabelle.Manager, dt.Rows(i).Item("NAME").ToString)
            AddHandler bbi.ItemClick, AddressOf Model_Changed
            bbi.Tag = dt.Rows(i).Item("MODEL").ToString
            bbi.Name = dt.Rows(i).Item("ID").ToString
            bsiModel_Spalten.AddItem(bbi)
            ' Only on the first build does the first STANDART row win, because ID_Model is no
            ' longer 0 afterwards. For STANDART values false, true, true, the second row's ID is
            ' chosen.
            If oldID_Model = -1 AndAlso ID_Model = 0 AndAlso CBool(dt.Rows(i).Item("STANDART")) Then ID_Model = dt.Rows(i).Item("ID").ToString
        Next
        dt = Nothing

        Dim idx = 0
        ' When nothing matches, the For loop leaves idx equal to Count.
        For idx = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(idx).Item.Name.ToString = ID_Model.ToString Then
                Exit For
            End If
        Next
        ' With no match, Model_Changed is applied to entry 0. A changed ID applies the found
        ' entry. Example: old -1 with default 7 found at idx 3 calls Model_Changed on item 3. Old
        ' 5 and new 5 found at idx 2 only copy that item's caption, tag and name.
        If idx = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            Model_Changed(bsiModel_Spalten.ItemLinks(IIf(idx = bsiModel_Spalten.ItemLinks.Count, 0, idx)).Item, Nothing)
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(idx).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(idx).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(idx).Item.Name
        End If
    End Sub
#End Region

End Class
