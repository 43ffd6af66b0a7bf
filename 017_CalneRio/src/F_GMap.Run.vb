' Drives a modal map dialog that locates an address, lets the user place or drag a single editable
' marker, and hands that marker's coordinates back to the caller. Run adds the fixed POI markers
' and positions the map, either from stored coordinates or by geocoding ever coarser address
' strings. It then puts the editable marker at the map centre and blocks in ShowDialog until the
' form closes. The mouse handlers share CurrentMarker and IsDraggingMarker to move markers, while
' the accept button copies the marker position into return_GeoLatit/return_GeoLongit and sets
' bolChange, which Run returns. Map providers come from a database-driven menu built by InitGMap
' and applied by SetMapProvider via Maps_Changed, which also re-projects every overlay after a
' switch.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports DevExpress.XtraEditors
Imports ZenroRa
Imports ValvaLia
Imports LanviVo
Imports MidetorLocCore
Imports GalleZa
Imports DorlaVex

Partial Public Class F_GMap
    Inherits RibbonForm


    ''' <summary>
    ''' Returns bolChange, which the shown code sets to True only in bbiKoorUbernehme_Click. The
    ''' coordinate strings are written back even when the user just closes the dialog, in which case
    ''' they hold the map centre chosen below.
    ''' </summary>
    Public Function Run(_bolReadOnly As Boolean, ByRef adressPoi As C_GmapPoint, ByRef _GeoLatit As String, ByRef _GeoLongit As String, Optional _lInfoPOI As List(Of C_GmapPoint) = Nothing) As Boolean
        bolReadOnly = _bolReadOnly
        Run("F_ADR")
        Me.Text = Me.Text + "   " + adressPoi.Name + "   " + adressPoi.AdressPLZ + " " + adressPoi.AdressOrt + " " + adressPoi.AdressStrasse

        ' A missing list is replaced by an empty one, so the loop simply adds nothing.
        If _lInfoPOI Is Nothing Then _lInfoPOI = New List(Of C_GmapPoint)
        For i As Integer = 0 To _lInfoPOI.Count - 1
            Dim POIMark = C_Map.GetPoiMarker(New PointLatLng(_lInfoPOI(i).Latitude, _lInfoPOI(i).Longtitude), False)
            POIMark.ToolTipText = _lInfoPOI(i).Tooltip
            ' Tooltips of the fixed points follow the map control's global tooltip setting: always
            ' shown when it is on, otherwise only on hover.
            POIMark.ToolTipMode = If(ucMap.IsTooltipVisible, MarkerTooltipMode.Always, MarkerTooltipMode.OnMouseOver)
            FixMark.Markers.Add(POIMark)
        Next
        ' When IsEmpty is true the stored latitude/longitude are ignored and the address text is
        ' geocoded instead; otherwise the stored point is shown at zoom 15.
        If adressPoi.IsEmpty() Then
            Dim p As PointLatLng = MapControl.Position
            Dim strCode As String = ""
            Dim searchOK As Boolean = False
            ' Tries up to five search strings from most to least specific and stops at the first
            ' one the geocoder accepts. For a street "Main Street 5", try 1 sends the full
            ' address, try 2 sends it with "Main Street" only, try 3 postcode and town, try 4
            ' town, try 5 country.
            For n As Integer = 1 To 5

                Select Case n
                    Case 1
                        strCode = String.Join(" ", {Trim(adressPoi.AdressPLZ), Trim(adressPoi.AdressOrt), Trim(adressPoi.AdressStrasse)})
                    Case 2
                        strCode = String.Join(" ", {Trim(adressPoi.AdressPLZ), Trim(adressPoi.AdressOrt), RemoveNumbersFromString(Trim(adressPoi.AdressStrasse))})
                    Case 3
                        strCode = String.Join(" ", {Trim(adressPoi.AdressPLZ), Trim(adressPoi.AdressOrt)})
                    Case 4
                        strCode = String.Join(" ", {Trim(adressPoi.AdressOrt)})
                    Case 5
                        strCode = String.Join(" ", {Trim(adressPoi.AdressLand)})
                End Select

                If MapControl.SetPositionByKeywords(strCode) = GeoCoderStatusCode.G_GEO_SUCCESS Then
                    Dim PMidle As PointLatLng = MapControl.Position
                    searchOK = True
                    Exit For
                End If
            Next n
            ' If every attempt failed, the map is fitted to the fixed POIs when there are any;
            ' otherwise it stays at its current position.
            If Not searchOK And FixMark.Markers.Count > 0 Then
                MapControl.ZoomAndCenterMarkers(FixMark.Id)
            End If

        Else
            MapControl.Position = New PointLatLng(adressPoi.Latitude, adressPoi.Longtitude)
            MapControl.Zoom = 15
        End If


        ' The editable marker always starts at the map centre, and the return values are preset to
        ' that centre. Closing without accepting therefore still yields these coordinates.
        RemoveMarkers(MyOverlay)
        AddNewMarker(MapControl.Position, adressPoi.Name)
        return_GeoLatit = MapControl.Position.Lat
        return_GeoLongit = MapControl.Position.Lng
        bolLoad = False
        Me.ShowDialog()
        _GeoLatit = return_GeoLatit
        _GeoLongit = return_GeoLongit
        ' The map control is disposed after the dialog returns, so a second Run on the same
        ' instance would work with a disposed control.
        MapControl.Overlays.Clear()
        MapControl.Dispose()
        Return bolChange
    End Function

    ''' <summary>
    ''' Strips only a trailing run of digits. "Main Street 12" counts 2 digits, becomes "Main Street
    ''' " and is trimmed to "Main Street". "12a" is unchanged because its last character is not a
    ''' digit. "123" becomes an empty string, and an empty input returns empty.
    ''' </summary>
    Private Function RemoveNumbersFromString(strValue As String) As String

        Dim outputString As String = strValue
        Dim chrArray() As Char = strValue.ToCharArray()
        Dim lastDigit As Integer

        For i As Integer = chrArray.Length - 1 To 0 Step -1

            If Char.IsDigit(chrArray(i)) = False Then
                Exit For
            Else
                lastDigit += 1
            End If

        Next

        If lastDigit > 0 Then
            outputString = Microsoft.VisualBasic.Left(strValue, strValue.Length - lastDigit)
        End If

        Return Trim(outputString)

    End Function

    ''' <summary>
    ''' In read-only mode the accept button is disabled, which also hides the move-mode toggle,
    ''' because that toggle is shown only while the accept button is both visible and enabled.
    ''' </summary>
    Private Sub EnableButtons()
        bbiKoorUbernehme.Enabled = Not bolReadOnly
        bciPOIMoveMode.Visibility = If(bbiKoorUbernehme.Visibility = BarItemVisibility.Always And bbiKoorUbernehme.Enabled, BarItemVisibility.Always, BarItemVisibility.Never)
        rpgView.Visible = False
    End Sub


    ''' <summary>
    ''' Fenleider nicht implementiert, deshalb noch nicht aktiv
    ''' </summary>
    Private Sub FindKoordinate(ByVal Adress As Object)
        Dim teile() As String

        ' Expects "latitude;longitude" with at least two parts. The parts are converted implicitly
        ' to Double by the PointLatLng constructor.
        teile = Adress.Split(";")


        MapControl.Position = New PointLatLng(teile(0), teile(1))
        RemoveMarkers(MyOverlay)
        AddNewMarker(MapControl.Position, Adress)
        MapControl.Zoom = 15
        Cursor = Cursors.Default

    End Sub

    Private Sub FindAdress(Adress As Object)

        ValvaLia.WaitCursor.Show(Me)

        ' The geocoder status is not checked, so the marker is placed at whatever position the map
        ' holds afterwards.
        MapControl.SetPositionByKeywords(Adress)

        RemoveMarkers(MyOverlay)
        AddNewMarker(MapControl.Position, Adress)
        MapControl.Zoom = 15

        ValvaLia.WaitCursor.Close()

    End Sub

    ''' <summary>
    ''' Markers are copied into a separate list first, because removing items from OL.Markers while
    ''' enumerating that same collection would invalidate the enumerator.
    ''' </summary>
    Private Sub RemoveMarkers(OL As GMapOverlay)
        Dim Mark As GMapMarker
        Dim MarkList As New Generic.List(Of GMapMarker)
        For Each Mark In OL.Markers
            MarkList.Add(Mark)
        Next

        For Each Mark In MarkList
            OL.Markers.Remove(Mark)
        Next

    End Sub

    Private Sub AddNewMarker(Point As PointLatLng, Adress As String)
        ' True here marks the editable marker; Run passes False for the fixed POI markers.
        Dim MyMark As GMapMarker = C_Map.GetPoiMarker(Point, True)
        MyMark.ToolTipText = Adress

        MyOverlay.Markers.Add(MyMark)

    End Sub

    Private Sub ucMap_Map_MouseClick(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseClick
        ' Click-to-place mode: with move mode checked and accepting allowed, a left click replaces
        ' the single editable marker, and its tooltip becomes the clicked point as WGS84 text.
        If bciPOIMoveMode.Checked AndAlso bbiKoorUbernehme.Enabled AndAlso bbiKoorUbernehme.Visibility = BarItemVisibility.Always AndAlso e.Button = MouseButtons.Left Then
            Dim p As PointLatLng = MapControl.FromLocalToLatLng(e.X, e.Y)
            RemoveMarkers(MyOverlay)
            Dim Koor As New C_CoordWGS84(CStr(p.Lat), CStr(p.Lng))
            AddNewMarker(p, Koor.ToString)
        End If
    End Sub

    Private Sub gmcGMap_MouseDown(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseDown
        ' Dragging starts only if OnMarkerEnter has already selected a marker under the pointer.
        If e.Button = MouseButtons.Left AndAlso CurrentMarker IsNot Nothing Then IsDraggingMarker = True
    End Sub

    Private Sub gmcGMap_MouseMove(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseMove
        If e.Button = MouseButtons.Left And CurrentMarker IsNot Nothing And IsDraggingMarker Then
            ' The marker follows the pointer, and its tooltip is refreshed with the new
            ' coordinates on every move.
            CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
            Dim Koor As New C_CoordWGS84(CStr(CurrentMarker.Position.Lat), CStr(CurrentMarker.Position.Lng))
            CurrentMarker.ToolTipText = Koor.ToString
        End If

    End Sub

    ''' <summary>
    ''' Releasing any button ends the drag and drops the selection, so the next drag needs a fresh
    ''' marker-enter event.
    ''' </summary>
    Private Sub GMapControl1_MouseUp(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseUp
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub


    Private Sub GMapControl1_OnMarkerEnter(ByVal item As GMapMarker) Handles ucMap.Map_OnMarkerEnter


        ' Fixed POI markers are never selectable for dragging. The editable marker is draggable
        ' only when accepting is allowed and move mode is off, which keeps dragging and
        ' click-placement exclusive. Markers of any other overlay are always selectable.
        If item.Overlay.Id <> "FixMark" Then
            If item.Overlay.Id = MyOverlay.Id Then
                If bbiKoorUbernehme.Enabled AndAlso bbiKoorUbernehme.Visibility = BarItemVisibility.Always AndAlso Not bciPOIMoveMode.Checked Then
                    CurrentMarker = item
                End If
            Else
                CurrentMarker = item
            End If
        End If


    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub


    Private Sub bbiKoorUbernehme_Click(sender As Object, e As EventArgs) Handles bbiKoorUbernehme.ItemClick
        Dim Mark As GMapMarker
        ' Every marker overwrites the return values, so with several markers the last one wins. An
        ' empty overlay leaves bolChange and the preset centre coordinates untouched.
        For Each Mark In MyOverlay.Markers
            return_GeoLatit = Mark.Position.Lat.ToString
            return_GeoLongit = Mark.Position.Lng.ToString
            bolChange = True
        Next
        ' Closing goes through FormClosing, which saves the form layout.
        bbiClose.PerformClick()
    End Sub



    Private Sub F_GMap_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub F_GMap_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub


    ''' <summary>
    ''' MapType is ByRef so that a fallback to OpenCycleMap is written back to the caller's
    ''' variable. Maps_Changed passes a local copy, so the menu tag there keeps the originally
    ''' chosen name.
    ''' </summary>
    Private Sub SetMapProvider(ByRef MapType As String)
        WaitCursor.Show(Me)

        Select Case MapType

            Case "OpenStreetMapProvider"
                MapControl.MapProvider = OpenStreetMapProvider.Instance
            Case "OpenCycleMapProvider"
                MapControl.MapProvider = OpenCycleMapProvider.Instance
            Case "BingMapProvider"
                MapControl.MapProvider = BingMapProvider.Instance
            Case "BingSatelliteMapProvider"
                MapControl.MapProvider = BingSatelliteMapProvider.Instance
            Case "BingHybridMapProvider"
                MapControl.MapProvider = BingHybridMapProvider.Instance
            Case "GoogleMapProvider"
                MapControl.MapProvider = GoogleMapProvider.Instance
            Case "GoogleSatelliteMapProvider"
                MapControl.MapProvider = GoogleSatelliteMapProvider.Instance
            Case "GoogleHybridMapProvider"
                MapControl.MapProvider = GoogleHybridMapProvider.Instance
            Case "BaseAustriaHybridMapProvider"
                MapControl.MapProvider = AustriaBaseHybridMapProvider.Instance
            Case "OpenTopoMapProvider"
                MapControl.MapProvider = OpenTopoMapProvider.Instance
            Case "SwissTopoMapProvider"
                MapControl.MapProvider = SwissTopoMapProvider.Instance
            Case "NavLogMapDeProvider"
                ' Info: LAT = Low Altitude ; ALLE anderen MapProviders nutzen den "normalen" Host NavLogMapProvider.
                If (C_Optionen.GetText("GMAP_NAVLOG_LAT") = "1" And C_Optionen.GetText("GMAP_NAVLOG_LAT_USER") <> "") Then
                    MapControl.MapProvider = NavLogMapProvider.Instance
                    MapControl.MapProvider.UserAccount = C_Optionen.GetText("GMAP_NAVLOG_LAT_USER")
                    MapControl.MapProvider.Copyright = C_Loc.MeldungText("IN-GM-02") ' GM copyright hack
                ElseIf (C_Optionen.GetText("GMAP_NAVLOG_USER") = "") Then ' standard open cycle map höhenlinien
                    MapControl.MapProvider = OpenCycleMapProvider.Instance
                    MapType = "OpenCycleMapProvider"
                    C_MssgBox.Meldung("IN-GM-03", ucMssgBoxTyp.Information, "", "")
                Else
                    MapControl.MapProvider = NavLogMapProvider.Instance
                    MapControl.MapProvider.UserAccount = C_Optionen.GetText("GMAP_NAVLOG_USER")

                End If
            Case Else

                '" verursachte Absturz
                MapControl.MapProvider = OpenCycleMapProvider.Instance
                MapType = "OpenCycleMapProvider"

        End Select

        WaitCursor.Close()

    End Sub


    Private Sub rpgViewn_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgView.CaptionButtonClick
        ' The popup is cleared first so repeated clicks don't accumulate duplicate links; it
        ' reuses the same items, so their Maps_Changed handlers still apply.
        pmMapType.ItemLinks.Clear()

        For i = 0 To bsiKartentyp.ItemLinks.Count - 1
            pmMapType.ItemLinks.Add(bsiKartentyp.ItemLinks(i).Item)
        Next i

        pmMapType.ShowPopup(Control.MousePosition)


    End Sub



    Private Sub InitGMap(ByRef selMap As String)
        Dim act As Boolean
        Dim lnkItem As BarButtonItem
        Dim Tab As DataTable
        Dim i As Integer
        ' OpenCycleMap is always the first entry (Name 0) and the default caption/tag. Database
        ' rows add only providers that are allowed and selectable, in LDNR/ID order.
        bsiKartentyp.ItemLinks.Clear()

        lnkItem = New BarButtonItem(rcMap.Manager, "OpenCycleMap")
        AddHandler lnkItem.ItemClick, AddressOf Maps_Changed
        lnkItem.Tag = "OpenCycleMapProvider"
        lnkItem.Name = 0
        bsiKartentyp.AddItem(lnkItem)

        bsiKartentyp.Tag = lnkItem.Tag
        bsiKartentyp.Caption = lnkItem.Caption
        Tab = C_Data.Table("SELECT T_GMAP_PROVIDER.ID,T_GMAP_PROVIDER.KURZ, T_GMAP_PROVIDER.LANG FROM T_GMAP_PROVIDER  WHERE ISNULL(T_GMAP_PROVIDER.UNZULASSIG,0)=0 AND ISNULL(T_GMAP_PROVIDER.AUSWAHL,0)=1 ORDER BY T_GMAP_PROVIDER.LDNR, T_GMAP_PROVIDER.ID")
        For i = 0 To Tab.Rows.Count - 1

            If Tab.Rows(i).Item("KURZ").ToString <> "OpenCycleMapProvider" Then
                ' Skips SwissTopo unless both the user and password options are non-empty. For
                ' example, with an empty password no SwissTopo link exists, so a selMap of
                ' "SwissTopoMapProvider" is not found below and is reset to OpenCycleMap.
                If Tab.Rows(i).Item("KURZ").ToString <> "SwissTopoMapProvider" OrElse Not (C_Optionen.GetText("GMAP_SWISSTOPO_USER") = "" Or C_Optionen.GetText("GMAP_SWISSTOPO_PASSWORD") = "") Then

                    lnkItem = New BarButtonItem(rcMap.Manager, Tab.Rows(i).Item("LANG").ToString)
                    AddHandler lnkItem.ItemClick, AddressOf Maps_Changed
                    lnkItem.Tag = Tab.Rows(i).Item("KURZ").ToString
                    lnkItem.Name = Tab.Rows(i).Item("ID").ToString
                    bsiKartentyp.AddItem(lnkItem)
                End If

            End If
        Next
        Tab = Nothing
        act = True

        For i = 0 To bsiKartentyp.ItemLinks.Count - 1
            If bsiKartentyp.ItemLinks(i).Item.Tag = selMap Then
                bsiKartentyp.Tag = selMap
                ' Single quotes in selMap are doubled for the SQL literal. The caption uses LANG
                ' and falls back to KURZ when LANG is null.
                bsiKartentyp.Caption = C_Data.Table("SELECT ISNULL(LANG,KURZ) AS NAME FROM T_GMAP_PROVIDER WHERE KURZ ='" + Replace(selMap, "'", "''") + "'").Rows(0)(0).ToString
                act = False
                Exit For
            End If
        Next i
        ' When not found, the menu still shows the OpenCycleMap caption and tag set earlier, and
        ' the caller's selMap is overwritten via ByRef.
        If act Then selMap = "OpenCycleMapProvider"   'nicht gefunden Standardkarte setzen


    End Sub


    Private Sub Maps_Changed(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim Mapset As String

        ' A Nothing event argument lets code call this directly, passing a sender that exposes
        ' Item late-bound instead of a real click event.
        If e Is Nothing Then
            bsiKartentyp.Caption = sender.Item.Caption
            bsiKartentyp.Tag = sender.Item.Tag
            bsiKartentyp.Name = sender.Item.Name
        Else
            bsiKartentyp.Caption = e.Item.Caption
            bsiKartentyp.Tag = e.Item.Tag
            bsiKartentyp.Name = e.Item.Name
        End If

        Mapset = bsiKartentyp.Tag

        SetMapProvider(Mapset)
        ' After the provider switch, the tiles are reloaded and the local pixel positions of all
        ' markers and routes in the four overlays are recomputed, so they are redrawn at their
        ' geographic points.
        MapControl.ReloadMap()

        For i As Integer = 0 To MyOverlay.Markers.Count - 1
            MapControl.UpdateMarkerLocalPosition(MyOverlay.Markers(i))
        Next

        For i As Integer = 0 To RoadMark.Markers.Count - 1
            MapControl.UpdateMarkerLocalPosition(RoadMark.Markers(i))
        Next

        For i As Integer = 0 To FixMark.Markers.Count - 1
            MapControl.UpdateMarkerLocalPosition(FixMark.Markers(i))
        Next

        For i As Integer = 0 To routes.Routes.Count - 1
            MapControl.UpdateRouteLocalPosition(routes.Routes(i))
        Next

    End Sub

    Private Sub bbiExportMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportMap.ItemClick

        Try
            Using File As New SaveFileDialog
                File.Filter = "Bitmap|*.bmp|Jpeg|*.jpg|PNG|*.png"
                File.FileName = "Polter Karte"

                Using map = MapControl.ToImage
                    Dim res As DialogResult
                    ' If the map cannot be rendered to an image, no save dialog appears.
                    If map IsNot Nothing Then
                        res = File.ShowDialog()
                        If (res = DialogResult.OK) Then

                            ' FilterIndex is 1-based: 1 saves BMP, 2 JPEG, and anything else PNG,
                            ' matching the filter order above.
                            map.Save(File.FileName, If(File.FilterIndex = 1, System.Drawing.Imaging.ImageFormat.Bmp, If(File.FilterIndex = 2, System.Drawing.Imaging.ImageFormat.Jpeg, System.Drawing.Imaging.ImageFormat.Png)))
                            C_MssgBox.Meldung("IN-GM-04{" + File.FileName + "}", ucMssgBoxTyp.Information, "", "")
                        End If
                    End If
                End Using
            End Using

        Catch ex As Exception
            ' Any rendering or saving error is reported as a critical message with the exception
            ' text, and the form stays open.
            C_MssgBox.Meldung("FE-GM-01{" & vbNewLine & ex.Message + "}", ucMssgBoxTyp.Critical, "", "")
        End Try

    End Sub


    Private Sub bbiServer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiServer.ItemClick
        ' Each access-mode button sets the GMap tile source (server only, server plus cache, or
        ' cache only), shows it in the status caption, and reloads so tiles are fetched under the
        ' new mode.
        MapControl.Manager.Mode = AccessMode.ServerOnly
        bsiAccessMode.Caption = Colstring.Item("1160") & ": " & bbiServer.Caption
        MapControl.ReloadMap()
    End Sub

    Private Sub bbiServerCache_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiServerCache.ItemClick
        MapControl.Manager.Mode = AccessMode.ServerAndCache
        bsiAccessMode.Caption = Colstring.Item("1160") & ": " & bbiServerCache.Caption
        MapControl.ReloadMap()
    End Sub

    Private Sub bbiCache_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCache.ItemClick
        MapControl.Manager.Mode = AccessMode.CacheOnly
        bsiAccessMode.Caption = Colstring.Item("1160") & ": " & bbiCache.Caption
        MapControl.ReloadMap()
    End Sub

    Private Sub bbiStartPoint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStartPoint.ItemClick

        ' Uses the current map centre, not the editable marker's position.
        AddStartPoint(MapControl.Position)

    End Sub

End Class
