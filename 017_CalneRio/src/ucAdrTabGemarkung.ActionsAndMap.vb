' Manages the Gemarkung tab of an address record: a grid of the address's Gemarkung shares, an
' edit panel, a map of their shapes and a menu of actions. ActionEdit puts the panel into new or
' edit mode, and ActionSave validates the share, writes one ADR_GEMARKUNGEN row and reloads the
' grid. Grid focus drives the editors and the map highlight, and clicks on map shapes move grid
' focus back to the matching row. RefreshGmap draws every grid row's shape into the map overlay
' that InitGMap creates. The QGIS action writes the ticked rows to GIS_EXPORT and opens a project
' copied from a template.
Imports System.IO
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports Microsoft.Data.SqlClient
Imports ValvaLia.DevEx
Imports LanviVo
Imports CalbeTra
Imports LanreTo
Imports DorlaVex

Partial Public Class ucAdrTabGemarkung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls
#Region "Events"
#End Region
    '----------------------------------------------------------------------------------
    ' Local
    '----------------------------------------------------------------------------------

#Region "Action"
    ''' <summary>
    ''' Returns the row ID on success and 0 on any refusal, because Return Nothing in an Integer
    ''' function yields 0. Validation runs in this order: control validation, required fields, the
    ''' range of the share, the sum of shares, then duplicates.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        Dim iNewID As Integer = 0

        If Not Me.ValidateChildren Then Return Nothing
        If Not LanviVo.C_Layout.RequiredCheckDX("", Me.gcGemarkungControls) Then Return Nothing

        ' Prefixing "0" turns an empty share into "0", so it is refused as zero rather than
        ' failing the conversion; a share of 150 passes this check but is refused by the next
        ' branch.
        Dim dTemp = c_format.to_decimal("0" & ucnGemarkungAnteil.Value)
        If dTemp = 0 Then
            'Bitte Wert in "Anteil" größer als 0 angeben.
            C_MssgBox.Meldung("FE-G1-41{" & ucnGemarkungAnteil.ValueCaption & "}{0}", ucMssgBoxTyp.MB_Stop,,)
            Return Nothing
        ElseIf dTemp > 100 Then
            'Der Wert ist ungültig.
            C_MssgBox.Meldung("FE-SD-08", ucMssgBoxTyp.MB_Stop,,)
            Return Nothing
        End If

        ' The total starts from the entered share and adds every other address's share of the same
        ' Gemarkung. The row of this address is skipped, so editing it does not count it twice.
        ' Example: entering 30 with other addresses at 50 and 25 gives 105, which is refused.
        Dim dAnteilGes = c_format.to_decimal("0" & ucnGemarkungAnteil.Value)
        ' The "0" prefix keeps the SQL valid when no Gemarkung is chosen: ID 57 gives "=057",
        ' which SQL reads as 57, and an empty choice gives "=00".
        Dim datTab = DorlaVex.C_Data.Table("SELECT ID,ID_ADR_WB,ISNULL(ANTEIL,0) ANTEIL FROM ADR_GEMARKUNGEN WHERE ID_T_GEMARKUNG =0" & CLng(Val(uchGemarkung.ValueID)))
        For iRow = 0 To datTab.Rows.Count - 1
            If CDbl(datTab.Rows(iRow).Item("ID_ADR_WB").ToString) = IdAdr Then Continue For
            dAnteilGes = dAnteilGes + c_format.to_decimal(datTab.Rows(iRow).Item("ANTEIL").ToString)
        Next
        datTab = Nothing

        If dAnteilGes > 100 Then
            'Der Wert ist ungültig.
            C_MssgBox.Meldung("FE-SD-08", ucMssgBoxTyp.MB_Stop,,)
            Return Nothing
        End If

        ' The tag is "NEW" only when ActionEdit was called for a new entry. In that case a second
        ' row for the same Gemarkung and address is refused. In every other case the existing
        ' row's ID is looked up so it can be updated.
        If bbiNeu.Tag = "NEW" Then
            ' Pruefung ob Objekt bereits in Grid vorhanden ist     
            If C_Data.Table("SELECT ID FROM ADR_GEMARKUNGEN WHERE ID_T_GEMARKUNG=0" & CLng(Val(uchGemarkung.ValueID)) & " AND ID_ADR_WB = 0" & IdAdr).Rows.Count Then
                C_MssgBox.Meldung("FE-SD-01{" & uchGemarkung.ValueCaption & "}", ucMssgBoxTyp.MB_Stop)
                uchGemarkung.Focus()
                Return Nothing
            End If
        Else
            ' The focused grid row's ID is used as the Gemarkung key; with the locked lookup from
            ' ActionEdit it matches the row being edited. Concatenating "0" and converting to
            ' Integer gives the ID as a number.
            iNewID = "0" & C_Data.Table("SELECT ID FROM ADR_GEMARKUNGEN WHERE ID_T_GEMARKUNG=0" & CLng(Val(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString)) & " AND ID_ADR_WB = 0" & IdAdr).Rows(0)("ID").ToString
        End If

        'Update table ADR_GEMARKUNGEN
        LanviVo.C_Layout.ExecuteFormatSQL("ADR_GEMARKUNGEN", "ID", iNewID, {
                        {If(iNewID = 0, "ID_USERS", ""), C_SharedData.ID_User},
                        {If(iNewID = 0, "DATUM", ""), "GETDATE()"},
                        {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                        {"DATUM_ANDERUNG", "GETDATE()"},
                        {"ID_T_GEMARKUNG", uchGemarkung},
                        {"ID_ADR_WB", IdAdr},
                        {"ANTEIL", ucnGemarkungAnteil}})

        ' By this point the row is written and flagged as changed. A failing custom check keeps
        ' the write and the edit mode, on the saved row, so that saving again updates it.
        _IsChanged = True

        'Update date subdata
        DorlaVex.C_Data.ExecuteSQL(" UPDATE ADR SET  DATUM_ANDERUNG_SUBDATA  = GETDATE()  WHERE ID = " & IdAdr)

        ' Clearing the tag switches the next save to the update path. Refreshing with the
        ' Gemarkung ID between the two EnableButtons calls reloads the grid and then returns the
        ' panel to edit mode.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then
            bbiNeu.Tag = ""
            EnableButtons(True)
            Me.RefreshData(CInt(Val(uchGemarkung.ValueID)))
            EnableButtons(False)
            Return Nothing
        End If

        'Aktivierung Button clsoe
        EnableButtons(True)

        ' EnableButtons(True) has already ended edit mode, so the reload and the SAVE addon run
        ' against a grid that is no longer being edited.
        Me.RefreshData(iNewID)
        Call C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvGemarkung)

        ' Listeners receive the same ID that the function returns.
        RaiseEvent OnButtonSaveClick(iNewID)
        Return iNewID
    End Function
    ''' <summary>
    ''' The tag is set before the read-only check, so a refused call still leaves the tag that
    ''' ActionSave later reads.
    ''' </summary>
    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        bbiNeu.Tag = If(pNew, "NEW", "")

        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.MB_Stop,,) ' doc ro
            Return False
        End If

        If pNew Then
            'Control rücksetzen 
            Call JalviVia.C_Layout.ClearGroupBoxControlsValue(Me.gcGemarkungControls)
        Else
            ' Edit mode needs a focused data row; without one the call returns False.
            If gvGemarkung.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.MB_Stop)
                Return Nothing
            End If
            'Bearbeiten: Pruefen Berechtigung und Zustand Testdossier
            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then Return False
        End If

        ' Adr Custom Addons Edit
        Call C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvGemarkung)

        'Control-Status: Bearbeiten
        EnableButtons(False)

        ' A new entry starts at the Gemarkung lookup. An edit starts at the share, and the lookup
        ' is locked so only the share can change. FocusedRowChanged releases the lock.
        If pNew Then
            uchGemarkung.Focus()
            ' A keystroke is sent to the lookup right after it takes focus.
            SendKeys.Send("^")
        Else
            ucnGemarkungAnteil.Focus()
            uchGemarkung.ValueLock = True
        End If

        Return True
    End Function



