' Handles map work on the planning form: zooming, placing points, text, line and polygon markers
' by left-click, dragging markers, turning polygon vertices into a drawn polygon, highlighting the
' objects of a selected record, centring and PNG export. OnMarkerEnter sets CurrentMarker only for
' markers of the current record (GetWOID), MouseDown turns that into IsDraggingMarker, MouseMove
' moves the marker and MouseUp clears both. Each vertex click adds a TextMarker carrying the
' MarkerTag held in the add button's Tag, and bbiShowPolygon later groups markers by that tag's
' ID_GEO. SelectGeoObject leaves its computed centre in bbiCenterPoint.Tag for the centre button.
Imports DevExpress.XtraBars
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GalleZa
Imports LanviVo
Imports DorlaVex

Partial Public Class F_A_QUASATOR_PLANUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Builds the polygon from the vertex markers placed while bbiAddPolygon was down; the
    ''' MarkerTag kept in bbiAddPolygon.Tag identifies them, and clearing that Tag makes a repeated
    ''' click do nothing until a new tag is set.
    ''' </summary>
    Private Sub bbiShowPolygon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiShowPolygon.ItemClick
        ' Releasing every add button first stops further map clicks from adding vertices while the
        ' polygon is built.
        SetButtonsCheck(Nothing)
        'VerbindungsPolygon darstellen
        If bbiAddPolygon.Tag IsNot Nothing Then
            Dim lPG As MarkerTag = CType(bbiAddPolygon.Tag, MarkerTag)
            bbiAddPolygon.Tag = Nothing

            Dim rOverlay = gOverlay
            Dim gpL As New List(Of PointLatLng)
            Dim gmM As GMapMarker
            Dim aPID As New ArrayList
            Dim gmList As New List(Of GMapMarker)
            Dim removeList As New List(Of GMapMarker)
            Dim sPID As String = ""
            Dim bOverlap As Boolean

            ' A marker qualifies only if its GeoTyp starts with POLYGON, it belongs to the current
            ' record and its ID_GEO equals the stored tag's, so aPID holds at most one entry and
            ' the grouping loop below runs at most once.
            For Each gmM In rOverlay.Markers
                If ((CType(gmM.Tag, MarkerTag).GeoTyp.StartsWith("POLYGON") AndAlso CType(gmM.Tag, MarkerTag).ID_WO = GetWOID()) And CType(gmM.Tag, MarkerTag).ID_GEO = lPG.ID_GEO) = True Then
                    sPID = CType(gmM.Tag, MarkerTag).ID_GEO
                    If Not aPID.Contains(sPID) Then
                        aPID.Add(sPID)
                    End If
                    gmList.Add(gmM)
                End If
            Next
            ' No vertex matched, so a message is shown and nothing is drawn.
            If gmList.Count = 0 Then
                C_MssgBox.Meldung("FE-GM-05", ucMssgBoxTyp.Exclamation, "", "")
                Exit Sub
            End If
            For i As Integer = 0 To aPID.Count - 1
                gpL.Clear()
                removeList = New List(Of GMapMarker)
                Dim gmP As GMapPolygon
                Dim gpLNew As New List(Of GeoPoint)
                ' Vertices keep their order in the overlay's marker list, which is the order they
                ' were added; gpL feeds the drawn polygon, gpLNew the database check.
                For j As Integer = 0 To gmList.Count - 1
                    If aPID(i) = CType(gmList(j).Tag, MarkerTag).ID_GEO Then
                        gpL.Add(gmList(j).Position)
                        gpLNew.Add(New GeoPoint(CStr(gmList(j).Position.Lat), CStr(gmList(j).Position.Lng)))
                        removeList.Add(gmList(j))
                    End If
                Next

                ' A WKT polygon ring must end on its start point. Point_X and Point_Y of the last
                ' and first vertex are compared before the first vertex is appended.
                If (gpLNew(0).Point_X <> gpLNew(gpLNew.Count - 1).Point_X) OrElse (gpLNew(0).Point_Y <> gpLNew(gpLNew.Count - 1).Point_Y) Then
                    gpLNew.Add(gpLNew(0))
                End If

                ' Turns the closed ring into a geometry expression with SRID 4326, which the query
                ' below evaluates.
                Dim sGeo As String = (New C_GeoData(4326)).GetSQL_Geometry_Polygon(gpLNew)
                ' The check runs inside a transaction that is always rolled back, so it changes no
                ' data. A MULTIPOLYGON after MakeValid or any failing query sets bOverlap; for
                ' example vertices clicked as (0,0),(1,1),(1,0),(0,1) form a bow tie whose edges
                ' cross, and MakeValid splits it into two triangles.
                C_Data.BeginTransaction()
                Try
                    If C_Data.Table("SELECT UPPER(" & sGeo & ".MakeValid().STGeometryType())").Rows(0)(0).ToString = "MULTIPOLYGON" Then
                        bOverlap = True
                    End If
                Catch ex As Exception
                    bOverlap = True
                End Try
                C_Data.Rollback()

                'Ende Kontrolle, ob Polygone überlappen/Multipolygon entstehen würde

                If bOverlap Then
                    Exit For
                End If

                ' The drawn polygon uses gpL, which never gets the closing vertex; only the
                ' database check uses the closed ring. The Tag gives the polygon the same identity
                ' as its vertices, and on success the vertex markers stay on the overlay.
                gmP = New GMapPolygon(gpL, "VerbindungsPolygon")
                gmP.Tag = lPG
                gmP.IsHitTestVisible = True
                'add your polygon:
                rOverlay.Polygons.Add(gmP)
            Next

            ' On overlap the markers collected in removeList are taken off the overlay, walking
            ' backwards, and the map is refreshed.
            If bOverlap Then
                C_MssgBox.Meldung("FE-GM-07", ucMssgBoxTyp.Exclamation, "", "")
                For oL As Integer = removeList.Count - 1 To 0 Step -1
                    rOverlay.Markers.Remove(removeList(oL))
                Next
                gmcGMap.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each click changes the zoom by one level.
    ''' </summary>
    Private Sub bbiZoomOut_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZoomOut.ItemClick
        gmcGMap.Zoom -= 1
    End Sub

    Private Sub bbiZoomIn_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZoomIn.ItemClick
        gmcGMap.Zoom += 1
    End Sub

    ''' <summary>
    ''' Hovering a marker of another record clears CurrentMarker, so a following left click creates
    ''' a new object instead of dragging. Every marker is expected to carry a MarkerTag.
    ''' </summary>
    Private Sub gmcGMap_OnMarkerEnter(item As GMapMarker) Handles gmcGMap.OnMarkerEnter
        If GetWOID() = CType(item.Tag, MarkerTag).ID_WO Then
            CurrentMarker = item
        Else
            CurrentMarker = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A left click either starts a drag, when CurrentMarker is set, or creates a new object at the
    ''' clicked position when one of the add buttons is down.
    ''' </summary>
    Private Sub gmcGMap_MouseDown(sender As Object, e As MouseEventArgs) Handles gmcGMap.MouseDown
        Dim rOverlay = gOverlay

        If e.Button = MouseButtons.Left Then
            If CurrentMarker IsNot Nothing Then
                'Marker selektiert
                IsDraggingMarker = True
            Else
                'Kein Marker voreinselektiert -> Neuanlage
                Dim sTooltip As String = ""
                Dim gPoint As PointLatLng
                ' Converts the clicked pixel to latitude and longitude on the map.
                Dim iLatD As Double = gmcGMap.FromLocalToLatLng(e.X, e.Y).Lat
                Dim iLngD As Double = gmcGMap.FromLocalToLatLng(e.X, e.Y).Lng
                gPoint = New PointLatLng(iLatD, iLngD)

                ' With no add button down, a click on empty map does nothing.
                If bbiAddPOI.Down Or bbiAddText.Down Or bbiAddLine.Down Or bbiAddPolygon.Down Then
                    'Infoinput nur benötigt bei Text und POI
                    If bbiAddPOI.Down Or bbiAddText.Down Then
                        Dim fInputBox As New F_InputBox
                        ' Points and text need a label. The prompt shows the position in degree,
                        ' minute and second form, and cancelling abandons the click before any
                        ' marker is placed.
                        If fInputBox.Run("POI-Information zu: " & CalcGMS(iLatD) & " , " & CalcGMS(iLngD), ColString.Item("1240"), sTooltip, "") = False Then
                            fInputBox.Dispose()
                            Exit Sub
                        End If
                        fInputBox.Dispose()
                        fInputBox = Nothing

                    End If

                    ' Points and text release the add buttons after one placement, while line and
                    ' polygon buttons stay down, so each further click adds another vertex with
                    ' the same tag.
                    If bbiAddPOI.Down Then
                        SetPoint(gPoint, sTooltip, bbiAddPOI.Tag, rOverlay)
                        SetButtonsCheck(Nothing)
                    ElseIf bbiAddLine.Down Or bbiAddPolygon.Down Then
                        If bbiAddLine.Down Then
                            SetLineMarker(gPoint, bbiAddLine.Tag, rOverlay)
                        Else
                            SetLineMarker(gPoint, bbiAddPolygon.Tag, rOverlay)
                        End If
                    Else
                        SetTextfield(gPoint, sTooltip, bbiAddText.Tag, rOverlay)
                        SetButtonsCheck(Nothing)
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Markers move only while saving is enabled, the left button is held and a drag was started on
    ''' a marker. Line and polygon vertices stay put; only point and text markers follow the mouse.
    ''' </summary>
    Private Sub gmcGMap_MouseMove(sender As Object, e As MouseEventArgs) Handles gmcGMap.MouseMove
        If bbiSpeichern.Enabled Then
            If e.Button = MouseButtons.Left And Not CurrentMarker Is Nothing And IsDraggingMarker Then
                If CurrentMarker.IsVisible _
                    = True AndAlso Not (CType(CurrentMarker.Tag, MarkerTag).GeoTyp.StartsWith("LINESTRING") Or CType(CurrentMarker.Tag, MarkerTag).GeoTyp.StartsWith("POLYGON")) Then
                    ' move it where it should be
                    CurrentMarker.Position = gmcGMap.FromLocalToLatLng(e.X, e.Y)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends any drag; CurrentMarker stays empty until OnMarkerEnter sets it again.
    ''' </summary>
    Private Sub GMapControl1_MouseUp(sender As Object, e As MouseEventArgs) Handles gmcGMap.MouseUp
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

    ''' <summary>
    ''' Resets all markers to their normal look, then gives those whose ID_WO equals pId the
    ''' selected icon or colour and collects their positions to compute a centre for bbiCenterPoint.
    ''' </summary>
    Private Sub SelectGeoObject(pId As String)
        Dim rOverlay = gOverlay
        Dim lLatLng As New List(Of PointLatLng)
        'erstmal alle zurücksetzen
        For i As Integer = 0 To rOverlay.Markers.Count - 1 Step 1

            If TypeOf rOverlay.Markers.Item(i) Is TextMarker Then
                Dim lMarker As TextMarker = CType(rOverlay.Markers.Item(i), TextMarker)
                lMarker.Image = GMarkerGoogle.GetIcon(GMarkerGoogleType.blue_small)
                lMarker.FontColor = Brushes.Orange
                If CType(lMarker.Tag, MarkerTag).ID_WO = pId Then
                    lLatLng.Add(New PointLatLng(rOverlay.Markers.Item(i).Position.Lat, rOverlay.Markers.Item(i).Position.Lng))
                    lMarker.Image = GMarkerGoogle.GetIcon(GMarkerGoogleType.green_small)
                    lMarker.FontColor = Brushes.Green
                End If
            ElseIf TypeOf rOverlay.Markers.Item(i) Is GMarkerGoogle Then
                Dim lMarker = CType(rOverlay.Markers.Item(i), GMarkerGoogle)
                lMarker.Type = C_Map.GetPoiMarkerIcon(False)
                If CType(lMarker.Tag, MarkerTag).ID_WO = pId Then
                    lMarker.Type = C_Map.GetPoiMarkerIcon(True)
                    lLatLng.Add(New PointLatLng(rOverlay.Markers.Item(i).Position.Lat, rOverlay.Markers.Item(i).Position.Lng))
                End If
            End If
        Next

        If lLatLng.Count > 0 Then
            'TOOL TIP-BUTTON
            Dim lP As PointLatLng
            lP = New PointLatLng
            ' One point is used as it is. Two points use the centroid of the line's bounding box,
            ' which is their midpoint: lat 48 lng 11 and lat 50 lng 13 give lat 49 lng 12. Three
            ' or more are sent to the database as a polygon.
            If lLatLng.Count = 1 Then
                lP = New PointLatLng(lLatLng(0).Lat, lLatLng(0).Lng)
            ElseIf lLatLng.Count = 2 Then
                Dim sPolygon As String = "geometry::STGeomFromText('LINESTRING("
                For i As Integer = 0 To lLatLng.Count - 1 Step 1
                    ' WKT wants longitude before latitude. Replace swaps a comma decimal separator
                    ' for a point, because the implicit number-to-text conversion follows the
                    ' current culture, so 11,5 becomes 11.5.
                    sPolygon &= Replace(lLatLng(i).Lng, ",", ".") & " " & Replace(lLatLng(i).Lat, ",", ".") & IIf(Not i = lLatLng.Count - 1, ",", "") & " "
                Next
                sPolygon &= ")', 4326)"
                Dim lTab As DataTable = C_Data.Table("SELECT " & sPolygon & ".STEnvelope().STCentroid().STX  AS LNG, " & sPolygon & ".STEnvelope().STCentroid().STY AS LAT")
                If lTab.Rows.Count > 0 Then
                    lP = New PointLatLng(lTab.Rows(0)("LAT"), lTab.Rows(0)("LNG"))
                End If
                lTab = Nothing
            Else
                Dim sPolygon As String = "geometry::STGeomFromText('POLYGON(("
                For i As Integer = 0 To lLatLng.Count - 1 Step 1
                    sPolygon &= Replace(lLatLng(i).Lng, ",", ".") & " " & Replace(lLatLng(i).Lat, ",", ".") & IIf(Not i = lLatLng.Count - 1, ",", "") & " "
                Next
                ' Closes the ring when the last point differs from the first. The trailing space
                ' is cut and the first point is appended, so points A, B, C give POLYGON((A, B, C,
                ' A )).
                If lLatLng(0).Lng <> lLatLng(lLatLng.Count - 1).Lng Or lLatLng(0).Lat <> lLatLng(lLatLng.Count - 1).Lat Then
                    sPolygon = Strings.Left(sPolygon, sPolygon.Length - 1)
                    sPolygon = sPolygon & ", " & Replace(lLatLng(0).Lng, ",", ".") & " " & Replace(lLatLng(0).Lat, ",", ".") & " "
                End If
                sPolygon &= "))', 4326)"
                ' MakeValid lets a self-crossing ring still give a centroid.
                Dim lTab As DataTable = C_Data.Table("SELECT " & sPolygon & ".MakeValid().STCentroid().STX  AS LNG, " & sPolygon & ".MakeValid().STCentroid().STY AS LAT")
                ' Without a row or with empty values, the plain mean of the vertices is used:
                ' (0,0), (0,2), (2,2), (2,0) give (1,1).
                If lTab.Rows.Count > 0 AndAlso lTab.Rows(0)("LAT").ToString <> "" AndAlso lTab.Rows(0)("LNG").ToString <> "" Then
                    lP = New PointLatLng(lTab.Rows(0)("LAT"), lTab.Rows(0)("LNG"))
                Else ' ##### zur Berechnung eines Massenmittelpunkts (NICHT den schnittpunkt der diagonalen Linien) #####
                    Dim gLat, gLng As Decimal
                    For i As Integer = 0 To lLatLng.Count - 1 Step 1
                        gLat += lLatLng(i).Lat : gLng += lLatLng(i).Lng
                    Next
                    lP = New PointLatLng((gLat / lLatLng.Count), (gLng / lLatLng.Count))
                End If
                lTab = Nothing
            End If
            ' lP starts as an empty PointLatLng, so the button is enabled only when a result was
            ' set.
            If Not lP.IsEmpty Then
                bbiCenterPoint.Enabled = True
                bbiCenterPoint.Tag = lP
            End If

        Else
            ' Nothing matched, so the button is disabled and its Tag cleared, and
            ' bbiCenterPoint_ItemClick then does nothing.
            bbiCenterPoint.Tag = Nothing
            bbiCenterPoint.Enabled = False
        End If

        ' Redraws the map so the changed icons and colours show.
        If rOverlay.Markers.Count > 0 Then gmcGMap.ReloadMap()
    End Sub

    ''' <summary>
    ''' Converts decimal degrees to degree, minute and second text, with the seconds rounded to two
    ''' places away from zero.
    ''' </summary>
    Private Function CalcGMS(pDec As Double) As String
        Dim sAns As String
        Dim lWhole, lMin As Integer
        Dim dRest, lSeg As Double

        ' The absolute value is split and the sign is put in front. For 8.7625 the result is
        ' 8° 45' 45''; for -8.5 it is -8° 30' 0''.
        lWhole = CInt(Int(Math.Abs(pDec)))
        dRest = Math.Abs(pDec) - lWhole
        lMin = CInt(Int(dRest * 60))
        dRest = (((dRest * 60) - lMin) * 60)
        lSeg = Math.Round(dRest, 2, MidpointRounding.AwayFromZero)
        sAns = If(pDec < 0, "-", "") & lWhole & "° " & lMin & "' " & lSeg & "''"

        Return sAns
    End Function

    ''' <summary>
    ''' Returns "NEW" while bbiNeu.Tag says so, else the ID of the focused grid row, else an empty
    ''' string when no row is focused. Marker tags are compared to this value throughout.
    ''' </summary>
    Private Function GetWOID() As String
        Dim sWOID As String = ""
        If bbiNeu.Tag = "NEW" Then
            'Für Objekt bei Neu
            sWOID = "NEW"
        ElseIf gvQuasator.FocusedRowHandle >= 0 Then
            sWOID = gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("ID").ToString
        End If
        Return sWOID
    End Function

    ''' <summary>
    ''' Text marker: blue icon when ID_GEO is numeric, green otherwise; the label and the tooltip
    ''' both show pTooltip.
    ''' </summary>
    Private Sub SetTextfield(pPoint As PointLatLng, pTooltip As String, pTag As MarkerTag, pOlPoints As GMapOverlay)
        Dim iMarker As New TextMarker(pPoint)
        iMarker.Image = If(IsNumeric(pTag.ID_GEO), GMarkerGoogle.GetIcon(GMarkerGoogleType.blue_small), GMarkerGoogle.GetIcon(GMarkerGoogleType.green_small))
        iMarker.Text = pTooltip
        iMarker.ToolTipText = pTooltip
        iMarker.Tag = pTag
        pOlPoints.Markers.Add(iMarker)
    End Sub

    ''' <summary>
    ''' Line or polygon vertex with the same icon rule and no label; only pTag links it to its
    ''' object, which lets bbiShowPolygon group the vertices.
    ''' </summary>
    Private Sub SetLineMarker(pPoint As PointLatLng, pTag As MarkerTag, pOlPoints As GMapOverlay)
        Dim iMarker As New TextMarker(pPoint)
        iMarker.Image = If(IsNumeric(pTag.ID_GEO), GMarkerGoogle.GetIcon(GMarkerGoogleType.blue_small), GMarkerGoogle.GetIcon(GMarkerGoogleType.green_small))
        iMarker.Text = ""
        iMarker.Tag = pTag
        pOlPoints.Markers.Add(iMarker)
    End Sub

    ''' <summary>
    ''' C_Map.GetPoiMarker gets True as its second argument when ID_GEO is not numeric. An empty
    ''' tooltip falls back to a latitude and longitude text.
    ''' </summary>
    Private Sub SetPoint(pPoint As PointLatLng, pTooltip As String, pTag As MarkerTag, pOlPoints As GMapOverlay)
        Dim gMarker As GMapMarker = C_Map.GetPoiMarker(pPoint, Not IsNumeric(pTag.ID_GEO))
        gMarker.Tag = pTag
        gMarker.ToolTipText = If(pTooltip = "", "Lat: " & pPoint.Lat & "  Long: " & pPoint.Lng, pTooltip)
        pOlPoints.Markers.Add(gMarker)
    End Sub

    Private Sub bbiAlleZeigen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlleZeigen.ItemClick
        ' Fits the view to the markers of the overlay whose Id is "QUASATORE".
        gmcGMap.ZoomAndCenterMarkers("QUASATORE")
    End Sub

    ''' <summary>
    ''' Moves the map centre to the point SelectGeoObject stored; the check skips clicks when no
    ''' point is stored.
    ''' </summary>
    Private Sub bbiCenterPoint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCenterPoint.ItemClick
        If bbiCenterPoint.Enabled AndAlso bbiCenterPoint.Tag IsNot Nothing Then
            gmcGMap.Position = CType(bbiCenterPoint.Tag, PointLatLng)
        End If
    End Sub

    ''' <summary>
    ''' Renders the map to an image and saves it under the chosen name. Both the image and the
    ''' dialog are disposed by Using, and any exception is shown with its message in braces as the
    ''' message parameter.
    ''' </summary>
    Private Sub bbiExportMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportMap.ItemClick
        Try
            Using dialog As New SaveFileDialog
                dialog.Filter = "PNG (*.png)|*.png"
                dialog.FileName = "Kartenausdruck"
                Using Bild = gmcGMap.ToImage
                    If Bild IsNot Nothing Then
                        'and save it
                        If dialog.ShowDialog = DialogResult.OK Then
                            Bild.Save(dialog.FileName)
                            C_MssgBox.Meldung("IN-GM-04{" & dialog.FileName & "}", ucMssgBoxTyp.Information, "", "")
                        End If
                    End If
                End Using
            End Using
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GM-01{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Exclamation, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Makes the four add buttons act as a group: passing one releases the other three and leaves
    ''' its own state, while Nothing releases all. CurrentMarker is cleared in every case.
    ''' </summary>
    Private Sub SetButtonsCheck(pBBI As BarButtonItem)
        CurrentMarker = Nothing
        If pBBI Is Nothing Then
            bbiAddPOI.Down = False : bbiAddPolygon.Down = False : bbiAddText.Down = False : bbiAddLine.Down = False
        Else
            Select Case pBBI.Name
                Case bbiAddPOI.Name
                    bbiAddPolygon.Down = False : bbiAddText.Down = False : bbiAddLine.Down = False
                Case bbiAddPolygon.Name
                    bbiAddPOI.Down = False : bbiAddText.Down = False : bbiAddLine.Down = False
                Case bbiAddText.Name
                    bbiAddPolygon.Down = False : bbiAddPOI.Down = False : bbiAddLine.Down = False
                Case bbiAddLine.Name
                    bbiAddPolygon.Down = False : bbiAddPOI.Down = False : bbiAddText.Down = False
            End Select
        End If
    End Sub

End Class
