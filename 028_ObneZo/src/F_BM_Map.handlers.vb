Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo
Imports DorlaVex
Imports ZenroRa
Imports CalneRio

Partial Public Class F_BM_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub F_BM_Map_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The dialog has its stored size only now, so the map is fitted again to the objects of the tab shown.
        If xtcData.SelectedTabPage Is xtpOverview Then
            If olGeo.Markers.Count > 0 OrElse olGeo.Polygons.Count > 0 OrElse olGeo.Routes.Count > 0 Then MapControl.ZoomAllGeoObjects()
        ElseIf olPOI.Markers.Count > 0 Then
            MapControl.ZoomAndCenterMarkers(olPOI.Id)
        End If
    End Sub

    ''' <summary>
    ''' The pile focused in the detail grid; 0 when none.
    ''' </summary>
    Private Function FocusedPolterId() As Integer
        If gvItems.FocusedRowHandle < 0 Then Return 0
        Return CType(gvItems.GetRow(gvItems.FocusedRowHandle), C_GmapPoint).ID
    End Function

    Private Sub FocusPolterRow(ByVal pIdPolter As Integer)
        For i As Integer = 0 To lPoints.Count - 1
            If lPoints(i).ID = pIdPolter AndAlso gvItems.FocusedRowHandle <> i Then gvItems.FocusedRowHandle = i
        Next
    End Sub

#Region "Karte (Bild)"
    ''' <summary>
    ''' A new map of the focused pile (detail tab: the piles' view centred on it) or of the notice (overview tab: all
    ''' its drawn objects, else its piles), stored as bbiSaveImage stores the map shown.
    ''' </summary>
    Private Sub bbiNewImage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNewImage.ItemClick
        If xtcData.SelectedTabPage Is xtpDetail Then
            If FocusedPolterId() = 0 Then Exit Sub
            If olPOI.Markers.Count > 0 Then MapControl.ZoomAndCenterMarkers(olPOI.Id)
            Dim p As C_GmapPoint = CType(gvItems.GetRow(gvItems.FocusedRowHandle), C_GmapPoint)
            MapControl.Position = New PointLatLng(p.Latitude, p.Longtitude)
        ElseIf olGeo.Markers.Count > 0 OrElse olGeo.Polygons.Count > 0 OrElse olGeo.Routes.Count > 0 Then
            MapControl.ZoomAllGeoObjects()
        ElseIf olPOI.Markers.Count > 0 Then
            MapControl.ZoomAndCenterMarkers(olPOI.Id)
        End If
        bbiSaveImage.PerformClick()
    End Sub

    ''' <summary>
    ''' Detail tab: the map as shown is stored as the focused pile's map (POLTER.BM_KARTE); overview tab: as the
    ''' notice's map (BM_KOPF.KARTE).
    ''' </summary>
    Private Sub bbiSaveImage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSaveImage.ItemClick
        Dim IdPolter As Integer = FocusedPolterId()
        ' Without a focused pile there is no row to store the image on.
        If xtcData.SelectedTabPage Is xtpDetail AndAlso IdPolter = 0 Then Exit Sub

        Dim MapImage As Image = MapControl.ToImage()
        Dim ms As New IO.MemoryStream
        MapImage.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        Dim BlobData As Byte() = ms.ToArray()
        ms.Dispose()
        MapImage.Dispose()
        Dim params() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindVarBinary("@DOKUMENT_FILE", BlobData),
                                                                 C_Data.ParBindInt32("@ID_USERS", C_SharedData.ID_User),
                                                                 C_Data.ParBindInt32("@ID", If(xtcData.SelectedTabPage Is xtpDetail, IdPolter, IdBM_Kopf))}
        If xtcData.SelectedTabPage Is xtpDetail Then
            C_Data.ExecuteSQL("UPDATE POLTER SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USERS, BM_KARTE = @DOKUMENT_FILE WHERE ID = @ID", params)
            ' The row gets the same bytes, so grid and preview match the stored pile without a reload.
            CType(gvItems.GetRow(gvItems.FocusedRowHandle), C_GmapPoint).MapImage = BlobData
        Else
            C_Data.ExecuteSQL("UPDATE BM_KOPF SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USERS, KARTE = @DOKUMENT_FILE WHERE ID = @ID", params)
        End If
        peImgPreview.EditValue = BlobData
        bolChange = True
    End Sub

    ''' <summary>
    ''' Deletes, after confirmation, the stored map of the pile whose image the preview shows: the focused row
    ''' of the tab's grid.
    ''' </summary>
    Private Sub bbiDeleteImage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDeleteImage.ItemClick
        Dim IdPolter As Integer = 0
        If xtcData.SelectedTabPage Is xtpDetail Then
            IdPolter = FocusedPolterId()
        ElseIf gvOverview.FocusedRowHandle >= 0 Then
            IdPolter = CType(gvOverview.GetRow(gvOverview.FocusedRowHandle), C_GMapImages).ID
        End If
        If IdPolter = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.Question, "", "") <> MsgBoxResult.Yes Then Exit Sub

        C_Data.ExecuteSQL("UPDATE POLTER SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USERS, BM_KARTE = NULL WHERE ID = @ID",
                          C_Data.ParBindInt32("@ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("@ID", IdPolter))
        bolChange = True
        RefreshGeoPolter(IdPolter)
        If xtcData.SelectedTabPage Is xtpOverview Then RefreshGeoBM(IdBM_Kopf)
        peImgPreview.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' A pile whose map is not stored yet is marked with the warning colour, as grids mark what is still missing.
    ''' </summary>
    Private Sub gvItems_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles gvItems.RowCellStyle
        If e.RowHandle < 0 Then Exit Sub
        If CType(gvItems.GetRow(e.RowHandle), C_GmapPoint).MapImage Is Nothing Then
            e.Appearance.BackColor = DevExpress.Skins.CommonColors.GetWarningColor(gcItems.LookAndFeel.ActiveLookAndFeel)
        End If
    End Sub

    Private Sub gvItems_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvItems.FocusedRowChanged
        ' Cleared first, so no focused row leaves the preview empty.
        peImgPreview.EditValue = Nothing
        Dim IdPolter As Integer = FocusedPolterId()
        If IdPolter <> 0 Then peImgPreview.EditValue = CType(gvItems.GetRow(gvItems.FocusedRowHandle), C_GmapPoint).MapImage

        ' The focused pile's marker gets the selected icon and is centred; the others the normal one.
        For Each m As GMapMarkerInfo In olPOI.Markers.OfType(Of GMapMarkerInfo)
            Dim inner As GMarkerGoogle = TryCast(m.InnerMarker, GMarkerGoogle)
            If inner Is Nothing Then Continue For
            inner.Type = C_Map.GetPoiMarkerIcon(CInt(inner.Tag) = IdPolter)
            If CInt(inner.Tag) = IdPolter Then MapControl.Position = inner.Position
        Next
        MapControl.Refresh()
    End Sub

    Private Sub gvOverview_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvOverview.FocusedRowChanged
        peImgPreview.EditValue = Nothing
        If gvOverview.FocusedRowHandle >= 0 Then
            peImgPreview.EditValue = CType(gvOverview.GetRow(gvOverview.FocusedRowHandle), C_GMapImages).MapImage
        End If
    End Sub

    ''' <summary>
    ''' A map changed in the overview grid is stored as its pile's map (POLTER.BM_KARTE), kept in the pile's row of the
    ''' detail tab, and shown in the preview when its row is focused, as gvOverview_FocusedRowChanged shows it.
    ''' </summary>
    Private Sub gvOverview_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvOverview.CellValueChanged
        If e.RowHandle < 0 OrElse e.Column.FieldName <> "MapImage" Then Exit Sub
        Dim item As C_GMapImages = CType(gvOverview.GetRow(e.RowHandle), C_GMapImages)
        C_Data.ExecuteSQL("UPDATE POLTER SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USERS, BM_KARTE = @DOKUMENT_FILE WHERE ID = @ID",
                          C_Data.ParBindVarBinary("@DOKUMENT_FILE", item.MapImage), C_Data.ParBindInt32("@ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("@ID", item.ID))
        For Each p As C_GmapPoint In lPoints
            If p.ID = item.ID Then p.MapImage = item.MapImage
        Next
        bolChange = True
        If e.RowHandle = gvOverview.FocusedRowHandle Then gvOverview_FocusedRowChanged(gvOverview, Nothing)
    End Sub

    ''' <summary>
    ''' Each tab shows its own drawn objects: the piles' (POLTER_GEO) or the notice's (BM_KOPF_GEO).
    ''' </summary>
    Private Sub xtcData_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcData.SelectedPageChanged
        ' Run loads the start tab itself before the dialog is shown.
        If Not Me.Visible Then Exit Sub
        If xtcData.SelectedTabPage Is xtpOverview Then
            RefreshGeoBM(IdBM_Kopf)
            gvOverview_FocusedRowChanged(gvOverview, Nothing)
        Else
            RefreshGeoPolter(FocusedPolterId())
            gvItems_FocusedRowChanged(gvItems, Nothing)
        End If
    End Sub
#End Region

#Region "Geoobjekte"
    Private Sub bbiAddPOI_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPOI.ItemClick
        AddGeoObject("POINT")
    End Sub

    Private Sub bbiAddText_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddText.ItemClick
        AddGeoObject("TEXT")
    End Sub

    Private Sub bbiAddLine_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddLine.ItemClick
        AddGeoObject("LINE")
    End Sub

    ''' <summary>
    ''' Draws an object in F_GMapAddGeo over a copy of the piles' markers and stores it with the focused pile
    ''' (detail tab) or with the notice (overview tab).
    ''' </summary>
    Private Sub AddGeoObject(ByVal geoTyp As String)
        Dim IdTable As Integer = If(xtcData.SelectedTabPage Is xtpOverview, IdBM_Kopf, FocusedPolterId())
        If IdTable = 0 Then Exit Sub

        Dim midetorFrm As New F_GMapAddGeo(geoTyp)
        Dim colGmapPoint = midetorFrm.Run(MapControl.Position, MapControl.Zoom, C_Map.CopyOverlay(olPOI))
        midetorFrm.Dispose()

        If colGmapPoint.Count > 0 Then
            GeoObject_Save(geoTyp, colGmapPoint, IdTable)
            If xtcData.SelectedTabPage Is xtpOverview Then RefreshGeoBM(IdTable) Else RefreshGeoPolter(IdTable)
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' A line is one geometry; points and texts one row each. The link row goes to POLTER_GEO (detail tab) or
    ''' BM_KOPF_GEO (overview tab), the tables that RefreshGeoPolter/RefreshGeoBM read.
    ''' </summary>
    Private Sub GeoObject_Save(ByVal geoTyp As String, ByVal lPoints As List(Of C_GmapPoint), ByVal IdTable As Integer)
        Dim geoD As New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
        Dim lGeo As New List(Of String)
        Dim lInfo As New List(Of String)
        If geoTyp = "LINE" Then
            lGeo.Add(geoD.GetSQL_Geometry_Line(lPoints.Select(Function(p) New GalleZa.GeoPoint(p.Latitude, p.Longtitude)).ToList))
            lInfo.Add(lPoints(0).Tooltip)
        Else
            For Each p As C_GmapPoint In lPoints
                lGeo.Add(geoD.GetSQL_Geometry_Point(New GalleZa.GeoPoint(p.Latitude, p.Longtitude)))
                lInfo.Add(p.Name)
            Next
        End If
        Dim strTyp As String = If(geoTyp = "LINE", "LINESTRING", If(geoTyp = "TEXT", "TEXT", "POI"))
        Dim strLink As String = If(xtcData.SelectedTabPage Is xtpOverview, "BM_KOPF_GEO (ID_BM_KOPF", "POLTER_GEO (ID_POLTER")

        For i As Integer = 0 To lGeo.Count - 1
            C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) VALUES (@ID_USERS, @ID_USERS, GETDATE(), GETDATE(), " & lGeo(i) & ") " &
                              "INSERT INTO " & strLink & ", ID_GEO_POSITION, INFO, TYP) VALUES (@ID, (SELECT SCOPE_IDENTITY()), @INFO, @TYP)",
                              C_Data.ParBindInt32("@ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("@ID", IdTable),
                              C_Data.ParBindNVarCh("@INFO", 255, lInfo(i)), C_Data.ParBindNVarCh("@TYP", 50, strTyp))
        Next
    End Sub

    ''' <summary>
    ''' Removes the link row of a drawn object and its geometry row.
    ''' </summary>
    Private Sub GeoObject_Delete(ByVal geoDataTag As GeoTag)
        If Not IsNumeric(geoDataTag.ID_TABLE_GEO) Then Exit Sub
        Dim strLink As String = If(xtcData.SelectedTabPage Is xtpOverview, "BM_KOPF_GEO", "POLTER_GEO")
        C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID IN (SELECT ID_GEO_POSITION FROM " & strLink & " WHERE ID = @ID) " &
                          "DELETE FROM " & strLink & " WHERE ID = @ID", C_Data.ParBindInt32("@ID", CInt(geoDataTag.ID_TABLE_GEO)))
    End Sub

    ''' <summary>
    ''' A pile's marker focuses its row; a right click on a drawn marker deletes it after confirmation.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        If TypeOf item Is GMapMarkerInfo Then
            FocusPolterRow(CInt(CType(item, GMapMarkerInfo).InnerMarker.Tag))
        ElseIf TypeOf item.Tag Is GeoTag Then
            If e.Button = MouseButtons.Right Then
                If C_MssgBox.Meldung("SI-GM-04", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                    olGeo.Markers.Remove(item)
                    GeoObject_Delete(item.Tag)
                    bolChange = True
                End If
            ElseIf xtcData.SelectedTabPage Is xtpDetail Then
                FocusPolterRow(CInt(CType(item.Tag, GeoTag).ID_TABLE))
            End If
        End If
    End Sub

    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As MouseEventArgs) Handles ucMap.Map_OnRouteClick
        If Not TypeOf item.Tag Is GeoTag Then Exit Sub
        If e.Button = MouseButtons.Right Then
            If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                olGeo.Routes.Remove(item)
                GeoObject_Delete(item.Tag)
                bolChange = True
            End If
        ElseIf xtcData.SelectedTabPage Is xtpDetail Then
            FocusPolterRow(CInt(CType(item.Tag, GeoTag).ID_TABLE))
        End If
    End Sub
#End Region

#Region "Polter-Info verschieben"
    ''' <summary>
    ''' Only a pile's info label can be dragged; its position is the pile's tooltip position.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerEnter(item As GMapMarker) Handles ucMap.Map_OnMarkerEnter
        If TypeOf item Is GMapMarkerInfo AndAlso item.Overlay IsNot Nothing AndAlso item.Overlay.Id = olPOI.Id Then
            CurrentMarker = item
        Else
            CurrentMarker = Nothing
        End If
    End Sub

    Private Sub gmcGMap_MouseDown(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseDown
        ' A drag starts only if OnMarkerEnter has already picked a label.
        If e.Button = MouseButtons.Left AndAlso CurrentMarker IsNot Nothing Then IsDraggingMarker = True
    End Sub

    Private Sub gmcGMap_MouseMove(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseMove
        If e.Button = MouseButtons.Left AndAlso CurrentMarker IsNot Nothing AndAlso IsDraggingMarker Then
            CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' A dragged label's position is stored as the pile's tooltip position (POLTER.ID_GEO_POSITION_TOOLTIP),
    ''' as a pile's position is stored: the GEO_POSITION row is updated, or made and linked.
    ''' </summary>
    Private Sub gmcGMap_MouseUp(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseUp
        If IsDraggingMarker AndAlso TypeOf CurrentMarker Is GMapMarkerInfo Then
            Dim IdPolter As Integer = CInt(CType(CurrentMarker, GMapMarkerInfo).InnerMarker.Tag)
            Dim strGeo As String = New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Point(New GalleZa.GeoPoint(CurrentMarker.Position.Lat, CurrentMarker.Position.Lng))
            Dim dt As DataTable = C_Data.Table("SELECT ID_GEO_POSITION_TOOLTIP FROM POLTER WHERE ID = @ID", C_Data.ParBindInt32("@ID", IdPolter))
            If strGeo <> "" AndAlso dt.Rows.Count > 0 Then
                If dt.Rows(0)(0).ToString <> "" Then
                    C_Data.ExecuteSQL("UPDATE GEO_POSITION SET ID_USERS_ANDERUNG = @ID_USERS, DATUM_ANDERUNG = GETDATE(), GEO = " & strGeo & " WHERE ID = @ID_GEO",
                                      C_Data.ParBindInt32("@ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("@ID_GEO", dt.Rows(0)(0)))
                Else
                    C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) VALUES (@ID_USERS, @ID_USERS, GETDATE(), GETDATE(), " & strGeo & ") " &
                                      "UPDATE POLTER SET ID_GEO_POSITION_TOOLTIP = (SELECT SCOPE_IDENTITY()) WHERE ID = @ID",
                                      C_Data.ParBindInt32("@ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("@ID", IdPolter))
                End If
                bolChange = True
            End If
        End If
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub
#End Region

End Class
