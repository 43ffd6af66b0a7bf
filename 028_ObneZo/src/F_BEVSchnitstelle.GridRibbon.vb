' Drives a list of BEV query headers and their parcel rows. Focusing a header loads its radius,
' remark and position into the editor fields, converts the stored coordinate to WGS84 and redraws
' the map, while focusing a detail row highlights its polygon. Ribbon buttons switch the form
' between browsing and editing. The Tag values on bbiNeu and bbiAbbrechen and the bolManualImp
' flag are the shared state that tells saving and cancelling whether to insert a new header,
' update the focused one or delete a freshly imported one. Saving writes the header fields, then
' creates, updates or removes its GEO_POSITION row, and refreshes grid and map.
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Taskbar.Core
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.TextEditController
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraRichEdit.Model
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.Data
Imports System.Diagnostics.Eventing.Reader
Imports LanviVo
Imports RalraRix
Imports ObraBex.cFormat
Imports WfpDAL
Imports DorlaVex
Imports WfpGeo
Imports GalleZa
Imports DevExpress.Data.Summary
Imports DevExpress.XtraGrid.Columns
Imports CalbeTra
Imports JalviVia
Imports CalneRio

Partial Public Class F_BEVSchnitstelle
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "MAP relevant"

    ''' <summary>
    ''' Redraws the map for either header IDs (IsKopf True) or detail-row IDs. Polygons always go on
    ''' gOverlay, and the header's position marker goes on gOverlayPoint, which is cleared only in
    ''' header mode.
    ''' </summary>
    Private Sub RefreshGmap(ByVal strIds As String, ByVal IsKopf As Boolean)
        gOverlay.Clear()
        If IsKopf Then
            gOverlayPoint.Clear()
        End If

        ' Geometry comes back as WKB with its SRID so C_Map can build polygon objects. The LEFT
        ' JOIN keeps rows that have no position, with a null GEO_BINARY.
        Dim sql As String = " SELECT BEV.ID_BEV_ABFRAGEN_KOPF,  " _
            & "BEV.ID ID_TABLE ,BEV.ID_GEO_POSITION, BEV.KATASTRALGEMEINDE AS INFO,  " _
            & "BEV.ID as ID_TABLE_GEO, 'POLYGON' as TYP,  GP.GEO.STAsBinary() GEO_BINARY ,GP.GEO.STSrid  AS SRID " _
            & "   FROM BEV_ABFRAGEN AS BEV  " _
            & "LEFT JOIN GEO_POSITION GP ON GP.ID = BEV.ID_GEO_POSITION "
        If IsKopf Then
            ' The leading "0" keeps the IN list valid for any input. For example, "" becomes "IN (
            ' 0)" and "12" becomes "IN ( 012)", which SQL reads as 12. This is why callers pass
            ' CStr(0) to show nothing.
            sql &= "  WHERE BEV.ID_BEV_ABFRAGEN_KOPF IN ( 0" & Trim(strIds) & ")"
        Else
            sql &= "  WHERE BEV.ID IN ( 0" & Trim(strIds) & ")"
        End If

        Dim dt = C_Data.Table(sql)
        C_Map.AddGeoObjects(dt, gOverlay)

        ' The view is fitted to all drawn polygons first, so the marker centring below only takes
        ' over when there are none.
        MapControl.ZoomAllGeoObjects()
        If IsKopf Then
            Dim dtPoint = C_Data.Table("SELECT BEV_ABFRAGEN_KOPF.ID, GP.GEO.STAsText() as GEO_TEXT ,GP.GEO.STSrid  AS SRID,GP.GEO.STY AS COORD_Y ,GP.GEO.STX as COORD_X , BEV_ABFRAGEN_KOPF.RADIUS " _
                               & " FROM BEV_ABFRAGEN_KOPF " _
                               & " LEFT JOIN GEO_POSITION GP ON GP.ID = BEV_ABFRAGEN_KOPF.ID_GEO_POSITION " _
                               & "WHERE BEV_ABFRAGEN_KOPF.ID IN ( 0" & Trim(strIds) & ")")
            If dtPoint.Rows.Count > 0 Then

                ' An empty COORD_Y means the header has no GEO_POSITION row, because the LEFT JOIN
                ' yields nulls. In that case no marker is drawn and the coordinate fields keep
                ' their values.
                If dtPoint.Rows(0)("COORD_Y").ToString <> "" Then

                    ' The stored coordinate is converted from the row's own SRID to WGS84 using a
                    ' converter configured with the STANDART_SRID option. Only the first returned
                    ' row is used.
                    Dim ptResult As GeoPoint = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).ConvertToWGS84(New GeoPoint(CStr(dtPoint.Rows(0)("COORD_Y")), CStr(dtPoint.Rows(0)("COORD_X"))), CInt(dtPoint.Rows(0)("SRID").ToString))
                    If ptResult.IsEmpty = False Then
                        ' Setting these fields also fires uctGeoPosition_ValueChanged, which
                        ' refreshes the DMS display fields.
                        uctGeoPositionLat.Value = CStr(ptResult.Wgs84_Latit)
                        uctGeoPositionLong.Value = CStr(ptResult.Wgs84_Longit)
                        AddPolterMarker(New PointLatLng(ptResult.Wgs84_Latit, ptResult.Wgs84_Longit), "", dtPoint.Rows(0)("ID").ToString)
                        ' With no polygons for this header, the map centres on the position marker
                        ' instead of the polygon extent.
                        If dt.Rows.Count = 0 Then
                            MapControl.ZoomAndCenterMarkers(gOverlayPoint.Id)
                        End If
                    End If
                End If
            End If
            dtPoint = Nothing
        End If

    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Asks for confirmation, then deletes each comma-separated header ID through the stored
    ''' procedure. The result is False only when the user declines.
    ''' </summary>
    Private Function Delete(ByVal IDs As String) As Boolean
        Dim bolReturn As Boolean = True
        If bolReturn Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.MsgYesNo, "", "") = MsgBoxResult.Yes Then
                Dim Arr() As String = Split(IDs, ",")
                For i = 0 To UBound(Arr)
                Next
                If bolReturn Then
                    For i = 0 To UBound(Arr)
                        ' Each ID gets its own transaction. A failure is shown, rolled back, and
                        ' the loop moves on to the next ID, so earlier deletions stay committed. A
                        ' failure does not change the returned value.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_BEV_ABFRAGEN_KOPF_DEL", C_Data.ParBindInt32("ID", Arr(i)))
                            bolReturn = True
                            C_Data.Commit()

                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & ControlChars.NewLine & ex.Message & "}", ucMssgBoxTyp.MsgError, "", "")
                            C_Data.Rollback()
                        End Try

                    Next
                End If
            Else
                bolReturn = False
            End If
        End If
        Delete = bolReturn
    End Function

#End Region

#Region "Grid relevant"

    ''' <summary>
    ''' Loads the focused header into the editor fields, the map and the detail grid. It is also
    ''' called directly with Nothing arguments, which is why sender and e are never used.
    ''' </summary>
    Private Sub gvAbfragen_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAbfragen.FocusedRowChanged
        ' The row is fetched before the handle check. For a negative handle (no row or a group
        ' row), dr is not used.
        Dim dr As DataRow = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)
        If gvAbfragen.FocusedRowHandle < 0 Then
            ucnRadius.Value = ""
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            ucrBemerkung.Value = ""
            uctGeoPosition_ValueChanged()
            ' Passing "0" shows an empty map and detail list when nothing is focused.
            RefreshGmap(CStr(0), True)
            RefreshDetail(0)
            bolManualImp = False
        Else
            ucnRadius.Value = dr("RADIUS").ToString
            ucrBemerkung.Value = dr("BEMERKUNG").ToString
            ' Remembers whether the focused header came from a manual ZIP import. bbiSpeichern
            ' reads this flag to skip coordinate checks and header insertion.
            bolManualImp = CBool(dr("IST_MANUEAL_IMP"))
            ' A stored coordinate of "0" counts as absent. Otherwise the fields are cleared first,
            ' so they stay empty if the conversion gives an empty point.
            If dr("LATITUDE").ToString = "0" Or dr("LONGITUDE").ToString = "0" Then
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If dr("LATITUDE").ToString <> "" Or dr("LONGITUDE").ToString <> "" Then
                    ' Same conversion as in RefreshGmap: LATITUDE/LONGITUDE are in the row's SRID
                    ' and are turned into WGS84 decimal degrees.
                    Dim ptResult As GeoPoint = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).ConvertToWGS84(New GeoPoint(CStr(dr("LATITUDE")), CStr(dr("LONGITUDE"))), CInt(dr("SRID").ToString))
                    If ptResult.IsEmpty = False Then
                        uctGeoPositionLat.Value = CStr(ptResult.Wgs84_Latit)
                        uctGeoPositionLong.Value = CStr(ptResult.Wgs84_Longit)
                    End If

                End If
            End If

            ' Called explicitly so the DMS fields match even when the values did not actually
            ' change.
            uctGeoPosition_ValueChanged()
            RefreshGmap(dr("ID").ToString, True)
            RefreshDetail(CInt(dr("ID").ToString))

        End If
        dr = Nothing
        EnableButtons(True)
        SetRequiredFields()
    End Sub

    ''' <summary>
    ''' Highlights the focused detail row's polygon on the map. A negative handle selects ID 0.
    ''' </summary>
    Private Sub gvDetail_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvDetail.FocusedRowChanged
        Dim dr As DataRow = gvDetail.GetDataRow(gvDetail.FocusedRowHandle)
        If gvDetail.FocusedRowHandle < 0 Then
            SelectGeoObject("")
        Else
            ' The "0" prefix here, plus another one in SelectGeoObject, turns "" into 0 and "5"
            ' into "005", which is 5.
            SelectGeoObject("0" & dr("ID").ToString)
        End If
        dr = Nothing
        EnableButtons(True)
    End Sub

    Private Sub gvDetail_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles gvDetail.SelectionChanged
    End Sub

    Private Sub SelectGeoObject(ByVal strID As String)
        SelectGeoObject(strID, True)
    End Sub
    ''' <summary>
    ''' Marks the matching polygon in gOverlay and, if asked, moves the view to the points C_Map
    ''' returns for it.
    ''' </summary>
    Private Sub SelectGeoObject(ByVal strID As String, ByVal ZoomToGeo As Boolean)
        Dim lsPointLatLng As List(Of PointLatLng) = C_Map.SelectGeoObjects(CInt("0" & strID), gOverlay)
        MapControl.Refresh()
        If ZoomToGeo Then

            ' With several points, a throwaway route is built only so ZoomAndCenterRoute can fit
            ' its bounds. One point just recentres, and none falls back to showing every object.
            If lsPointLatLng.Count > 1 Then
                Dim r As GMapRoute = New GMapRoute(lsPointLatLng, "helproute")
                MapControl.ZoomAndCenterRoute(r)
            ElseIf lsPointLatLng.Count = 1 Then
                MapControl.Position = lsPointLatLng(0)
            Else
                MapControl.ZoomAllGeoObjects()
            End If
        End If
    End Sub


