' Handles the events of the order form that deal with its lookup fields, the map and the grid of
' linked records. The decimal WGS84 fields uctGeoPositionLat and uctGeoPositionLong are the
' central state: picking a machine, clicking the map or dragging the marker writes them, and each
' change is mirrored into the DMS text fields uctGeoLat/uctGeoLong and into one POI marker on the
' goKopf overlay. Dragging depends on calls in a set order: OnMarkerEnter picks CurrentMarker,
' MouseDown sets IsDraggingMarker, MouseMove moves it, and MouseUp resets both. RefreshAbwicklung
' turns each category offered by rgAbwicklung into rows of a single grid, grouped by category.
Imports LanviVo.C_MssgBox
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports LanviVo
Imports LanreTo
Imports CalneRio
Imports WfpNGgen
Imports GalleZa
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms
Imports DorlaVex
Imports ZenroRa
Imports GMap.NET
Imports DevExpress.XtraBars
Imports ValvaLia

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '------------------------------------------------------------------------------------------------------------------------

    Private Sub lcRechnungAn_Click(sender As Object, e As EventArgs) Handles lcRechnungAn.Click
        ' An empty ValueID means no billing address is chosen, so the address form is opened only
        ' for a real selection.
        If uchRechnungAn.ValueID <> "" Then
            c_mdiRun.RunF_Adr(Me, uchRechnungAn.ValueID)
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------------------------

    Private Sub uchInterZust_ValueDataSource() Handles uchInterZust.ValueDataSource
        Dim lMainTable As String = ""
        Dim lWhere As String = ""
        ' MainFromWhere fills lMainTable and lWhere by reference for the ADR_ARBEI_HELP selection
        ' and the current ACL. The query below selects ADR columns, so the table it returns must
        ' expose ADR.
        Call C_Selection.MainFromWhere("ADR_ARBEI_HELP", lMainTable, lWhere, ID_ACL)
        ' The WHERE clause is appended only when the filter is not empty.
        C_Comm.uchSQL(uchInterZust, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lMainTable & IIf(lWhere = "", "", " WHERE " & lWhere))
    End Sub

    Private Sub uchInterZust_ValuePressCtrl() Handles uchInterZust.ValuePressCtrl
        With New F_Adresse_Suchen
            ' ValuePressCtrlOK is set only when the search dialog's Run returns True; a cancelled
            ' search leaves the field as it was.
            If .Run(uchInterZust.ValueID, "ADR_ARBEI_HELP", LanviVo.C_SharedData.ID_ACL) Then uchInterZust.ValuePressCtrlOK = "ID"
        End With
    End Sub

    ''' <summary>
    ''' Keeps the processing date tied to the responsible person. Clearing the person clears the
    ''' date only if the order header holds no stored DATUM_1_BEARBEITUNG. Choosing a person fills
    ''' an empty date with today, while an existing date is kept.
    ''' </summary>
    Private Sub uchInterZust_ValueChanged() Handles uchInterZust.ValueChanged
        If uchInterZust.Value = "" Then
            If ucdBearbeitung.Value <> "" Then
                Dim dt As Data.DataTable = C_Data.Table("Select DATUM_1_BEARBEITUNG FROM AUFTRAG_KOPF WHERE ID = " & IdAuftragKopf)
                ' The date is cleared when no header row is found or the stored value is DBNull; a
                ' date already stored for the order survives clearing the person.
                If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0).Item(0)) Then ucdBearbeitung.Value = ""
                dt = Nothing
            End If
        ElseIf ucdBearbeitung.Value = "" Then
            ' Today's date is written as text with a two-digit day and month and a four-digit
            ' year, separated by dots.
            ucdBearbeitung.Value = c_format.to_string(Now.Date, "dd.MM.yyyy")
        End If
    End Sub

    Private Sub uchMaschine_ValueChanged() Handles uchMaschine.ValueChanged
        If uctGeoPositionLat.Value <> "" Or uctGeoPositionLong.Value <> "" Then
            ' Existing coordinates are overwritten only after the user answers Yes to message
            ' SI-GM-06, which includes the machine caption. Any other answer leaves all geo fields
            ' untouched.
            If Meldung("SI-GM-06{" & uchMaschine.ValueCaption & "}", ucMssgBoxTyp.Warning + ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        ' Clearing the machine also clears the order's coordinates.
        If uchMaschine.ValueID = "" Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        Else
            ' Reads the spatial column's Y as latitude and X as longitude, together with its SRID.
            ' Val followed by CLng turns the ID text into a number, and non-numeric text gives 0.
            Dim dt As Data.DataTable = C_Data.Table("Select GEO_POSITION.GEO.STY As LATITUDE, GEO_POSITION.GEO.STX As LONGITUDE , GEO_POSITION.GEO.STSrid  AS SRID " &
                                             "FROM MASCHINENBUCH INNER JOIN GEO_POSITION On GEO_POSITION.ID = MASCHINENBUCH.ID_GEO_POSITION " &
                                             "WHERE MASCHINENBUCH.ID = " & CLng(Val(uchMaschine.ValueID)))
            If dt.Rows.Count = 0 Then
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                ' The fields are cleared first so that a missing or failed conversion leaves them
                ' empty instead of keeping the previous machine's position.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If dt.Rows(0).Item("LATITUDE").ToString <> "" And dt.Rows(0).Item("LONGITUDE").ToString <> "" Then
                    ' C_GeoData is built with the STANDART_SRID app setting and converts the
                    ' stored point from the row's own SRID to WGS84.
                    Dim lPoint As GeoPoint = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(dt.Rows(0).Item("LATITUDE"), dt.Rows(0).Item("LONGITUDE")),
                                                                                                                              dt.Rows(0).Item("SRID").ToString)
                    ' An empty point from the conversion leaves both fields empty.
                    If Not lPoint.IsEmpty Then
                        uctGeoPositionLat.Value = lPoint.Wgs84_Latit
                        uctGeoPositionLong.Value = lPoint.Wgs84_Longit
                    End If
                End If
            End If
            dt = Nothing
        End If
        ' The DMS display is recomputed and then the marker is rebuilt through
        ' uctGeoPosition_ValueChanged, so the map follows the new machine position.
        Dim lCoord As C_CoordWGS84 = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = lCoord.Latitude_DMS
        uctGeoLong.Value = lCoord.Longitude_DMS
        Call uctGeoPosition_ValueChanged()
    End Sub

    Private Sub uchMaschine_ValueDataSource() Handles uchMaschine.ValueDataSource
        C_Comm.uchSQL(uchMaschine, "Select ID,NUMMER,NAME FROM MASCHINENBUCH WHERE ISNULL(MASCHINENBUCH.UNZULASSIG,0)=0 ORDER BY NUMMER")
    End Sub

    ''' <summary>
    ''' Keeps at most one marker on goKopf: all existing markers are removed before the new POI
    ''' marker, tagged "POI" with the order ID, is added. When centering, a positive mapDefZoom
    ''' centers the map on the point at that zoom; otherwise the map zooms to fit the markers of
    ''' goKopf.
    ''' </summary>
    Private Sub AddAuftragPoiMarker(pPoint As PointLatLng, pCenterMNap As Boolean)
        Dim lMarker As GMapMarker
        ' The loop runs backwards so that each removal leaves the indices still to be visited
        ' unchanged.
        For i As Integer = goKopf.Markers.Count - 1 To 0 Step -1
            goKopf.Markers.Remove(goKopf.Markers(i))
        Next i
        lMarker = C_Map.GetPoiMarker(pPoint)
        lMarker.Tag = New GeoTag("POI", 0, IdAuftragKopf, 0)
        goKopf.Markers.Add(lMarker)
        If pCenterMNap Then
            If mapDefZoom > 0 Then
                MapControl.Position = New PointLatLng(pPoint.Lat, pPoint.Lng)
                ucMap.SetZoom = mapDefZoom
            Else
                MapControl.ZoomAndCenterMarkers(goKopf.Id)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the marker from the text fields. The old marker is always removed, and a new one,
    ''' centered, is added only when the coordinate is valid and both fields are filled. So clearing
    ''' either field removes the marker from the map.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        Dim lCoord As C_CoordWGS84 = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = lCoord.Latitude_DMS
        uctGeoLong.Value = lCoord.Longitude_DMS
        For kVBFCounter As Integer = goKopf.Markers.Count - 1 To 0 Step -1
            goKopf.Markers.Remove(goKopf.Markers(kVBFCounter))
        Next kVBFCounter
        If lCoord.IsValid Then
            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
                Call AddAuftragPoiMarker(New PointLatLng(Convert.ToDouble(lCoord.Latitude), Convert.ToDouble(lCoord.Longitude)), True)
            End If
        End If
    End Sub

    Private Sub gmcGMap_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseClick
        ' A click places the marker only while saving is enabled, with the left button, and when
        ' there is no marker yet or the order has not been saved (IdAuftragKopf = 0). A saved
        ' order that already has a marker is changed by dragging instead.
        If bbiSpeichern.Enabled AndAlso (goKopf.Markers.Count = 0 Or IdAuftragKopf = 0) AndAlso e.Button = MouseButtons.Left Then
            ' Converts the clicked pixel position to latitude and longitude.
            Dim latLng As PointLatLng = MapControl.FromLocalToLatLng(e.X, e.Y)
            ' The map is not recentered here, so the view stays where the user clicked.
            AddAuftragPoiMarker(latLng, False)
            uctGeoPositionLat.Value = latLng.Lat
            uctGeoPositionLong.Value = latLng.Lng
        End If
    End Sub

    Private Sub gmcGMap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseDown
        ' Dragging is armed only for saved orders, and only if OnMarkerEnter has already set
        ' CurrentMarker, so the press must happen over the marker.
        If IdAuftragKopf <> 0 AndAlso e.Button = MouseButtons.Left Then
            If CurrentMarker IsNot Nothing Then
                IsDraggingMarker = True
            End If
        End If
    End Sub

    Private Sub gmcGMap_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseMove
        ' While the left button is held on an armed marker, each move puts the marker under the
        ' cursor and writes its position into the coordinate fields. The tooltip and the DMS
        ' fields are then refreshed from that position.
        If IdAuftragKopf <> 0 AndAlso (e.Button = MouseButtons.Left And CurrentMarker IsNot Nothing And IsDraggingMarker) Then
            CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
            uctGeoPositionLat.Value = CurrentMarker.Position.Lat
            uctGeoPositionLong.Value = CurrentMarker.Position.Lng
            Dim lCoord As C_CoordWGS84 = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            CurrentMarker.ToolTipText = lCoord.ToString
            uctGeoLat.Value = lCoord.Latitude_DMS
            uctGeoLong.Value = lCoord.Longitude_DMS
        End If
    End Sub

    Private Sub GMapControl1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_MouseUp
        ' Releasing the button ends any drag and forgets the hovered marker, so a new drag needs
        ' OnMarkerEnter to fire again.
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

    Private Sub GMapControl1_OnMarkerEnter(ByVal item As GMap.NET.WindowsForms.GMapMarker) Handles ucMap.Map_OnMarkerEnter
        ' Only markers on the goKopf overlay can become drag candidates, and only while saving is
        ' enabled and the order is saved.
        If bbiSpeichern.Enabled AndAlso item.Overlay.Id = goKopf.Id AndAlso IdAuftragKopf <> 0 Then
            CurrentMarker = item
        End If
    End Sub

    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        ' Right-clicking a marker on the goGeo overlay opens its popup menu; clicks on other
        ' overlays and other buttons are ignored.
        If item.Overlay.Id = goGeo.Id AndAlso e.Button = MouseButtons.Right Then
            Call ShowPopuMenuMarker(item)
        End If
    End Sub

    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnRouteClick
        ' Uses the same rule as for markers: only a right-click on a route in goGeo opens the
        ' route menu.
        If item.Overlay.Id = goGeo.Id AndAlso e.Button = MouseButtons.Right Then
            Call ShowPopuMenuRoute(item)
        End If
    End Sub

    Private Sub gmcGMap_OnPolygonClick(item As GMapPolygon, e As System.Windows.Forms.MouseEventArgs) Handles ucMap.Map_OnPolygonClick
        ' Uses the same rule for polygons in goGeo.
        If item.Overlay.Id = goGeo.Id AndAlso e.Button = MouseButtons.Right Then
            Call ShowPopuMenuPolygon(item)
        End If
    End Sub

    '--------------------------------------------------------------------------

    Private Sub bbiVorlagen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiVorlagen.ItemClick
        With (New OpenFileDialog)
            .FileName = ""
            ' The dialog starts in the PFAD_SEPA option path, with environment variables in it
            ' expanded, and lists only .docx files.
            .InitialDirectory = c_format.PathEnviroVariables(C_Optionen.GetText("PFAD_SEPA"))
            .Filter = "docx Files|*.docx"
            If .ShowDialog = DialogResult.OK Then
                Dim lSepaPath As String = .FileName
            End If
        End With
    End Sub

    Private Sub bbiArbeitsplatz_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiArbeitsplatz.ItemClick
        ' Passes f.ArbeitsPlatz a caption made of order number and name, separated by a slash, and
        ' a filter text naming this order's AUFTRAG_KOPF ID.
        f.ArbeitsPlatz("Auftrag: " & uctAufragsNummer.Value & "/" & uctAuftragsname.Value, "AUFTRAG_KOPF = " & IdAuftragKopf)
    End Sub

    ''' <summary>
    ''' For each item of rgAbwicklung, picks a query by the item's Value and adds one grid row per
    ''' linked record with the columns TYP, CAPTION, ID, NR and NAME. The grid is then grouped by
    ''' CAPTION with a count per group, and a wait form is shown while this runs.
    ''' </summary>
    Private Sub RefreshAbwicklung(pIdAuftragKopf As Integer)
        WaitFormDialog.ShowForm(ParentForm, "Bitte warten ...", "Dateninitialisierung...")
        ' Columns are cleared so the grid builds them again from the new table's schema.
        gvAbwicklung.Columns.Clear()
        Dim dtGrid As New Data.DataTable
        dtGrid.Columns.Add("TYP", Type.GetType("System.String"))
        dtGrid.Columns.Add("CAPTION", Type.GetType("System.String"))
        dtGrid.Columns.Add("ID", Type.GetType("System.Int32"))

        dtGrid.Columns.Add("NR", Type.GetType("System.String"))
        dtGrid.Columns.Add("NAME", Type.GetType("System.String"))
        Dim sql As String = ""

        Dim GrpSummButton As GridGroupSummaryItem
        ' Every query returns ID, a number or short code, and a text in that order, because the
        ' rows below are read by position and not by column name.
        For i As Integer = 0 To rgAbwicklung.Properties.Items.Count - 1 Step 1
            Select Case rgAbwicklung.Properties.Items(i).Value
                Case "AUFTRAG_ADR_ARB"
                    sql = "SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG AS KURZ" &
                        " FROM AUFTRAG_ADR_ARB INNER JOIN ADR ON ADR.ID = AUFTRAG_ADR_ARB.ID_ADR" &
                        " WHERE AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY ADR.NUMMER"
                Case "AUFTRAG_MASCHINENBUCH"
                    sql = "SELECT MASCHINENBUCH.ID,MASCHINENBUCH.NUMMER,MASCHINENBUCH.NAME AS KURZ" &
                        " FROM AUFTRAG_MASCHINENBUCH INNER JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH" &
                        " WHERE AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY MASCHINENBUCH.NUMMER"
                Case "AUFTRAG_T_KLR_LOHNARTEN"
                    sql = "SELECT T_KLR_LOHNARTEN.ID, T_KLR_LOHNARTEN.NUMMER,T_KLR_LOHNARTEN.LANG AS KURZ" &
                        " From T_KLR_LOHNARTEN INNER JOIN AUFTRAG_T_KLR_LOHNARTEN ON AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_T_KLR_LOHNARTEN.ID_T_KLR_LOHNARTEN = T_KLR_LOHNARTEN.ID" &
                        " WHERE AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_KLR_LOHNARTEN.NUMMER"
                Case "AUFTRAG_T_KLR_KOSTENTRAEGER"
                    sql = "Select T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG As KURZ" &
                        " From T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER ON AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID" &
                        " WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"
                Case "AUFTRAG_T_KLR_TAETIGKEIT"
                    sql = "Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ" &
                        " From T_KLR_TAETIGKEIT INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT ON AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID" &
                        " WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdACL & ") = " & IdACL &
                        " ORDER BY T_KLR_TAETIGKEIT.NUMMER"
                Case "AUFTRAG_T_KLR_KOSTENART"
                    sql = "Select T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG As KURZ" &
                        " From T_KLR_KOSTENART INNER JOIN AUFTRAG_T_KLR_KOSTENART ON AUFTRAG_T_KLR_KOSTENART.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_T_KLR_KOSTENART.ID_T_KLR_KOSTENART = T_KLR_KOSTENART.ID" &
                        " WHERE AUFTRAG_T_KLR_KOSTENART.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_KLR_KOSTENART.NUMMER"
                Case "AUFTRAG_T_KLR_BETRIEBSNR"
                    sql = "Select T_KLR_BETRIEBSNR.ID,T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG As KURZ" &
                          " From T_KLR_BETRIEBSNR INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR ON AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID" &
                        " WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_KLR_BETRIEBSNR.NUMMER"
                Case "AUFTRAG_T_KLR_PROJEKT"
                    sql = "Select T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG As KURZ" &
                        " From T_KLR_PROJEKT INNER JOIN AUFTRAG_T_KLR_PROJEKT ON AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID" &
                        " WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_KLR_PROJEKT.NUMMER"
                Case "AUFTRAG_T_KLR_ERLOESGRUPPE"
                    sql = "Select T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG As KURZ" &
                        " From T_KLR_ERLOESGRUPPE INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE ON AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID" &
                        " WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_KLR_ERLOESGRUPPE.NUMMER"
                Case "AUFTRAG_WARENKATALOG"
                    sql = "SELECT WARENKATALOG.ID, WARENKATALOG.NUMMER, WARENKATALOG.LANG" &
                        " FROM WARENKATALOG INNER JOIN AUFTRAG_WARENKATALOG ON AUFTRAG_WARENKATALOG.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_WARENKATALOG.ID_WARENKATALOG = WARENKATALOG.ID" &
                        " WHERE AUFTRAG_WARENKATALOG.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY WARENKATALOG.NUMMER"
                Case "AUFTRAG_OBRINO_MASSNAHME"
                    ' The LEFT JOIN keeps measures that have no T_OBRINO_MASSNAHMEN entry. Their text
                    ' shows as empty.
                    sql = "SELECT OBRINO_KOPF.ID, OBRINO_KOPF.NAME NUMMER, T_OBRINO_MASSNAHMEN.LANG" &
                        " FROM OBRINO_KOPF LEFT JOIN  T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN INNER JOIN" &
                        " AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " AND AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID" &
                        " WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY OBRINO_KOPF.NAME"
                Case "AUFTRAG_T_KAT_PREISE"
                    sql = "Select T_KAT_PREISE.ID,T_KAT_PREISE.KURZ,T_KAT_PREISE.LANG" &
                        " FROM T_KAT_PREISE INNER JOIN AUFTRAG_T_KAT_PREISE On AUFTRAG_T_KAT_PREISE.ID_AUFTRAG_KOPF = " & pIdAuftragKopf & " And AUFTRAG_T_KAT_PREISE.ID_T_KAT_PREISE = T_KAT_PREISE.ID" &
                        " WHERE AUFTRAG_T_KAT_PREISE.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_KAT_PREISE.KURZ"
                Case "AUFTRAG_ADR_DIENST"
                    sql = "SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG AS KURZ FROM AUFTRAG_ADR_DIENST INNER JOIN ADR ON ADR.ID = AUFTRAG_ADR_DIENST.ID_ADR" &
                        " WHERE AUFTRAG_ADR_DIENST.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY ADR.NUMMER"
                Case "AUFTRAG_T_QUASATOR"
                    sql = "SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ KURZ, T_QUASATOR.WO_LANG LANG FROM AUFTRAG_T_QUASATOR" &
                        " INNER JOIN T_QUASATOR ON T_QUASATOR.ID = AUFTRAG_T_QUASATOR.ID_T_QUASATOR" &
                        " WHERE AUFTRAG_T_QUASATOR.ID_AUFTRAG_KOPF = " & pIdAuftragKopf &
                        " ORDER BY T_QUASATOR.WO_KURZ"
                Case Else
                    ' Item values without a query add no rows, and the category simply does not
                    ' appear.
                    sql = ""
            End Select
            If sql <> "" Then
                Dim dt As Data.DataTable = C_Data.Table(sql)
                For row As Integer = 0 To dt.Rows.Count - 1 Step 1
                    ' The caption gets the item's index padded to two digits, so index 3 becomes
                    ' "03" and index 12 stays "12". The text groups then sort in radio-group order
                    ' for indices 0 to 99.
                    dtGrid.Rows.Add(rgAbwicklung.Properties.Items(i).Value,
                                    Strings.Right("0" & i, 2) & " " & rgAbwicklung.Properties.Items(i).Description,
                                    dt.Rows(row).Item(0),
                                    dt.Rows(row).Item(1).ToString,
                                    dt.Rows(row).Item(2).ToString)
                Next
                dt = Nothing
            End If
        Next
        gcAbwicklung.DataSource = dtGrid
        ' Column 1 is CAPTION, the second column added, so grouping is done by category.
        gvAbwicklung.Columns(1).Group()
        gvAbwicklung.Columns("TYP").Visible = False
        gvAbwicklung.Columns("ID").Visible = False
        gvAbwicklung.BestFitColumns()
        ' A Count summary on CAPTION shows how many linked records each category group holds.
        GrpSummButton = New GridGroupSummaryItem With {
            .FieldName = "CAPTION",
            .SummaryType = DevExpress.Data.SummaryItemType.Count
        }
        gvAbwicklung.GroupSummary.Clear()
        gvAbwicklung.GroupSummary.Add(GrpSummButton)
        ' All groups are expanded so that every linked record is visible at once.
        gvAbwicklung.ExpandAllGroups()
        WaitFormDialog.CloseForm()
    End Sub

End Class
