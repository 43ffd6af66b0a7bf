' Moves the map geometry of planning sites between a GMap overlay and the tables T_QUASATOR_GEO
' and GEO_POSITION. RefreshGmap loads the lines, polygons and point markers of the sites in the
' grid gvQuasator into gOverlay. It tags each map object with a MarkerTag that holds its type, its
' geo row ID and its site ID. SaveGeoObjects walks the same overlay, reads those tags back to
' insert or update rows, and then deletes the objects queued in alDelMapObj. Grid filter changes
' reload the map, and focus changes select a site's objects while the map is shown.
Imports DevExpress.XtraGrid.Views.Base

Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports GMap.NET

Partial Public Class F_A_QUASATOR_PLANUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '******************************************************************************
    ''' <summary>
    ''' Speichert die Geometrie Daten
    ''' </summary>
    '******************************************************************************
    Private Sub SaveGeoObjects(ByVal pNew As Boolean, ByVal pIdGemarkung As String)

        'Linien
        For i As Integer = 0 To gOverlay.Routes.Count - 1
            ' Each tag's ID_GEO points to the T_QUASATOR_GEO row and ID_WO to the site. With pNew
            ' False, only objects of pIdGemarkung are written. With pNew True, only objects whose
            ' ID_WO is not numeric are written, and they are stored under pIdGemarkung. An object
            ' of another saved site is skipped either way.
            Dim sIDGEO As String = DirectCast(gOverlay.Routes(i).Tag, MarkerTag).ID_GEO
            If pNew = False Then
                If DirectCast(gOverlay.Routes(i).Tag, MarkerTag).ID_WO <> pIdGemarkung Then
                    Continue For
                End If
            Else
                If IsNumeric(DirectCast(gOverlay.Routes(i).Tag, MarkerTag).ID_WO) Then
                    Continue For
                End If
            End If

            Dim lstGeoPoint As List(Of PointLatLng)
            lstGeoPoint = gOverlay.Routes(i).Points
            ' A route without points produces no geometry and no database row.
            If lstGeoPoint.Count = 0 Then Continue For

            ' Points are copied into GeoPoint in their drawing order. C_GeoData then builds an SQL
            ' geometry expression in the SRID set as STANDART_SRID, and that expression is spliced
            ' into the statements below.
            Dim lstPoint As New List(Of GeoPoint)
            For j As Integer = 0 To lstGeoPoint.Count - 1
                lstPoint.Add(New GeoPoint(lstGeoPoint(j).Lat, lstGeoPoint(j).Lng))
            Next

            Dim sSQLGeo As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Line(lstPoint)

            If Not IsNumeric(sIDGEO) Then
                ' The new row is tied to the site. SCOPE_IDENTITY returns its ID, which the
                ' position link below needs.
                sIDGEO = C_Data.Table(" INSERT INTO T_QUASATOR_GEO   (ID_T_QUASATOR,TYP )  VALUES ( " & pIdGemarkung & " ,'LINESTRING'  ) SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString
            End If

            ' The 0 prefix leaves the number unchanged. For example, ID 42 becomes ID=042, which
            ' SQL Server reads as 42.
            Dim dtCheck As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID=0" & sIDGEO)
            ' An empty value means the row has no geometry linked yet. Only then is a position
            ' inserted. A line that already has one gets that position overwritten.
            If dtCheck.Rows(0)(0).ToString = "" Then
                ' Both statements run in one batch, so SCOPE_IDENTITY() yields the
                ' position inserted just before the UPDATE.
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & sSQLGeo & ") UPDATE T_QUASATOR_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & sIDGEO)
            Else
                C_Data.ExecuteSQL("UPDATE GEO_POSITION SET  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,   GEO = " & sSQLGeo & " WHERE ID =0" & dtCheck.Rows(0)(0).ToString)
            End If

        Next

        'Polygon
        For i As Integer = 0 To gOverlay.Polygons.Count - 1
            ' Polygons pass the same site filter and the same insert and position steps as the
            ' lines above. Only the geometry builder, the ring closing and the stored TYP differ.
            Dim sIDGEO As String = DirectCast(gOverlay.Polygons(i).Tag, MarkerTag).ID_GEO
            If pNew = False Then
                If DirectCast(gOverlay.Polygons(i).Tag, MarkerTag).ID_WO <> pIdGemarkung Then
                    Continue For
                End If
            Else
                If IsNumeric(DirectCast(gOverlay.Polygons(i).Tag, MarkerTag).ID_WO) Then
                    Continue For
                End If
            End If

            Dim lstGeoPoint As List(Of PointLatLng)
            lstGeoPoint = gOverlay.Polygons(i).Points
            If lstGeoPoint.Count = 0 Then Continue For

            Dim lstPoint As New List(Of GeoPoint)
            For j As Integer = 0 To lstGeoPoint.Count - 1
                lstPoint.Add(New GeoPoint(lstGeoPoint(j).Lat, lstGeoPoint(j).Lng))
            Next
            ' The comparison is read as (From = To) = False. When the first and last point differ,
            ' the first point is appended to close the ring. For example, a square drawn with four
            ' corners is saved with five points, the fifth equal to the first. A polygon that is
            ' already closed stays as it is.
            If gOverlay.Polygons(i).From = gOverlay.Polygons(i).To = False Then
                lstPoint.Add(New GeoPoint(gOverlay.Polygons(i).From.Value.Lat, gOverlay.Polygons(i).From.Value.Lng))
            End If

            Dim sSQLGeo As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Polygon(lstPoint)

            If Not IsNumeric(sIDGEO) Then
                sIDGEO = C_Data.Table(" INSERT INTO T_QUASATOR_GEO   (ID_T_QUASATOR,TYP )  VALUES ( " & pIdGemarkung & " ,'POLYGON'  ) SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString
            End If

            Dim dtCheck As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID=0" & sIDGEO)
            If dtCheck.Rows(0)(0).ToString = "" Then
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  VALUES( " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & sSQLGeo & ") UPDATE T_QUASATOR_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & sIDGEO)
            Else
                C_Data.ExecuteSQL("UPDATE GEO_POSITION SET  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,   GEO = " & sSQLGeo & " WHERE ID =0" & dtCheck.Rows(0)(0).ToString)
            End If
        Next

        Dim sTyp As String

        For i As Integer = 0 To gOverlay.Markers.Count - 1
            ' Only POI and TEXT markers are saved as points. Vertex markers of lines and polygons
            ' carry LINESTRING or POLYGON tags and are skipped here, because their positions are
            ' already part of the route or polygon geometry.
            If DirectCast(gOverlay.Markers(i).Tag, MarkerTag).GeoTyp <> "POI" And DirectCast(gOverlay.Markers(i).Tag, MarkerTag).GeoTyp <> "TEXT" Then Continue For

            'So wird doppelte Speicherung vermieden 
            If pNew = False Then
                If DirectCast(gOverlay.Markers(i).Tag, MarkerTag).ID_WO <> pIdGemarkung Then
                    Continue For
                End If
            Else
                If IsNumeric(DirectCast(gOverlay.Markers(i).Tag, MarkerTag).ID_WO) Then
                    Continue For
                End If
            End If

            ' The marker's map position becomes a point in the configured SRID, and its tooltip
            ' text is stored as INFO.
            Dim sSQLGeo As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Point(New GeoPoint(gOverlay.Markers(i).Position.Lat, gOverlay.Markers(i).Position.Lng))
            sTyp = DirectCast(gOverlay.Markers(i).Tag, MarkerTag).GeoTyp

            Dim sIDGeo As String = DirectCast(gOverlay.Markers(i).Tag, MarkerTag).ID_GEO

            'Neue Marker anhängen
            If IsNumeric(sIDGeo) Then
                ' An empty tooltip is stored as NULL. Quotes are doubled so the text stays a
                ' literal, e.g. Eich'weg becomes Eich''weg. The ID_T_QUASATOR condition limits the
                ' update to rows of this site.
                C_Data.ExecuteSQL(" UPDATE T_QUASATOR_GEO SET  TYP='" & sTyp & "',  INFO =" & IIf(gOverlay.Markers(i).ToolTipText = "", "NULL", "'" & Replace(gOverlay.Markers(i).ToolTipText, "'", "''") & "'") & " WHERE ID =0" & sIDGeo & " AND ID_T_QUASATOR=0" & pIdGemarkung)
            Else
                ' A marker without a numeric ID has not been saved yet. It is inserted with its
                ' type and INFO, and the ID returned by SCOPE_IDENTITY feeds the position link
                ' below.
                sIDGeo = C_Data.Table(" INSERT INTO T_QUASATOR_GEO   (ID_T_QUASATOR,TYP, INFO )  VALUES ( " & pIdGemarkung & " ,'" & sTyp & "', " & IIf(gOverlay.Markers(i).ToolTipText = "", "NULL", "'" & Replace(gOverlay.Markers(i).ToolTipText, "'", "''") & "'") & " ) SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString
            End If

            Dim dtCheck As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID=0" & sIDGeo)
            If dtCheck.Rows(0)(0).ToString = "" Then
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & sSQLGeo & ") UPDATE T_QUASATOR_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & sIDGeo)
            Else
                ' Like lines and polygons, a marker with a linked position gets that position
                ' overwritten with its current location.
                C_Data.ExecuteSQL("UPDATE GEO_POSITION SET  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,   GEO = " & sSQLGeo & " WHERE ID =0" & dtCheck.Rows(0)(0).ToString)
            End If
            dtCheck = Nothing
        Next

        ' Objects removed from the map are deleted from the database here. Entries without a
        ' numeric ID were never saved, so they have no row and are skipped.
        For i As Integer = 0 To alDelMapObj.Count - 1
            If IsNumeric(DirectCast(alDelMapObj(i), MarkerTag).ID_GEO) Then
                ' The position ID must be read before the geo row is deleted, because that row
                ' holds the link to it. With the order reversed, the matching GEO_POSITION row
                ' could no longer be found. Each returned position ID is deleted afterwards.
                Dim dtGeoPos As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID = 0" & DirectCast(alDelMapObj(i), MarkerTag).ID_GEO)
                C_Data.ExecuteSQL(" DELETE FROM T_QUASATOR_GEO WHERE ID =0" & DirectCast(alDelMapObj(i), MarkerTag).ID_GEO)


                For x As Integer = 0 To dtGeoPos.Rows.Count - 1
                    C_Data.ExecuteSQL(" DELETE FROM GEO_POSITION WHERE ID =0" & dtGeoPos.Rows(x).Item(0).ToString)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Aktualisiert die Geometrieansicht
    ''' </summary>
    Private Sub RefreshGmap()
     
        ' The map is rebuilt from scratch. Anything on gOverlay that has not been saved is gone
        ' after a refresh.
        gmcGMap.Overlays.Clear()
        gOverlay.Clear()

        Dim ssqlwhere As String = ""
        ' This collects the IDs of the grid's data rows, which reflect the current filter, into an
        ' IN list. For example, sites 3 and 7 give "3 , 7". With no rows, the query falls back to
        ' IN (0).
        For i As Integer = 0 To gvQuasator.DataRowCount - 1
            ssqlwhere = ssqlwhere & IIf(ssqlwhere = "", "", " , ") & gvQuasator.GetDataRow(i)("ID").ToString
        Next

        gmcGMap.Overlays.Add(gOverlay)

        ' The LEFT JOIN keeps geo rows that have no position, and for them GEO_TEXT and SRID come
        ' back empty. Geometry is returned as WKT together with its stored SRID, so that
        ' ConvertToWGS84 can reproject it for the map.
        Dim dt As DataTable = C_Data.Table(" SELECT G.ID, G.ID_T_QUASATOR, G.INFO, G.TYP, " &
                                               " G.ID_GEO_POSITION,  " &
                                               " GP.GEO.STAsText() as GEO_TEXT ,GP.GEO.STSrid  AS SRID " &
                                               " FROM T_QUASATOR_GEO  G   LEFT JOIN GEO_POSITION GP ON GP.ID = G.ID_GEO_POSITION " &
                                               " WHERE G.ID_T_QUASATOR  IN (" &
                                               IIf(ssqlwhere = "", "0", ssqlwhere) &
                                               ")" & " ORDER BY G.ID_T_QUASATOR")

        ' Any exception ends the loading loop without a message. Objects added so far stay on the
        ' map, and the zoom below still runs.
        Try
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow
                dr = dt.Rows(i)
                Dim oGeoObject As GalleZa.GeoObject

                oGeoObject = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).ConvertToWGS84(dt.Rows(i).Item("GEO_TEXT").ToString, dt.Rows(i).Item("SRID").ToString)

                ' Each new MarkerTag gets the type, the row ID and the site ID. The matching below
                ' compares ID_GEO with the row ID and ID_WO with the site, the same fields
                ' SaveGeoObjects reads. A point whose TYP is anything other than TEXT is shown as
                ' a POI.
                If oGeoObject.GeoTyp = "POINT" Then
                    'WayPoint
                    Dim oPointLatLng As New PointLatLng(oGeoObject.GeoElements(0).geoPoints(0).Wgs84_Latit, oGeoObject.GeoElements(0).geoPoints(0).Wgs84_Longit)
                    If dr.Item("TYP").ToString = "TEXT" Then
                        SetTextfield(oPointLatLng, dr.Item("INFO").ToString, New MarkerTag("TEXT", dr.Item("ID").ToString, dr.Item("ID_T_QUASATOR").ToString), gOverlay)
                    Else
                        SetPoint(oPointLatLng, dr.Item("INFO").ToString, New MarkerTag("POI", dr.Item("ID").ToString, dr.Item("ID_T_QUASATOR").ToString), gOverlay)
                    End If
                ElseIf oGeoObject.GeoTyp = "LINE" Then
                    ' For each element of the line, one vertex marker is set per point. A route is
                    ' then drawn through every overlay marker that matches this row's type, ID and
                    ' site, taken in overlay order. The route gets the same tag as its markers, so
                    ' both refer to the same T_QUASATOR_GEO row.
                    For j As Integer = 0 To oGeoObject.GeoElements.Count - 1
                        For k As Integer = 0 To oGeoObject.GeoElements(j).geoPoints.Count - 1
                            Dim oPointLatLng As PointLatLng
                            oPointLatLng.Lat = oGeoObject.GeoElements(j).geoPoints(k).Wgs84_Latit
                            oPointLatLng.Lng = oGeoObject.GeoElements(j).geoPoints(k).Wgs84_Longit
                            SetLineMarker(oPointLatLng, New MarkerTag("LINESTRING", dr.Item("ID").ToString, dr.Item("ID_T_QUASATOR").ToString), gOverlay)
                        Next

                        Dim lst As New List(Of PointLatLng)
                        For Each oMarker As GMap.NET.WindowsForms.GMapMarker In gOverlay.Markers
                            'Verbindungspunkte in Liste aufnehmen
                            If DirectCast(oMarker.Tag, MarkerTag).GeoTyp = "LINESTRING" And DirectCast(oMarker.Tag, MarkerTag).ID_GEO = dr.Item("ID").ToString And DirectCast(oMarker.Tag, MarkerTag).ID_WO = dr.Item("ID_T_QUASATOR").ToString Then
                                lst.Add(oMarker.Position)
                            End If
                        Next

                        Dim oRoute As New GMap.NET.WindowsForms.GMapRoute(lst, "VerbindungsRoute")
                        oRoute.IsHitTestVisible = True

                        oRoute.Tag = New MarkerTag("LINESTRING", dr.Item("ID").ToString, dr.Item("ID_T_QUASATOR").ToString)

                        'Verbindung als Route hinzufügen
                        gOverlay.Routes.Add(oRoute)

                    Next

                ElseIf oGeoObject.GeoTyp = "POLYGON" Then
                    ' Polygons are built like lines, but with POLYGON tags and a GMapPolygon
                    ' instead of a route.
                    For j As Integer = 0 To oGeoObject.GeoElements.Count - 1
                        For k As Integer = 0 To oGeoObject.GeoElements(j).geoPoints.Count - 1
                            Dim oPointLatLng As PointLatLng
                            oPointLatLng.Lat = oGeoObject.GeoElements(j).geoPoints(k).Wgs84_Latit
                            oPointLatLng.Lng = oGeoObject.GeoElements(j).geoPoints(k).Wgs84_Longit
                            SetLineMarker(oPointLatLng, New MarkerTag("POLYGON", dr.Item("ID").ToString, dr.Item("ID_T_QUASATOR").ToString), gOverlay)
                        Next

                        Dim lst As New List(Of PointLatLng)
                        For Each oMarker As GMap.NET.WindowsForms.GMapMarker In gOverlay.Markers
                            'Verbindungspunkte in Liste aufnehmen
                            If DirectCast(oMarker.Tag, MarkerTag).GeoTyp = "POLYGON" And DirectCast(oMarker.Tag, MarkerTag).ID_GEO = dr.Item("ID").ToString And DirectCast(oMarker.Tag, MarkerTag).ID_WO = dr.Item("ID_T_QUASATOR").ToString Then
                                lst.Add(oMarker.Position)
                            End If
                        Next

                        Dim oPolygon As New GMap.NET.WindowsForms.GMapPolygon(lst, "VerbindungsPolygon")
                        oPolygon.Tag = New MarkerTag("POLYGON", dr.Item("ID").ToString, dr.Item("ID_T_QUASATOR").ToString)
                        oPolygon.IsHitTestVisible = True

                        'Verbindung als Polygon hinzufügen
                        gOverlay.Polygons.Add(oPolygon)

                    Next
                End If
            Next
        Catch ex As Exception
            ex.ToString()
        End Try
        ' GMap zooms and centers the view on the markers of the overlay whose Id is QUASATORE.
        gmcGMap.ZoomAndCenterMarkers("QUASATORE")

    End Sub
    ''' <summary>
    ''' Aktualisiert das GMap nach Filteränderung
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub gvQuasator_ColumnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvQuasator.ColumnFilterChanged

        ' Filtering the grid changes which sites the map shows, because RefreshGmap reads the
        ' grid's data rows.
        RefreshGmap()
    End Sub

    Private Sub gvQuasator_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvQuasator.FocusedRowChanged
        Dim dr As DataRow = gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)
        ' Negative row handles carry no site ID, so they select nothing. Selection on the map also
        ' happens only while bbiShowMap.Tag is True.
        If gvQuasator.FocusedRowHandle >= 0 Then
            If bbiShowMap.Tag = True Then
                SelectGeoObject(dr.Item("ID").ToString)
            End If
        End If
        dr = Nothing
    End Sub


    ''' <summary>
    ''' Only the button state and bbiNeu.Tag change here; nothing is loaded or saved.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
    End Sub
End Class

Partial Public Class F_A_QUASATOR_PLANUNG

    ''' <summary>The planning map starts on the default position with the sites' overlay; RefreshGmap fills it. No piece held this member.</summary>
    Private Sub InitGMap()
        ' Clearing first keeps gOverlay from being on the map twice if this method runs again.
        gmcGMap.Overlays.Clear()
        gmcGMap.Overlays.Add(gOverlay)
        gmcGMap.Position = C_Map.GetDefaultPosition
    End Sub

End Class
