' Loads one header record into lookup and text controls, binds its detail rows to the gvStamm grid
' and shows every row that has a geo position as a marker on the goPOI map overlay. InitGMap must
' run first, because it creates goPOI, which every other map method reads. RefreshStamm binds the
' grid, restores the focused row and then calls LoadMapData, which rebuilds all markers and either
' fits the map to them or highlights the focused one. While saving is enabled, the mouse handlers
' let the user place a new marker or drag the focused row's marker, writing its coordinates into
' the latitude and longitude controls.
Imports DorlaVex
Imports CalbeTra
Imports JalviVia

Partial Public Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fills the header controls from the single row returned for IdStehProtokolKopf, then sets the
    ''' window caption from the header number.
    ''' </summary>
    Private Sub RefreshKopf()
        Dim dr As DataRow

        Dim sql As String = "wfp_STEH_PROTOKOLL_KOPF_SEL"
        Dim param(0) As Microsoft.Data.SqlClient.SqlParameter
        param(0) = C_Data.ParBindInt32("ID_STEH_PROTOKOLL", IdStehProtokolKopf)

        ' Requires the procedure to return at least one row; on an empty result Rows(0) throws
        ' before any control is touched.
        dr = C_Data.Table(sql, param).Rows(0)

        ' Each lookup control gets an ID, a short text and a long text from three matching
        ' columns; ToString turns DBNull into an empty string, so a missing reference clears the
        ' control.
        uchWuchsRegion.ValueID = dr("ID_T_STEH_WUCHSREGION").ToString()
        uchWuchsRegion.Value = dr("T_STEH_WUCHSREGION_KURZ").ToString()
        uchWuchsRegion.ValueLong = dr("T_STEH_WUCHSREGION_LANG").ToString()

        uchFWJ.ValueID = dr("ID_T_FWJ").ToString()
        uchFWJ.Value = dr("T_FWJ_KURZ").ToString()
        uchFWJ.ValueLong = dr("T_FWJ_LANG").ToString()
        uchACLorg.ValueID = dr("ID_ACL_ORG").ToString()
        uchACLorg.Value = dr("ACL_ORG_KURZ").ToString()
        uchACLorg.ValueLong = dr("ACL_ORG_LANG").ToString()

        uchProjekt.ValueID = dr("ID_T_KLR_PROJEKT").ToString()
        uchProjekt.Value = dr("T_KLR_PROJEKT_NR").ToString()
        uchProjekt.ValueLong = dr("T_KLR_PROJEKT_LANG").ToString()

        uchBetriebsNr.ValueID = dr("ID_T_KLR_BETRIEBSNR").ToString()
        uchBetriebsNr.Value = dr("T_KLR_BETRIEBSNR_NR").ToString()
        uchBetriebsNr.ValueLong = dr("T_KLR_BETRIEBSNR_LANG").ToString()

        uchObrinoMassnahme.ValueID = dr("ID_OBRINO_KOPF").ToString()
        uchObrinoMassnahme.Value = dr("OBRINO_KOPF_KURZ").ToString()
        uchObrinoMassnahme.ValueLong = dr("OBRINO_KOPF_LANG").ToString()
        uchAuftragKopf.ValueID = dr("ID_AUFTRAG_KOPF").ToString()
        uchAuftragKopf.Value = dr("AUFTRAG_KOPFNUMMER").ToString()
        uchAuftragKopf.ValueLong = dr("AUFTRAG_KOPFNAME").ToString()

        uchWaldbesitzer.ValueID = dr("ID_ADR_WB").ToString()
        uchWaldbesitzer.Value = dr("ADRNUMMER").ToString()
        uchWaldbesitzer.ValueLong = dr("ADRKURZ").ToString()

        uchQuasator.ValueID = dr("ID_T_QUASATOR").ToString()
        uchQuasator.Value = dr("WO_KURZ").ToString()
        uchQuasator.ValueLong = dr("WO_LANG").ToString()

        uchGemarkung.ValueID = dr("ID_T_GEMARKUNG").ToString()
        uchGemarkung.Value = dr("GEMARKUNG_KURZ").ToString()
        uchGemarkung.ValueLong = dr("GEMARKUNG_LANG").ToString()

        uctNummer.Value = dr("NUMMER").ToString()
        ' The date is passed as the raw field value without ToString, so a DBNull reaches the date
        ' control unconverted.
        ucdProtokoll.Value = dr("DATUM_PROTOKOLL")
        ucnKorr_Faktor.Value = dr("KORR_FAKTOR").ToString()
        uctZusatzText.Value = dr("ZUSATZTEXT").ToString()
        ucrBemerkungIntern.Value = dr("BEMERKUNG_INTERN").ToString()
        ucrBemerkungExtern.Value = dr("BEMERKUNG_EXTERN").ToString()

        'FreiSelRel
        uchRelTable1.ValueID = dr("ID_T_RELTABLE1").ToString()
        uchRelTable1.Value = dr("T_RELTABLE1_KURZ").ToString()
        uchRelTable1.ValueLong = dr("T_RELTABLE1_LANG").ToString()

        uchRelTable2.ValueID = dr("ID_T_RELTABLE2").ToString()
        uchRelTable2.Value = dr("T_RELTABLE2_KURZ").ToString()
        uchRelTable2.ValueLong = dr("T_RELTABLE2_LANG").ToString()

        uchRelTable3.ValueID = dr("ID_T_RELTABLE3").ToString()
        uchRelTable3.Value = dr("T_RELTABLE3_KURZ").ToString()
        uchRelTable3.ValueLong = dr("T_RELTABLE3_LANG").ToString()

        uchRelTable4.ValueID = dr("ID_T_RELTABLE4").ToString()
        uchRelTable4.Value = dr("T_RELTABLE4_KURZ").ToString()
        uchRelTable4.ValueLong = dr("T_RELTABLE4_LANG").ToString()

        uchRelTable5.ValueID = dr("ID_T_RELTABLE5").ToString()
        uchRelTable5.Value = dr("T_RELTABLE5_KURZ").ToString()
        uchRelTable5.ValueLong = dr("T_RELTABLE5_LANG").ToString()

        uchRelTable6.ValueID = dr("ID_T_RELTABLE6").ToString()
        uchRelTable6.Value = dr("T_RELTABLE6_KURZ").ToString()
        uchRelTable6.ValueLong = dr("T_RELTABLE6_LANG").ToString()

        uchRelTable7.ValueID = dr("ID_T_RELTABLE7").ToString()
        uchRelTable7.Value = dr("T_RELTABLE7_KURZ").ToString()
        uchRelTable7.ValueLong = dr("T_RELTABLE7_LANG").ToString()

        uchRelTable8.ValueID = dr("ID_T_RELTABLE8").ToString()
        uchRelTable8.Value = dr("T_RELTABLE8_KURZ").ToString()
        uchRelTable8.ValueLong = dr("T_RELTABLE8_LANG").ToString()

        uchRelTable9.ValueID = dr("ID_T_RELTABLE9").ToString()
        uchRelTable9.Value = dr("T_RELTABLE9_KURZ").ToString()
        uchRelTable9.ValueLong = dr("T_RELTABLE9_LANG").ToString()

        uchRelTable10.ValueID = dr("ID_T_RELTABLE10").ToString()
        uchRelTable10.Value = dr("T_RELTABLE10_KURZ").ToString()
        uchRelTable10.ValueLong = dr("T_RELTABLE10_LANG").ToString()

        uchRelTable11.ValueID = dr("ID_T_RELTABLE11").ToString()
        uchRelTable11.Value = dr("T_RELTABLE11_KURZ").ToString()
        uchRelTable11.ValueLong = dr("T_RELTABLE11_LANG").ToString()

        uchRelTable12.ValueID = dr("ID_T_RELTABLE12").ToString()
        uchRelTable12.Value = dr("T_RELTABLE12_KURZ").ToString()
        uchRelTable12.ValueLong = dr("T_RELTABLE12_LANG").ToString()

        uchRelTable13.ValueID = dr("ID_T_RELTABLE13").ToString()
        uchRelTable13.Value = dr("T_RELTABLE13_KURZ").ToString()
        uchRelTable13.ValueLong = dr("T_RELTABLE13_LANG").ToString()

        uchRelTable14.ValueID = dr("ID_T_RELTABLE14").ToString()
        uchRelTable14.Value = dr("T_RELTABLE14_KURZ").ToString()
        uchRelTable14.ValueLong = dr("T_RELTABLE14_LANG").ToString()

        uchRelTable15.ValueID = dr("ID_T_RELTABLE15").ToString()
        uchRelTable15.Value = dr("T_RELTABLE15_KURZ").ToString()
        uchRelTable15.ValueLong = dr("T_RELTABLE15_LANG").ToString()

        uchRelTable16.ValueID = dr("ID_T_RELTABLE16").ToString()
        uchRelTable16.Value = dr("T_RELTABLE16_KURZ").ToString()
        uchRelTable16.ValueLong = dr("T_RELTABLE16_LANG").ToString()

        ' The caption is the localized text 1299, a space and the protocol number, which was just
        ' written to uctNummer.
        Me.Text = ColString("1299") & " " & uctNummer.Value
    End Sub

    ''' <summary>
    ''' SelID only chooses which row to focus after reloading; the query itself always uses
    ''' IdStehProtokolKopf. Pass 0 to skip refocusing.
    ''' </summary>
    Private Sub RefreshStamm(ByVal SelID As Integer)
        Dim sql As String = "wfp_STEH_PROTOKOLL_SEL"
        Dim param(0) As Microsoft.Data.SqlClient.SqlParameter
        param(0) = C_Data.ParBindInt32("ID_STEH_PROTOKOLL", IdStehProtokolKopf)

        Me.gcStamm.DataSource = C_Data.Table(sql, param)

        With Me.gvStamm
            ' Listed fields take their caption from the input control that edits the same value,
            ' so grid and editor labels stay in step; every other column is hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NUMMER"
                        .Columns(i).Caption = ucnStammNr.ValueCaption
                        C_GridDX.gvColumnFormat(.Columns(i), "0f")
                    Case "STUCK"
                        .Columns(i).Caption = ucnStk.ValueCaption
                    Case "STUFE"
                        .Columns(i).Caption = uchStufe.ValueCaption
                    Case "BHD"
                        .Columns(i).Caption = ucnBHD.ValueCaption
                    Case "KUBATUR"
                        .Columns(i).Caption = ucnKubatur.ValueCaption
                    Case "PARZELLE"
                        .Columns(i).Caption = uctParzelle.ValueCaption
                    Case "T_HOLZART_KURZ"
                        .Columns(i).Caption = uchHolzart.ValueCaption
                    Case "T_NA_KURZ"
                        .Columns(i).Caption = uchNA.ValueCaption
                    Case "T_KALAMITAET_KURZ"
                        .Columns(i).Caption = uchKalamitat.ValueCaption
                    Case "LATITUDE"
                        .Columns(i).Caption = CObj(ColString("1874"))
                        C_GridDX.gvColumnFormat(.Columns(i), "0f")
                    Case "LONGITUDE"
                        .Columns(i).Caption = CObj(ColString("1875"))
                        C_GridDX.gvColumnFormat(.Columns(i), "0f")
                    Case "ID_GEO_POSITION"
                        ' Unlike the columns hidden by Case Else, ID_GEO_POSITION is also removed
                        ' from the customization form, so the user cannot show it again.
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next

            ' The view is kept ungrouped, so row handles match data row indexes, which LoadMapData
            ' relies on when it compares its loop index with FocusedRowHandle.
            gvStamm.ClearGrouping()

            gcStamm.ForceInitialize()
            gvStamm.OptionsSelection.EnableAppearanceFocusedCell = False
        End With

        ' ChangeInRefresh is True only while the focus is set from SelID and is reset before the
        ' map is rebuilt.
        ChangeInRefresh = True
        If SelID <> 0 Then
            Dim rowHandle As Integer
            ' The search starts at row 0 and matches SelID against the ID column's display text;
            ' Integer.MinValue is the grid's invalid handle, returned when no row matches.
            rowHandle = gvStamm.LocateByDisplayText(0, gvStamm.Columns("ID"), SelID)
            If rowHandle <> Integer.MinValue Then
                gvStamm.FocusedRowHandle = rowHandle
                ' The focus handler is called directly with Nothing for both arguments, so it must
                ' not rely on sender or e.
                gvStamm_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ChangeInRefresh = False
        ' The map is rebuilt after the focus is restored, so the focused row's marker can be
        ' highlighted.
        LoadMapData()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds all markers from the grid rows, all drawn inactive, then highlights the
    ''' focused row's marker or fits the map to all markers.
    ''' </summary>
    Private Sub LoadMapData()
        goPOI.Markers.Clear()

        Dim strIDSelected As String = ""

        For i As Integer = 0 To gvStamm.DataRowCount - 1
            With gvStamm.GetDataRow(i)
                ' Rows without a geo position get no marker and never become the selected ID.
                If .Item("ID_GEO_POSITION").ToString <> "" Then
                    ' The focused ID is recorded even when the coordinate later proves invalid;
                    ' SelectGeoObject then finds no marker and falls back to zooming on all
                    ' markers.
                    If i = gvStamm.FocusedRowHandle Then
                        strIDSelected = .Item("ID").ToString()
                    End If
                    ' Each row's coordinate is converted to WGS84 using the reference system in
                    ' its SRID column before it is placed on the map.
                    Dim CoordObj As GalleZa.C_CoordWGS84 = CalneRio.C_Map.TransformCoordinateToWGS84(.Item("LATITUDE").ToString(), .Item("LONGITUDE").ToString(), .Item("SRID").ToString())
                    If CoordObj.IsValidWGS84 Then
                        ' The tooltip has four lines: species, diameter/class, count and volume
                        ' (volume formatted to two decimals), each labelled with its editor's
                        ' caption.
                        Dim strInfo As String = uchHolzart.ValueCaption + ": " + .Item("T_HOLZART_KURZ").ToString + vbNewLine +
                            ucnBHD.ValueCaption + "/" + uchStufe.ValueCaption + ": " + .Item("BHD").ToString + "/" + .Item("STUFE").ToString + vbNewLine +
                            ucnStk.ValueCaption + ": " + .Item("STUCK").ToString + vbNewLine +
                            ucnKubatur.ValueCaption + ": " + c_format.to_string(.Item("KUBATUR").ToString, "0.00")

                        ' The row ID is stored as the marker tag; every other map method finds
                        ' markers by this tag.
                        AddPOIMarker(New GMap.NET.PointLatLng(CoordObj.Latitude, CoordObj.Longitude), strInfo, .Item("ID").ToString, False)
                    End If
                End If
            End With
        Next

        ' Example: with three positioned rows and the focus on a row without a position,
        ' strIDSelected stays empty and the map zooms to fit all three markers.
        If strIDSelected = "" Then
            MapControl.ZoomAndCenterMarkers(goPOI.Id)
        Else
            SelectGeoObject(strIDSelected, True)
        End If
    End Sub

    ''' <summary>
    ''' Hides every marker whose tag is not the ID of a row currently in the view, then fits the map
    ''' to the remaining markers or centers it on the only one.
    ''' </summary>
    Private Sub RefreshMapPoi()
        Dim lstGridStammIds As New List(Of String)
        Dim cntElement As Integer
        Dim eleObjectPos As GMap.NET.PointLatLng

        For i As Integer = 0 To gvStamm.DataRowCount - 1
            If gvStamm.GetDataRow(i).Item("ID").ToString <> "" Then
                lstGridStammIds.Add(gvStamm.GetDataRow(i).Item("ID").ToString)
            End If
        Next

        ' Holds the position of the last marker shown; it is used only when exactly one marker
        ' stays visible.
        eleObjectPos = New GMap.NET.PointLatLng

        For Each item As GMap.NET.WindowsForms.GMapMarker In goPOI.Markers
            item.IsVisible = False
            If item.Tag IsNot Nothing AndAlso lstGridStammIds.Contains(CType(item.Tag, String)) Then
                item.IsVisible = True
                eleObjectPos = New GMap.NET.PointLatLng(item.Position.Lat, item.Position.Lng)
                cntElement += 1
            End If
        Next

        ' Example: two or more matches zoom to fit the overlay, exactly one centers the map on it,
        ' and zero leaves the map where it is.
        If cntElement > 1 Then
            MapControl.ZoomAndCenterMarkers(goPOI.Id)
        ElseIf cntElement = 1 Then
            MapControl.Position = eleObjectPos
        End If
    End Sub

    ''' <summary>
    ''' Short form that draws the marker active; Map_MouseClick uses it for a newly placed point.
    ''' </summary>
    Private Sub AddPOIMarker(ByVal Point As GMap.NET.PointLatLng, ByVal Info As String, ByVal ID As String)
        AddPOIMarker(Point, Info, ID, True)
    End Sub

    Private Sub AddPOIMarker(ByVal Point As GMap.NET.PointLatLng, ByVal Info As String, ByVal ID As String, ByVal IsActive As Boolean)
        ' The WGS84 wrapper is only used as tooltip text when Info is empty.
        Dim PointWGS84 As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84(Point.Lat, Point.Lng)

        Dim marker As GMap.NET.WindowsForms.GMapMarker = CalneRio.C_Map.GetPoiMarker(Point, IsActive)

        ' An empty ID marks a marker that belongs to no saved row; Map_MouseClick removes such
        ' markers before placing a new one.
        marker.Tag = ID
        marker.ToolTipText = If(Info = "", PointWGS84.ToString, Info)
        ' The tooltip mode is fixed when the marker is created, so a later change of
        ' ucMap.IsTooltipVisible applies only to markers built afterwards.
        marker.ToolTipMode = If(ucMap.IsTooltipVisible, GMap.NET.WindowsForms.MarkerTooltipMode.Always, GMap.NET.WindowsForms.MarkerTooltipMode.OnMouseOver)

        marker.ToolTip.Format.Alignment = StringAlignment.Near

        goPOI.Markers.Add(marker)
    End Sub

    ''' <summary>
    ''' Redraws every marker inactive, then activates each marker tagged strID and, if
    ''' forceChangePoistion is set, centers the map on it.
    ''' </summary>
    Private Sub SelectGeoObject(ByVal strID As String, Optional ByVal forceChangePoistion As Boolean = True)
        Dim ol As GMap.NET.WindowsForms.GMapOverlay
        ol = goPOI

        Dim bIdFound As Boolean = False

        For i As Integer = 0 To ol.Markers.Count - 1
            ' Every marker in goPOI must be a GMarkerGoogle; any other marker type makes this cast
            ' throw.
            Dim curMarker As GMap.NET.WindowsForms.Markers.GMarkerGoogle = CType(ol.Markers.Item(i), GMap.NET.WindowsForms.Markers.GMarkerGoogle)
            curMarker.Type = CalneRio.C_Map.GetPoiMarkerIcon(False)
            ' If several markers share the tag, all of them are activated and the map ends
            ' centered on the last one.
            If curMarker.Tag = strID Then
                curMarker.Type = CalneRio.C_Map.GetPoiMarkerIcon(True)
                bIdFound = True
                If forceChangePoistion Then
                    MapControl.Position = curMarker.Position
                End If
            End If
        Next

        ' Found markers only need a redraw for the changed icons; if nothing matched, the map
        ' zooms to all markers, but only when the position may change.
        If ol.Markers.Count > 0 Then
            If bIdFound = False Then
                If forceChangePoistion Then
                    MapControl.ZoomAndCenterMarkers(goPOI.Id)
                End If
            Else
                MapControl.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking a marker with a row ID focuses that grid row, but only while editing is enabled.
    ''' </summary>
    Private Sub Map_OnMarkerClick(ByVal item As GMap.NET.WindowsForms.GMapMarker, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        If Not bbiBearbeiten.Enabled Then
            'Nur Marker lesen
            Exit Sub
        End If

        Dim id As String

        id = CType(item.Tag, String)
        If id <> "" Then
            ' The clicked marker is drawn active here; other markers keep their icons until
            ' SelectGeoObject resets them.
            CType(item, GMap.NET.WindowsForms.Markers.GMarkerGoogle).Type = CalneRio.C_Map.GetPoiMarkerIcon(True)

            Dim FocusedRowHandle As Integer
            FocusedRowHandle = gvStamm.LocateByDisplayText(0, gvStamm.Columns("ID"), id)
            ' The focus is changed only when the row exists and is not already focused.
            If FocusedRowHandle <> Integer.MinValue AndAlso FocusedRowHandle <> gvStamm.FocusedRowHandle Then
                gvStamm.FocusedRowHandle = FocusedRowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' A drag can start only on a marker that Map_OnMarkerEnter stored in CurrentMarker, and only
    ''' while saving is enabled.
    ''' </summary>
    Private Sub Map_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseDown
        If Not bbiSpeichern.Enabled Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left And CurrentMarker IsNot Nothing Then
            'marker is draging 
            IsDraggingMarker = True
        End If
    End Sub

    Private Sub Map_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseMove
        If Not bbiSpeichern.Enabled Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left And CurrentMarker IsNot Nothing And Me.IsDraggingMarker Then

            ' The marker follows the cursor, converted from control pixels to latitude and
            ' longitude on each move.
            CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
            CurrentMarker.ToolTipText = "Latit: " + CurrentMarker.Position.Lat.ToString() + vbNewLine + "Longtit: " + CurrentMarker.Position.Lng.ToString()

            ' Each move writes the new position into both coordinate controls and runs the geo
            ' position change logic, so the form holds the position where the mouse is released.
            uctGeoPositionLat.Value = CurrentMarker.Position.Lat
            uctGeoPositionLong.Value = CurrentMarker.Position.Lng
            uctGeoPosition_ValueChanged()

        End If
    End Sub

    ''' <summary>
    ''' Resetting both fields means the next drag again needs Map_OnMarkerEnter to pick a marker.
    ''' </summary>
    Private Sub Map_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseUp
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

    ''' <summary>
    ''' In new mode with saving enabled, a left click places the single unsaved marker and copies
    ''' its position into the coordinate controls.
    ''' </summary>
    Private Sub Map_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseClick
        If bbiNeu.Tag = "NEW" And bbiSpeichern.Enabled Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The loop runs backward, so removing a marker does not shift the markers that are
                ' still to be checked; every marker with an empty tag is removed.
                For i As Integer = goPOI.Markers.Count - 1 To 0 Step -1
                    Dim OldObj As String = goPOI.Markers.Item(i).Tag.ToString()
                    If OldObj = "" Then
                        goPOI.Markers.Remove(goPOI.Markers.Item(i))
                    End If
                Next


                Dim posgeo As GMap.NET.PointLatLng
                posgeo = MapControl.FromLocalToLatLng(e.X, e.Y)
                ' The new marker gets an empty ID, which marks it as unsaved for the next click.
                AddPOIMarker(posgeo, "Latit: " & posgeo.Lat & vbNewLine & "Longtit: " & posgeo.Lng, "")

                uctGeoPositionLat.Value = posgeo.Lat
                uctGeoPositionLong.Value = posgeo.Lng
                uctGeoPosition_ValueChanged()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes a marker draggable only when it belongs to the focused row; this is skipped in new
    ''' mode and while saving is disabled.
    ''' </summary>
    Private Sub Map_OnMarkerEnter(ByVal item As GMap.NET.WindowsForms.GMapMarker) Handles ucMap.Map_OnMarkerEnter
        If Not bbiSpeichern.Enabled Then
            Exit Sub
        End If
        If bbiNeu.Tag = "NEW" Then
            Exit Sub
        End If
        ' Negative handles, such as the invalid handle, are excluded before the row is read.
        If gvStamm.FocusedRowHandle >= 0 Then
            If gvStamm.GetDataRow(gvStamm.FocusedRowHandle).Item("ID").ToString = item.Tag Then
                CurrentMarker = item
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a new goPOI overlay, which drops all previous markers, then sets up the providers and
    ''' the user's stored provider, the default position and the tooltip preference.
    ''' </summary>
    Private Sub InitGMap()
        MapControl.Overlays.Clear()
        goPOI = New GMap.NET.WindowsForms.GMapOverlay("POI")
        MapControl.Overlays.Add(goPOI)

        Dim UserMapProvider As String = ""
        Dim strSql As String

        Dim Parms(0) As Microsoft.Data.SqlClient.SqlParameter
        strSql = "wfp_USERS_SEL"
        Parms(0) = DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User)

        Dim dtb As DataTable
        dtb = DorlaVex.C_Data.Table(strSql, Parms)
        ' If the user row is missing, UserMapProvider stays empty and is passed on like that.
        If dtb.Rows.Count <> 0 Then
            UserMapProvider = dtb.Rows(0).Item("GMAP_PROVIDER").ToString()
        End If
        dtb = Nothing

        Me.ucMap.InitMapProvider(CalneRio.C_Map.GetGmapProviders())
        Me.ucMap.InitMapLayerProvider(CalneRio.C_Map.GetGmapCustomLayersProviders())
        Me.ucMap.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
        Me.ucMap.SetMapProvider(UserMapProvider)

        Me.MapControl.Position = CalneRio.C_Map.GetDefaultPosition()

        Me.MapControl.CanDragMap = True

        ucMap.IsTooltipVisible = CalneRio.C_Map.GetTooltipVisibility()
        AddHandler ucMap.Map_TooltipVisibilityChanged, AddressOf SetMarkerTooltipMode

        ' Each provider change made in the map control is stored as the user's provider.
        AddHandler Me.ucMap.Map_ProviderChanged, Function(ByVal map As GMap.NET.MapProviders.GMapProvider) CalneRio.C_Map.SetUserMapProvider(map)
    End Sub
    ''' <summary>The user's choice to show the markers' tooltips always is stored for the next map.</summary>
    Private Sub SetMarkerTooltipMode(ByVal isAlwaysVisible As Boolean)
        ' Only the stored setting changes; markers already on the map keep their tooltip mode
        ' until LoadMapData rebuilds them.
        CalneRio.C_Map.SetTooltipVisibility(isAlwaysVisible)
    End Sub
End Class