#End Region

#Region "Ribbon relevant"

    ''' <summary>
    ''' Imports a BEV delivery from two ZIP files into a new header. Tag "IMP" on bbiAbbrechen makes
    ''' a later cancel delete that header again.
    ''' </summary>
    Private Sub BbiNeuImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuImport.ItemClick
        bbiAbbrechen.Tag = "IMP"
        Dim strVerz As String = ""
        Dim strGemapte As String = ""
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Multiselect = True
        fileDialog.Filter = "Zip files (*.zip)|*.zip"
        fileDialog.Title = "Bitte wählen Sie 2 zip-Dateien (Verzeichnis, Katastralmappe)"

        If fileDialog.ShowDialog() = DialogResult.OK Then
            Dim selectedFiles As String() = fileDialog.FileNames
            ' Exactly two files are required. Each is classified by a case-insensitive name match,
            ' so if both contain "verzeichnis", the Katastralmappe check below rejects the
            ' selection.
            If selectedFiles.Length <> 2 Then
                C_MssgBox.ucMssgBox("Ungültige Datei ausgewählt.", ucMssgBoxTyp.MsgError, "", "")
                Exit Sub
            End If
            For i As Integer = 0 To selectedFiles.Length - 1
                Dim fileName As String = System.IO.Path.GetFileName(selectedFiles(i)).ToLower()

                If fileName.Contains("verzeichnis") Then
                    strVerz = selectedFiles(i)
                ElseIf fileName.Contains("katastralmappe") Then
                    strGemapte = selectedFiles(i)
                End If
            Next
        Else
            Exit Sub
        End If

        If strVerz = "" Then
            C_MssgBox.ucMssgBox("Ungültige Datei ausgewählt." & vbNewLine & "Datei [Verzeichnis.zip] ist nicht gefunden", ucMssgBoxTyp.MsgError, "", "")
            Exit Sub
        End If

        If strGemapte = "" Then
            C_MssgBox.ucMssgBox("Ungültige Datei ausgewählt." & vbNewLine & "Datei [Katastralmappe.zip] ist nicht gefunden", ucMssgBoxTyp.MsgError, "", "")
            Exit Sub
        End If
        Dim strSQL As String = "wfp_BEV_ABFRAGEN_KOPF_INS"
        Dim Params() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
    C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
        ' The insert procedure returns the new header ID in the first cell of its result. The
        ' service below uses that ID to store and import the files.
        Dim intNewID As Integer = CInt(C_Data.Table(strSQL, Params).Rows(0)(0))

        Dim objBEVService = New C_BEVService(intNewID, strVerz, strGemapte)
        Dim bolValid As Boolean = False
        ' If saving the files or importing the geodata fails, the just-created header is deleted
        ' again, so no empty header remains.
        If objBEVService.SaveFiles = False Then
            C_MssgBox.ucMssgBox("Fehler" & vbNewLine & objBEVService.ErrMessage, ucMssgBoxTyp.MsgError, "", "")
            C_Data.ExecuteSQL("wfp_BEV_ABFRAGEN_KOPF_DEL", C_Data.ParBindInt32("ID", intNewID))
            Exit Sub
        Else
            If objBEVService.ImportsGeodata = False Then
                C_Data.ExecuteSQL("wfp_BEV_ABFRAGEN_KOPF_DEL", C_Data.ParBindInt32("ID", intNewID))
            Else


                ' Marks the header as manually imported and records when and by whom the query was
                ' made. The "0" prefix turns 42 into "042", which is still 42.
                C_Data.ExecuteSQL(" UPDATE BEV_ABFRAGEN_KOPF SET IST_MANUEAL_IMP =1 , " _
            & " DATUM_ABFRAGE = GETDATE() , " _
            & " ID_USERS_ABFRAGE = " & C_SharedData.ID_User _
            & " WHERE ID=0" & intNewID)
                ' The grid is refocused on the new header, then the form enters editing mode with
                ' empty fields so only the remark needs entering.
                RefreshGrid(intNewID)
                EnableButtons(False)

                ucnRadius.Value = ""
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                ucrBemerkung.Value = ""

                uctGeoPosition_ValueChanged()
                SetRequiredFields()
                ucrBemerkung.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares an empty header. Tag "NEW" makes bbiSpeichern insert a header, and an empty
    ''' bbiAbbrechen.Tag makes cancel just reload the focused row.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        RefreshDetail(0)
        RefreshGmap(CStr(0), True)
        EnableButtons(False)

        bbiNeu.Tag = "NEW"
        bbiAbbrechen.Tag = ""

        ucnRadius.Value = ""
        uctGeoPositionLat.Value = ""
        uctGeoPositionLong.Value = ""
        ucrBemerkung.Value = ""

        uctGeoPosition_ValueChanged()


        ' A new header is never a manual import, so saving enforces the coordinate checks.
        bolManualImp = False
        SetRequiredFields()
        ucnRadius.Focus()
    End Sub

    ''' <summary>
    ''' Edits the focused header in place. Clearing both tags means save updates the focused ID and
    ''' cancel reloads it.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

        bbiAbbrechen.Tag = ""
        bbiNeu.Tag = ""

        SetRequiredFields()
        ucnRadius.Focus()
    End Sub

    ''' <summary>
    ''' Saves the header. It validates required fields and coordinates, inserts a header when in
    ''' "NEW" mode, writes remark and radius, and then syncs the GEO_POSITION row with the
    ''' coordinate fields.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intAbfrage As Integer
        ' intAbfrage stays 0 when no row is focused. It is replaced below when a new header is
        ' inserted.
        If gvAbfragen.FocusedRowHandle >= 0 Then
            intAbfrage = CInt(gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("ID").ToString)
        End If

        If LanviVo.C_Layout.RequiredCheckDX("", gcControls) = False Then Exit Sub
        Dim gpPos As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84("", "")
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            gpPos = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        End If


        ' Manually imported headers skip both the coordinate requirement and the insertion step.
        ' They are only updated.
        If bolManualImp = False Then
            If gpPos.Latitude_D = "" Or gpPos.Longitude_D = "" Then
                C_MssgBox.Meldung("FE-G1-11{" & uctGeoPositionLat.ValueCaption & ": " & uctGeoPositionLat.Value & " , " & uctGeoPositionLong.ValueCaption & ": " & uctGeoPositionLong.Value & "}", ucMssgBoxTyp.MsgError, "", "")
                Exit Sub
            Else
                ' Latitude must lie between 46.2534… and 49.0173… and longitude between 9.4681…
                ' and 17.4083…. Anything outside is rejected with the message below.
                If CType(CType(c_format.to_decimal(gpPos.Latitude_D), Decimal), Double) < 46.2534130138412 _
                       Or CType(CType(c_format.to_decimal(gpPos.Latitude_D), Decimal), Double) > 49.0172762433533 _
                       Or CType(CType(c_format.to_decimal(gpPos.Longitude_D), Decimal), Double) < 9.46807492103876 _
                       Or CType(CType(c_format.to_decimal(gpPos.Longitude_D), Decimal), Double) > 17.4083247821552 Then
                    C_MssgBox.Meldung("FE-G1-11{Koordinaten müssen für das Gebiet Österreich gültig sein.$}", ucMssgBoxTyp.MsgError, "", "")
                    Exit Sub
                End If
            End If

            If bolManualImp = False Then
                If bbiNeu.Tag = "NEW" Then

                    Dim strSQL = "wfp_BEV_ABFRAGEN_KOPF_INS"
                    Dim Params() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                    Dim dt = C_Data.Table(strSQL, Params)
                    intAbfrage = CInt(dt.Rows(0)(0))
                End If
            End If
        End If


        ' Single quotes in the remark are doubled for the SQL literal. An empty remark or radius
        ' is written as NULL.
        C_Data.ExecuteSQL("UPDATE BEV_ABFRAGEN_KOPF Set  " _
            & "DATUM_ANDERUNG = GETDATE() ,  " _
            & "ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  " _
            & "BEMERKUNG = " & IIf(ucrBemerkung.Value = "", "NULL", "'" & Replace(ucrBemerkung.Value, "'", "''") & "'") & " , " _
            & " RADIUS =" & IIf(ucnRadius.Value = "", "NULL", ucnRadius.Value) _
            & " WHERE ID =0" & intAbfrage)

        Dim cUTMcoord = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        Dim blueValid As Boolean = cUTMcoord.IsValidWGS84

        Dim dtGeo = C_Data.Table("SELECT ID_GEO_POSITION FROM  BEV_ABFRAGEN_KOPF WHERE ID=0" & intAbfrage)
        Dim LatLong As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)


        ' Builds the SQL geometry expression for the entered point in the STANDART_SRID system. It
        ' is spliced into the INSERT or UPDATE below.
        Dim strGeofld = New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Point(New GalleZa.GeoPoint(uctGeoPositionLat.Value, uctGeoPositionLong.Value))

        ' No linked position yet: a valid coordinate creates one. The link uses SCOPE_IDENTITY,
        ' which only sees the INSERT because both statements run in the same batch.
        If dtGeo.Rows(0)(0).ToString = "" Then
            If LatLong.IsValidWGS84 Then
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " _
                               & " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " _
                               & strGeofld & ")" _
                               & " UPDATE BEV_ABFRAGEN_KOPF SET ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " _
                               & intAbfrage)
            End If
        Else
            ' An existing position is overwritten when the coordinate is valid. Otherwise, for
            ' example with empty fields, it is removed.
            If LatLong.IsValidWGS84 Then

                C_Data.ExecuteSQL("UPDATE GEO_POSITION Set  " _
                                & "ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  " _
                                & "DATUM_ANDERUNG = GETDATE() , " _
                                & "  GEO = " _
                                & strGeofld _
                                & " WHERE ID =0" & dtGeo.Rows(0)(0).ToString)
            Else
                ' The header's reference is cleared before the GEO_POSITION row is deleted, so no
                ' header points at a removed row.
                C_Data.ExecuteSQL("UPDATE BEV_ABFRAGEN_KOPF SET ID_GEO_POSITION = NULL" _
                                & " WHERE ID =0" & intAbfrage)
                C_Data.ExecuteSQL(" DELETE FROM GEO_POSITION" _
                                & " WHERE ID= 0" & dtGeo.Rows(0)(0).ToString)

            End If
        End If
        dtGeo = Nothing

        EnableButtons(True)

        RefreshGmap(CStr(intAbfrage), True)


        RefreshGrid(intAbfrage)
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Deletes the focused header and refocuses the grid on whichever row takes its place, or on
    ''' nothing.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim intAbfrage As Integer = CInt(gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("ID").ToString)

        If Delete(CStr(intAbfrage)) Then
            ' The row is removed from the bound table first. DoEvents lets the grid settle its new
            ' focus before that focus is read.
            gvAbfragen.GetFocusedDataRow.Delete()
            Application.DoEvents()

            Dim dr As DataRow = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)
            If gvAbfragen.FocusedRowHandle < 0 Then
                intAbfrage = 0
            Else
                intAbfrage = CInt(dr("ID").ToString)
            End If
            dr = Nothing
            RefreshGrid(intAbfrage)
            EnableButtons(True)
        End If

    End Sub
    ''' <summary>
    ''' Hands a chosen GPX file to F_BEVImpGPX. A non-zero returned ID is the header to focus after
    ''' the grid refresh.
    ''' </summary>
    Private Sub bbiImpGPX_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImpGPX.ItemClick
        Dim strImportfile As String = ""
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Filter = "GPX (*.gpx)|*.gpx"

        If fileDialog.ShowDialog() = DialogResult.OK Then
            strImportfile = fileDialog.FileName
        End If

        If strImportfile <> "" Then
            Dim frm = New F_BEVImpGPX
            Dim intID As Integer = frm.Run(bolReadOnly, strImportfile)
            frm.Dispose()
            If intID <> 0 Then
                RefreshGrid(intID)
            End If
        End If

    End Sub


    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' A non-empty tag (set by the ZIP import) means cancelling discards the freshly imported
    ''' header after confirmation. If the user declines, the form stays in editing mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If bbiAbbrechen.Tag <> "" Then
            If gvAbfragen.FocusedRowHandle >= 0 Then
                Dim strAbfrage As String = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("ID").ToString

                If Delete(strAbfrage) Then
                    EnableButtons(True)
                    RefreshGrid(0)
                    Exit Sub
                End If

            End If
        Else
            ' Otherwise the focused row is simply reloaded, dropping unsaved field edits.
            gvAbfragen_FocusedRowChanged(Nothing, Nothing)
            EnableButtons(True)
        End If
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Shared by both grids: moving to another row is allowed only while bbiClose is enabled.
    ''' </summary>
    Private Sub gvAdrGruppe_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvAbfragen.BeforeLeaveRow, gvDetail.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_GR_ADRESS_BEREICH_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button counts as unsaved changes. Answering Yes saves, and closing is
        ' cancelled if the button is still enabled afterwards. No runs the cancel logic.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Saves the form and grid layout on every close that is not cancelled.
        C_Position.SaveFormDX(Me, {gcAbfragen})
    End Sub

#End Region

#Region "Grid and Ribbon Export Events"

    ''' <summary>
    ''' One handler for all export items. The clicked item is passed on with the header grid so
    ''' c_grid.Export gets it.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
     Handles bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick _
     , bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcAbfragen, gvAbfragen, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcAbfragen, Me.Text, 1)
    End Sub

