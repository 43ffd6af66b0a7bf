' Event handlers and helpers for a form that edits one geometry on a GMap control, with goObject's
' markers serving as the vertices. Hovering a marker in the GEO overlay stores it in
' CurrentMarker; mouse down arms IsDraggingMarker, mouse move repositions the marker and rebuilds
' the line or polygon from all marker positions, and mouse up clears both again. Clicking the map
' while edit mode is off adds a vertex, and clicking a polygon border in edit mode inserts one and
' normalizes the ring through SQL Server geometry functions. Every redraw ends in SetCaption,
' which shows area and length. Save checks the drawn shape against geoTyp and sets bolChange to
' True before closing, while cancel sets it to False.
Imports System.ServiceModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports CalbeTra
Imports GalleZa
Imports ZenroRa

Partial Public Class F_GMapEditGeo
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Verbindet zwei Polygone miteinander
    ''' </summary>
    ''' <param name="item"></param>
    ''' <param name="pointPrevious"></param>
    ''' <param name="e"></param>
    Private Sub ucMap_Map_OnPolygonBorderClick(item As GMap.NET.WindowsForms.GMapPolygon, pointPrevious As GMap.NET.PointLatLng, e As MouseEventArgs) Handles ucMap.Map_OnPolygonBorderClick


        ' Border insertion needs edit mode and a known previous vertex to anchor the new point
        ' after; otherwise the click is ignored.
        If CBool(beiEditMode.EditValue) = False Then Exit Sub
        If pointPrevious.IsEmpty Then Exit Sub

        ' Nothing changes unless the user answers Yes.
        If LanviVo.C_MssgBox.Meldung("SI-GM-09", LanviVo.ucMssgBoxTyp.YESNO, "", "") <> MsgBoxResult.Yes Then Exit Sub


        ' Converts the click's pixel coordinates into latitude and longitude.
        Dim pointClick As New GMap.NET.PointLatLng(MapControl.FromLocalToLatLng(e.X, e.Y).Lat, MapControl.FromLocalToLatLng(e.X, e.Y).Lng)
        Dim listPoints As New List(Of GeoPoint)

        ' Copies the vertices in marker order and inserts the clicked point right after the marker
        ' equal to pointPrevious: markers A, B, C with pointPrevious = B give A, B, P, C. If no
        ' marker matches, the list holds only the existing vertices; several matching markers each
        ' get a copy inserted.
        For Each CurrentMarker As GMapMarker In goObject.Markers
            listPoints.Add(New GeoPoint(CurrentMarker.Position.Lat, CurrentMarker.Position.Lng))

            If CurrentMarker.Position.Equals(pointPrevious) Then
                listPoints.Add(New GeoPoint(pointClick.Lat, pointClick.Lng))
            End If
        Next


        ' SRID 4326 is WGS84; the point list becomes a SQL geometry literal.
        Dim gd As New C_GeoData(4326)
        Dim geoElement As String = gd.GetSQL_Geometry_Polygon(listPoints)
        Dim geoObject As GeoObject = Nothing

        ' The database makes the ring valid (the new vertex can cause a self-intersection), unions
        ' it with its own start point and returns the result as well-known binary for conversion
        ' back to points.
        Dim tblSQL As DataTable = DorlaVex.C_Data.Table("DECLARE @geom GEOMETRY=" & geoElement &
                                                          " SET @geom = @geom.MakeValid() " &
                                                          " SET @geom = @geom.STUnion(@geom.STStartPoint()) " &
                                                          " SELECT  @geom.STAsBinary() GEO_BINARY ")

        ' With no row, geoObject stays Nothing and the whole rebuild below is skipped, leaving the
        ' map as it was.
        If tblSQL.Rows.Count > 0 Then
            With tblSQL.Rows(0)
                geoObject = gd.ConvertToWGS84(.Item("GEO_BINARY"), 4326)
            End With
        End If
        tblSQL = Nothing

        Dim listCSF As New List(Of PointLatLng)
        Dim tempLatLng As PointLatLng

        ' Only a POLYGON result is read; any other type leaves listCSF empty, so the markers are
        ' kept and only the redraw at the end runs.
        If geoObject IsNot Nothing AndAlso geoObject.IsEmpty = False Then
            If geoObject.GeoTyp = "POLYGON" Then

                For j As Integer = 0 To geoObject.GeoElements.Count - 1
                    For i As Integer = 0 To geoObject.GeoElements.Item(j).geoPoints.Count - 1

                        tempLatLng.Lat = geoObject.GeoElements.Item(j).geoPoints.Item(i).Wgs84_Latit
                        tempLatLng.Lng = geoObject.GeoElements.Item(j).geoPoints.Item(i).Wgs84_Longit
                        listCSF.Add(tempLatLng)
                    Next
                    ' Leaves after the first geometry element, so only its points become markers
                    ' and any further elements are dropped.
                    Exit For
                Next
            End If


            If listCSF.Count > 0 Then

                ' Removing from the end keeps the remaining indexes valid while the collection
                ' shrinks.
                For i As Integer = goObject.Polygons.Count - 1 To 0 Step -1
                    goObject.Polygons.RemoveAt(i)
                Next

                For i As Integer = goObject.Routes.Count - 1 To 0 Step -1
                    goObject.Routes.RemoveAt(i)
                Next

                For i As Integer = goObject.Markers.Count - 1 To 0 Step -1
                    goObject.Markers.RemoveAt(i)
                Next

                ' The returned ring is closed, repeating its first point at the end; dropping that
                ' copy stops a second marker from sitting on the first. A ring A, B, P, C, A
                ' becomes four markers.
                If listCSF(0).Lng = listCSF(listCSF.Count - 1).Lng Then
                    If listCSF(0).Lat = listCSF(listCSF.Count - 1).Lat Then
                        listCSF.Remove(listCSF(listCSF.Count - 1))
                    End If
                End If

                For i = 0 To listCSF.Count - 1
                    ' Each vertex of the repaired ring is added back as a marker, in ring order.
                    AddMarkerToMap(listCSF.Item(i), False)
                Next
            End If


            ' Builds the polygon from the rebuilt markers and updates the caption.
            RepaintGeoPolygon(True)

        End If

    End Sub

    ''' <summary>
    ''' Speichern des akutellen Punktes, wenn bearbeitung der GeoGrafik aktiviert werden kann
    ''' </summary>
    Private Sub gmcGMap_OnMarkerEnter(item As GMapMarker) Handles ucMap.Map_OnMarkerEnter

        ' Only markers of the GEO overlay can be dragged; the stored marker stays set until mouse
        ' up or a map click clears it.
        If item.Overlay.Id = "GEO" Then
            CurrentMarker = item ' Speichern des aktuellen Markers
        End If

    End Sub

    ''' <summary>
    ''' Drag aufheben oder Punkt-Status setzen
    ''' </summary>
    Private Sub gmcGMap_MouseUp(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseUp
        ' Ending the drag here means the next drag needs a fresh marker-enter event.
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

    ''' <summary>
    ''' Fügt einen Point hinzu
    ''' </summary>
    Private Sub ucMap_Map_MouseClick(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseClick
        ' Points are added only while edit mode is off; with it on, left clicks are left to
        ' dragging and border insertion.
        If CBool(beiEditMode.EditValue) = False Then
            If e.Button = MouseButtons.Left Then

                Dim pointClick As New GMap.NET.PointLatLng(MapControl.FromLocalToLatLng(e.X, e.Y).Lat, MapControl.FromLocalToLatLng(e.X, e.Y).Lng)
                AddMarkerToMap(pointClick)

                IsDraggingMarker = False
                CurrentMarker = Nothing

                ' Processes pending window messages so the new marker is drawn before the handler
                ' returns.
                Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Point Drag beginnen
    ''' </summary>
    Private Sub gmcGMap_MouseDown(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseDown

        ' A drag is armed only when a GEO marker was entered before the left button went down.
        If e.Button = MouseButtons.Left Then
            If CurrentMarker IsNot Nothing Then
                IsDraggingMarker = True
            Else
                IsDraggingMarker = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Point verschieben und neu zeichnen
    ''' </summary>
    Private Sub gmcGMap_MouseMove(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseMove

        ' Moving needs all four conditions at once: left button held, a hovered marker, an armed
        ' drag and edit mode on.
        If e.Button = MouseButtons.Left And CurrentMarker IsNot Nothing And IsDraggingMarker And CBool(beiEditMode.EditValue) Then

            ' Hidden markers don't move. The marker's Tag must be a ZenroRa.GeoTag; its GeoTyp
            ' prefix picks a line or polygon redraw, and other types just move the marker.
            If CurrentMarker.IsVisible Then

                ' Punkt verschieben
                CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)

                ' Polygon oder Linie neu zeichnen
                If CType(CurrentMarker.Tag, ZenroRa.GeoTag).GeoTyp.StartsWith("LINE") Then
                    RepaintGeoLine(True)
                ElseIf CType(CurrentMarker.Tag, ZenroRa.GeoTag).GeoTyp.StartsWith("POLYGON") Then
                    RepaintGeoPolygon(True)
                End If

            End If

        End If

    End Sub

    Private Sub EnableButtons()

    End Sub


    ''' <summary>
    ''' Saving is refused with a message unless the current geometry fits geoTyp.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Select Case geoTyp

            Case "POLYGON"
                ' A polygon must already be drawn, so at least three markers are needed.
                If goObject.Polygons.Count < 1 Then
                    LanviVo.C_MssgBox.Meldung("FE-GM-05", LanviVo.ucMssgBoxTyp.OK, "", "")
                    Exit Sub
                End If

                ' Alle Punkte auslesen
                Dim li_GeoPoint As New List(Of GeoPoint)
                Dim i As Integer
                ' The vertices are read from the drawn polygon, not from the markers.
                For i = 0 To CType(goObject.Polygons(0), GMapPolygon).Points.Count - 1
                    With CType(goObject.Polygons(0), GMapPolygon).Points(i)
                        li_GeoPoint.Add(New GeoPoint(.Lat, .Lng))
                    End With
                Next

                Dim sGeoElement As String = New C_GeoData(4326).GetSQL_Geometry_Polygon(li_GeoPoint)
                Dim bCheckPolygon = False

                ' If the builder returns the literal NULL, the check is skipped and bCheckPolygon
                ' stays False, so the save is refused.
                If Trim(sGeoElement) <> "NULL" Then
                    ' Asks SQL Server for the geometry type; only an exact POLYGON passes.
                    Dim tblSQL As DataTable = DorlaVex.C_Data.Table("SELECT UPPER(" & Trim(sGeoElement) & ".STGeometryType()) ")
                    If tblSQL.Rows.Count > 0 Then
                        If tblSQL.Rows(0).Item(0) = "POLYGON" Then
                            bCheckPolygon = True
                        End If
                    End If
                    tblSQL = Nothing
                End If

                If bCheckPolygon = False Then
                    LanviVo.C_MssgBox.Meldung("FE-GM-07", LanviVo.ucMssgBoxTyp.OK, "", "")
                    Exit Sub
                End If

            ' A line needs a drawn route, so at least two markers are needed.
            Case "LINE"
                If goObject.Routes.Count < 1 Then
                    LanviVo.C_MssgBox.Meldung("FE-GM-09", LanviVo.ucMssgBoxTyp.OK, "", "")
                    Exit Sub
                End If

            ' Every other type needs at least one marker.
            Case Else
                If goObject.Markers.Count < 1 Then
                    LanviVo.C_MssgBox.Meldung("FE-GM-10", LanviVo.ucMssgBoxTyp.OK, "", "")
                    Exit Sub
                End If

        End Select

        ' bolChange tells the caller the edit was accepted; cancel sets it to False.
        bolChange = True
        Close()

    End Sub

    ''' <summary>
    ''' Close Button, Escape Key oder Doppelclick auf den FromRahmen
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bolChange = False
        Close()
    End Sub

    ''' <summary>
    ''' Position in der Registry sichern
    ''' </summary>
    Private Sub F_GMapPrintAssistent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, whether save, cancel or the window frame.
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        DeleteObject()
    End Sub

    Private Sub bbiDeleteLastPoint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDeleteLastPoint.ItemClick
        ' Letzen Punkt löschen    


        If goObject.Markers.Count > 0 Then
            ' Exit For stops after one pass, so only the last marker (the most recent vertex) is
            ' removed.
            For i = goObject.Markers.Count - 1 To 0 Step -1
                goObject.Markers.RemoveAt(i)
                Exit For
            Next

            ' Passing False lets the redraw remove the line or polygon once too few markers
            ' remain.
            Select Case (geoTyp.ToString)
                Case "POLYGON"
                    RepaintGeoPolygon(False)
                Case "LINE"
                    RepaintGeoLine(False)
            End Select
        End If

        ' Removing the final marker turns edit mode off.
        If goObject.Markers.Count = 0 Then beiEditMode.EditValue = False

    End Sub


    ''' <summary>
    ''' Linie aus den Marker-Punkten erzeugen
    ''' </summary>
    ''' <param name="bolForward">Neuer Punkt</param>
    Private Sub RepaintGeoLine(bolForward As Boolean)

        ' Two or more markers make a line; it is rebuilt from all marker positions in order and
        ' replaces any earlier route, so at most one route exists.
        If goObject.Markers.Count > 1 Then
            Dim li_Point As New List(Of PointLatLng) ' place your points here

            For Each CurrentMarker As GMapMarker In goObject.Markers
                li_Point.Add(CurrentMarker.Position)
            Next
            For i As Integer = goObject.Routes.Count - 1 To 0 Step -1
                goObject.Routes.RemoveAt(i)
            Next

            Dim gmpRoute As GMapRoute
            gmpRoute = New GMapRoute(li_Point, "Line")
            gmpRoute.IsHitTestVisible = True
            goObject.Routes.Add(gmpRoute)

        ElseIf bolForward = False AndAlso goObject.Markers.Count < 2 Then

            ' Only when shrinking (bolForward False) below two markers is the old route removed;
            ' when growing there is nothing to remove yet.
            For i As Integer = goObject.Routes.Count - 1 To 0 Step -1
                goObject.Routes.RemoveAt(i)
            Next

        End If
        ' The caption is refreshed after every redraw so the shown length stays current.
        SetCaption()

    End Sub


    ''' <summary>
    ''' POLYGON aus den Marker-Punkten erzeugen
    ''' </summary>
    ''' <param name="bolForward">Neuer Punkt</param>
    Private Sub RepaintGeoPolygon(bolForward As Boolean)

        ' A polygon needs three markers and is rebuilt the same way as the line, replacing the
        ' previous polygon.
        If goObject.Markers.Count > 2 Then

            Dim li_Point As New List(Of PointLatLng) ' place your points here

            For Each CurrentMarker As GMapMarker In goObject.Markers
                li_Point.Add(CurrentMarker.Position)
            Next

            For i As Integer = goObject.Polygons.Count - 1 To 0 Step -1
                goObject.Polygons.RemoveAt(i)
            Next

            Dim gmpPolygon As GMapPolygon
            gmpPolygon = New GMapPolygon(li_Point, "VerbindungsPolygon")
            gmpPolygon.IsHitTestVisible = True
            goObject.Polygons.Add(gmpPolygon)

        ElseIf bolForward = False AndAlso goObject.Markers.Count < 3 Then
            ' Below three markers while shrinking, the stale polygon is removed.
            For i As Integer = goObject.Polygons.Count - 1 To 0 Step -1
                goObject.Polygons.RemoveAt(i)
            Next
        End If

        SetCaption()

    End Sub

    ''' <summary>
    ''' Das Objekt der GeoGrafik oder Text / Bild / Symbol löschen
    ''' </summary>
    Private Sub DeleteObject()

        ' Clears polygons, routes and markers, then refreshes the caption and turns edit mode off.
        For i As Integer = goObject.Polygons.Count - 1 To 0 Step -1
            goObject.Polygons.RemoveAt(i)
        Next

        For i As Integer = goObject.Routes.Count - 1 To 0 Step -1
            goObject.Routes.RemoveAt(i)
        Next

        For i As Integer = goObject.Markers.Count - 1 To 0 Step -1
            goObject.Markers.RemoveAt(i)
        Next

        SetCaption()

        beiEditMode.EditValue = False

    End Sub

    ''' <summary>
    ''' Bildschirmüberschrift anpassen
    ''' </summary>
    Private Sub SetCaption()

        ' An unlisted geoTyp leaves the type part of the caption empty.
        Dim gtAppearance As String = ""


        Select Case (geoTyp.ToString)
            Case "POLYGON"
                gtAppearance = ColString.Item("3815")
            Case "LINE"
                gtAppearance = ColString.Item("3816")
            Case "POINT"
                gtAppearance = ColString.Item("3817")
            Case "TEXT"
                gtAppearance = ColString.Item("3818")
            Case "PICTURE"
                gtAppearance = ColString.Item("3819")
            Case "SYMBOL"
                gtAppearance = ColString.Item("3820")
        End Select

        Me.Text = ColString.Item("3813") & " : " & gtAppearance

        If goObject IsNot Nothing Then
            Select Case (geoTyp.ToString)
                Case "POLYGON"
                    If goObject.Polygons.Count > 0 Then
                        ' Distance is multiplied by 1000 to give meters (0.25 becomes 250.00 m).
                        ' The area in square meters is divided by 10,000 to give hectares (25,000
                        ' m² becomes 2.50 ha). Both pass through a two-decimal string and back
                        ' into Decimal.
                        Dim Distance As Decimal = c_format.to_string(CType(goObject.Polygons.Item(0), GMapPolygon).Distance * 1000, "0.00") ' Entfernung in Meter
                        Dim Area As Decimal = c_format.to_string(C_Map.GetPolygonArea(CType(goObject.Polygons.Item(0), GMapPolygon).Points) / (100 * 100), "0.00") ' 1 ha = 100 * 100 Quadratmeter(10.000)
                        Me.Text &= "   -   Fläche: " & Area & " ha , mit dem Umfang: " & Distance & " m."
                    End If


                Case "LINE"

                    If goObject.Routes.Count > 0 Then
                        ' The route length gets the same meter conversion as the polygon
                        ' perimeter.
                        Dim Distance As Decimal = c_format.to_string(CType(goObject.Routes.Item(0), GMapRoute).Distance * 1000, "0.00") ' Entfernung in Meter
                        Me.Text &= "   -   Umfang des Strecke: " & Distance & " m"
                    End If

            End Select
        End If


    End Sub

    ''' <summary>
    ''' Text zufügen
    ''' </summary>
    Private Sub AddMarkerTextToMap(pointPosition As PointLatLng, textValue As String)

        ' Creates a text label in goObject, tagged with a new GUID and IdTable, then applies the
        ' text styling.
        Dim gmcLabel As GMapMarkerLabel = C_GMapComm.SetTextfield(pointPosition,
                                                                  textValue,
                                                                  New GeoTagPOI("TEXT", Guid.NewGuid.ToString, IdTable, ""),
                                                                  goObject)

        C_Map.SetTextAppearance(gmcLabel)

    End Sub

    ''' <summary>
    ''' Symbol zufügen
    ''' </summary>
    Private Sub AddMarkerSymbolToMap(pointPosition As PointLatLng, symbolName As String)

        ' The symbol name is resolved to a GMarkerGoogleType, which is stored in the tag and used
        ' as the marker icon.
        Dim gmt = GMarkerGoogle.GetGMarkerTypeByName(symbolName)
        C_GMapComm.SetPoint(pointPosition, "",
                             New GeoTagPOI("SYMBOL", Guid.NewGuid.ToString, IdTable, "") With {.PoiSymbol = gmt},
                             goObject,
                             gmt)

    End Sub

    ''' <summary>
    ''' Bild zufügen
    ''' </summary>
    Private Sub AddMarkerPictureToMap(pointPosition As PointLatLng, bImage As Byte())

        ' The picture bytes travel in the tag's Image, and the marker uses no Google icon type.
        C_GMapComm.SetPoint(pointPosition, "",
                             New GeoTagPOI("PICTURE", Guid.NewGuid.ToString, IdTable, "") With {.Image = bImage},
                             goObject,
                             GMarkerGoogleType.none)


    End Sub

    ''' <summary>
    ''' Point setzen 
    ''' </summary>
    Private Sub AddMarkerToMap(pointPosition As PointLatLng)
        ' The one-argument form always passes True to the two-argument overload.
        AddMarkerToMap(pointPosition, True)
    End Sub

End Class
