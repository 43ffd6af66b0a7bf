' Edit and delete actions for one polygon on F_A_GTO's map; PolygonTag, Polygon and ParentForm
' must be set before either method runs, and both save the change and then redraw the form's map.
Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend NotInheritable Class PolygonActions

        Public PolygonTag As ZenroRa.GeoTagPOI
        Public Polygon As GMap.NET.WindowsForms.GMapPolygon
        Public ParentForm As F_A_GTO

        Friend Sub EditPolygon()

            Dim mapSettings As C_Map.MapSettings = C_Map.CloneMap(ParentForm.ucMap, PolygonTag.ID_GEO_POSITION)
            Dim editForm As New F_GMapEditGeo("POLYGON")
            Dim points As List(Of ZenroRa.C_GmapPoint) = editForm.Run(mapSettings, Polygon)
            editForm.Dispose()

            ' An empty point list from the edit dialog skips both the save and the redraw.
            If points.Count > 0 Then
                c_geo_typ_object.GeoObject_Save("POLYGON", CInt(PolygonTag.ID_GEO_POSITION), points, ParentForm.IdGTO, ParentForm.TableName)
                ParentForm.RefreshGMap()
            End If

        End Sub

        ''' <summary>
        ''' Bar-item click handler that ignores sender and e.
        ''' </summary>
        Friend Sub DeleteItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
            DeletePolygon()
        End Sub

        Friend Sub DeletePolygon()

            ' Only a Yes answer removes the polygon from the overlay and deletes its stored
            ' record, keyed by the polygon's own Tag.
            If LanviVo.C_MssgBox.Meldung("SI-GM-03", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                ParentForm.olPoints.Polygons.Remove(Polygon)
                c_geo_typ_object.GeoObject_Delete(CType(Polygon.Tag, ZenroRa.GeoTag))
                ParentForm.RefreshGMap()
            End If

        End Sub

    End Class

End Class
