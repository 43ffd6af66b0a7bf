' Lets the user pick one waypoint from a GPX file, show it on a map and save it as a query header
' with a geo position. RefreshGrid parses the file into a DataTable that feeds gcAbfragen. Each
' focus change in gvAbfragen goes through RefreshGmap, which draws one marker on gOverlayPoint.
' bbiAuswahl writes the focused row to the database in three dependent steps and closes the form.
' The other handlers switch the map provider and cache mode, and handle export, print and layout
' saving.
Imports LanviVo
Imports DorlaVex.C_Data
Partial Public Class F_BEVImpGPX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variable"

#End Region


    ''' <summary>
    ''' Builds a fresh table for each call, so an earlier file's rows are replaced rather than
    ''' merged. If the file cannot be loaded as XML, the error is shown and the grid keeps its old
    ''' data source.
    ''' </summary>
    Private Sub RefreshGrid(strGPXFilePath As String)
        Dim dtCoord As New DataTable
        dtCoord.Columns.Add("ID", Type.GetType("System.Int32"))
        dtCoord.Columns.Add("BEMERKUNG", Type.GetType("System.String"))
        dtCoord.Columns.Add("DATUM", Type.GetType("System.DateTime"))
        dtCoord.Columns.Add("COORD_Y", Type.GetType("System.Double"))
        dtCoord.Columns.Add("COORD_X", Type.GetType("System.Double"))

        Dim XDocLoad As New XDocument

        Try
            XDocLoad = XDocument.Load(strGPXFilePath)
        Catch X As Exception
            Call C_MssgBox.ucMssgBox(X.Message, ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End Try
        '-ID
        Dim id_num As Integer = 1

        ' Matching on LocalName ignores the XML namespace that GPX files declare, so namespaced
        ' "wpt" elements are found. Only "wpt" elements are read.
        Dim Query1 As IEnumerable(Of XElement) = From x In XDocLoad.Descendants Where x.Name.LocalName = "wpt" Select x
        For num As Integer = 0 To Query1.Count - 1
            Dim Lat As String = ""
            Dim Lon As String = ""
            Dim TimeT As String = ""
            Dim bemerkung As String = ""

            ' A missing lat or lon attribute leaves the string empty, and the row is then skipped
            ' below.
            If Query1.ElementAt(num).Attributes.Any Then
                If Query1.ElementAt(num).Attribute("lat") IsNot Nothing Then
                    Lat = Query1.ElementAt(num).Attribute("lat").Value
                End If

                If Query1.ElementAt(num).Attribute("lon") IsNot Nothing Then
                    Lon = Query1.ElementAt(num).Attribute("lon").Value
                End If
            End If

            '-DATUM

            Dim ListTime As List(Of XElement) = (From x In Query1.ElementAt(num).Descendants Where x.Name.LocalName = "time").ToList

            ' Only the first "time" and the first "name" descendant of a waypoint are used. Later
            ' ones are ignored.
            If ListTime.Count > 0 Then
                TimeT = ListTime(0).Value
            End If


            '-BEMERKUNG
            Dim ListBemerkung As List(Of XElement) = (From x In Query1.ElementAt(num).Descendants Where x.Name.LocalName = "name").ToList
            If ListBemerkung.Count > 0 Then
                bemerkung = ListBemerkung(0).Value
            End If

            ' IDs count only kept rows. For example, with three waypoints where the second lacks
            ' lon, the rows get IDs 1 and 2. A waypoint without a time gets the current time. If
            ' the text is present but unparsable, TryParse leaves DateTime.MinValue in StrDate.
            If Lat <> "" And Lon <> "" Then
                Dim StrDate As DateTime = DateTime.Now
                If TimeT <> "" Then
                    DateTime.TryParse(TimeT, StrDate)
                End If

                ' Latitude goes into COORD_Y and longitude into COORD_X. RefreshGmap and
                ' bbiAuswahl rely on this order.
                dtCoord.Rows.Add(id_num, bemerkung, StrDate, CalbeTra.c_format.to_decimal(Lat), CalbeTra.c_format.to_decimal(Lon))
                id_num = id_num + 1
            End If
        Next

        gcAbfragen.DataSource = dtCoord
        With gvAbfragen
            ' Only the four named columns get captions ending in ChrW(36). Every other column,
            ' including ID, falls to Case Else and is hidden, though ID stays in the data for
            ' lookups.
            For colnum = 0 To .Columns.Count - 1
                Select Case .Columns.Item(colnum).FieldName

                    Case "BEMERKUNG"
                        .Columns.Item(colnum).Caption = "Punkt" & ChrW(36)

                    Case "DATUM"
                        .Columns.Item(colnum).Caption = "Datum" & ChrW(36)

                    Case "COORD_Y"
                        .Columns.Item(colnum).Caption = "Geo-Latid (WGS-84)" & ChrW(36)

                    Case "COORD_X"
                        .Columns.Item(colnum).Caption = "Geo-Longit (WGS-84)" & ChrW(36)

                    Case Else
                        .Columns.Item(colnum).Visible = False
                End Select
            Next
        End With
        gvAbfragen.ClearGrouping()
        gcAbfragen.ForceInitialize()
        gvAbfragen.OptionsSelection.EnableAppearanceFocusedCell = False


        Call EnableButtons(True)
    End Sub


    ''' <summary>
    ''' The overlay is always cleared first, so at most one marker is shown. Passing 0 matches no
    ''' row because IDs start at 1, so the map is only cleared.
    ''' </summary>
    Private Sub RefreshGmap(ID As Integer)
        gOverlayPoint.Clear()
        Dim rowHandles As Integer
        ' LocateByDisplayText returns Integer.MinValue when no row shows that ID. The marker
        ' itself is then built from the focused row, not from the located handle.
        rowHandles = gvAbfragen.LocateByDisplayText(rowHandles, gvAbfragen.Columns("ID"), CStr(ID))
        If rowHandles <> Integer.MinValue Then
            Dim rowData As DataRow = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)
            Dim Point As New GMap.NET.PointLatLng(rowData("COORD_Y"), rowData("COORD_X"))
            Call AddPolterMarker(Point, "", CStr(ID))
            MapControl.Position = Point
            ' Zooms in to 14 only when the map is zoomed out below 10. A closer zoom chosen by the
            ' user is kept.
            If MapControl.Zoom < 10.0 Then
                MapControl.Zoom = 14
            End If
        End If

    End Sub

    ''' <summary>
    ''' Negative handles (no row, group rows) clear the map. Otherwise the focused row's ID drives
    ''' RefreshGmap.
    ''' </summary>
    Private Sub gvAbfragen_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAbfragen.FocusedRowChanged
        Dim rowData As DataRow = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)
        If gvAbfragen.FocusedRowHandle < 0 Then
            Call RefreshGmap(0)
        Else
            Call RefreshGmap(CInt(rowData("ID").ToString))
        End If
        rowData = Nothing
        Call EnableButtons(True)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Leaving the current row is allowed only while bbiClose is enabled, so moving between rows
    ''' follows whatever state EnableButtons sets.
    ''' </summary>
    Private Sub gvAdrGruppe_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvAbfragen.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_GR_ADRESS_BEREICH_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Call C_Position.SaveFormDX(Me, {gcAbfragen})

    End Sub

    ''' <summary>
    ''' One handler serves all seven export buttons. The clicked item is passed to c_grid.Export to
    ''' tell the buttons apart.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcAbfragen, gvAbfragen, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call JalviVia.C_PrintXtra.DruckPreview(gcAbfragen, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub


    ''' <summary>
    ''' Ignored in read-only mode. The screen mouse position is converted to grid client coordinates
    ''' for hit testing, so only a double-click on a data row triggers the selection. Headers and
    ''' empty space do nothing.
    ''' </summary>
    Private Sub gvAdrGruppe_DoubleClick(sender As Object, e As System.EventArgs) Handles gvAbfragen.DoubleClick
        If Not bolReadOnly Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiAuswahl.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the row count changes, for example when RefreshGrid assigns a new source, the focus
    ''' handler is rerun so the map follows the row now focused. sender is used late-bound here.
    ''' </summary>
    Private Sub gvAdrGruppe_RowCountChanged(sender As Object, e As EventArgs) Handles gvAbfragen.RowCountChanged
        With sender
            Dim d As Object = .GetDataRow(.FocusedRowHandle)
            If Not IsNothing(d) Then
                Call gvAbfragen_FocusedRowChanged(gvAbfragen, Nothing)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Does nothing when no data row is focused. Converts the values through C_CoordWGS84 and stops
    ''' with message FE-G1-11 if either converted part is empty.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        If gvAbfragen.FocusedRowHandle >= 0 Then
            Dim rowData As DataRow = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)
            Dim LatEpsg31256 As Decimal = rowData("COORD_Y")
            Dim LongEpsg31256 As Decimal = rowData("COORD_X")
            Dim k As New GalleZa.C_CoordWGS84(CStr(LatEpsg31256), CStr(LongEpsg31256))
            If k.Latitude_D = "" Or k.Longitude_D = "" Then
                Call C_MssgBox.Meldung("FE-G1-11{Y: " & CStr(LatEpsg31256) & " , X: " & CStr(LongEpsg31256) & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

            ' Rejects points outside a fixed latitude/longitude box. For example, a converted
            ' latitude of 45.0 is below 46.2534130138412 and fails with the area message.
            If (CalbeTra.c_format.to_decimal(k.Latitude_D) < 46.2534130138412) Or (CalbeTra.c_format.to_decimal(k.Latitude_D) > 49.0172762433533) Or (CalbeTra.c_format.to_decimal(k.Longitude_D) < 9.46807492103876) Or (CalbeTra.c_format.to_decimal(k.Longitude_D) > 17.4083247821552) Then
                C_MssgBox.Meldung("FE-G1-11{Koordinaten müssen für das Gebiet Österreich gültig sein.$}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

            ' The stored procedure's first cell is taken as the new header ID. It must exist
            ' before the final UPDATE, which targets it.
            ID_KOPF = Table("wfp_BEV_ABFRAGEN_KOPF_INS", {ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                            ParBindInt32("ID_USERS", C_SharedData.ID_User)}).Rows(0).Item(0)

            ' The point's SQL is built for the SRID from option STANDART_SRID. SCOPE_IDENTITY in
            ' the same batch returns the new GEO_POSITION ID, which the header update needs.
            Dim geoDat = New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
            Dim SQL_Geo_Point As String = geoDat.GetSQL_Geometry_Point(New GalleZa.GeoPoint(CStr(LatEpsg31256), CStr(LongEpsg31256)))
            Dim GEO_POSITION_ID As Integer = Table(
                      "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                      " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & SQL_Geo_Point & ") Select SCOPE_IDENTITY()").Rows(0).Item(0)


            ' An empty remark is stored as NULL. Otherwise single quotes are doubled inside the
            ' literal. "WHERE ID =0" & ID_KOPF yields, for example, "WHERE ID =012", which still
            ' compares numerically to 12.
            ExecuteSQL("UPDATE BEV_ABFRAGEN_KOPF Set  DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",  BEMERKUNG = " & IIf(rowData("BEMERKUNG").ToString = "", "NULL", ("'" & Replace(rowData("BEMERKUNG").ToString, "'", "''") & "'")) & " , " _
                       & " ID_GEO_POSITION =" & GEO_POSITION_ID & " WHERE ID =0" & ID_KOPF)

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The ID is kept in Tag. Without Info text, the tooltip shows the coordinates, and it stays
    ''' permanently visible only when ucMap.IsTooltipVisible is set.
    ''' </summary>
    Private Sub AddPolterMarker(Point As GMap.NET.PointLatLng, Info As String, ID As String)

        Dim Marker As GMap.NET.WindowsForms.GMapMarker = CalneRio.C_Map.GetPoiMarker(Point)
        Marker.Tag = ID
        Marker.ToolTipText = If(Info = "", ("Lat: " & Point.Lat & "  Long: " & Point.Lng), Info)
        Marker.ToolTipMode = If(ucMap.IsTooltipVisible, GMap.NET.WindowsForms.MarkerTooltipMode.Always, GMap.NET.WindowsForms.MarkerTooltipMode.OnMouseOver)
        gOverlayPoint.Markers.Add(Marker)
    End Sub

    ''' <summary>
    ''' MapType is ByRef. Whenever the code falls back to OpenCycleMapProvider, the caller's string
    ''' is rewritten to that name so it matches the provider actually in use.
    ''' </summary>
    Private Sub SetMapProvider(ByRef MapType As String)

        ValvaLia.WaitCursor.Show(Me)

        Select Case MapType
            Case "OpenStreetMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.OpenStreetMapProvider.Instance
            Case "OpenCycleMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.OpenCycleMapProvider.Instance
            Case "BingMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.BingMapProvider.Instance
            Case "BingSatelliteMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.BingSatelliteMapProvider.Instance
            Case "BingHybridMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.BingHybridMapProvider.Instance
            Case "GoogleMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.GoogleMapProvider.Instance
            Case "GoogleSatelliteMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.GoogleSatelliteMapProvider.Instance
            Case "GoogleHybridMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.GoogleHybridMapProvider.Instance
            Case "BaseAustriaHybridMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.AustriaBaseHybridMapProvider.Instance
            Case "OpenTopoMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.OpenTopoMapProvider.Instance
            Case "SwissTopoMapProvider"
                MapControl.MapProvider = GMap.NET.MapProviders.SwissTopoMapProvider.Instance
            Case "NavLogMapDeProvider"
                ' The NavLog provider uses the GMAP_NAVLOG_LAT_USER account when GMAP_NAVLOG_LAT
                ' is "1" and that account is set. Otherwise it uses GMAP_NAVLOG_USER. If neither
                ' applies, OpenCycleMap is used and message IN-GM-03 is shown.
                If C_Optionen.GetText("GMAP_NAVLOG_LAT") = "1" And C_Optionen.GetText("GMAP_NAVLOG_LAT_USER") <> "" Then
                    MapControl.MapProvider = GMap.NET.MapProviders.NavLogMapProvider.Instance
                    MapControl.MapProvider.UserAccount = C_Optionen.GetText("GMAP_NAVLOG_LAT_USER")
                    MapControl.MapProvider.Copyright = WfpLocCore.C_Loc.MeldungText("IN-GM-02")
                Else
                    If C_Optionen.GetText("GMAP_NAVLOG_USER") = "" Then
                        MapControl.MapProvider = GMap.NET.MapProviders.OpenCycleMapProvider.Instance
                        MapType = "OpenCycleMapProvider"
                        Call C_MssgBox.Meldung("IN-GM-03", ucMssgBoxTyp.Information, "", "")
                    Else
                        MapControl.MapProvider = GMap.NET.MapProviders.NavLogMapProvider.Instance
                        MapControl.MapProvider.UserAccount = C_Optionen.GetText("GMAP_NAVLOG_USER")
                    End If
                End If
            Case Else
                MapControl.MapProvider = GMap.NET.MapProviders.OpenCycleMapProvider.Instance
                MapType = "OpenCycleMapProvider"
        End Select

        ValvaLia.WaitCursor.Close()
    End Sub

    Private Sub bbiServer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiServer.ItemClick
        ' Each access-mode button sets the tile mode, labels the status item with
        ' ColString("1160") and the button caption, then reloads so tiles are fetched under the
        ' new mode.
        MapControl.Manager.Mode = GMap.NET.AccessMode.ServerOnly
        bsiAccessMode.Caption = ColString("1160") & ": " & bbiServer.Caption
        MapControl.ReloadMap()
    End Sub

    Private Sub bbiServerCache_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiServerCache.ItemClick
        MapControl.Manager.Mode = GMap.NET.AccessMode.ServerAndCache
        bsiAccessMode.Caption = ColString("1160") & ": " & bbiServerCache.Caption
        MapControl.ReloadMap()
    End Sub

    Private Sub bbiCache_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCache.ItemClick
        MapControl.Manager.Mode = GMap.NET.AccessMode.CacheOnly
        bsiAccessMode.Caption = ColString("1160") & ": " & bbiCache.Caption
        MapControl.ReloadMap()
    End Sub

    ''' <summary>
    ''' Puts keyboard focus on the grid once the form is first shown.
    ''' </summary>
    Private Sub F_BEVSchnitstelle_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        gvAbfragen.Focus()
    End Sub

End Class
