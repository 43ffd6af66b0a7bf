' Partial form code for the BEV query screen: ribbon buttons run a BEV service query for the
' focused header row, link a detail row to a Gemarkung record through an address search, and
' export the stored image or file blobs of a header. Map handlers let the user place a marker in
' new mode or drag the focused header's marker in edit mode, and both write the coordinates into
' the latitude/longitude fields. Marker dragging relies on shared state: OnMarkerEnter sets
' CurrentMarker, MouseDown sets IsDraggingMarker, MouseMove moves the marker, and MouseUp clears
' both. The Tag of each marker carries a header ID, and an empty Tag marks a not-yet-saved point.
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.Utils.Menu
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports MidetorBaseLibCore
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports MidetorLocCore
Imports CalneRio.C_Map
Imports LanreTo
Imports CalneRio
Imports JaldeRio

Partial Public Class F_BEVSchnitstelle
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub bbiAbfragen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfragen.ItemClick

        ' Stops when the required-field check on gcControls fails, before any settings or user
        ' data are read.
        If LanviVo.C_Layout.RequiredCheckDX("", gcControls) = False Then Exit Sub


        Dim str_BEV_SERVICE As String = C_Optionen.GetText("BEV_SERVICE")
        Dim str_BEV_USERNAME As String = ""
        Dim str_BEV_PASSWORD As String = ""
        Dim str_BEV_CLIENT As String = ""
        Dim str_BEV_CERTIFIC_PATH As String = ""
        Dim tbl_User As DataTable

        ' The "ID=0" prefix is joined with the number, so user 42 gives "ID=042", which SQL reads
        ' as 42.
        tbl_User = C_Data.Table("SELECT BEV_PASSWORD, BEV_CERTIFIC_PATH  " _
           & " FROM USERS" _
           & " WHERE ID=0" & C_SharedData.ID_User)
        If tbl_User.Rows.Count > 0 Then

            ' Only the password column goes through decryption; the certificate path is used
            ' exactly as read.
            str_BEV_PASSWORD = C_Password.PasswordDecryptGet(tbl_User.Rows(0)("BEV_PASSWORD").ToString, "KEY_PLACEHOLDER", "VECTOR_PLACEHOLDER")
            str_BEV_CERTIFIC_PATH = tbl_User.Rows(0)("BEV_CERTIFIC_PATH").ToString
        End If
        tbl_User = Nothing

        ' The URL, certificate path and password must all be non-empty; the message lists all
        ' three because any one of them may be missing.
        If str_BEV_PASSWORD = "" OrElse str_BEV_CERTIFIC_PATH = "" OrElse str_BEV_SERVICE = "" Then
            C_MssgBox.ucMssgBox(C_Loc.MeldungText("FE-GL-10") & vbNewLine & "BEV Schnittstelle: Url , Zertificate, Password$",
                               ucMssgBoxTyp.Error, "", "")
            Exit Sub
        End If


        ' The certificate path must name an existing file before the service form is opened.
        If File.Exists(str_BEV_CERTIFIC_PATH) = False Then
            C_MssgBox.Meldung("FE-GL-61{" & str_BEV_CERTIFIC_PATH & "}", ucMssgBoxTyp.Error, "", "")
            Exit Sub
        End If


        Dim int_ID_ABFRAGEN_KOPF As Integer
        Dim bol_save As Boolean

        ' Nothing runs without a focused header row.
        If gvAbfragen.FocusedRowHandle >= 0 Then
            int_ID_ABFRAGEN_KOPF = CInt(gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("ID").ToString)

            Dim F_BEVService As New F_BEVService

            ' Run returns whether the query result should be kept; only then is the header stamped
            ' with the server time (GETDATE) and the current user.
            bol_save = F_BEVService.Run(False, int_ID_ABFRAGEN_KOPF)

            F_BEVService.Dispose()

            If bol_save = True Then


                C_Data.ExecuteSQL(" UPDATE BEV_ABFRAGEN_KOPF SET " _
                                  & " DATUM_ABFRAGE = GETDATE() , " _
                                  & " ID_USERS_ABFRAGE = " & C_SharedData.ID_User _
                                  & " WHERE ID=0" & int_ID_ABFRAGEN_KOPF)

                ' Reloads the grid and reselects the same header so the new query date is shown.
                RefreshGrid(int_ID_ABFRAGEN_KOPF)

            End If
        End If

    End Sub


    Private Sub bbiCreateGem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCreateGem.ItemClick

        If gvDetail.FocusedRowHandle < 0 Then Exit Sub
        ' The ID text is converted implicitly to Integer.
        Dim s_ID_Detail As Integer = gvDetail.GetDataRow(gvDetail.FocusedRowHandle)("ID").ToString

        Dim int_ID_Adresse As Integer = 0

        'Wohnort nach NACHNAME suchen
        Dim str_Nachname As String = C_Data.Table("SELECT NACHNAME FROM BEV_ABFRAGEN WHERE ID=0" & s_ID_Detail).Rows(0).Item(0).ToString

        Dim F_AdrSearch As New F_Adresse_Suchen With {.SearchParameter = str_Nachname}
        ' int_ID_Adresse starts at 0; if the search leaves it unchanged, RunBEV receives 0 as the
        ' address.
        F_AdrSearch.Run(int_ID_Adresse, "", C_SharedData.ID_ACL)

        F_AdrSearch.Dispose()

        Dim F_Gemarkung As New F_A_T_GEMARKUNG

        F_Gemarkung.RunBEV(s_ID_Detail, int_ID_Adresse)

        F_Gemarkung.Dispose()

    End Sub

    Private Sub bboOpenGem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bboOpenGem.ItemClick

        Dim F_Gemarkung As New F_A_T_GEMARKUNG

        ' Opens the Gemarkung form on its own, with no detail row, using the form's read-only
        ' flag.
        F_Gemarkung.Run(bolReadOnly)

        F_Gemarkung.Dispose()
    End Sub

    Private Sub bbiShowImage_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShowImage.ItemClick
        If gvAbfragen.FocusedRowHandle < 0 Then Exit Sub
        Dim int_ID_ABFRAGEN_KOPF As Integer = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("ID").ToString


        Dim b_Image() As Byte = C_Data.VarBinaryValue("SELECT  BEV_IMAGE FROM BEV_ABFRAGEN_KOPF WHERE ID = 0" &
                                                      int_ID_ABFRAGEN_KOPF)

        ' A header without a stored image does nothing.
        If b_Image Is Nothing Then Exit Sub

        Dim tmpFilePath As String = C_SharedData.WindowsTempPath

        If tmpFilePath = "" Or Not Directory.Exists(tmpFilePath) Then
            C_MssgBox.Meldung("FE-GL-47{" & tmpFilePath & "}", ucMssgBoxTyp.Error, "", "")
            Exit Sub
        Else
            ' Header 42 yields "BEV_42_" plus the current timestamp and ".jpg"; FileMode.Create
            ' replaces any file already at that name.
            tmpFilePath = Path.Combine(tmpFilePath, "BEV_" & int_ID_ABFRAGEN_KOPF & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".jpg")
        End If

        Try
            Using fs As New FileStream(tmpFilePath, FileMode.Create, FileAccess.Write)
                fs.Write(b_Image, 0, b_Image.Length)
                fs.Close()
            End Using
            ' The file is handed to C_PrintXtra.OpenFile only after the stream is closed, so the
            ' viewer sees the complete file.
            C_PrintXtra.OpenFile(tmpFilePath)
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & tmpFilePath.ToString & vbNewLine & vbNewLine & ex.Message, ucMssgBoxTyp.Error, "", "")
        End Try
    End Sub

    Private Sub bbiShowFiles_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShowFiles.ItemClick
        If gvAbfragen.FocusedRowHandle < 0 Then Exit Sub
        Dim int_ID_ABFRAGEN_KOPF As Integer = gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("ID").ToString


        Dim b_Files() As Byte = C_Data.VarBinaryValue("SELECT  BEV_FILES FROM BEV_ABFRAGEN_KOPF WHERE ID = 0" & int_ID_ABFRAGEN_KOPF)

        If b_Files Is Nothing Then Exit Sub
        Dim Win As New FolderBrowserDialog
        ' A result of 1 is DialogResult.OK; cancelling the folder dialog writes nothing.
        If Win.ShowDialog = 1 Then
            Dim tmpFilePath As String = Win.SelectedPath
            ' The BEV_FILES blob is saved as a .zip under the same ID-plus-timestamp naming as the
            ' image export.
            tmpFilePath = Path.Combine(tmpFilePath, "BEV_Data_" & int_ID_ABFRAGEN_KOPF & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".zip")
            Try
                Using fs As New FileStream(tmpFilePath, FileMode.Create, FileAccess.Write)
                    fs.Write(b_Files, 0, b_Files.Length)
                    fs.Close()
                End Using
                C_PrintXtra.OpenFile(tmpFilePath)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & tmpFilePath.ToString & vbNewLine & vbNewLine & ex.Message, ucMssgBoxTyp.Error, "", "")
            End Try
        End If

    End Sub

    Private Sub gmcGMap_MouseDown(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseDown
        ' Marker dragging is possible only while saving is enabled, i.e. in edit mode.
        If Not bbiSpeichern.Enabled Then Exit Sub

        If e.Button = MouseButtons.Left Then
            If CurrentMarker Is Nothing Then
                Exit Sub

            Else
                ' A drag starts only if OnMarkerEnter already picked a marker under the pointer.
                IsDraggingMarker = True

            End If
        End If
    End Sub

    Private Sub gmcGMap_MouseMove(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseMove
        If Not bbiSpeichern.Enabled Then Exit Sub

        If e.Button = MouseButtons.Left And Not CurrentMarker Is Nothing And IsDraggingMarker Then
            ' Converts the mouse pixel to latitude/longitude and updates the tooltip and both
            ' coordinate fields, so the fields follow the marker.
            CurrentMarker.Position = MapControl.FromLocalToLatLng(e.X, e.Y)
            CurrentMarker.ToolTipText = "Latit: " & CurrentMarker.Position.Lat.ToString & vbNewLine & "Longtit: " & CurrentMarker.Position.Lng.ToString
            uctGeoPositionLat.Value = CStr(CurrentMarker.Position.Lat)
            uctGeoPositionLong.Value = CStr(CurrentMarker.Position.Lng)
        End If
    End Sub

    Private Sub GMapControl1_MouseUp(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseUp
        ' Ends any drag and forgets the marker, so the next drag needs a fresh marker enter.
        IsDraggingMarker = False
        CurrentMarker = Nothing
    End Sub

    Private Sub GMapControl1_OnMarkerEnter(item As GMapMarker) Handles ucMap.Map_OnMarkerEnter
        If Not bbiSpeichern.Enabled Then Exit Sub
        ' In new mode no existing marker may be dragged; otherwise only the marker whose Tag
        ' equals the focused header ID is taken.
        If bbiNeu.Tag <> "NEW" Then
            If gvAbfragen.FocusedRowHandle >= 0 Then
                If gvAbfragen.GetDataRow(gvAbfragen.FocusedRowHandle)("ID").ToString = item.Tag Then

                    CurrentMarker = item
                End If

            End If

        End If
    End Sub

    Private Sub gmcGMap_MouseClick(sender As Object, e As MouseEventArgs) Handles ucMap.Map_MouseClick

        ' In new mode with saving enabled, a left click sets the position of the new point.
        If bbiNeu.Tag = "NEW" And bbiSpeichern.Enabled = True Then
            If e.Button = MouseButtons.Left Then
                Dim i_pos As Integer

                ' Walks backwards so removing a marker does not shift the indices still to be
                ' visited; empty-tag markers are the unsaved points, so at most one remains.
                For i_pos = gOverlayPoint.Markers.Count - 1 To 0 Step -1
                    If gOverlayPoint.Markers.Item(i_pos).Tag.ToString = "" Then

                        gOverlayPoint.Markers.Remove(gOverlayPoint.Markers.Item(i_pos))
                    End If
                Next
                Dim ptMarker As GMap.NET.PointLatLng = MapControl.FromLocalToLatLng(e.X, e.Y)
                ' The new marker gets an empty ID, which marks it as unsaved for the next click.
                AddPolterMarker(ptMarker, "Latit: " & CStr(ptMarker.Lat) & vbNewLine & "Longtit: " & CStr(ptMarker.Lng), "")
                uctGeoPositionLat.Value = CStr(ptMarker.Lat)
                uctGeoPositionLong.Value = CStr(ptMarker.Lng)
            End If

        End If

    End Sub

    Private Sub ucMap_Map_OnPolygonClick(item As GMapPolygon, e As MouseEventArgs) Handles ucMap.Map_OnPolygonClick

        ' Polygon clicks select detail rows only outside edit mode.
        If bbiSpeichern.Enabled Then Exit Sub

        Dim r_ID_TABLE As String
        Dim i_RowHandle As Integer
        ' Each polygon's GeoTag holds the ID_TABLE value that matches the detail grid's ID column.
        r_ID_TABLE = DirectCast(item.Tag, GeoTag).ID_TABLE
        i_RowHandle = gvDetail.LocateByDisplayText(i_RowHandle, gvDetail.Columns("ID"), r_ID_TABLE)

        ' Integer.MinValue means no row matched; clicking the already focused row also changes
        ' nothing.
        If i_RowHandle = Integer.MinValue Then
        ElseIf i_RowHandle = gvDetail.FocusedRowHandle Then
        Else
            gvDetail.FocusedRowHandle = i_RowHandle
        End If
    End Sub


    ''' <summary>
    ''' The ID goes into the marker Tag: empty for a point not yet saved, otherwise the header ID
    ''' that OnMarkerEnter compares with the focused row.
    ''' </summary>
    Private Sub AddPolterMarker(Point As PointLatLng, Info As String, ID As String)

        Dim marker As GMapMarker = GetPoiMarker(Point)
        marker.Tag = ID

        marker.ToolTipText = Info

        ' Tooltips follow the map's current setting: always shown, or only on mouse-over.
        marker.ToolTipMode = If(ucMap.IsTooltipVisible, MarkerTooltipMode.Always, MarkerTooltipMode.OnMouseOver)
        gOverlayPoint.Markers.Add(marker)

    End Sub

    Private Sub F_BEVSchnitstelle_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focuses the header grid once the form first appears.
        gvAbfragen.Focus()
    End Sub

    Private Property TooltipVisibility As Boolean
        Get
            ' Reading the property passes the map's current tooltip state to SetTooltipVisibility
            ' and returns its result; the setter only triggers that same read.
            Return SetTooltipVisibility(ucMap.IsTooltipVisible)
        End Get
        Set(value As Boolean)
            Dim bol_Visible As Boolean = TooltipVisibility
        End Set
    End Property
End Class
