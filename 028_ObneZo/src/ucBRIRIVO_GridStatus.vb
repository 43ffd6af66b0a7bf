' A user control that shows status rows for one header record in a master-detail grid and plots
' them on a map. RefreshGrid loads two result sets from stored procedures, links them on
' ID_JALVEVIA_FILE, binds the master table, sets localized captions and then calls RefreshGmap to
' rebuild the markers. Id_Kopf and TableName must be set before RefreshGrid, because both are
' passed to the procedures and used by the map code. Grid focus and marker clicks keep the grid
' and the map in step through ID_JALVEVIA_FILE. A double-click on a detail row opens the mail file
' stored for that row.
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports DorlaVex.C_Data
Imports ZenroRa
Imports CalneRio

Public Class ucBRIRIVO_GridStatus

    ''' <summary>
    ''' Holds the inverse of the value last passed to EnableButtons.
    ''' </summary>
    Private bolEditMode As Boolean
    Private _IdKopf As Integer

    ''' <summary>
    ''' Header id, passed as pID_KOPF to both procedures and compared with BRIRIVO.ID in the
    ''' logistics query. It is hidden from designer serialization, so it is never written into form
    ''' designer code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
        Get
            Return _IdKopf
        End Get
        Set(value As Integer)
            _IdKopf = value
        End Set
    End Property

    Private _tableName As String
    ''' <summary>
    ''' Passed as pACTION to both procedures and used as the table in the logistics query. InitGmap
    ''' also uses it as the id of the logistics overlay, but only when the overlays are first
    ''' created.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property TableName() As String
        Get
            Return _tableName
        End Get
        Set(value As String)
            _tableName = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the single marker for the header record's own geo position, while goStatus holds one
    ''' marker per status row with valid coordinates. Both are created once, in InitGmap.
    ''' </summary>
    Private goLogistik As GMapOverlay
    Private goStatus As GMapOverlay

    ''' <summary>
    ''' Localized captions keyed by numeric string ids, reloaded on every RefreshGrid.
    ''' SetDetailColumns also reads it, which works because detail views only register after
    ''' RefreshGrid has bound data.
    ''' </summary>
    Private ColString As Collection = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub EnableButtons(Value As Boolean)

        bolEditMode = Not Value

    End Sub

    ''' <summary>
    ''' Runs the setup only while the map has no overlays. Repeated refreshes therefore neither add
    ''' more overlays nor register the tooltip handler again.
    ''' </summary>
    Private Sub InitGmap()
        If (MapControl.Overlays.Count = 0) Then
            goLogistik = New GMapOverlay(TableName)
            goStatus = New GMapOverlay("ALL")
            MapControl.Overlays.Add(goStatus)
            MapControl.Overlays.Add(goLogistik)
            ucMap.InitMapProvider(CalneRio.C_Map.GetGmapProviders())
            ucMap.InitMapLayerProvider(CalneRio.C_Map.GetGmapCustomLayersProviders())
            ucMap.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
            ucMap.SetMapProvider(LanreTo.C_AppSettings.GetAppSettings(Of String)("GMAP_PROVIDER"))
            MapControl.Position = CalneRio.C_Map.GetDefaultPosition()
            ucMap.IsTooltipVisible = CalneRio.C_Map.GetTooltipVisibility()
            ' Stores the tooltip visibility each time the user toggles it, so GetTooltipVisibility
            ' returns it on the next setup.
            AddHandler ucMap.Map_TooltipVisibilityChanged, Function() CalneRio.C_Map.SetTooltipVisibility(ucMap.IsTooltipVisible)
        End If
    End Sub

    Public Sub RefreshGrid()
        ColString = WfpLocCore.C_Loc.LoadColString(0, "11,511,2547,2545,2695,2696,2698,2250,2249,192,2699,62,417,2700,2701,1874,1875,4668,4669", "")
        ' Must come before the marker clears, because the overlays are created on the first call.
        InitGmap()
        'Clear Markers
        goLogistik.Markers.Clear()
        goStatus.Markers.Clear()

        ' Unbinding first means a failed load below leaves an empty grid rather than rows from the
        ' previous header.
        gcStatus.DataSource = Nothing
        ' An empty option value falls back to the built-in procedure name. The same rule applies
        ' to the detail procedure.
        Dim strSqlName As String = C_Optionen.GetText("SQLspJALVEVIA_STATUS")
        If (strSqlName = "") Then
            strSqlName = "wfp_BRIRIVO_JALVEVIA_STATUS_SEL"
        End If
        Dim strSqlNameDetail As String = C_Optionen.GetText("SQLspJALVEVIA_STATUS_DETAIL")
        If (strSqlNameDetail = "") Then
            strSqlNameDetail = "wfp_BRIRIVO_JALVEVIA_STATUS_DETAIL_SEL"
        End If
        Dim ds As DataSet = New DataSet
        gcStatus.ForceInitialize()
        Try
            ' Both procedures get the same two parameters. The order of adding fixes indexes 0 and
            ' 1, which are then renamed KOPF and DETAIL. If the first call fails, the method
            ' returns and the second procedure is never called.
            ds.Tables.Add(Table(strSqlName, New SqlParameter() {
                                        ParBindInt32("pID_KOPF", Id_Kopf),
                                        ParBindNVarCh("pACTION", 50, TableName)}))
            ds.Tables(0).TableName = "KOPF"
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14" + vbNewLine + "SQL Cust Stored procedure [" + strSqlName + "]" + vbNewLine + ex.Message)
            Return
        End Try

        Try
            ds.Tables.Add(Table(strSqlNameDetail, New SqlParameter() {
                                        ParBindInt32("pID_KOPF", Id_Kopf),
                                        ParBindNVarCh("pACTION", 50, TableName)}))
            ds.Tables(1).TableName = "DETAIL"
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14" + vbNewLine + "SQL Stored procedure [" + strSqlNameDetail + "]" + vbNewLine + ex.Message)
            Return
        End Try

        Dim colParent As DataColumn
        Dim colChilde As DataColumn
        Try
            colParent = ds.Tables("KOPF").Columns("ID_JALVEVIA_FILE")
            colChilde = ds.Tables("DETAIL").Columns("ID_JALVEVIA_FILE")
            ' With default constraints, this relation makes ID_JALVEVIA_FILE unique in KOPF and
            ' requires every DETAIL value to have a parent. Duplicate or orphan ids throw here,
            ' and the grid stays empty.
            ds.Relations.Add("Detail", colParent, colChilde)
        Catch myex As Exception
            C_MssgBox.ucMssgBox("JALVEVIA Status: Ungültige Datenquelle" & vbNewLine & myex.Message)
            Return
        End Try
        ' Because the relation exists, the grid can show the DETAIL rows of each KOPF row as a
        ' child view. Each such view is set up in gcStatus_ViewRegistered.
        gcStatus.DataSource = ds.Tables("KOPF")

        ' Builds the columns from the new source before the loop reads them.
        gcStatus.ForceInitialize()
        With gvStatus
            Dim i As Integer
            For i = 0 To .Columns.Count - 1
                Dim vbstr As String
                vbstr = .Columns(i).FieldName
                Select Case vbstr
                    Case "ID", "ID_JALVEVIA_FILE"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case "JALVEVIA_TYP"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case "STATUS_DATUM"
                        .Columns(i).Caption = CStr(ColString.Item("2250"))
                        C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.yyyy hh:mi:ss")
                    Case "STATUS_NAME"
                        .Columns(i).Caption = CStr(ColString.Item("2249"))
                    Case "BENUTZER"
                        .Columns(i).Caption = CStr(ColString.Item("192"))
                    Case "JALVEVIA_NAME"
                        .Columns(i).Caption = CStr(ColString.Item("2699"))
                    Case "DATUM"
                        .Columns(i).Caption = CStr(ColString.Item("62"))
                        C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.yyyy")
                    Case "POI_COORD_Y"
                        .Columns(i).Caption = CStr(ColString.Item("1874"))
                    Case "POI_COORD_X"
                        .Columns(i).Caption = CStr(ColString.Item("1875"))
                    Case "POST_PRUF_TYPE"
                        .Columns(i).Caption = CStr(ColString.Item("4669"))
                    Case "POST_PRUF_TEXT"
                        .Columns(i).Caption = CStr(ColString.Item("4668"))
                    Case "POI_SYMBOL", "POI_SYMBOL_INACTIVE", "POI_TOOLTIP"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowCaption = False
                    ' Any other column whose upper-cased name starts with ID is hidden. For
                    ' example "Id_Geo" becomes "ID_GEO" and is hidden.
                    Case Else
                        If (.Columns(i).FieldName.ToUpper.StartsWith("ID")) Then
                            .Columns(i).Visible = False
                            .Columns(i).OptionsColumn.ShowCaption = False
                        End If
                End Select
            Next
        End With

        ' The map is drawn from the same KOPF table the grid shows.
        RefreshGmap(ds.Tables("KOPF"))
    End Sub

    ''' <summary>
    ''' Rebuilds both overlays. If any of the five POI columns is missing, the method exits at once,
    ''' which also skips the logistics marker and the map selection at the end.
    ''' </summary>
    Private Sub RefreshGmap(dt As DataTable)
        'Clear Markers
        goLogistik.Markers.Clear()
        goStatus.Markers.Clear()

        If (Not dt.Columns.Contains("POI_COORD_X")) Then Exit Sub
        If (Not dt.Columns.Contains("POI_COORD_Y")) Then Exit Sub
        If (Not dt.Columns.Contains("POI_TOOLTIP")) Then Exit Sub
        If (Not dt.Columns.Contains("POI_SYMBOL")) Then Exit Sub
        If (Not dt.Columns.Contains("POI_SYMBOL_INACTIVE")) Then Exit Sub

        For i = 0 To dt.Rows.Count - 1
            ' POI_COORD_Y is passed as latitude and POI_COORD_X as longitude. Rows that fail
            ' IsValidWGS84 get no marker but stay in the grid.
            Dim wgs84 As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84(dt.Rows(i).Item("POI_COORD_Y").ToString,
                                                         dt.Rows(i).Item("POI_COORD_X").ToString)
            If (wgs84.IsValidWGS84()) Then
                Dim marker As GMarkerGoogle
                Dim poi = New GMarkerGoogle(New PointLatLng(Convert.ToDouble(wgs84.Latitude), Convert.ToDouble(wgs84.Longitude)), getPoiMarker(dt.Rows(i).Item("POI_SYMBOL").ToString)) With {
                    .ToolTipText = dt.Rows(i).Item("POI_TOOLTIP").ToString
                }

                ' ID_JALVEVIA_FILE in the tag is what links a marker to its grid row. SelectGeoObject
                ' matches it, and the marker click handler reads it back as GeoTag.ID_TABLE.
                poi.Tag = New ZenroRa.GeoTagPOI("POINT",
                                                dt.Rows(i).Item("ID_JALVEVIA_FILE").ToString,
                                                dt.Rows(i).Item("ID_JALVEVIA_FILE").ToString,
                                                    0) With {
                                                            .PoiSymbol = getPoiMarker(dt.Rows(i).Item("POI_SYMBOL").ToString),
                                                            .PoiSymbolInactive = getPoiMarker(dt.Rows(i).Item("POI_SYMBOL_INACTIVE").ToString)
                                                            }
                marker = poi
                goStatus.Markers.Add(marker)
            End If
        Next

        ' Gebindezettel
        Dim dtLogistik As DataTable

        ' Only the first row returned is used. Its coordinates are converted to WGS84 from the
        ' stored SRID. The "0" prefix keeps the value numeric: Id_Kopf 42 gives ID=042, which
        ' still compares equal to 42.
        dtLogistik = Table($" SELECT BRIRIVO.NUMMER, GEO_POSITION.GEO.STY as LATITUDE,GEO_POSITION.GEO.STX AS LONGITUDE, GEO_POSITION.GEO.STSrid  AS SRID  FROM  {TableName} BRIRIVO  LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = BRIRIVO.ID_GEO_POSITION  WHERE BRIRIVO.ID=0" & Id_Kopf)

        If (dtLogistik.Rows.Count > 0) Then
            Dim wgs84 As GalleZa.C_CoordWGS84 = C_Map.TransformCoordinateToWGS84(
                dtLogistik.Rows(0)("LATITUDE").ToString,
                dtLogistik.Rows(0)("LONGITUDE").ToString,
                dtLogistik.Rows(0)("SRID").ToString)
            If (wgs84.IsValidWGS84()) Then
                Dim marker As GMarkerGoogle = New GMarkerGoogle(New PointLatLng(Convert.ToDouble(wgs84.Latitude), Convert.ToDouble(wgs84.Longitude)), CType(39, GMarkerGoogleType))
                marker.ToolTipText = dtLogistik.Rows(0)("NUMMER").ToString
                ' This marker sits in goLogistik, so the marker click handler ignores it.
                marker.Tag = New ZenroRa.GeoTag("POINT", Id_Kopf, Id_Kopf, 0)
                goLogistik.Markers.Add(marker)
            End If
        End If
        dtLogistik = Nothing
        ' Markers have just been rebuilt, so the focused row's selection is applied again. The "0"
        ' prefix turns an empty ID_JALVEVIA_FILE into "0".
        If (gvStatus.FocusedRowHandle >= 0) Then
            SelectGeoObject("0" + gvStatus.GetDataRow(gvStatus.FocusedRowHandle).Item("ID_JALVEVIA_FILE").ToString)
        Else
            SelectGeoObject(0)
        End If

    End Sub

    ''' <summary>
    ''' C_Map.SelectGeoObjects works on goStatus and returns the points matched for the id. The
    ''' number of points decides the framing: two or more are fitted through a temporary route, one
    ''' is centered, and none zooms to all objects.
    ''' </summary>
    Private Sub SelectGeoObject(strID As String)
        Dim lstLatLng As List(Of PointLatLng) = C_Map.SelectGeoObjects(strID, goStatus)
        ' Redraws the map after the selection call, before it is framed.
        MapControl.Refresh()
        If (lstLatLng.Count > 1) Then
            ' The route is never added to an overlay. It only supplies the bounds for
            ' ZoomAndCenterRoute.
            Dim routeHelper = New GMapRoute(lstLatLng, "helproute")
            MapControl.ZoomAndCenterRoute(routeHelper)
        ElseIf (lstLatLng.Count = 1) Then
            MapControl.Position = lstLatLng.Item(0)
        Else
            MapControl.ZoomAllGeoObjects()
        End If
    End Sub

    ''' <summary>
    ''' Exposes the GMapControl inside ucMap. All overlay and position changes in this class go
    ''' through it.
    ''' </summary>
    Public ReadOnly Property MapControl() As GMap.NET.WindowsForms.GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

    ''' <summary>
    ''' Find Poi symbol
    ''' </summary>
    Private Function getPoiMarker(strPoiSymbol As String) As GMarkerGoogleType
        ' Starts from the default icon from C_Map and replaces it with the first enum member whose
        ' name matches case-insensitively. For example "RED_DOT" matches red_dot, while an empty
        ' or unknown name keeps the default.
        Dim symbol As GMarkerGoogleType = C_Map.GetPoiMarkerIcon(False)
        For Each marker As Object In [Enum].GetValues(GetType(GMarkerGoogleType))
            If (marker.ToString().ToLower = strPoiSymbol.ToLower) Then
                symbol = DirectCast(marker, GMarkerGoogleType)
                Exit For
            End If
        Next
        Return symbol

    End Function

    ''' <summary>
    ''' Fires for each detail view the grid creates when a master row is expanded. Removing the
    ''' handlers before adding them keeps a view that registers again from getting duplicate
    ''' handlers.
    ''' </summary>
    Private Sub gcStatus_ViewRegistered(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.ViewOperationEventArgs) Handles gcStatus.ViewRegistered
        Dim myView As DevExpress.XtraGrid.Views.Grid.GridView = CType(e.View, DevExpress.XtraGrid.Views.Grid.GridView)
        If (myView.IsDetailView) Then
            SetDetailColumns(myView)
            RemoveHandler myView.RowClick, AddressOf detailGrid_RowClick
            RemoveHandler myView.RowStyle, AddressOf Me.detailGrid_RowStyle
            AddHandler myView.RowClick, AddressOf detailGrid_RowClick
            AddHandler myView.RowStyle, AddressOf Me.detailGrid_RowStyle
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to a double-click on a real data row. The stored EML_FILE bytes are written to a
    ''' temporary .eml file, which is then opened.
    ''' </summary>
    Private Sub detailGrid_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs)
        If (e.RowHandle >= 0 AndAlso e.Clicks = 2) Then
            Dim myView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            If (Not myView.GetDataRow(e.RowHandle) Is Nothing) Then
                ' A null or empty ID_JALVEVIA_MAIL becomes 0. The query then finds no row, and FE-AD-21
                ' is shown.
                Dim idJALVEVIAMail As Integer = CInt("0" & myView.GetDataRow(e.RowHandle).Item("ID_JALVEVIA_MAIL").ToString)
                Dim _bolOpened As Boolean = False
                Dim dt As DataTable = C_Data.Table("SELECT EML_FILE FROM JALVEVIA_MAIL WHERE EML_FILE IS NOT NULL AND ID = 0" & idJALVEVIAMail)
                If (dt.Rows.Count > 0) Then
                    Dim emlFile() As Byte = dt.Rows(0)("EML_FILE")
                    If (Not emlFile Is Nothing) Then
                        Dim eml_filepath As String = IO.Path.Combine(C_SharedData.WindowsTempPath,
                                "mail_" & Date.Now.ToString("yyyyMMdd_hhmmss") & ".eml")
                        Try
                            If (System.IO.File.Exists(eml_filepath)) Then
                                System.IO.File.Delete(eml_filepath)
                            End If
                            Using fs As New System.IO.FileStream(eml_filepath, System.IO.FileMode.Create,
                                                               System.IO.FileAccess.Write)
                                fs.Write(emlFile, 0, emlFile.Length)
                            End Using
                            C_PrintXtra.OpenFile(eml_filepath)
                            _bolOpened = True
                        Catch ex As Exception
                            C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine &
                             "Path: " & eml_filepath.ToString & vbNewLine & vbNewLine & ex.Message)
                            Exit Sub
                        End Try
                    End If
                End If
                ' Also covers a mail row whose EML_FILE is null, since the query then returns no
                ' row.
                If (Not _bolOpened) Then
                    C_MssgBox.Meldung("FE-AD-21")
                End If
                dt = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the rows whose FILE_EXIST value is true in bold.
    ''' </summary>
    Private Sub detailGrid_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs)
        If (e.RowHandle >= 0 AndAlso CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetRowCellValue(e.RowHandle, "FILE_EXIST")) Then
            e.Appearance.FontStyleDelta = FontStyle.Bold
        End If
    End Sub

    ''' <summary>
    ''' Uses the same rule as the master grid: named mail columns get captions and any other column
    ''' whose name starts with ID is hidden. Columns are best-fitted after the captions are set, so
    ''' the widths match the new captions.
    ''' </summary>
    Private Sub SetDetailColumns(gvView As DevExpress.XtraGrid.Views.Grid.GridView)
        With gvView
            Dim i As Integer
            For i = 0 To .Columns.Count - 1
                Dim vbstr As String = .Columns(i).FieldName
                Select Case vbstr
                    Case "MAIL_FROM"
                        .Columns(i).Caption = CStr(ColString.Item("2700"))
                    Case "MAIL_TO"
                        .Columns(i).Caption = CStr(ColString.Item("2701"))

                    Case "MAIL_SUBJECT"
                        .Columns(i).Caption = CStr(ColString.Item("417"))

                    Case "ID_JALVEVIA_MAIL", "ID_JALVEVIA_FILE", "FILE_EXIST"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case Else
                        If (.Columns(i).FieldName.ToUpper.StartsWith("ID")) Then
                            .Columns(i).Visible = False
                            .Columns(i).OptionsColumn.ShowCaption = False
                        End If
                End Select
            Next
        End With
        gvView.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Mirrors the focused master row on the map. It uses the same "0" prefix as RefreshGmap, so an
    ''' empty id selects nothing.
    ''' </summary>
    Private Sub gvStatus_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvStatus.FocusedRowChanged
        If (gvStatus.FocusedRowHandle >= 0) Then
            SelectGeoObject("0" + gvStatus.GetDataRow(gvStatus.FocusedRowHandle).Item("ID_JALVEVIA_FILE").ToString)
        Else
            SelectGeoObject(0)
        End If
    End Sub

    ''' <summary>
    ''' Only markers in goStatus are handled. The tag's ID_TABLE carries ID_JALVEVIA_FILE, and the
    ''' grid row showing that text is searched from row 0, since rowHandle starts at 0.
    ''' Integer.MinValue means no row matched. Changing the focus raises FocusedRowChanged, which
    ''' selects the marker again on the map.
    ''' </summary>
    Private Sub ucMap_Map_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        If (item.Overlay.Id = goStatus.Id) Then
            Dim strId As String = CType(item.Tag, ZenroRa.GeoTag).ID_TABLE
            Dim rowHandle As Integer
            rowHandle = gvStatus.LocateByDisplayText(rowHandle, gvStatus.Columns("ID_JALVEVIA_FILE"), strId)
            If (rowHandle <> Integer.MinValue) Then
                If (rowHandle <> gvStatus.FocusedRowHandle) Then
                    gvStatus.FocusedRowHandle = rowHandle
                End If
            End If
        End If
    End Sub

End Class
