' Handles the geographic objects attached to an order form: it stores geo position rows and acts
' on context menu choices for map markers, routes and polygons. GeoPositionData keeps the current
' geo position id, so a first save inserts a row and later saves update it. Each of the three menu
' handler classes holds the clicked map object, its POI data and the owning form. Their click
' handlers forward to edit or delete methods, which call the owner's GeoObject_Save or
' GeoObject_Del and then RefreshGeo, so the map is redrawn from stored data.
Imports DevExpress.XtraBars
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports CalbeTra.CommExtensions
Imports DorlaVex
Imports ZenroRa
Imports CalneRio

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Partial Friend NotInheritable Class GeoPositionData
        ''' <summary>
        ''' Zero means no GEO_POSITION row exists yet; GEO_POSITION_SAVE fills this in after its
        ''' first insert.
        ''' </summary>
        Public IdGeoPosition As Integer
        Public IdAuftragKopf As Integer

        ''' <summary>
        ''' With no geo position yet, inserts a new AUFTRAG_GEO row for the order and type, stamped
        ''' with the current user and server time, and returns its identity from SCOPE_IDENTITY;
        ''' that insert does not set ID_GEO_POSITION. Otherwise it looks up an existing AUFTRAG_GEO
        ''' row.
        ''' </summary>
        Public ReadOnly Property Get_ID(ByVal TYP As String) As Integer
            Get
                Dim ID As Integer
                If IdGeoPosition = 0 Then

                    ID = C_Data.Table(
                        " INSERT INTO AUFTRAG_GEO   (ID_AUFTRAG_KOPF, TYP,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG) " &
                        String.Format(" VALUES ({0},{1}, {2}, {3}, GETDATE() ,GETDATE() ) ", IdAuftragKopf, TYP.ToSQL(), C_SharedData.ID_User, C_SharedData.ID_User) &
                      "  SELECT SCOPE_IDENTITY()  ").Rows(0)(0).ToString
                Else
                    Dim dt As DataTable = C_Data.Table(" select ID from AUFTRAG_GEO where ID_GEO_POSITION =0" & IdGeoPosition)
                    ' When no row matches, the result is 0 rather than an error.
                    If dt.Rows.Count > 0 Then
                        ID = dt.Rows(0)("ID")
                    Else
                        ID = 0
                    End If
                End If

                Return ID
            End Get
        End Property

        ''' <summary>
        ''' strSQLComand goes unquoted into the statement as the GEO value, so it must be SQL
        ''' expression text, not a plain value.
        ''' </summary>
        Public Function GEO_POSITION_SAVE(ByVal strSQLComand As String) As Integer
            Dim strSql As String = ""

            If IdGeoPosition = 0 Then
                strSql = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                   " OUTPUT INSERTED.ID " &
                                   String.Format(" VALUES({0},{1}, GETDATE(), GETDATE(),{2} )  ", C_SharedData.ID_User, C_SharedData.ID_User, strSQLComand)
                ' OUTPUT INSERTED.ID returns the new key; storing it makes the next call take the
                ' UPDATE branch instead of inserting again.
                IdGeoPosition = C_Data.Table(strSql)(0)(0)

            Else
                strSql = "UPDATE GEO_POSITION SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG=  " & C_SharedData.ID_User & " , GEO = " & strSQLComand & " WHERE ID=" & IdGeoPosition
                C_Data.ExecuteSQL(strSql)

            End If
            ' The same id is returned whether a row was inserted or updated.
            Return IdGeoPosition
        End Function
    End Class

    ''' <summary>
    ''' Each instance is bound to one marker, so its menu handlers act on that marker without
    ''' looking it up.
    ''' </summary>
    Friend NotInheritable Class MarkerMenuHandler
        Public Poi As GeoTagPOI
        Public Marker As GMapMarker
        Public Owner As F_Auftrag

        Friend Sub ViewImage_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            ViewImage()
        End Sub

        ''' <summary>
        ''' Does nothing when the POI has no image; the viewer is disposed as soon as Run returns.
        ''' </summary>
        Friend Sub ViewImage()
            If Poi.Image IsNot Nothing Then
                Dim frm As New F_ViewerImage()
                frm.Run(Poi.Image)
                frm.Dispose()
            End If
        End Sub

        Friend Sub EditMarker_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            EditMarker()
        End Sub

        Friend Sub EditMarker()
            Dim settings As C_Map.MapSettings = C_Map.CloneMap(Owner.ucMap, Poi.ID_GEO_POSITION)
            ' The editor is limited to a single POI; an empty point list from Run counts as a
            ' cancel, so nothing is saved or redrawn.
            Dim frm As New F_GMapEditGeo(Poi.GeoTyp) With {.AllowSinglePoiOnly = True}
            Dim points As List(Of C_GmapPoint) = frm.Run(settings, Marker)
            frm.Dispose()
            If points.Count > 0 Then
                ' The position id passed to the save comes from the marker's GeoTag, not from Poi.
                Owner.GeoObject_Save(Poi.GeoTyp, CInt(CType(Marker.Tag, GeoTag).ID_GEO_POSITION), points, Owner.IdAuftragKopf)
                Owner.RefreshGeo()
            End If
        End Sub

        Friend Sub DeleteMarker_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            DeleteMarker()
        End Sub

        ''' <summary>
        ''' Only on a Yes answer does it delete the stored data by the tag's table and position ids,
        ''' remove the marker from the goGeo overlay and then redraw.
        ''' </summary>
        Friend Sub DeleteMarker()
            If C_MssgBox.Meldung("SI-GM-04", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                Dim tag As GeoTag = CType(Marker.Tag, GeoTag)
                Owner.GeoObject_Del(CInt(tag.ID_TABLE_GEO), CInt(tag.ID_GEO_POSITION))
                Owner.goGeo.Markers.Remove(Marker)
                Owner.RefreshGeo()
            End If
        End Sub
    End Class

    Friend NotInheritable Class RouteMenuHandler
        Public Poi As GeoTagPOI
        Public Route As GMapRoute
        Public Owner As F_Auftrag

        Friend Sub EditRoute_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            EditRoute()
        End Sub

        Friend Sub EditRoute()
            Dim settings As C_Map.MapSettings = C_Map.CloneMap(Owner.ucMap, Poi.ID_GEO_POSITION)
            ' The editor always opens in LINE mode, while the save below passes Poi.GeoTyp.
            Dim frm As New F_GMapEditGeo("LINE")
            Dim points As List(Of C_GmapPoint) = frm.Run(settings, Route)
            frm.Dispose()
            If points.Count > 0 Then
                Owner.GeoObject_Save(Poi.GeoTyp, CInt(CType(Route.Tag, GeoTag).ID_GEO_POSITION), points, Owner.IdAuftragKopf)
                Owner.RefreshGeo()
            End If
        End Sub

        Friend Sub DeleteRoute_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            DeleteRoute()
        End Sub

        Friend Sub DeleteRoute()
            If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                Dim tag As GeoTag = CType(Route.Tag, GeoTag)
                Owner.GeoObject_Del(CInt(tag.ID_TABLE_GEO), CInt(tag.ID_GEO_POSITION))
                ' The route is removed from the overlay only after the stored data is deleted.
                Owner.goGeo.Routes.Remove(Route)
                Owner.RefreshGeo()
            End If
        End Sub
    End Class

    Friend NotInheritable Class PolygonMenuHandler
        Public Poi As GeoTagPOI
        Public Polygon As GMapPolygon
        Public Owner As F_Auftrag

        Friend Sub EditPolygon_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            EditPolygon()
        End Sub

        Friend Sub EditPolygon()
            Dim settings As C_Map.MapSettings = C_Map.CloneMap(Owner.ucMap, Poi.ID_GEO_POSITION)
            ' As with routes, an empty point list leaves the stored polygon unchanged.
            Dim frm As New F_GMapEditGeo("POLYGON")
            Dim points As List(Of C_GmapPoint) = frm.Run(settings, Polygon)
            frm.Dispose()
            If points.Count > 0 Then
                Owner.GeoObject_Save(Poi.GeoTyp, CInt(CType(Polygon.Tag, GeoTag).ID_GEO_POSITION), points, Owner.IdAuftragKopf)
                Owner.RefreshGeo()
            End If
        End Sub

        Friend Sub DeletePolygon_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            DeletePolygon()
        End Sub

        Friend Sub DeletePolygon()
            If C_MssgBox.Meldung("SI-GM-03", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                Dim tag As GeoTag = CType(Polygon.Tag, GeoTag)
                Owner.GeoObject_Del(CInt(tag.ID_TABLE_GEO), CInt(tag.ID_GEO_POSITION))
                ' The polygon is removed from the goGeo overlay only after GeoObject_Del has run.
                Owner.goGeo.Polygons.Remove(Polygon)
                Owner.RefreshGeo()
            End If
        End Sub
    End Class
End Class