#End Region

#Region "ChildControls"

    ''' <summary>
    ''' Opens the Gemarkung help form for the current ID. ValuePressCtrlOK is set to "ID" only when
    ''' RunHelp returns True.
    ''' </summary>
    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        Using cf As New F_A_T_GEMARKUNG
            If cf.RunHelp(uchGemarkung.ValueID,
                          IdAdr, "ADR") Then uchGemarkung.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    ''' <summary>
    ''' The lookup offers only Gemarkungen whose UNZULASSIG flag is 0 or null, sorted by LDNR rather
    ''' than by name.
    ''' </summary>
    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource
        Dim strSQL As String
        strSQL = " SELECT T_GEMARKUNG.ID, T_GEMARKUNG.GEM_KURZ AS GEMARKUNG_KURZ, " &
                " T_GEMARKUNG.GEM_LANG AS GEMARKUNG_LANG " &
                " FROM T_GEMARKUNG " &
                " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG,0) = 0 " &
                " ORDER BY T_GEMARKUNG.LDNR "
        C_Comm.uchSQL(uchGemarkung, strSQL)
    End Sub
#End Region

#Region "Grid-events"
    ''' <summary>
    ''' Each change of grid focus copies the row into the editors and, if the map toggle is on,
    ''' highlights its shape. With no focused row the editors are cleared and SelectGeoObject
    ''' receives 0, which converts to the string "0".
    ''' </summary>
    Private Sub gvGemarkung_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvGemarkung.FocusedRowChanged
        Dim dr = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)
        If gvGemarkung.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(Me.gcGemarkungControls)
            SelectGeoObject(0)
        Else
            ucnGemarkungAnteil.Value = dr("ANTEIL").ToString
            uchGemarkung.ValueID = dr("ID").ToString
            uchGemarkung.Value = dr("GEMARKUNG_KURZ").ToString
            uchGemarkung.ValueLong = dr("GEMARKUNG_LANG").ToString
            If tgsShowMapGem.Checked Then
                ValvaLia.WaitCursor.Show(Me)
                SelectGeoObject(dr("ID").ToString)
                ValvaLia.WaitCursor.Close()
            End If
        End If
        dr = Nothing
        ' Unlocking here means the lock from ActionEdit lasts only until focus moves to another
        ' row.
        uchGemarkung.ValueLock = False

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' After a reload the row count changes without a focus change, so the focus handler is called
    ''' by hand to refill the editors. The check skips this when the focused handle has no data row.
    ''' </summary>
    Private Sub gvGemarkung_RowCountChanged(sender As Object, e As EventArgs) Handles gvGemarkung.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            Call gvGemarkung_FocusedRowChanged(gvGemarkung, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' A double-click starts edit mode only when editing is allowed, the edit button is visible and
    ''' the click lands on a row rather than a header or empty space.
    ''' </summary>
    Private Sub gvGemarkung_DoubleClick(sender As Object, e As EventArgs) Handles gvGemarkung.DoubleClick
        If bbiBearbeitenEnabled() And Me.bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim oView As GridView = DirectCast(sender, GridView)
            Dim pt = oView.GridControl.PointToClient(Control.MousePosition)
            Dim info = oView.CalcHitInfo(pt)
            If info.InRow Then Me.bbiBearbeiten.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Each change of the AUSWAHL tick is written to the data row at once, so the QGIS export reads
    ''' the tick even while the cell editor is still open.
    ''' </summary>
    Private Sub gvGemarkung_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvGemarkung.CellValueChanging
        If e.Column.FieldName = "AUSWAHL" Then
            With gvGemarkung
                .SetRowCellValue(e.RowHandle, .Columns("AUSWAHL"), e.Value)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Focus may leave a row only while the close button is enabled, so the grid stays on the
    ''' edited row while the panel is in edit mode.
    ''' </summary>
    Private Sub gvQuasator_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvGemarkung.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub
#End Region

#Region "Map"

    ''' <summary>
    ''' Creates the single "DATA" overlay that SelectGeoObject later reads as index 0, then applies
    ''' the provider, access mode, start position and tooltip setting. The two handlers save the
    ''' user's tooltip and provider changes.
    ''' </summary>
    Private Sub InitGMap()
        ucGMapData.Map.Overlays.Clear()

        'Init Overlay gTab
        Dim GMapOverlay As New GMapOverlay("DATA")
        ucGMapData.Map.Overlays.Add(GMapOverlay)

        ucGMapData.InitMapProvider(C_Map.GetGmapProviders)
        ucGMapData.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders)
        ucGMapData.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucGMapData.SetMapProvider(C_AppSettings.GetAppSettings(Of String)("GMAP_PROVIDER"))
        ucGMapData.Map.Position = C_Map.GetDefaultPosition
        ucGMapData.Map.CanDragMap = True
        ucGMapData.IsTooltipVisible = C_Map.GetTooltipVisibility

        AddHandler ucGMapData.Map_TooltipVisibilityChanged, Sub(visible) C_Map.SetMapTooltips(visible)
        AddHandler ucGMapData.Map_ProviderChanged, Sub(map) C_Map.SetUserMapProvider(map)

    End Sub

    ''' <summary>
    ''' Does the same as the single-argument overload but for the map control that is passed in.
    ''' </summary>
    Private Sub SelectGeoObject(strID As String, mapControl As ZenroRa.ucGMap)
        'Map Refresh Selected
        If mapControl.Map.Overlays.Count = 0 Then Return
        Dim gOverlay As GMapOverlay = mapControl.Map.Overlays(0)
        Dim points As List(Of PointLatLng)
        points = C_Map.SelectGeoObjects(strID, gOverlay)
        mapControl.Map.Refresh()
        ' The route built here is never added to an overlay; it only supplies bounds to fit. Two
        ' or more points zoom to fit them, one point centres the map, and none shows all objects.
        If points.Count > 1 Then
            Dim route = New GMapRoute(points, "helproute")
            mapControl.Map.ZoomAndCenterRoute(route)
        ElseIf points.Count = 1 Then
            mapControl.Map.Position = points(0)
        Else
            mapControl.Map.ZoomAllGeoObjects()
        End If
    End Sub

    ''' <summary>
    ''' Map clicks move grid focus only while save is disabled, so they cannot change rows during an
    ''' edit. Setting focus runs FocusedRowChanged, which refills the editors and highlights the
    ''' shape.
    ''' </summary>
    Private Sub gmcGMap_OnPolygonClick(item As GMapPolygon, e As MouseEventArgs) Handles ucGMapData.Map_OnPolygonClick
        If Not bbiSpeichern.Enabled Then
            Dim strId_Table = CType(item.Tag, ZenroRa.GeoTag).ID_TABLE
            ' GridRowHandle is still 0 when passed, so the search starts at the first row. A shape
            ' not found in the grid returns Int32.MinValue and is ignored.
            Dim GridRowHandle As Integer = gvGemarkung.LocateByDisplayText(GridRowHandle, gvGemarkung.Columns("ID"), strId_Table)
            If Not GridRowHandle = Int32.MinValue Then
                If GridRowHandle <> gvGemarkung.FocusedRowHandle Then gvGemarkung.FocusedRowHandle = GridRowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles route shapes the same way as polygons, using the table ID in the GeoTag.
    ''' </summary>
    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As MouseEventArgs) Handles ucGMapData.Map_OnRouteClick
        If Not bbiSpeichern.Enabled Then
            Dim strId_Table = CType(item.Tag, ZenroRa.GeoTag).ID_TABLE
            Dim GridRowHandle As Integer = gvGemarkung.LocateByDisplayText(GridRowHandle, gvGemarkung.Columns("ID"), strId_Table)
            If Not GridRowHandle = Int32.MinValue Then
                If GridRowHandle <> gvGemarkung.FocusedRowHandle Then gvGemarkung.FocusedRowHandle = GridRowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles markers the same way as polygons and routes.
    ''' </summary>
    Private Sub ucGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles ucGMapData.Map_OnMarkerClick
        If Not bbiSpeichern.Enabled Then
            Dim strId_Table = CType(item.Tag, ZenroRa.GeoTag).ID_TABLE
            Dim GridRowHandle As Integer = gvGemarkung.LocateByDisplayText(GridRowHandle, gvGemarkung.Columns("ID"), strId_Table)
            If Not GridRowHandle = Int32.MinValue Then
                If GridRowHandle <> gvGemarkung.FocusedRowHandle Then gvGemarkung.FocusedRowHandle = GridRowHandle
            End If
        End If
    End Sub

    ' No piece held ClearGMapGemarkung: it empties the map's overlays before the grid is read again;
    ' RefreshGmap draws the shapes of the rows read.
    Private Sub ClearGMapGemarkung(pClear As Boolean)
        ' With False the overlays are left as they are.
        If Not pClear Then Return
        For Each ov As GMapOverlay In ucGMapData.Map.Overlays
            ov.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Every overlay is cleared, and the shapes go into the last one in the list. With the toggle
    ''' off the map stays empty.
    ''' </summary>
    Private Sub RefreshGmap(zoomToAll As Boolean)
        Dim impOverlay As GMapOverlay = Nothing
        For iOV = 0 To ucGMapData.Map.Overlays.Count - 1
            ucGMapData.Map.Overlays(iOV).Clear()
            impOverlay = ucGMapData.Map.Overlays(iOV)
        Next

        If tgsShowMapGem.Checked AndAlso Not impOverlay Is Nothing Then
            ValvaLia.WaitCursor.Show(Me)

            Dim ids As New List(Of String)
            Dim sIDs As String

            For c = 0 To gvGemarkung.DataRowCount - 1
                ids.Add(gvGemarkung.GetDataRow(c).Item("ID").ToString)
            Next
            sIDs = ""
            ' IDs go to the procedure as one comma-separated parameter. Above 500 IDs they are
            ' sent in batches of 400 plus a final remainder: 1,050 IDs make three calls of 400,
            ' 400 and 250. An empty grid makes no call.
            If ids.Count > 500 Then
                ' Falls Liste zu gross ist      
                Dim idsLimit As New List(Of String)
                For id = 0 To ids.Count - 1
                    idsLimit.Add(ids(id))
                    If idsLimit.Count = 400 Or id = ids.Count - 1 Then
                        sIDs = String.Join(",", idsLimit.ToArray)
                        C_Map.AddGeoObjects(DorlaVex.C_Data.Table("wfp_T_GEMARKUNG_GEO_SEL", {DorlaVex.C_Data.ParBindNVarCh("IDs", sIDs.Length, sIDs)}), impOverlay)
                        idsLimit = New List(Of String)
                    End If
                Next
            ElseIf ids.Count > 0 Then
                ' normale SQL-Abfrage
                sIDs = String.Join(",", ids.ToArray)
                C_Map.AddGeoObjects(DorlaVex.C_Data.Table("wfp_T_GEMARKUNG_GEO_SEL", {DorlaVex.C_Data.ParBindNVarCh("IDs", sIDs.Length, sIDs)}), impOverlay)
            End If

            ' If at least one shape was drawn, the focused row is highlighted first and zoomToAll
            ' can then widen the view. If nothing was drawn, the map returns to the default
            ' position at zoom 12.
            If impOverlay.Markers.Count > 0 Or impOverlay.Polygons.Count > 0 Or impOverlay.Routes.Count > 0 Then
                If gvGemarkung.FocusedRowHandle >= 0 Then SelectGeoObject(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle).Item("ID").ToString)
                If zoomToAll Then
                    ucGMapData.Map.ZoomAllGeoObjects()
                End If
            Else
                ucGMapData.Map.Zoom = 12
                ucGMapData.Map.Position = C_Map.GetDefaultPosition
            End If

            ValvaLia.WaitCursor.Close()
        End If
    End Sub

    ''' <summary>
    ''' Highlights the shapes for one ID in the first overlay through C_Map and moves the map to
    ''' them. It does nothing if InitGMap has not yet added an overlay.
    ''' </summary>
    Private Sub SelectGeoObject(strID As String)
        'Map Refresh Selected 
        If ucGMapData.Map.Overlays.Count = 0 Then Return
        Dim gOverlay As GMapOverlay = ucGMapData.Map.Overlays(0)
        Dim points As List(Of PointLatLng)
        points = C_Map.SelectGeoObjects(strID, gOverlay)

        ucGMapData.Map.Refresh()
        If points.Count > 1 Then
            Dim route = New GMapRoute(points, "helproute")
            ucGMapData.Map.ZoomAndCenterRoute(route)
        ElseIf points.Count = 1 Then
            ucGMapData.Map.Position = points(0)
        Else
            ucGMapData.Map.ZoomAllGeoObjects()
        End If
    End Sub