#End Region

#Region "Grid Ribbon Group Lock"

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export group's caption button opens the export popup at the cursor.
        pmExport.ShowPopup(MousePosition)
    End Sub

#End Region

#Region "Grid Double Click"

    ''' <summary>
    ''' A double-click starts editing only when bbiBearbeiten is enabled and visible. The hit test
    ''' skips clicks on headers or empty space.
    ''' </summary>
    Private Sub gvAbfragen_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvAbfragen.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            If view.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the row count changes and a data row is focused, the focus handler is re-run so fields
    ''' and map follow the grid's contents. With no data row in focus, nothing happens.
    ''' </summary>
    Private Sub gvAdrGruppe_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAbfragen.RowCountChanged
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
        Else
            gvAbfragen_FocusedRowChanged(gvAbfragen, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the decimal-degree fields into the DMS display fields. If either value is blank,
    ''' both DMS fields are cleared.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        If uctGeoPositionLat.Value = "" Or uctGeoPositionLong.Value = "" Then
            uctGeoLat.Value = ""
            uctGeoLong.Value = ""
        Else
            Dim LatLong As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            uctGeoLat.Value = LatLong.Latitude_DMS
            uctGeoLong.Value = LatLong.Longitude_DMS
        End If
    End Sub


#End Region

End Class
