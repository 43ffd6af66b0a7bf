' Handles events for a wood-storage form: grid context menus, ribbon buttons, lookup lists, and a
' map that shows and edits the storage site's coordinates. Buttons act on whichever tab is
' selected, so each handler branches on the selected tab page. Lookup controls get their rows from
' SQL that the handlers build and pass to C_Comm.uchSQL. The wood-type, class and unit lists are
' filtered by the selected wood sort. The map part must run InitGmap first, because it creates the
' "Point" overlay that every marker routine clears and fills. Both typed coordinates and mouse
' actions on the map go through the same marker and coordinate fields.
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraTab
Imports System.Linq
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports LanreTo
Imports WfpNGgen
Imports CalneRio
Imports MidetorNGgen

Partial Public Class F_HolzLager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Form Einstellungen"

#Region "Event Sub Grids"

#Region "Events Sub Grid Holzartsortimente"

#End Region

#Region "Events Sub Grid Holzartsortimente Art"

#End Region

#Region "Events Sub Grid Holzartsortimente Gkl"

#End Region

#Region "Events Sub Grid Holzartsortimente Stkl"

#End Region

#Region "Events Sub Grid TSP"

#End Region

#Region "Events Sub Grid Lager 2"

#End Region

#Region "Events Sub Grid Lager 3"

#End Region

#Region "Events Sub Grid Lager 4"

#End Region

#Region "Events Sub Grid Lager 5"

#End Region

#End Region

#Region "Ereignisbehandlung"


