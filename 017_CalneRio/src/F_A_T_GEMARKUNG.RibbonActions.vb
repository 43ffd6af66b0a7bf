' Maintains district records (T_GEMARKUNG) on a ribbon form with a district grid, detail fields,
' an owner grid and a map. Focusing a row fills the fields and the owner table dtGemWaldbesizter,
' and marks the district's shapes when the map is shown. New and Edit disable the buttons and set
' bbiNeu.Tag, which Save reads to choose between inserting and updating. Save checks the input,
' writes the district and then the owner rows by their row state, deletes map objects queued in
' alDelMapObj, and reloads. The helpers below draw the grid's shapes, store drawn shapes as
' GEO_POSITION rows with link rows, and build a district from a BEV_ABFRAGEN row.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports ZenroRa

Partial Public Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fills the fields and the owner grid from the focused district, and shows its map objects.
    ''' </summary>
    Private Sub gvGemarkung_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvGemarkung.FocusedRowChanged
        Dim drRow As DataRow = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)
        Dim intID As Integer = 0
        ' A negative handle means no data row is focused; intID then stays 0, so the owner grid
        ' reloads for ID 0 and no map object is selected.
        If gvGemarkung.FocusedRowHandle < 0 OrElse drRow Is Nothing Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcGemarkungs)
        Else
            intID = CInt(drRow("ID"))
            ucnID.Value = drRow("ID").ToString
            uchACLOrg.ValueID = drRow("ID_ACL_ORG").ToString
            uchACLOrg.Value = drRow("ACL_ORG_KURZ").ToString
            uchNationen.ValueID = drRow("ID_T_NATIONEN").ToString
            uchNationen.Value = drRow("T_NATIONEN_KURZ").ToString
            uchBundesland.ValueID = drRow("ID_T_BUNDESLAND").ToString
            uchBundesland.Value = drRow("T_BUNDESLAND_KURZ").ToString
            uchLandkreis.ValueID = drRow("ID_T_LANDKREIS").ToString
            uchLandkreis.Value = drRow("T_LANDKREIS_NUMMER").ToString
            uctGemeindeSchls.Value = drRow("GEMEINDESCHLUESSEL").ToString
            uctGemeinde.Value = drRow("GEMEINDE").ToString
            uctGemarkungKnzhl.Value = drRow("GEMARKUNGSKENNZAHL").ToString
            uctGemarkung.Value = drRow("GEMARKUNG").ToString
            ucnFlur.Value = drRow("FLUR").ToString
            ucnZaehler.Value = drRow("ZAEHLER").ToString
            ucnNenner.Value = drRow("NENNER").ToString
            ' Set after Flur, Zaehler and Nenner, whose change handlers rebuild it.
            uctFlurstuck.Value = drRow("FLURSTUECK").ToString
            uctOrtsname.Value = drRow("ORTSNAME").ToString
            ucnHektar.Value = drRow("HEKTAR").ToString
            ucnLDNR.Value = drRow("LDNR").ToString
            ' Both flags are read with CBool, so these columns must hold a value in every loaded
            ' row.
            uccStandart.ValueChecked = CBool(drRow("STANDART"))
            uccUnzulassig.ValueChecked = CBool(drRow("UNZULASSIG"))
        End If

        ' This runs in both branches, so the owner grid always matches the focused district, or
        ' shows ID 0 when none is focused.
        RefreshWaldbesitzer(intID)

        ' The map is only touched when its toggle is on and a real district is focused.
        If tgsShowMap.Checked And intID > 0 Then SelectGeoObject(CStr(intID))

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Loads the owners of one district (ADR_GEMARKUNGEN) into the owner grid; 0 gives an empty
    ''' list for a new district.
    ''' </summary>
    Private Sub RefreshWaldbesitzer(pIdTGemarkung As Integer)
        ' The LEFT JOIN keeps owner links whose ADR row is missing; their KURZBEZEICHNUNG is then
        ' null. The table is replaced on every call, so unsaved owner edits are dropped.
        dtGemWaldbesizter = C_Data.Table("SELECT AG.ID, AG.ID_T_GEMARKUNG, AG.ID_ADR_WB, ADR.KURZBEZEICHNUNG, AG.ANTEIL " &
                                         " FROM ADR_GEMARKUNGEN AG LEFT JOIN ADR ON ADR.ID = AG.ID_ADR_WB " &
                                         " WHERE AG.ID_T_GEMARKUNG = @ID_T_GEMARKUNG",
                                         {C_Data.ParBindInt32("ID_T_GEMARKUNG", pIdTGemarkung)})
        gcAdrWB.DataSource = dtGemWaldbesizter
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' Save reads this tag to decide whether the district row must be inserted first.
        bbiNeu.Tag = "NEW"
        ' A fresh list means objects removed on the map in an earlier session are not deleted by
        ' this save.
        alDelMapObj = New ArrayList
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcGemarkungs)
        RefreshWaldbesitzer(0)

        ' Proposes the next ID as highest plus one, for example 42 when the highest is 41, and 1
        ' when the table is empty.
        ucnID.Value = C_Data.Table(" SELECT CASE WHEN MAX(T_GEMARKUNG.ID) IS NULL THEN 1 ELSE MAX(T_GEMARKUNG.ID)+1 END AS NEW_ID FROM T_GEMARKUNG ").Rows(0)("NEW_ID").ToString

        ' The organisation starts as the one the form was opened for.
        Dim dtACL As DataTable = C_Data.Table("SELECT ACL.ID, ACL.KURZ, ACL.LANG FROM ACL WHERE ACL.ID = @ID", {C_Data.ParBindInt32("ID", IdACL)})
        If dtACL.Rows.Count > 0 Then
            uchACLOrg.ValueID = dtACL.Rows(0)("ID").ToString
            uchACLOrg.Value = dtACL.Rows(0)("KURZ").ToString
            uchACLOrg.ValueLong = dtACL.Rows(0)("LANG").ToString
        End If

        ' The ID is unlocked only for a new district; Cancel locks it again.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag makes Save update the focused row instead of inserting.
        bbiNeu.Tag = ""
        alDelMapObj = New ArrayList
        uctGemarkung.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Nothing is written unless the required fields in the detail group box pass the check.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcGemarkungs) Then Exit Sub

        ' A pending edit in the owner grid is posted first, so it is saved with the district.
        gvAdrWB.CloseEditor()
        ' If the grid rejects the pending row, the save stops before any database write.
        If Not gvAdrWB.UpdateCurrentRow() Then Exit Sub

        ' The ID check comes before the name check, so only one message is shown, and focus goes
        ' to the field at fault.
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            ucnID.Focus()
            Exit Sub
        End If
        If UniqueValue() Then
            C_MssgBox.Meldung("FE-SD-01{" & uctGemarkung.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            uctGemarkung.Focus()
            Exit Sub
        End If

        ' The owners' shares may add up to 100 at most.
        Dim dAnteil As Decimal = 0
        ' Deleted rows and empty shares are skipped. For example, shares 60 and 50 sum to 110 and
        ' block the save, while 60 and an empty share pass.
        For Each drWB As DataRow In dtGemWaldbesizter.Rows
            If drWB.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(drWB("ANTEIL")) Then dAnteil += CDec(drWB("ANTEIL"))
        Next
        If dAnteil > 100 Then
            C_MssgBox.Meldung("FE-SD-08", ucMssgBoxTyp.Critical, "", "")
            gvAdrWB.Focus()
            Exit Sub
        End If

        Dim intID As Integer
        ' A new district is first created through the procedure with its ID and organisation, so
        ' the field update below has a row to write to.
        If bbiNeu.Tag = "NEW" Then
            C_Data.Table("wfp_T_GEMARKUNG_INS", {C_Data.ParBindInt32("ID", ucnID.Value),
                                                 C_Data.ParBindInt32("ID_ACL_ORG", uchACLOrg.ValueID)})
            intID = CInt(ucnID.Value)
        Else
            ' In edit mode the key comes from the focused grid row, not from the ID field.
            intID = CInt(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID"))
        End If

        ' The call gets the table, its key column, the key and pairs of column name and control,
        ' so each column here is taken from the control paired with it.
        LanviVo.C_Layout.ExecuteFormatSQL("T_GEMARKUNG", "ID", intID, {
                                  {"ID", ucnID},
                                  {"ID_ACL_ORG", uchACLOrg},
                                  {"ID_T_NATIONEN", uchNationen},
                                  {"ID_T_BUNDESLAND", uchBundesland},
                                  {"ID_T_LANDKREIS", uchLandkreis},
                                  {"GEMEINDESCHLUESSEL", uctGemeindeSchls},
                                  {"GEMEINDE", uctGemeinde},
                                  {"GEMARKUNGSKENNZAHL", uctGemarkungKnzhl},
                                  {"GEMARKUNG", uctGemarkung},
                                  {"FLUR", ucnFlur},
                                  {"ZAEHLER", ucnZaehler},
                                  {"NENNER", ucnNenner},
                                  {"FLURSTUECK", uctFlurstuck},
                                  {"ORTSNAME", uctOrtsname},
                                  {"HEKTAR", ucnHektar},
                                  {"LDNR", ucnLDNR},
                                  {"STANDART", uccStandart},
                                  {"UNZULASSIG", uccUnzulassig}})

        ' Only one district may be the default: once this one is saved as default, every other row
        ' is cleared.
        If uccStandart.ValueChecked Then
            C_Data.ExecuteSQL("UPDATE T_GEMARKUNG SET STANDART = 0 WHERE ID <> @ID", {C_Data.ParBindInt32("ID", intID)})
        End If

        ' Owner rows: added, changed and removed rows of the owner grid.
        For Each drWB As DataRow In dtGemWaldbesizter.Rows
            ' Unchanged rows fall through the Select and are not written. Added rows take intID,
            ' so owners entered for a new district are linked to the ID just created.
            Select Case drWB.RowState
                Case DataRowState.Added
                    C_Data.ExecuteSQL("INSERT INTO ADR_GEMARKUNGEN (ID_T_GEMARKUNG, ID_ADR_WB, ANTEIL) VALUES (@ID_T_GEMARKUNG, @ID_ADR_WB, @ANTEIL)",
                                      {C_Data.ParBindInt32("ID_T_GEMARKUNG", intID),
                                       C_Data.ParBindInt32("ID_ADR_WB", drWB("ID_ADR_WB")),
                                       C_Data.ParBindDec("ANTEIL", 18, 4, drWB("ANTEIL").ToString)})
                Case DataRowState.Modified
                    C_Data.ExecuteSQL("UPDATE ADR_GEMARKUNGEN SET ID_ADR_WB = @ID_ADR_WB, ANTEIL = @ANTEIL WHERE ID = @ID",
                                      {C_Data.ParBindInt32("ID_ADR_WB", drWB("ID_ADR_WB")),
                                       C_Data.ParBindDec("ANTEIL", 18, 4, drWB("ANTEIL").ToString),
                                       C_Data.ParBindInt32("ID", drWB("ID"))})
                ' A deleted DataRow's fields can only be read through the Original version;
                ' reading the current version throws.
                Case DataRowState.Deleted
                    C_Data.ExecuteSQL("DELETE FROM ADR_GEMARKUNGEN WHERE ID = @ID",
                                      {C_Data.ParBindInt32("ID", drWB("ID", DataRowVersion.Original))})
            End Select
        Next

        ' Map objects removed on the map while editing are deleted with their positions now.
        For Each tag As GeoTag In alDelMapObj
            ' Tags whose ID_TABLE_GEO is not numeric have no stored link row and are skipped.
            If IsNumeric(tag.ID_TABLE_GEO) Then
                ' The position IDs are read before the link row is deleted, because the link is
                ' the only path to them.
                Dim dtGeoPos As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_GEMARKUNG_GEO WHERE ID = @ID", {C_Data.ParBindInt32("ID", tag.ID_TABLE_GEO)})
                C_Data.ExecuteSQL("DELETE FROM T_GEMARKUNG_GEO WHERE ID = @ID", {C_Data.ParBindInt32("ID", tag.ID_TABLE_GEO)})
                For Each drPos As DataRow In dtGeoPos.Rows
                    C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID = @ID", {C_Data.ParBindInt32("ID", drPos(0))})
                Next
            End If
        Next
        ' The queue is emptied so a later save does not delete the same objects again.
        alDelMapObj = New ArrayList

        bbiNeu.Tag = ""
        EnableButtons(True)
        RefreshGrid(intID)
        ' The handler ignores its arguments, so calling it directly refills the fields and owners
        ' from the reloaded row.
        gvGemarkung_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim intID As Integer = CInt(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID"))
        ' The grid row is only removed when the delete routine returns True; otherwise the grid
        ' and buttons are left as they are.
        If C_Delete.T_GEMARKUNG(CStr(intID)) Then
            gvGemarkung.GetFocusedDataRow.Delete()
            ' Lets the grid move its focus after the row delete, so the next focused ID can be
            ' read below.
            Application.DoEvents()

            Dim intNextID As Integer = 0
            ' When no row is left, 0 is passed on to the reload.
            If gvGemarkung.FocusedRowHandle >= 0 Then
                intNextID = CInt(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID"))
            End If
            RefreshGrid(intNextID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        ' Objects removed on the map are only dropped from the overlay, so they are drawn again.
        If alDelMapObj.Count > 0 Then
            ' The list is emptied before the redraw, so the save that follows does not delete
            ' those objects.
            alDelMapObj = New ArrayList
            RefreshGmap(False)
        End If
        ' Re-reading the focused row discards every unsaved change in the fields and the owner
        ' grid.
        gvGemarkung_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks the focused district; Run hands its ID back to the caller.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' Without a focused row nothing is picked and the form stays open.
        If gvGemarkung.FocusedRowHandle < 0 Then Exit Sub
        bAusWahl = True
        Me.Close()
    End Sub

    Private Sub gvGemarkung_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvGemarkung.BeforeLeaveRow
        ' Zeilenwechsel nur erlaubt, wenn bearbeiten/neu nicht aktiv
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvGemarkung_DoubleClick(sender As Object, e As EventArgs) Handles gvGemarkung.DoubleClick
        Dim view As GridView = CType(sender, GridView)
        ' The hit test uses the current mouse position, so a double-click on a header or on empty
        ' space does nothing.
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(view.GridControl.PointToClient(Control.MousePosition))
        If info.InRow Then
            ' Help mode picks the row, otherwise it edits, and only when that button is enabled.
            If bolHelp Then
                If bbiAuswahl.Enabled And bbiAuswahl.Visibility = BarItemVisibility.Always Then bbiAuswahl.PerformClick()
            ElseIf bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

End Class

Partial Public Class F_A_T_GEMARKUNG

    ''' <summary>
    ''' The districts' shapes of the grid's rows on the map (as ucAdrTabGemarkung, in batches of 400 IDs); with none,
    ''' zoom 12 on the default position. No piece held this member.
    ''' </summary>
    Private Sub RefreshGmap(zoomToAll As Boolean)
        ' The overlay is cleared and added back even when the map is off, so the map always holds
        ' an empty overlay rather than none.
        MapControl.Overlays.Clear()
        gOverlay.Clear()
        MapControl.Overlays.Add(gOverlay)
        If Not tgsShowMap.Checked Then Exit Sub

        Dim ids As New List(Of String)
        ' Only the view's data rows are collected, in view order.
        For c As Integer = 0 To gvGemarkung.DataRowCount - 1
            ids.Add(gvGemarkung.GetDataRow(c).Item("ID").ToString)
        Next
        ' The IDs are sent in slices of 400; for example, 950 IDs become calls with 400, 400 and
        ' 150 IDs, each comma-joined and sized to its own length.
        For i As Integer = 0 To ids.Count - 1 Step 400
            Dim sIDs As String = String.Join(",", ids.Skip(i).Take(400).ToArray)
            C_Map.AddGeoObjects(C_Data.Table("wfp_T_GEMARKUNG_GEO_SEL", {C_Data.ParBindNVarCh("IDs", sIDs.Length, sIDs)}), gOverlay)
        Next

        ' When something was drawn, the focused district is marked and, on request, the view zooms
        ' to all objects; otherwise the map falls back to zoom 12 at the default position.
        If gOverlay.Markers.Count > 0 Or gOverlay.Polygons.Count > 0 Or gOverlay.Routes.Count > 0 Then
            If gvGemarkung.FocusedRowHandle >= 0 Then SelectGeoObject(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle).Item("ID").ToString)
            If zoomToAll Then MapControl.ZoomAllGeoObjects()
        Else
            MapControl.Zoom = 12
            MapControl.Position = C_Map.GetDefaultPosition
        End If
    End Sub

    ''' <summary>The map's tooltip switch is kept as the user's setting. No piece held this member.</summary>
    Private Sub Save_Tooltipvibile()
        C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
    End Sub

    ''' <summary>
    ''' Shapes drawn on the map for a district: a polygon or a line is one T_GEMARKUNG_GEO row, each point or text its own
    ''' (as F_A_T_QUASATOR stores its sites' shapes). No piece held this member.
    ''' </summary>
    Private Sub SaveGeoData(ByVal ID_T_GEMARKUNG As Integer, geoTyp As String, ByVal lPoints As List(Of C_GmapPoint))
        ' An empty point list writes nothing and does not redraw the map.
        If lPoints.Count = 0 Then Exit Sub
        ' Coordinates are built with the SRID from the STANDART_SRID option.
        Dim geoD As New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
        Dim geoPoints As New List(Of GalleZa.GeoPoint)
        For i As Integer = 0 To lPoints.Count - 1
            geoPoints.Add(New GalleZa.GeoPoint(lPoints(i).Latitude, lPoints(i).Longtitude))
        Next

        Select Case geoTyp
            Case "POLYGON"
                ' A polygon must end where it starts. For example, points A, B, C with C differing
                ' from A get A appended, giving four points; an already closed list is left as it
                ' is.
                If lPoints(0).Latitude <> lPoints(lPoints.Count - 1).Latitude Or lPoints(0).Longtitude <> lPoints(lPoints.Count - 1).Longtitude Then
                    geoPoints.Add(New GalleZa.GeoPoint(lPoints(0).Latitude, lPoints(0).Longtitude))
                End If
                InsertGeo(ID_T_GEMARKUNG, "POLYGON", "", geoD.GetSQL_Geometry_Polygon(geoPoints))
            Case "LINE"
                InsertGeo(ID_T_GEMARKUNG, "LINESTRING", "", geoD.GetSQL_Geometry_Line(geoPoints))
            Case Else
                ' Points and texts get one row each, typed TEXT for text and POI for any other
                ' type, with the point's name as info.
                For j As Integer = 0 To geoPoints.Count - 1
                    InsertGeo(ID_T_GEMARKUNG, If(geoTyp = "TEXT", "TEXT", "POI"), lPoints(j).Name, geoD.GetSQL_Geometry_Point(geoPoints(j)))
                Next
        End Select
        ' The map is redrawn without zooming, so the new shapes appear at the current view.
        RefreshGmap(False)
    End Sub

    ''' <summary>
    ''' Both inserts run as one batch, so SCOPE_IDENTITY returns the GEO_POSITION ID created by the
    ''' first statement in that same scope.
    ''' </summary>
    Private Sub InsertGeo(ID_T_GEMARKUNG As Integer, strTyp As String, strInfo As String, strSqlGeo As String)
        ' One batch, so the link takes the identity of this insert.
        C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) VALUES (@ID_USERS,@ID_USERS,GETDATE(),GETDATE()," & strSqlGeo & ")" &
                          " INSERT INTO T_GEMARKUNG_GEO (ID_T_GEMARKUNG,TYP,INFO,ID_GEO_POSITION) VALUES (@ID_T_GEMARKUNG,@TYP,@INFO,SCOPE_IDENTITY())",
                          {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("ID_T_GEMARKUNG", ID_T_GEMARKUNG), C_Data.ParBindNVarCh("TYP", 20, strTyp),
                           C_Data.ParBindNVarCh("INFO", 200, Strings.Left(strInfo, 200), True)})
    End Sub

    ''' <summary>
    ''' A district made from a survey-office (BEV) query row: cadastral community, plot number, fraction, area and the
    ''' query's position; the address, when given, becomes its owner. Returns the new district's ID, 0 when the query row
    ''' is not there. No piece held this member.
    ''' </summary>
    Private Function InitNewGemarkung(pIdBevAbfragen As Integer, pIdAdr As Integer) As Integer
        ' Only these six query columns are used to build the district.
        Dim dt As DataTable = C_Data.Table("SELECT KATASTRALGEMEINDE, GRUNDST_NR, ZAEHLER, NENNER, FLAECHE, ID_GEO_POSITION FROM BEV_ABFRAGEN WHERE ID = @ID",
                                           {C_Data.ParBindInt32("ID", pIdBevAbfragen)})
        If dt.Rows.Count = 0 Then Return 0
        Dim dr As DataRow = dt.Rows(0)

        ' The new ID is the highest plus one, 1 for an empty table, and the organisation is the
        ' current user's.
        Dim intID As Integer = CInt(C_Data.Table("SELECT ISNULL(MAX(ID),0) + 1 FROM T_GEMARKUNG").Rows(0)(0))
        C_Data.Table("wfp_T_GEMARKUNG_INS", {C_Data.ParBindInt32("ID", intID), C_Data.ParBindInt32("ID_ACL_ORG", C_SharedData.ID_ACL)})
        ' Missing counts stay null. HEKTAR is FLAECHE divided by 10000; for example, 25000 gives
        ' 2.5, and an empty FLAECHE gives an empty value.
        C_Data.ExecuteSQL("UPDATE T_GEMARKUNG SET GEMARKUNG = @GEMARKUNG, FLURSTUECK = @FLURSTUECK, ZAEHLER = @ZAEHLER, NENNER = @NENNER, HEKTAR = @HEKTAR WHERE ID = @ID",
                          {C_Data.ParBindNVarCh("GEMARKUNG", 100, dr("KATASTRALGEMEINDE").ToString, True),
                           C_Data.ParBindNVarCh("FLURSTUECK", 50, dr("GRUNDST_NR").ToString, True),
                           C_Data.ParBindInt32("ZAEHLER", If(IsDBNull(dr("ZAEHLER")), DBNull.Value, dr("ZAEHLER"))),
                           C_Data.ParBindInt32("NENNER", If(IsDBNull(dr("NENNER")), DBNull.Value, dr("NENNER"))),
                           C_Data.ParBindDec("HEKTAR", 18, 4, If(IsDBNull(dr("FLAECHE")), "", (CDec(dr("FLAECHE")) / 10000D).ToString)),
                           C_Data.ParBindInt32("ID", intID)})
        ' The query's existing position row is linked as the district's polygon, so no new
        ' GEO_POSITION is created.
        If Not IsDBNull(dr("ID_GEO_POSITION")) Then
            C_Data.ExecuteSQL("INSERT INTO T_GEMARKUNG_GEO (ID_T_GEMARKUNG,TYP,ID_GEO_POSITION) VALUES (@ID_T_GEMARKUNG,'POLYGON',@ID_GEO_POSITION)",
                              {C_Data.ParBindInt32("ID_T_GEMARKUNG", intID), C_Data.ParBindInt32("ID_GEO_POSITION", dr("ID_GEO_POSITION"))})
        End If
        ' The owner link is written without a share; 0 means no owner is added.
        If pIdAdr <> 0 Then
            C_Data.ExecuteSQL("INSERT INTO ADR_GEMARKUNGEN (ID_T_GEMARKUNG, ID_ADR_WB) VALUES (@ID_T_GEMARKUNG, @ID_ADR_WB)",
                              {C_Data.ParBindInt32("ID_T_GEMARKUNG", intID), C_Data.ParBindInt32("ID_ADR_WB", pIdAdr)})
        End If
        Return intID
    End Function

End Class
