' Serves the order form's document drop target, its offer PDF preview and a map layer of geometric
' objects tied to the order. Ribbon buttons open a geometry editor for one object type. Any points
' it returns go through GeoObject_Save, which writes geometry rows and AUFTRAG_GEO link rows under
' IdAuftragKopf, and then RefreshGeo is called. GeoObject_Load turns a DataTable of stored
' geometries into markers, routes and polygons on a GMap overlay. Each of these carries a
' GeoTagPOI with its table ids, and the popup methods pass that tag and the clicked item to small
' handler objects for editing or deleting.
Imports DevExpress.AIIntegration.Blazor.Chat
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraScheduler
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports Microsoft.Data.SqlClient
Imports MidetorAI
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports ValvaLia
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports CalneRio

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Drops are accepted only while the new-document button is both visible and enabled, so
    ''' dragging follows the same state that governs that button.
    ''' </summary>
    Private Sub gcDokumente_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gcDokumente.DragEnter
        If bbiDocNeu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always AndAlso bbiDocNeu.Enabled Then
            ' KeyState is a bit mask. A value of exactly 2 means only the right mouse button is
            ' held with no modifier key, and that selects Move. Any other combination gets Copy,
            ' such as the left button alone (1) or the left button with Ctrl (9).
            If e.KeyState = 2 Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.Copy
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub gcAngebote_Click(sender As Object, e As EventArgs) Handles gcAngebote.Click

    End Sub

    ''' <summary>
    ''' Shows the stored offer document for the focused row in the PDF viewer, or empties the viewer
    ''' when no data row is focused.
    ''' </summary>
    Private Sub gvAngebote_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAngebote.FocusedRowChanged
        ' Negative handles stand for no focus or for group rows, so these never trigger a query.
        If gvAngebote.FocusedRowHandle >= 0 Then
            ' The literal 0 before the id keeps the SQL valid when the cell is empty ("= 0") and
            ' leaves a real id numerically unchanged, for example 15 becomes "= 015".
            Dim bvi As Byte() = C_Data.VarBinaryValue("SELECT ANGEBOT_DOKUMENT_FILE FROM ANGEBOT_KOPF_DOKUMENTE WHERE ID_ANGEBOT_KOPF = 0" & gvAngebote.GetFocusedRowCellValue("ID"))
            ucPDFAngKopf.Run("", bvi)
        Else
            ' Passing Nothing to Run is how the viewer is cleared.
            Dim bvi As Byte() = Nothing
            ucPDFAngKopf.Run("", bvi)
        End If

    End Sub


    ''' <summary>
    ''' Every add button follows this pattern: the map settings of ucMap are handed to an
    ''' F_GMapEditGeo opened for one object type, the returned points are taken, the editor is
    ''' disposed and the points are saved.
    ''' </summary>
    Private Sub bbiAddPOI_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPOI.ItemClick
        Dim MapSet As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim fGeo As F_GMapEditGeo = New F_GMapEditGeo("POINT")
        Dim aLPoints As List(Of C_GmapPoint) = fGeo.Run(MapSet)
        fGeo.Dispose()
        ' An empty list means the editor produced no points, so nothing is written and RefreshGeo
        ' is not called.
        If aLPoints.Count > 0 Then
            ' An IDGeoPos of 0 marks a new object, which makes GeoObject_Save also fill in name,
            ' tooltip and geometry id on the link row.
            GeoObject_Save("POINT", 0, aLPoints, IdAuftragKopf)
            RefreshGeo()
        End If
    End Sub

    ''' <summary>
    ''' Same flow with type "TEXT". GeoObject_Save stores each point under the TEXT type instead of
    ''' POI.
    ''' </summary>
    Private Sub bbiAddText_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddText.ItemClick

        Dim MapSet As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim fGeo As F_GMapEditGeo = New F_GMapEditGeo("TEXT")
        Dim aLPoints As List(Of C_GmapPoint) = fGeo.Run(MapSet)
        fGeo.Dispose()

        If aLPoints.Count > 0 Then
            GeoObject_Save("TEXT", 0, aLPoints, IdAuftragKopf)
            RefreshGeo()
        End If
    End Sub

    ''' <summary>
    ''' Same flow with "LINE". All points are saved as one line geometry rather than one row per
    ''' point.
    ''' </summary>
    Private Sub bbiAddLine_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddLine.ItemClick

        Dim MapSet As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim fGeo As F_GMapEditGeo = New F_GMapEditGeo("LINE")
        Dim aLPoints As List(Of C_GmapPoint) = fGeo.Run(MapSet)
        fGeo.Dispose()

        If aLPoints.Count > 0 Then
            GeoObject_Save("LINE", 0, aLPoints, IdAuftragKopf)
            RefreshGeo()
        End If
    End Sub

    ''' <summary>
    ''' Same flow with "POLYGON". The points are saved as one ring that GeoObject_Save closes if
    ''' needed.
    ''' </summary>
    Private Sub bbiAddPolygon_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPolygon.ItemClick
        Dim MapSet As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim fGeo As F_GMapEditGeo = New F_GMapEditGeo("POLYGON")
        Dim aLPoints As List(Of C_GmapPoint) = fGeo.Run(MapSet)
        fGeo.Dispose()

        If aLPoints.Count > 0 Then
            GeoObject_Save("POLYGON", 0, aLPoints, IdAuftragKopf)
            RefreshGeo()
        End If

    End Sub

    ''' <summary>
    ''' Same flow with "PICTURE". Each point also stores its MapImage bytes.
    ''' </summary>
    Private Sub bbiAddPicture_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddPicture.ItemClick

        Dim MapSet As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim fGeo As F_GMapEditGeo = New F_GMapEditGeo("PICTURE")
        Dim aLPoints As List(Of C_GmapPoint) = fGeo.Run(MapSet)
        fGeo.Dispose()

        If aLPoints.Count > 0 Then
            GeoObject_Save("PICTURE", 0, aLPoints, IdAuftragKopf)
            RefreshGeo()
        End If

    End Sub

    ''' <summary>
    ''' Same flow with "SYMBOL". Each point also stores its Symbol name.
    ''' </summary>
    Private Sub bbiAddSymbol_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddSymbol.ItemClick
        Dim MapSet As C_Map.MapSettings = C_Map.CloneMap(ucMap)
        Dim fGeo As F_GMapEditGeo = New F_GMapEditGeo("SYMBOL")
        Dim aLPoints As List(Of C_GmapPoint) = fGeo.Run(MapSet)
        fGeo.Dispose()

        If aLPoints.Count > 0 Then
            GeoObject_Save("SYMBOL", 0, aLPoints, IdAuftragKopf)
            RefreshGeo()
        End If
    End Sub
    ''' <summary>
    ''' Draws each row of dt on gOverlay. The GEO_BINARY value is converted from the row's SRID to
    ''' WGS84 coordinates, and then the geometry type together with the TYP, IS_SYMBOL and IS_IMAGE
    ''' columns selects the kind of map item. Each item's tag carries ID_TABLE_GEO, ID_TABLE and
    ''' ID_GEO_POSITION, so the popup menus can later act on the right rows.
    ''' </summary>
    Private Sub GeoObject_Load(dt As DataTable, ByRef gOverlay As GMapOverlay)
        ' Declared outside the Try so the Catch block can still name the row that failed.
        Dim loopStep As Integer = 0
        Try
            For loopStep = 0 To dt.Rows.Count - 1
                Dim GeoObject As GeoObject = New C_GeoData(CInt("4326")).ConvertToWGS84(dt.Rows(loopStep)("GEO_BINARY"), dt.Rows(loopStep)("SRID"))
                ' Rows whose converted geometry is empty are skipped without any message.
                If Not GeoObject.IsEmpty Then
                    If GeoObject.GeoTyp = "POINT" Then
                        ' A point object uses only the first point of the first element.
                        Dim gpoi As New GMap.NET.PointLatLng(GeoObject.GeoElements(0).geoPoints(0).Wgs84_Latit, GeoObject.GeoElements(0).geoPoints(0).Wgs84_Longit)
                        ' For POINT geometries the checks run in the order TEXT, IS_SYMBOL,
                        ' IS_IMAGE and then plain POI, so a row flagged as both symbol and image
                        ' is drawn as a symbol.
                        If dt.Rows(loopStep)("TYP").ToString = "TEXT" Then
                            C_GMapComm.SetTextfield(gpoi, dt.Rows(loopStep)("INFO").ToString, New GeoTagPOI("TEXT", dt.Rows(loopStep)("ID_TABLE_GEO").ToString, dt.Rows(loopStep)("ID_TABLE").ToString, dt.Rows(loopStep)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(loopStep)("NAME").ToString}, gOverlay)
                        Else
                            If CBool(dt.Rows(loopStep)("IS_SYMBOL")) Then
                                ' The marker type is looked up from the stored SYMBOL name, which
                                ' is also kept on the tag.
                                C_GMapComm.SetPoint(gpoi, dt.Rows(loopStep)("INFO").ToString, New GeoTagPOI("SYMBOL", dt.Rows(loopStep)("ID_TABLE_GEO").ToString, dt.Rows(loopStep)("ID_TABLE").ToString, dt.Rows(loopStep)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(loopStep)("NAME").ToString, .IsSymbol = True, .SymbolName = dt.Rows(loopStep)("SYMBOL").ToString}, gOverlay, GMarkerGoogle.GetGMarkerTypeByName(dt.Rows(loopStep)("SYMBOL").ToString))
                            ElseIf CBool(dt.Rows(loopStep)("IS_IMAGE")) Then
                                ' The image bytes come from POI_PICTURE and are kept on the tag.
                                ' ShowPopuMenuMarker checks that tag through IsImage.
                                C_GMapComm.SetPoint(gpoi, dt.Rows(loopStep)("INFO").ToString, New GeoTagPOI("PICTURE", dt.Rows(loopStep)("ID_TABLE_GEO").ToString, dt.Rows(loopStep)("ID_TABLE").ToString, dt.Rows(loopStep)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(loopStep)("NAME").ToString, .IsImage = True, .Image = CType(dt.Rows(loopStep)("POI_PICTURE"), Byte())}, gOverlay, CType(127, GMap.NET.WindowsForms.Markers.GMarkerGoogleType))
                            Else
                                Dim item As GMapMarker = C_GMapComm.SetPoint(gpoi, dt.Rows(loopStep)("INFO").ToString, New GeoTagPOI("POINT", dt.Rows(loopStep)("ID_TABLE_GEO").ToString, dt.Rows(loopStep)("ID_TABLE").ToString, dt.Rows(loopStep)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(loopStep)("NAME").ToString}, gOverlay)
                                C_Map.SetPoiAppearance(item, True)
                                Dim GMarkerGoogle As GMarkerGoogle = CType(item, GMarkerGoogle)
                            End If
                        End If
                    ElseIf GeoObject.GeoTyp = "POLYGON" Then
                        ' A geometry with several elements yields one GMapPolygon per element, all
                        ' sharing the same row ids. Editing or deleting any one of them therefore
                        ' targets the same database rows.
                        For i = 0 To GeoObject.GeoElements.Count - 1
                            Dim points As New List(Of PointLatLng)
                            For j = 0 To GeoObject.GeoElements(i).geoPoints.Count - 1
                                Dim pG As New PointLatLng
                                pG.Lat = GeoObject.GeoElements(i).geoPoints(j).Wgs84_Latit
                                pG.Lng = GeoObject.GeoElements(i).geoPoints(j).Wgs84_Longit
                                points.Add(pG)
                            Next
                            Dim route As New GMapPolygon(points, "VerbindungsPolygon")
                            route.Tag = New GeoTagPOI("POLYGON", dt.Rows(loopStep)("ID_TABLE_GEO").ToString, dt.Rows(loopStep)("ID_TABLE").ToString, dt.Rows(loopStep)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(loopStep)("NAME").ToString}
                            route.IsHitTestVisible = True
                            route.TextPolygon = dt.Rows(loopStep)("INFO").ToString
                            Dim polygon1 As GMapPolygon = route
                            C_Map.SetPolygonAppearance(polygon1, True)
                            gOverlay.Polygons.Add(polygon1)
                        Next
                    ElseIf GeoObject.GeoTyp = "LINE" Then
                        ' Lines follow the same per-element rule as polygons. Their tag type is
                        ' "LINESTRING", the same type name GeoObject_Save uses when storing lines.
                        For i = 0 To GeoObject.GeoElements.Count - 1
                            Dim points As New List(Of PointLatLng)
                            For j = 0 To GeoObject.GeoElements(i).geoPoints.Count - 1
                                Dim pG As New PointLatLng
                                pG.Lat = GeoObject.GeoElements(i).geoPoints(j).Wgs84_Latit
                                pG.Lng = GeoObject.GeoElements(i).geoPoints(j).Wgs84_Longit
                                points.Add(pG)
                            Next
                            Dim route As New GMapRoute(points, "VerbindungsPolygon")
                            route.Tag = New GeoTagPOI("LINESTRING", dt.Rows(loopStep)("ID_TABLE_GEO").ToString, dt.Rows(loopStep)("ID_TABLE").ToString, dt.Rows(loopStep)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(loopStep)("NAME").ToString}
                            route.IsHitTestVisible = True
                            gOverlay.Routes.Add(route)
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            ex.ToString()
            ' The first failing row ends the loop. Rows after it are not drawn, while items
            ' already added stay on the overlay.
            C_MssgBox.ucMssgBox("Fehler Geoobjekte [ ID: " & dt.Rows(loopStep)("ID_TABLE_GEO").ToString & "]: " & vbNewLine & ex.Message, ucMssgBoxTyp.Critical, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Converts editor points into SQL geometry text in the SRID taken from the STANDART_SRID
    ''' option and stores it through GeoPositionData. Lines and polygons become a single geometry,
    ''' while every other type stores each point as its own object. An empty list writes nothing.
    ''' </summary>
    Private Sub GeoObject_Save(geoTyp As String, IDGeoPos As Integer, lPoints As List(Of C_GmapPoint), ID_Auftrag_Kopf As Integer)
        If lPoints.Count <> 0 Then
            ' CheckInsert is true only for new objects. Without it, name, tooltip and
            ' ID_GEO_POSITION on the link row are not rewritten here.
            Dim CheckInsert As Boolean = (IDGeoPos = 0)
            ' The order's link row and its geometry row; the first save of a new object creates both.
            Dim geoPos As New GeoPositionData With {.IdGeoPosition = IDGeoPos, .IdAuftragKopf = ID_Auftrag_Kopf}
            ' The id returned for a type name is used as the AUFTRAG_GEO row id in the UPDATE
            ' statements below.
            Dim getTypID As Func(Of String, Integer) = Function(t) geoPos.Get_ID(t)
            Dim Save_GeoPosition As Func(Of String, Integer) = AddressOf geoPos.GEO_POSITION_SAVE
            ' Each C_GmapPoint becomes a GeoPoint from its latitude and longitude, in the editor's
            ' order.
            Dim GeoP As New List(Of GeoPoint)
            For i = 0 To lPoints.Count - 1
                GeoP.Add(New GeoPoint(lPoints(i).Latitude, lPoints(i).Longtitude))
            Next
            Dim GeoName As String = ""
            Dim GeoTooltip As String = ""
            Select Case geoTyp
                Case "POLYGON"
                    ' The ring is closed by repeating the first point when the last point
                    ' differs from it.
                    If lPoints(0).Latitude <> lPoints(lPoints.Count - 1).Latitude OrElse lPoints(0).Longtitude <> lPoints(lPoints.Count - 1).Longtitude Then GeoP.Add(New GeoPoint(lPoints(0).Latitude, lPoints(0).Longtitude))
                    ' For example, points A, B, C with C different from A give the ring A, B, C,
                    ' A, while A, B, A is kept as it is.
                    Dim GeoString As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Polygon(GeoP)
                    ' Name and tooltip for the whole polygon come from the first point only.
                    GeoTooltip = lPoints(0).Tooltip
                    GeoName = lPoints(0).Name
                    Dim iDT As Integer = getTypID("POLYGON")
                    Dim newIdGeoPos As Integer = Save_GeoPosition(GeoString)
                    If CheckInsert Then
                        C_Data.ExecuteSQL(" UPDATE AUFTRAG_GEO SET " + String.Format(" BESCHREIBUNG = {0}, TOOLTIP= {1}", GeoName.ToSQL, GeoTooltip.ToSQL) + String.Format(", ID_GEO_POSITION = {0} WHERE ID = ", newIdGeoPos) & iDT)
                    End If
                Case "LINE"
                    ' As with polygons, the first point supplies name and tooltip for the whole
                    ' line.
                    GeoTooltip = lPoints(0).Tooltip
                    GeoName = lPoints(0).Name
                    Dim GeoString As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Line(GeoP)
                    Dim iDT As Integer = getTypID("LINESTRING")
                    Dim newIdGeoPos As Integer = Save_GeoPosition(GeoString)
                    If CheckInsert Then
                        C_Data.ExecuteSQL(" UPDATE AUFTRAG_GEO SET " + String.Format(" BESCHREIBUNG = {0}, TOOLTIP= {1}", GeoName.ToSQL, GeoTooltip.ToSQL) + String.Format(", ID_GEO_POSITION = {0} WHERE ID = ", newIdGeoPos) & iDT)
                    End If
                Case Else
                    ' Any type not matched below, such as "POINT", is stored as "POI".
                    Dim geoTypNew As String = "POI"

                    Select Case geoTyp
                        Case "TEXT"
                            geoTypNew = "TEXT"
                        Case "SYMBOL"
                            geoTypNew = "SYMBOL"
                        Case "PICTURE"
                            geoTypNew = "PICTURE"
                    End Select


                    Dim GeoDat As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                    ' Three points give three geometry saves and three type ids, and each point
                    ' keeps its own name and tooltip.
                    For i = 0 To GeoP.Count - 1
                        Dim GeoString As String = GeoDat.GetSQL_Geometry_Point(GeoP(i))
                        GeoTooltip = lPoints(i).Tooltip
                        GeoName = lPoints(i).Name
                        Dim iDT As Integer = getTypID(geoTypNew)
                        Dim newIdGeoPos As Integer = Save_GeoPosition(GeoString)
                        If CheckInsert Then
                            C_Data.ExecuteSQL(" UPDATE AUFTRAG_GEO SET " + String.Format(" BESCHREIBUNG = {0}, TOOLTIP= {1}", GeoName.ToSQL, GeoTooltip.ToSQL) + String.Format(", ID_GEO_POSITION = {0} WHERE ID = ", newIdGeoPos) & iDT)
                        End If
                        If geoTyp = "SYMBOL" Then
                            ' A missing symbol name is stored as an empty string rather than NULL.
                            Dim dbparSymbol As New SqlParameter("@SYM", If(lPoints(i).Symbol, ""))
                            C_Data.ExecuteSQL("UPDATE AUFTRAG_GEO SET SYMBOL =@SYM WHERE ID =0" & iDT, dbparSymbol)
                        ElseIf geoTyp = "PICTURE" Then
                            ' The image bytes are bound as a binary parameter instead of being
                            ' placed in the SQL text.
                            Dim dbparVglace1 As SqlParameter = C_Data.ParBindVarBinary("IMG", lPoints(i).MapImage)
                            C_Data.ExecuteSQL("UPDATE AUFTRAG_GEO SET POI_PICTURE =@IMG WHERE ID =0" & iDT, dbparVglace1)
                        End If
                    Next
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Removes the link row first and then the geometry row, using the two ids given.
    ''' </summary>
    Private Sub GeoObject_Del(pIdTable As Integer, pIdGeoPos As Integer)
        C_Data.ExecuteSQL("DELETE FROM AUFTRAG_GEO WHERE ID=" & pIdTable)
        C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID=" & pIdGeoPos)
    End Sub


    ''' <summary>
    ''' Builds a context menu at the cursor for a clicked marker. A MarkerMenuHandler holds the tag,
    ''' the marker and this form, so the button clicks act on that marker. The edit and delete
    ''' entries follow bbiBearbeiten.Enabled, and the view-image entry appears only when the tag's
    ''' IsImage is set.
    ''' </summary>
    Private Sub ShowPopuMenuMarker(item As GMapMarker)
        Dim mPop As New PopupMenu
        mPop.Ribbon = RibbonControl
        Dim aTag As GeoTagPOI = item.Tag
        Dim bMidetorPOI As New BarButtonItem With {.Tag = "", .Caption = ColString("8"), .Enabled = bbiBearbeiten.Enabled}
        Dim bMidetorDel As New BarButtonItem With {.Tag = "", .Caption = ColString("11"), .Enabled = bbiBearbeiten.Enabled}
        Dim bImage As New BarButtonItem With {.Tag = "", .Caption = ColString("3809")}
        bMidetorPOI.ImageOptions.ImageKey = "actions_edit"
        bMidetorDel.ImageOptions.ImageKey = "actions_trash"
        bImage.ImageOptions.ImageKey = "loadimage"

        Dim h As New MarkerMenuHandler With {.Poi = aTag, .Marker = item, .Owner = Me}
        AddHandler bImage.ItemClick, AddressOf h.ViewImage_ItemClick
        AddHandler bMidetorPOI.ItemClick, AddressOf h.EditMarker_ItemClick
        AddHandler bMidetorDel.ItemClick, AddressOf h.DeleteMarker_ItemClick
        If aTag.IsImage Then mPop.AddItem(bImage)
        mPop.AddItem(bMidetorPOI)
        mPop.AddItem(bMidetorDel)
        ' MousePosition is in screen coordinates, which is what ShowPopup takes, so the menu opens
        ' at the cursor.
        mPop.ShowPopup(MousePosition)
    End Sub
    ''' <summary>
    ''' Same menu for lines, without an image entry. The RouteMenuHandler carries the route and its
    ''' tag.
    ''' </summary>
    Private Sub ShowPopuMenuRoute(item As GMapRoute)
        Dim mPop As New PopupMenu()
        mPop.Ribbon = RibbonControl
        Dim aTag As GeoTagPOI = CType(item.Tag, GeoTagPOI)
        Dim bMidetorPOI As New BarButtonItem With {.Tag = "", .Caption = ColString("8"), .Enabled = bbiBearbeiten.Enabled}
        Dim bMidetorDel As New BarButtonItem With {.Tag = "", .Caption = ColString("11"), .Enabled = bbiBearbeiten.Enabled}
        bMidetorPOI.ImageOptions.ImageKey = "actions_edit"
        bMidetorDel.ImageOptions.ImageKey = "actions_trash"
        Dim h As New RouteMenuHandler With {.Poi = aTag, .Route = item, .Owner = Me}
        AddHandler bMidetorPOI.ItemClick, AddressOf h.EditRoute_ItemClick
        AddHandler bMidetorDel.ItemClick, AddressOf h.DeleteRoute_ItemClick
        mPop.AddItem(bMidetorPOI)
        mPop.AddItem(bMidetorDel)
        mPop.ShowPopup(MousePosition)
    End Sub
    ''' <summary>
    ''' Same menu for polygons, built through a PolygonMenuHandler that carries the polygon and its
    ''' tag.
    ''' </summary>
    Private Sub ShowPopuMenuPolygon(item As GMapPolygon)
        Dim mPop As New PopupMenu()
        mPop.Ribbon = RibbonControl
        Dim bMidetorPOI As New BarButtonItem With {.Tag = "", .Caption = ColString("8"), .Enabled = bbiBearbeiten.Enabled}
        Dim bMidetorDel As New BarButtonItem With {.Tag = "", .Caption = ColString("11"), .Enabled = bbiBearbeiten.Enabled}
        bMidetorPOI.ImageOptions.ImageKey = "actions_edit"
        bMidetorDel.ImageOptions.ImageKey = "actions_trash"
        Dim aTag As GeoTagPOI = item.Tag
        Dim h As New PolygonMenuHandler With {.Poi = aTag, .Polygon = item, .Owner = Me}
        AddHandler bMidetorPOI.ItemClick, AddressOf h.EditPolygon_ItemClick
        AddHandler bMidetorDel.ItemClick, AddressOf h.DeletePolygon_ItemClick
        mPop.AddItem(bMidetorPOI)
        mPop.AddItem(bMidetorDel)
        mPop.ShowPopup(MousePosition)
    End Sub

End Class