#End Region

#Region "Menu"
    ''' <summary>
    ''' Editing needs the edit button enabled, a writable document and a focused data row; the
    ''' double-click handler checks this.
    ''' </summary>
    Private Function bbiBearbeitenEnabled() As Boolean
        Return bbiBearbeiten.Enabled AndAlso Not IsReadOnly AndAlso Not gvGemarkung.FocusedRowHandle < 0
    End Function

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Me.ActionSave()
    End Sub

    ''' <summary>
    ''' Close follows only if the save button is disabled after the save attempt. While it stays
    ''' enabled the control stays open in edit mode.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If Not bbiSpeichern.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    ''' <summary>
    ''' A subscribed host handles closing. Without one, the parent form is closed if there is one.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every export format; the clicked item passed in e.Item selects the
    ''' format.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick,
                                                                                                    bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcGemarkung, gcGemarkung.MainView, e.Item)
    End Sub

    ''' <summary>
    ''' The preview title is the control's text followed by the localized string "23".
    ''' </summary>
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call JalviVia.C_PrintXtra.DruckPreview(Me.gcGemarkung, Me.Text & "      " & Me.colString("23"), 1)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Using Frm As New F_Alert
            Frm.RunInForm("ADR", IdAdr)
        End Using
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' Custom Addons Info  
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvGemarkung)
    End Sub

    ''' <summary>
    ''' Re-applying the current button state before redrawing keeps the toggle from changing edit
    ''' mode; True zooms to all drawn shapes.
    ''' </summary>
    Private Sub tgsShowMapWO_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tgsShowMapGem.CheckedChanged
        EnableButtons(bbiClose.Enabled)
        RefreshGmap(True)
    End Sub
    Private Sub bbiQGIS_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiQGIS.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.MB_Stop,,) ' doc ro
            Return
        End If

        ' Strings 635 and 636 name the two settings in the error messages below.
        Dim colString = WfpLocCore.C_Loc.LoadColString(0, "635,636", "")
        ' Environment variables in the GIS path are expanded before the folder is checked.
        Dim strGISPath = c_format.PathEnviroVariables(C_Optionen.GetText("OBNEZO_GIS"))
        If strGISPath = "" OrElse Not Directory.Exists(strGISPath) Then
            '(advanced) OBNEZO_GIS ist nicht gültig gesetzt !  :{0}-{1}
            C_MssgBox.Meldung("FE-GL-25{" & strGISPath & "}{" & colString("635") & "}", ucMssgBoxTyp.MB_Stop,,)
            Return
        End If

        Dim strQGIS_Template = C_Optionen.GetText("QGIS_TEMPLATE")
        Dim strQGIS_TemplateTarget As String = ""
        If strQGIS_Template = "" OrElse Not System.IO.File.Exists(strQGIS_Template) Then
            '(advanced) QGIS_TEMPLATE  ist nicht gültig gesetzt !  :{0}-{1}
            C_MssgBox.Meldung("FE-GL-25{" & strQGIS_Template & "}{" & colString("636") & "}", ucMssgBoxTyp.MB_Stop,,)
            Return
        End If

        ' The template is copied over any earlier project in the Windows temp folder, so each
        ' export starts from a clean template.
        strQGIS_TemplateTarget = LanviVo.C_SharedData.WindowsTempPath & "QGIS-Project.qgs"
        Try
            File.Copy(strQGIS_Template, strQGIS_TemplateTarget, True)
        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.ToString, ucMssgBoxTyp.MB_Stop,,)
            Return
        End Try

        ' An empty array has UBound -1, so the first ReDim grows it to one slot. Each ticked row
        ' adds one SELECT of its ID, user, ACL, address and the 'ADR_GEM' origin. Ticked IDs 12
        ' and 40 give two SELECTs joined by UNION ALL into one INSERT.
        Dim sSQL As String() = {}
        Dim cRec As Integer = 0
        For iRow As Integer = 0 To gvGemarkung.DataRowCount - 1
            If gvGemarkung.GetDataRow(iRow).Item("AUSWAHL") = True Then
                ReDim Preserve sSQL(UBound(sSQL) + 1)
                With gvGemarkung.GetDataRow(iRow)
                    sSQL(cRec) = String.Format("SELECT {0},{1},{2},{3},{4}", .Item("ID"), LanviVo.C_SharedData.ID_User, LanviVo.C_SharedData.ID_ACL, IdAdr, "'ADR_GEM'")
                End With
                cRec += 1
                ' Each tick is cleared as it is collected, so the next export starts with nothing
                ' ticked.
                gvGemarkung.GetDataRow(iRow).Item("AUSWAHL") = 0
            End If
        Next

        ' The user's earlier GIS_EXPORT rows are deleted before the new rows are inserted. With
        ' nothing ticked the template is copied but no project opens.
        If sSQL.Length > 0 Then
            DorlaVex.C_Data.ExecuteSQL("wfp_GIS_EXPORT_DEL", {DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User)})
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO GIS_EXPORT (ID_T_GEMARKUNG,ID_USERS,ID_ACL,ID_ADR,KENNUNG_HERKUNFT) " & " " &
                            String.Join(" UNION ALL ", sSQL))

            ' The copied project is prepared for this address and the ADR_GEM origin before it is
            ' opened.
            C_Map.Init_QGISfile(strQGIS_TemplateTarget, "ADR_GEM", IdAdr, "")
            JalviVia.C_PrintXtra.OpenFile(strQGIS_TemplateTarget)
        End If
    End Sub


#End Region


End Class
