' Manages the map side of the form. Ribbon buttons open an F_GMapEditGeo dialog to add points,
' text, lines, polygons, pictures or symbols, store the result through c_geo_typ_object and
' rebuild the map with RefreshGMap. Clicks on map objects do nothing while bolReadOnly is True;
' otherwise a right click opens a context menu and a left click focuses the grid row of the
' object. Each create or edit runs in the same order: clone the settings of ucMap, run the editor,
' dispose it, save only a non-empty point list, then refresh. Other handlers export the map as
' PNG, import shape data and edit the description of a map entry in GEO_GTO_KARTE.
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports DorlaVex
Imports ZenroRa
Imports ZenroRa.C_Map

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Kartendarstellung"

    ''' <summary>
    ''' Gathers every coordinate that belongs to one geo record: polygon points first, then route
    ''' points, then marker positions. For example, two polygons of 4 points each and one marker
    ''' with the same ID_TABLE_GEO give 9 points. Every Tag in the overlay must be a GeoTag: another
    ''' type makes DirectCast throw, and a missing Tag fails on ID_TABLE_GEO. No match returns an
    ''' empty list, not Nothing.
    ''' </summary>
    Private Function SelectGeoObjects(ByVal id_Kopf As String, ByRef gOverlay As GMapOverlay) As List(Of PointLatLng)

        Dim ObjectCollection As New List(Of PointLatLng)

        ' Whole point lists are appended, so a polygon or route adds all its vertices.
        Dim gPolygon As List(Of GMapPolygon) = (From p In gOverlay.Polygons Where DirectCast(p.Tag, GeoTag).ID_TABLE_GEO = id_Kopf Select p).ToList
        For iRow As Integer = 0 To gPolygon.Count - 1
            ObjectCollection.AddRange(gPolygon(iRow).Points)
        Next

        Dim gRoutes As List(Of GMapRoute) = (From r In gOverlay.Routes Where DirectCast(r.Tag, GeoTag).ID_TABLE_GEO = id_Kopf Select r).ToList
        For iRow As Integer = 0 To gRoutes.Count - 1
            ObjectCollection.AddRange(gRoutes(iRow).Points)
        Next

        ' A marker adds only its single Position.
        Dim gMarker As List(Of GMapMarker) = (From m In gOverlay.Markers Where DirectCast(m.Tag, GeoTag).ID_TABLE_GEO = id_Kopf Select m).ToList
        For iRow As Integer = 0 To gMarker.Count - 1
            ObjectCollection.Add(gMarker(iRow).Position)
        Next

        Return ObjectCollection

    End Function


    Private Sub bbiAlleZeigen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleZeigen.ItemClick
        MapControl.ZoomAllGeoObjects()
    End Sub

    ''' <summary>
    ''' Renders the current map to an image and saves it as PNG where the user chooses. Any
    ''' exception is caught and shown as FE-GM-01 with its message.
    ''' </summary>
    Private Sub bbiExportMap_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportMap.ItemClick
        Try

            Dim fDlg As New SaveFileDialog
            fDlg.Filter = "PNG (*.png)|*.png"
            fDlg.FileName = "Kartenausdruck"

            ' ToImage may return Nothing. In that case no dialog is shown, and Using still ends
            ' cleanly.
            Using imagePNG As System.Drawing.Image = MapControl.ToImage

            If imagePNG Is Nothing = False Then
                If fDlg.ShowDialog = DialogResult.OK Then
                    imagePNG.Save(fDlg.FileName)
                    ' The saved path goes inside braces after the message key, so the message can
                    ' include the file name.
                    C_MssgBox.Meldung("IN-GM-04{" & fDlg.FileName & "}", LanviVo.ucMssgBoxTyp.Inform, "", "")
                End If
            End If
            End Using

        Catch ex As Exception
            C_MssgBox.Meldung("FE-GM-01{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Error_Message, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Opens the editor in POINT mode on a copy of the current map settings. Position id 0 is
    ''' passed on save, while the edit handlers pass the existing ID_GEO_POSITION.
    ''' </summary>
    Private Sub bbiAddPOI_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPOI.ItemClick

        Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap)

        Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo("POINT")

        Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings)
        frmEditGeo.Dispose()

        ' An empty list means nothing is stored, so closing the editor without points leaves the
        ' data and the map unchanged.
        If geoCollection.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("POINT", 0, geoCollection, IdGTO, TableName)
            Me.RefreshGMap()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as adding a point, but with the TEXT type string for both the editor and the save.
    ''' </summary>
    Private Sub bbiAddText_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddText.ItemClick

        Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap)

        Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo("TEXT")
        Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings)
        frmEditGeo.Dispose()

        If geoCollection.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("TEXT", 0, geoCollection, IdGTO, TableName)
            Me.RefreshGMap()
        End If

    End Sub

    ''' <summary>
    ''' Same flow with the LINE type. The route edit menu later reopens these records in LINE mode.
    ''' </summary>
    Private Sub bbiAddLine_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddLine.ItemClick

        Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap)

        Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo("LINE")
        Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings)
        frmEditGeo.Dispose()

        If geoCollection.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("LINE", 0, geoCollection, IdGTO, TableName)
            Me.RefreshGMap()
        End If

    End Sub

    ''' <summary>
    ''' Same flow with the POLYGON type.
    ''' </summary>
    Private Sub bbiAddPolygon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPolygon.ItemClick

        Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap)

        Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo("POLYGON")
        Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings)
        frmEditGeo.Dispose()

        If geoCollection.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("POLYGON", 0, geoCollection, IdGTO, TableName)
            Me.RefreshGMap()
        End If

    End Sub

    ''' <summary>
    ''' Same flow with the PICTURE type.
    ''' </summary>
    Private Sub bbiAddPicture_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPicture.ItemClick

        Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap)

        Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo("PICTURE")
        Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings)
        frmEditGeo.Dispose()

        If geoCollection.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("PICTURE", 0, geoCollection, IdGTO, TableName)
            Me.RefreshGMap()
        End If

    End Sub

    ''' <summary>
    ''' Same flow with the SYMBOL type.
    ''' </summary>
    Private Sub bbiAddSymbol_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddSymbol.ItemClick

        Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap)

        Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo("SYMBOL")
        Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings)
        frmEditGeo.Dispose()

        If geoCollection.Count > 0 Then
            c_geo_typ_object.GeoObject_Save("SYMBOL", 0, geoCollection, IdGTO, TableName)
            Me.RefreshGMap()
        End If

    End Sub

    ''' <summary>
    ''' Read-only mode blocks both the context menu and row focusing. The Tag must be convertible to
    ''' GeoTagPOI, since its ID_TABLE_GEO selects the grid row.
    ''' </summary>
    Private Sub gmcGMap_OnPolygonClick(item As GMapPolygon, e As MouseEventArgs) Handles ucMap.Map_OnPolygonClick

        If bolReadOnly = True Then
            Return
        End If

        'RightKlick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ShowPopuMenuPolygon(item)
            Return
        End If

        Dim geotag As ZenroRa.GeoTagPOI = item.Tag
        Me.FocusRowByGeoobject(geotag.ID_TABLE_GEO)

    End Sub

    ''' <summary>
    ''' Same order of checks as the polygon click: read-only, then right-click menu, then focus the
    ''' row of the route.
    ''' </summary>
    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As MouseEventArgs) Handles ucMap.Map_OnRouteClick

        If bolReadOnly = True Then
            Return
        End If

        'RightKlick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ShowPopuMenuRoute(item)
            Return
        End If

        Dim geotag As ZenroRa.GeoTagPOI = item.Tag
        Me.FocusRowByGeoobject(geotag.ID_TABLE_GEO)

    End Sub

    ''' <summary>
    ''' Same order of checks for markers. Only the right button opens the menu; every other button
    ''' focuses the row.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick

        If bolReadOnly = True Then
            Return
        End If

        'RightKlick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ShowPopuMenuMarker(item)
            Return
        End If

        Dim geotag As ZenroRa.GeoTagPOI = item.Tag
        Me.FocusRowByGeoobject(geotag.ID_TABLE_GEO)

    End Sub

    ''' <summary>
    ''' Builds a new popup menu on each right click. Each lambda captures item and geoTag, so it
    ''' works on the clicked marker even after other clicks.
    ''' </summary>
    Private Sub ShowPopuMenuMarker(item As GMapMarker)

        Dim pm As New DevExpress.XtraBars.PopupMenu
        pm.Ribbon = Me.Ribbon

        Dim geoTag As ZenroRa.GeoTagPOI = item.Tag

        Dim bbiImage As New DevExpress.XtraBars.BarButtonItem With {.Tag = "", .Caption = Me.ColString("8")}
        Dim bbiEdit As New DevExpress.XtraBars.BarButtonItem With {.Tag = "", .Caption = Me.ColString("11")}
        Dim bbiDelete As New DevExpress.XtraBars.BarButtonItem With {.Tag = "", .Caption = Me.ColString("3809")}

        bbiImage.ImageOptions.ImageKey = "actions_edit"
        bbiEdit.ImageOptions.ImageKey = "actions_trash"
        bbiDelete.ImageOptions.ImageKey = "loadimage"

        ' The handler on bbiDelete opens the image viewer, and only when the tag holds an image.
        ' This button is added to the menu only when IsImage is True.
        AddHandler bbiDelete.ItemClick,
            Sub()
                If geoTag.Image Is Nothing = False Then
                    Dim frmViewer As New F_ViewerImage
                    frmViewer.Run(geoTag.Image)
                    frmViewer.Dispose()
                End If
            End Sub

        ' The handler on bbiImage reopens the marker in its own GeoTyp with AllowSinglePoiOnly
        ' set, then saves under the existing ID_GEO_POSITION so that record is updated.
        AddHandler bbiImage.ItemClick,
            Sub()

                Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap, geoTag.ID_GEO_POSITION)

                Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo(geoTag.GeoTyp) With {.AllowSinglePoiOnly = True}
                Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings, item)
                frmEditGeo.Dispose()

                If geoCollection.Count > 0 Then
                    c_geo_typ_object.GeoObject_Save(geoTag.GeoTyp, geoTag.ID_GEO_POSITION, geoCollection, IdGTO, TableName)
                    RefreshGMap()
                End If

            End Sub

        ' The handler on bbiEdit deletes after a SI-GM-04 confirmation. The marker is removed from
        ' olPoints at once, its record is deleted through its Tag, and the map is then rebuilt.
        AddHandler bbiEdit.ItemClick,
            Sub()
                If C_MssgBox.Meldung("SI-GM-04", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                    Me.olPoints.Markers.Remove(item)
                    c_geo_typ_object.GeoObject_Delete(item.Tag)
                    Me.RefreshGMap()
                End If
            End Sub

        If geoTag.IsImage = True Then
            pm.AddItem(bbiDelete)
        End If

        ' Both of these items are always shown. The image item, if present, comes before them.
        pm.AddItem(bbiImage)
        pm.AddItem(bbiEdit)

        pm.ShowPopup(Control.MousePosition)
    End Sub


    ''' <summary>
    ''' Context menu for lines. Edit always reopens the route as LINE and saves under its existing
    ''' position id, so the stored type stays LINE.
    ''' </summary>
    Private Sub ShowPopuMenuRoute(item As GMapRoute)

        Dim pm As New DevExpress.XtraBars.PopupMenu
        pm.Ribbon = Me.Ribbon

        Dim geoTag As ZenroRa.GeoTagPOI = item.Tag

        Dim bbiEdit As New DevExpress.XtraBars.BarButtonItem With {.Tag = "", .Caption = Me.ColString("8")}
        Dim bbiDelete As New DevExpress.XtraBars.BarButtonItem With {.Tag = "", .Caption = Me.ColString("11")}

        bbiEdit.ImageOptions.ImageKey = "actions_edit"
        bbiDelete.ImageOptions.ImageKey = "actions_trash"

        AddHandler bbiEdit.ItemClick,
            Sub()

                Dim mMapSettings As C_Map.MapSettings = C_Map.CloneMap(ucMap, geoTag.ID_GEO_POSITION)

                Dim frmEditGeo As F_GMapEditGeo = New F_GMapEditGeo("LINE")
                Dim geoCollection As List(Of ZenroRa.C_GmapPoint) = frmEditGeo.Run(mMapSettings, item)
                frmEditGeo.Dispose()

                If geoCollection.Count > 0 Then
                    c_geo_typ_object.GeoObject_Save("LINE", geoTag.ID_GEO_POSITION, geoCollection, IdGTO, TableName)
                    RefreshGMap()
                End If

            End Sub

        ' Asks with SI-GL-25 before removing the route from olPoints and deleting its record.
        AddHandler bbiDelete.ItemClick,
            Sub()
                If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                    Me.olPoints.Routes.Remove(item)
                    c_geo_typ_object.GeoObject_Delete(item.Tag)
                    RefreshGMap()
                End If
            End Sub

        pm.AddItem(bbiEdit)
        pm.AddItem(bbiDelete)

        pm.ShowPopup(Control.MousePosition)
    End Sub


    ''' <summary>
    ''' Shows Edit and Delete entries for a polygon. The Tag must still be convertible to GeoTagPOI.
    ''' </summary>
    Private Sub ShowPopuMenuPolygon(item As GMapPolygon)

        Dim pm As New DevExpress.XtraBars.PopupMenu
        pm.Ribbon = Me.Ribbon

        Dim bbiEdit As New DevExpress.XtraBars.BarButtonItem With {.Tag = "", .Caption = Me.ColString("8")}
        Dim bbiDelete As New DevExpress.XtraBars.BarButtonItem With {.Tag = "", .Caption = Me.ColString("11")}

        bbiEdit.ImageOptions.ImageKey = "actions_edit"
        bbiDelete.ImageOptions.ImageKey = "actions_trash"

        Dim geoTag As ZenroRa.GeoTagPOI = item.Tag

        AddHandler bbiEdit.ItemClick,
            Sub()
            End Sub

        AddHandler bbiDelete.ItemClick,
             Sub()
             End Sub

        pm.AddItem(bbiEdit)
        pm.AddItem(bbiDelete)

        pm.ShowPopup(Control.MousePosition)
    End Sub

    ''' <summary>
    ''' When the row count changes and the focused handle still has a data row, the focused-row
    ''' logic runs again. It receives Nothing as event args, so that handler must not rely on e.
    ''' </summary>
    Private Sub gvJournal_RowCountChanged(sender As Object, e As EventArgs) Handles gvJournal.RowCountChanged
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvJournal_FocusedRowChanged(gvJournal, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same re-run for the document grid, guarded by the same data-row check.
    ''' </summary>
    Private Sub gvDoc_RowCountChanged(sender As Object, e As EventArgs) Handles gvDoc.RowCountChanged
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvDoc_FocusedRowChanged(gvDoc, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The map is rebuilt only when the shape import reports True.
    ''' </summary>
    Private Sub bbiGeoShapeImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGeoShapeImport.ItemClick

        If c_geo_typ_object.ImportGeoData_Shape(Me, IdGTO, TableName) = True Then
            Me.RefreshGMap()
        End If

    End Sub

    Private Sub rcGTO_Click(sender As Object, e As EventArgs) Handles rcGTO.Click

    End Sub


    ''' <summary>
    ''' Edits the name and remark of the focused map entry. With no focused row (handle below 0) it
    ''' shows FE-GL-01 and stops.
    ''' </summary>
    Private Sub bbiGeoBeschreibung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGeoBeschreibung.ItemClick

        If Me.gvFlache.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Error_Message, "", "")
            Return
        End If

        ' The ID is prefixed with "0", and the SQL adds another "0". For example, ID 42 gives
        ' WHERE ID=0042, which SQL reads as 42.
        Dim id As String = "0" & Me.gvFlache.GetDataRow(Me.gvFlache.FocusedRowHandle)("ID").ToString
        Dim newName As String = Me.gvFlache.GetDataRow(Me.gvFlache.FocusedRowHandle)("NAME").ToString
        Dim newBemerkung As String = Me.gvFlache.GetDataRow(Me.gvFlache.FocusedRowHandle)("INFO").ToString
        Dim blnDocChanged As Boolean = False

        Dim frmGMap As New calnerio.F_GMapBeschreibung

        ' Only a True result writes to the database. newName goes into BESCHREIBUNG and
        ' newBemerkung into TOOLTIP, both passed through ToSQL, and the change is stamped with the
        ' current user and getdate().
        If frmGMap.Run(newBemerkung, newName) Then
            Dim sql As String = String.Format("UPDATE GEO_GTO_KARTE SET DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG={0} 
            ,  BESCHREIBUNG = {1}
            ,  TOOLTIP = {2} 
            WHERE ID=0{3} ", _
                                             C_SharedData.ID_User, _
                                             newName.ToSQL, _
                                             newBemerkung.ToSQL, _
                                             id)

            C_Data.ExecuteSQL(sql)

            blnDocChanged = True
        End If

        frmGMap.Dispose()

        ' The dialog is disposed in both branches, and the map is rebuilt only after an update was
        ' run.
        If blnDocChanged = True Then
            Me.RefreshGMap()
        End If


    End Sub
#End Region

End Class