#Region "TabPage - Ereignisbehandlung"
#Region "Ereignisbehandlung der Grids"

    ''' <summary>
    ''' Shared by four grid views and only affects column-header menus. Items are matched by their
    ''' GridStringId tag: column customization and remove-column are hidden, and every other item,
    ''' whichever Case it falls into, is set visible.
    ''' </summary>
    Private Sub gvTSP_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvAbgang.PopupMenuShowing, gvInventur.PopupMenuShowing, gvInventurKopf.PopupMenuShowing, gvZugang.PopupMenuShowing
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then
            Dim menuAnzeigenDeaktivieren As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
            For i As Integer = 0 To menuAnzeigenDeaktivieren.Items.Count - 1
                Select Case menuAnzeigenDeaktivieren.Items(i).Tag
                    Case GridStringId.MenuColumnColumnCustomization, GridStringId.MenuColumnRemoveColumn
                        menuAnzeigenDeaktivieren.Items(i).Visible = False
                    Case GridStringId.MenuColumnBestFit, GridStringId.MenuColumnBestFitAllColumns, GridStringId.MenuColumnGroup, GridStringId.MenuColumnUngroup
                        menuAnzeigenDeaktivieren.Items(i).Visible = True
                    Case GridStringId.MenuColumnSortAscending, GridStringId.MenuColumnSortDescending, GridStringId.MenuColumnClearSorting, GridStringId.FindPanelClearButtonToolTip_SearchClear
                        menuAnzeigenDeaktivieren.Items(i).Visible = True
                    Case Else
                        menuAnzeigenDeaktivieren.Items(i).Visible = True
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Any tab switch passes True to EnableButtons, so a pending new-entry state from bbiNeu does
    ''' not carry over to the next page.
    ''' </summary>
    Private Sub xtc_SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs) Handles xtc.SelectedPageChanged
        EnableButtons(True)
    End Sub

#End Region

#Region "Ereignisbehandlung der Buttons"

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select
        ' The "NEW" tag is set before EnableButtons runs, so it is already in place during that
        ' call.
        bbiNeu.Tag = "NEW"
        EnableButtons(False)
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                ' Only the booking page has a field to focus; the inventory and calculation
                ' branches do nothing here.
                uctNummer.Focus()
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        'Löschen in MdiChild verfügbar machen
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select
    End Sub

    ''' <summary>
    ''' Row focus may only leave the current inventory header while bbiClose is enabled; otherwise
    ''' the user stays on that row.
    ''' </summary>
    Private Sub gvInventurKopf_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvInventurKopf.BeforeLeaveRow
        e.Allow = Me.bbiClose.Enabled
    End Sub

    Private Sub gvInventurKopf_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvInventurKopf.DoubleClick
        ' A double-click is a shortcut for the edit button and is ignored whenever that button is
        ' disabled.
        If bbiBearbeiten.Enabled Then bbiBearbeiten.PerformClick()
    End Sub

    Private Sub gvInventurKopf_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvInventurKopf.FocusedRowChanged
    End Sub

    Private Sub bbiVertrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVertrag.ItemClick
        ' Lists the contracts of the current storage, with column captions taken from ColString;
        ' the same SQL is reused as the pick list when there are several.
        Dim sql As String = " select VERTRAG_KOPF.ID, VERTRAG_KOPF.NUMMER [" & ColString("762") & " ] " &
                            ", ADR.KURZBEZEICHNUNG [" & ColString("796") & "] " &
                            " from VERTRAG_KOPF " &
                            " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
                            " WHERE VERTRAG_KOPF.ID_HOLZLAGER =" & Id_HolzLager &
                            " ORDER BY VERTRAG_KOPF.NUMMER"

        Dim dtVertrag As DataTable = C_Data.Table(sql)
        ' No contract for this storage: show message FE-G1-07 and open nothing.
        If dtVertrag.Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-G1-07", ucMssgBoxTyp.Critical, "", "")
            Return
        End If

        ' A single contract opens directly without a selection dialog.
        If dtVertrag.Rows.Count = 1 Then
            C_Module.RunModalForm(dtVertrag.Rows(0).Item("ID"), "VERTRAG_KOPF")
        Else
            Dim _ID As String = ""
            If C_Position.GridHelp(Me, Me.bbiVertrag.Caption, _ID, sql) Then
                ' Prefixing "0" makes an empty selection parse as 0 and open nothing; "15" becomes
                ' "015", which is 15, and that contract opens.
                If CInt("0" & _ID) > 0 Then C_Module.RunModalForm(_ID, "VERTRAG_KOPF")
            End If
        End If
    End Sub

#End Region

#Region "Export, Print, Preview"
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Select Case xtc.SelectedTabPage.Name
            ' The booking page has two grids, so incoming and outgoing get separate previews, one
            ' after the other.
            Case xtpBuchung.Name
                C_PrintXtra.DruckPreview(Me.gcZugang, Me.Text, 1)
                C_PrintXtra.DruckPreview(Me.gcAbgang, Me.Text, 1)
            Case xtpInventur.Name
                C_PrintXtra.DruckPreview(Me.gcInventur, Me.Text, 1)
            Case xtpKalkulation.Name
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves all seven export formats; the clicked item is passed on to c_grid.Export,
    ''' and it is the only argument that differs between them.
    ''' </summary>
    Private Sub bbiExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                ' On the booking page both grids are exported, incoming first, by two separate
                ' calls.
                c_grid.Export(Me.gcZugang, Me.gvZugang, e.Item)
                c_grid.Export(Me.gcAbgang, Me.gvAbgang, e.Item)
            Case xtpInventur.Name
                c_grid.Export(Me.gcInventur, Me.gvInventur, e.Item)
            Case xtpKalkulation.Name
        End Select
    End Sub
#End Region

#Region " GridButtons "
    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
    End Sub

    Private Sub sbDel_Click(sender As Object, e As EventArgs) Handles sbDel.Click
    End Sub

    Private Sub ucdInventur_ValueChanged() Handles ucdInventur.ValueChanged
    End Sub

    Private Sub teInventur_EditValueChanged(sender As Object, e As EventArgs) Handles teInventur.EditValueChanged
    End Sub

    Private Sub teInventur_Validating(sender As Object, e As CancelEventArgs) Handles teInventur.Validating
    End Sub

#End Region

#End Region

#End Region

#Region "Setzen der Datasource für Combobox bzw. Helpfeld"
    ' ****************************************************************************************************************************************
    ' Kontrolle: uchHolzart
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        ' The WHERE on ID_T_HOLZSORTE drops rows with no TSP_HS_HA link, so the LEFT JOIN acts as
        ' an inner join. Val turns an empty or non-numeric wood-sort ID into 0, so the SQL stays
        ' valid with no sort chosen.
        Dim sql As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   FROM T_HOLZART " &
                            " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
                            " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & CLng(Val(uchHolzsorte.ValueID)) &
                            " ORDER BY T_HOLZART.LDNR "
        Call C_Comm.uchSQL(Me.uchHolzart, sql)
    End Sub

    ' Kontrolle: uchGkl
    Private Sub uchGkl_ValueDataSource() Handles uchGkl.ValueDataSource
        ' Same pattern as the wood-type list: grade classes linked to the selected wood sort
        ' through TSP_HS_GKL, excluding ones flagged not allowed.
        Dim sql As String = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG   FROM T_GKL " &
                            " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" &
                            " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & CLng(Val(uchHolzsorte.ValueID)) &
                            " ORDER BY T_GKL.LDNR "
        Call C_Comm.uchSQL(Me.uchGkl, sql)
    End Sub

    ' Kontrolle: uchStkl
    Private Sub uchStkl_ValueDataSource() Handles uchStkl.ValueDataSource
        ' Same pattern again for piece classes, through TSP_HS_STKL.
        Dim sql As String = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG   FROM T_STKL " &
                            " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" &
                            " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & CLng(Val(uchHolzsorte.ValueID)) &
                            " ORDER BY T_STKL.LDNR "
        Call C_Comm.uchSQL(Me.uchStkl, sql)
    End Sub

    ' Kontrolle: uchHolzsorte
    Private Sub uchHolzsorte_ValueDataSource() Handles uchHolzsorte.ValueDataSource
        ' The wood-sort list itself is unfiltered apart from the not-allowed flag; the three lists
        ' above depend on its selection.
        Dim sql As String = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG   FROM T_HOLZSORTE " &
                            " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0" &
                            " ORDER BY T_HOLZSORTE.LDNR "
        Call C_Comm.uchSQL(Me.uchHolzsorte, sql)
    End Sub

    ' Kontrolle: uchME
    Private Sub uchMe_ValueDataSource() Handles uchMe.ValueDataSource
        ' Only units flagged for wood (HOLZ = 1) and not flagged as not allowed are offered.
        Dim sql As String = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " &
                            " FROM T_ME " &
                            " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1 " &
                            " ORDER BY T_ME.LDNR "
        Call C_Comm.uchSQL(Me.uchMe, sql)
    End Sub

    'RELTABLES:
    Private Function GetReltableDatasource(ID_ACL As String, intPos As Integer) As String
        ' Offers the rel-table entries whose type is configured for module HOLZLAGER at slot
        ' intPos; for example intPos 3 gives POS = 3. The ACL clause from C_Selection is appended
        ' before ORDER BY, and "0" & ID_ACL turns an empty ACL into 0.
        Return "Select T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG ," &
         " ISNULL(T_RELTABLE.STANDART,0) _STANDART" &
         " FROM T_RELTABLE" &
         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
         " And T_RELTABLE.ID_T_RELTABLE_TYP In (Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HOLZLAGER' AND POS = " & intPos & ")" &
         C_Selection.ACL("T_RELTABLE", CInt("0" & ID_ACL)) &
         " ORDER BY T_RELTABLE.LDNR"
    End Function

    ''' <summary>
    ''' Each of the five rel-table controls passes its own slot number, 1 to 5, so each one shows
    ''' the types configured for that position.
    ''' </summary>
    Private Sub uchRelTable1Hab_ValueDataSource() Handles uchRelTable1.ValueDataSource
        Call C_Comm.uchSQL(uchRelTable1, GetReltableDatasource(C_SharedData.ID_ACL, 1))
    End Sub

    Private Sub uchRelTable2Hab_ValueDataSource() Handles uchRelTable2.ValueDataSource
        Call C_Comm.uchSQL(uchRelTable2, GetReltableDatasource(C_SharedData.ID_ACL, 2))
    End Sub

    Private Sub uchRelTable3Hab_ValueDataSource() Handles uchRelTable3.ValueDataSource
        Call C_Comm.uchSQL(uchRelTable3, GetReltableDatasource(C_SharedData.ID_ACL, 3))
    End Sub

    Private Sub uchRelTable4Hab_ValueDataSource() Handles uchRelTable4.ValueDataSource
        Call C_Comm.uchSQL(uchRelTable4, GetReltableDatasource(C_SharedData.ID_ACL, 4))
    End Sub

    Private Sub uchRelTable5Hab_ValueDataSource() Handles uchRelTable5.ValueDataSource
        Call C_Comm.uchSQL(uchRelTable5, GetReltableDatasource(C_SharedData.ID_ACL, 5))
    End Sub

    Private Sub uchAdrLager_ValueDataSource() Handles uchAdrLager.ValueDataSource
        Dim Tabelle As String = ""
        Dim Where As String = ""

        ' Tabelle and Where start empty and, once this call has filled them, are used as the FROM
        ' source and the filter for the ADR_LAG_HELP lookup.
        C_Selection.MainFromWhere("ADR_LAG_HELP", Tabelle, Where, C_SharedData.ID_ACL)

        ' The WHERE keyword is only added when the filter string is not empty.
        Call C_Comm.uchSQL(uchAdrLager, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & Tabelle &
                                        IIf(Where = "", "", " WHERE " & Where))
    End Sub

    Private Sub uchAdrLager_ValuePressCtrl() Handles uchAdrLager.ValuePressCtrl

        Using f As New F_Adresse_Suchen
            ' If the search dialog returns True, ValuePressCtrlOK is set to "ID".
            If f.Run(uchAdrLager.ValueID, "ADR_LAG_HELP", C_SharedData.ID_ACL) Then uchAdrLager.ValuePressCtrlOK = "ID"
        End Using

    End Sub

    ''' <summary>
    ''' Copies the chosen address's stored geo point into this form's coordinate fields, after
    ''' converting it to WGS84.
    ''' </summary>
    Private Sub uchAdrLager_ValueChanged() Handles uchAdrLager.ValueChanged
        ' Geo Positionierung holen um WGS84 Koordinaten aufzufüllen
        ' Die Ziel Geodaten sind immer WGS84. Die einzelne Transformation je SRID muss auch bei der Suche stimmen
        If Not uchAdrLager.ValueID = "" Then
            ' Mit SRID NULL werden diejenigen gelesen die sich auf EPSG:4326 beziehen, ansonsten wird STANDART_SRID als Wert benutzt
            Dim dt As DataTable = C_Data.Table("Select TOP 1 GP.GEO.STY As LATITUDE,GP.GEO.STX As LONGITUDE , GP.GEO.STSrid  As SRID " &
                                               " FROM ADR " &
                                               " LEFT JOIN GEO_POSITION GP On GP.ID = ADR.ID_GEO_POSITION " &
                                               " WHERE ADR.ID = " & CLng(Val(uchAdrLager.ValueID)) & " And GP.GEO Is Not NULL")

            ' STY and STX give the point's Y and X, read here as latitude and longitude; both must
            ' be non-empty before conversion.
            If dt.Rows.Count > 0 AndAlso Not dt.Rows(0).Item("LATITUDE").ToString = "" AndAlso
                               Not dt.Rows(0).Item("LONGITUDE").ToString = "" Then
                ' The converter is built with the STANDART_SRID app setting and is passed the
                ' row's own SRID as text.
                Dim wgs84 = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")) _
                    .ConvertToWGS84(New GeoPoint(dt.Rows(0).Item("LATITUDE"), dt.Rows(0).Item("LONGITUDE")),
                                    dt.Rows(0).Item("SRID").ToString)
                If Not wgs84.IsEmpty Then
                    uctGeoPositionLat.Value = wgs84.Wgs84_Latit
                    uctGeoPositionLong.Value = wgs84.Wgs84_Longit
                    ' Called directly after both values are set, so the DMS fields and the map
                    ' marker follow the new coordinates.
                    uctGeoPosition_ValueChanged()
                End If
            End If

            dt = Nothing
        End If
    End Sub

#End Region


#Region "GMap"

    ''' <summary>
    ''' Shortcut to the GMap control inside the ucMap user control.
    ''' </summary>
    Private ReadOnly Property MapControl() As GMapControl
        Get
            Return Me.ucMap.Map
        End Get
    End Property

    Private Sub InitGmap()

        ' The overlay Id "Point" is the name AddPoiMarker later passes to ZoomAndCenterMarkers, so
        ' the two must match.
        MyOverlay = New GMapOverlay With {.Id = "Point"}
        MapControl.Overlays.Add(MyOverlay)

        Dim _provider As String = ""

        Dim dt As DataTable = DorlaVex.C_Data.Table("midetor_USERS_SEL", DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User))
        ' The row count is used as a Boolean: any nonzero count is True. The provider stays empty
        ' when the user record has none.
        If dt.Rows.Count AndAlso Not dt.Rows(0).Item("GMAP_PROVIDER").ToString = "" Then
            _provider = dt.Rows(0).Item("GMAP_PROVIDER").ToString
        End If
        dt = Nothing

        Me.ucMap.InitMapProvider(CalneRio.C_Map.GetGmapProviders())
        Me.ucMap.InitMapLayerProvider(CalneRio.C_Map.GetGmapCustomLayersProviders())
        Me.ucMap.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
        Me.ucMap.SetMapProvider(_provider)

        ' Start-Position laut Option und Angabe im Modul: 
        MapControl.Position = CalneRio.C_Map.GetDefaultPosition()
        ' Runs after the general default is set, because GetAuftragMapDefaultPosition starts from
        ' MapControl.Position and returns it unchanged when it finds no better point.
        MapControl.Position = GetAuftragMapDefaultPosition()

        Me.ucMap.IsTooltipVisible = CalneRio.C_Map.GetTooltipVisibility()
        ' Each tooltip toggle on the map is saved at once through C_Map.
        AddHandler Me.ucMap.Map_TooltipVisibilityChanged,
            Sub(showToolTip)
                CalneRio.C_Map.SetTooltipVisibility(Me.ucMap.IsTooltipVisible)
            End Sub

        ' Reagiert nicht nur auf GMap-Provider-Wechsel, sondern auch bei Wechsel in anderen Offline/Gemischt/Online-Modus
        AddHandler Me.ucMap.Map_ProviderChanged,
            Sub(map As MapProviders.GMapProvider)
                CalneRio.C_Map.SetUserMapProvider(map)
            End Sub
    End Sub

    ''' <summary>
    ''' Works out where the map should be centered: the current map position, or the address point
    ''' of the access-control unit when one is found.
    ''' </summary>
    Private Function GetAuftragMapDefaultPosition() As PointLatLng

        Dim positionMapnik As PointLatLng = MapControl.Position

        ' Center in Mitten des Geschäftssitzes. Die Koordinaten kommen vom Lager oder vom Geschäftsstellensitz
        Dim hasCustomPosition As Boolean = True
        Dim ID_ACL As Integer = C_SharedData.ID_ACL
        ' For a saved storage, its own ACL replaces the session ACL, and a stored geo position
        ' clears hasCustomPosition so that the ACL lookup below is skipped.
        If Not Me.Id_HolzLager = 0 Then
            Dim dt As DataTable = C_Data.Table("Select ID_GEO_POSITION,ID_ACL FROM HOLZLAGER WHERE ID = " & Id_HolzLager)
            ID_ACL = CInt(dt.Rows(0).Item("ID_ACL"))

            If Not IsDBNull(dt.Rows(0).Item("ID_GEO_POSITION")) Then hasCustomPosition = False
        End If

        If hasCustomPosition Then
            ' Reads the address point of the ACL unit; if no row or empty values come back, the
            ' position read at the start is returned.
            Dim dt As DataTable = C_Data.Table("Select TOP 1 GP.GEO.STY As LATITUDE,GP.GEO.STX As LONGITUDE , GP.GEO.STSrid  As SRID " &
                                          " FROM ACL LEFT JOIN ADR On ADR.ID = ACL.ID_ADR LEFT JOIN GEO_POSITION GP On GP.ID = ADR.ID_GEO_POSITION " &
                                          " WHERE GP.GEO Is Not NULL AND ACL.ID = " & ID_ACL)

            If dt.Rows.Count > 0 _
               AndAlso Not dt.Rows(0).Item("LATITUDE").ToString = "" _
               AndAlso Not dt.Rows(0).Item("LONGITUDE").ToString = "" Then
                Dim wgs84 = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")) _
                    .ConvertToWGS84(New GeoPoint(dt.Rows(0).Item("LATITUDE"),
                                    dt.Rows(0).Item("LONGITUDE")), dt.Rows(0).Item("SRID").ToString)

                If Not wgs84.IsEmpty Then
                    ' Point Center in WGS84:
                    positionMapnik = New PointLatLng(wgs84.Wgs84_Latit, wgs84.Wgs84_Longit)
                End If
            End If
            dt = Nothing
        End If

        Return positionMapnik
    End Function

    ''' <summary>
    ''' Keeps at most one marker in the overlay: all markers are removed, then the new one is added.
    ''' </summary>
    Private Sub AddPoiMarker(pPoint As PointLatLng, pCenterMNap As Boolean)

        ' Clear
        For i As Integer = Me.MyOverlay.Markers.Count - 1 To 0 Step -1
            Me.MyOverlay.Markers.Remove(Me.MyOverlay.Markers(i))
        Next

        Me.MyOverlay.Markers.Add(CalneRio.C_Map.GetPoiMarker(pPoint))

        If pCenterMNap Then
            ' A positive mapDefZoom gives a fixed zoom around the point; otherwise the map zooms
            ' to fit the markers of overlay "Point".
            If Me.mapDefZoom > 0 Then
                ' Fester Zoom
                MapControl.Position = New PointLatLng(pPoint.Lat, pPoint.Lng)

                Me.ucMap.SetZoom = Me.mapDefZoom
            Else
                MapControl.ZoomAndCenterMarkers("Point")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs when either decimal coordinate changes. It refreshes the degree-minute-second fields
    ''' and redraws the marker from the pair.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged

        Dim coordWgs84 As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = coordWgs84.Latitude_DMS
        uctGeoLong.Value = coordWgs84.Longitude_DMS

        For i As Integer = Me.MyOverlay.Markers.Count - 1 To 0 Step -1
            Me.MyOverlay.Markers.Remove(Me.MyOverlay.Markers(i))
        Next

        ' und wenn gültige Werte vorhanden, Marke anzeigen:
        If coordWgs84.IsValid = True _
           AndAlso (Not uctGeoPositionLat.Value = "" _
           And Not uctGeoPositionLong.Value = "") Then
            ' Passing True centers the map on the typed coordinates.
            AddPoiMarker(New PointLatLng(Convert.ToDouble(coordWgs84.Latitude), Convert.ToDouble(coordWgs84.Longitude)), True)
        End If

    End Sub

    ''' <summary>
    ''' A left click places the point only while saving is enabled, and only if there is no marker
    ''' yet or the storage is still new (ID 0).
    ''' </summary>
    Private Sub gmcGMap_MouseClick(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseClick

        ' GeoPosition bearbeiten und als Infomarke anzeigen:

        ' Mit linke Maus, wenn keine vorhanden, oder keine LagerID geliefert wurde
        If bbiSpeichern.Enabled AndAlso (Me.MyOverlay.Markers.Count = 0 Or Id_HolzLager = 0) AndAlso e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim point = MapControl.FromLocalToLatLng(e.X, e.Y)

            ' False keeps the view where it is, because the user is already looking at the clicked
            ' spot.
            AddPoiMarker(point, False)
            uctGeoPositionLat.Value = point.Lat
            uctGeoPositionLong.Value = point.Lng
        End If

    End Sub

    Private Sub gmcGMap_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ucMap.Map_MouseDown

        ' Anfang Drag von Marker, Verschieben der Positionsmarke
        If Id_HolzLager AndAlso e.Button = Windows.Forms.MouseButtons.Left AndAlso CurrentMarker IsNot Nothing Then
            IsDraggingMarker = True
        End If

    End Sub

    ''' <summary>
    ''' While dragging, each mouse move repositions the marker and writes the new position to the
    ''' decimal and DMS fields and to the marker tooltip.
    ''' </summary>
    Private Sub gmcGMap_MouseMove(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseMove

        ' Verschieben der Positionsmarke
        If Id_HolzLager AndAlso (e.Button = Windows.Forms.MouseButtons.Left And CurrentMarker IsNot Nothing And IsDraggingMarker) Then

            ' Verschieben der Marke:
            CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
            Dim coordWgs84 As New C_CoordWGS84(CurrentMarker.Position.Lat, CurrentMarker.Position.Lng)
            CurrentMarker.ToolTipText = coordWgs84.ToString

            uctGeoPositionLat.Value = CurrentMarker.Position.Lat
            uctGeoPositionLong.Value = CurrentMarker.Position.Lng

            uctGeoLat.Value = coordWgs84.Latitude_DMS
            uctGeoLong.Value = coordWgs84.Longitude_DMS
        End If

    End Sub

    ''' <summary>
    ''' Ends any drag and drops the picked marker, so the next drag needs a fresh OnMarkerEnter.
    ''' </summary>
    Private Sub GMapControl1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ucMap.Map_MouseUp
        ' Stop Drag
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

    ''' <summary>
    ''' Only while saving is enabled and the storage already exists does hovering a marker pick it
    ''' for dragging. New storages set their point by clicking instead.
    ''' </summary>
    Private Sub GMapControl1_OnMarkerEnter(ByVal item As GMapMarker) Handles ucMap.Map_OnMarkerEnter

        If bbiSpeichern.Enabled AndAlso Not Id_HolzLager = 0 Then CurrentMarker = item

    End Sub
#End Region

#End Region

End Class
