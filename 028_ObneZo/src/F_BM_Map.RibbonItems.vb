' Ribbon button handlers for a map form: deleting stored geo positions, closing the form, copying
' or exporting the map image, and toggling marker tooltips. Deletion depends on the selected tab
' page. The detail tab targets the focused grid row, and the overview tab targets the current
' header record. The tab decides which link table is cleared and which refresh routine redraws the
' map. Failures while copying or exporting are shown through the message box helper instead of
' being rethrown.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.Control.HotZones
Imports DevExpress.XtraScheduler.Drawing
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.Drawing.Drawing2D
Imports System.Web
Imports DorlaVex
Partial Public Class F_BM_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ''' <summary>
    ''' The selected tab is checked three times: for the ID, for the SQL and for the refresh. If any
    ''' other tab is selected, IDvalue stays 0 and the method exits before asking the user anything.
    ''' </summary>
    Private Sub bbiGeoObjLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGeoObjLoschen.ItemClick
        Dim IDvalue As Integer = 0
        Dim attachKey As String = ""

        If xtcData.SelectedTabPage.Name = xtpDetail.Name Then
            If gvItems.FocusedRowHandle >= 0 Then
                ' If the detail tab has no focused row, IDvalue stays 0 and nothing is deleted,
                ' although attachKey is still filled in.
                IDvalue = CType(gvItems.GetRow(gvItems.FocusedRowHandle), ZenroRa.C_GmapPoint).ID
            End If
            attachKey = CStr(ColString.Item("567"))
        ElseIf xtcData.SelectedTabPage.Name = xtpOverview.Name Then
            IDvalue = IdBM_Kopf
            attachKey = CStr(ColString.Item("1842"))
        End If

        ' An ID of 0 means nothing is selected, so no confirmation is shown and no SQL runs.
        If IDvalue = 0 Then Exit Sub

        If LanviVo.C_MssgBox.Meldung("SI-GM-07{" & attachKey & "}",
                          LanviVo.ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Exit Sub

        If xtcData.SelectedTabPage.Name = xtpDetail.Name Then
            ' Position IDs are copied into a table variable before the link rows are deleted. Once
            ' those link rows are gone, the matching GEO_POSITION rows could no longer be found.
            ' The literal 0 before the ID only adds a leading zero, so 42 becomes 042, which is
            ' still the same integer.
            C_Data.ExecuteSQL($" DECLARE @ID_GEO AS TABLE (ID INT ); " &
                              $" INSERT INTO @ID_GEO (ID) " &
                              $"SELECT POLTER_GEO.ID_GEO_POSITION " &
                              $"FROM POLTER_GEO " &
                              $"WHERE POLTER_GEO.ID_POLTER = 0{IDvalue} " &
                              $" DELETE FROM POLTER_GEO WHERE ID_POLTER = 0{IDvalue}" &
                              $" DELETE FROM GEO_POSITION WHERE ID IN (SELECT ID FROM @ID_GEO)")
        ElseIf xtcData.SelectedTabPage.Name = xtpOverview.Name Then
            ' Header links follow the same order: collect the position IDs, delete the links, then
            ' delete the positions.
            C_Data.ExecuteSQL($" DECLARE @ID_GEO AS TABLE (ID INT ); " &
                              $" INSERT INTO @ID_GEO (ID) " &
                              $"SELECT BM_KOPF_GEO.ID_GEO_POSITION " &
                              $"FROM BM_KOPF_GEO " &
                              $"WHERE BM_KOPF_GEO.ID_BM_KOPF = 0{IDvalue} " &
                              $" DELETE FROM BM_KOPF_GEO WHERE ID_BM_KOPF = 0{IDvalue}" &
                              $" DELETE FROM GEO_POSITION WHERE ID IN (SELECT ID FROM @ID_GEO)")
        End If

        If xtcData.SelectedTabPage.Name = xtpDetail.Name Then
            RefreshGeoPolter(IDvalue)
        ElseIf xtcData.SelectedTabPage.Name = xtpOverview.Name Then
            RefreshGeoBM(IDvalue)
        End If

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub F_BM_Map_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form layout is stored on every close, including closes started by bbiClose.
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiZwischenablage_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZwischenablage.ItemClick
        Try
            Clipboard.SetImage(MapControl.ToImage())
            LanviVo.C_MssgBox.Meldung("IN-GM-09", LanviVo.ucMssgBoxTyp.Information, "", "")
        Catch ex As Exception
            LanviVo.C_MssgBox.Meldung("FE-GL-37{" + ex.Message + "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
        End Try
    End Sub

    Private Sub bbiExportMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportMap.ItemClick
        Try
            Using File As New SaveFileDialog
                File.Filter = "Bitmap|*.bmp|Jpeg|*.jpg|PNG|*.png"
                File.FileName = "Polter Karte"
                ' ToImage can return Nothing; then no file dialog is shown.
                Using map = MapControl.ToImage
                    If map IsNot Nothing AndAlso File.ShowDialog() = DialogResult.OK Then
                        ' FilterIndex is 1-based and follows the filter order. A value of 1
                        ' selects BMP, 2 selects JPEG, and any other value falls through to PNG.
                        map.Save(File.FileName, If(File.FilterIndex = 1, System.Drawing.Imaging.ImageFormat.Bmp, If(File.FilterIndex = 2, System.Drawing.Imaging.ImageFormat.Jpeg, System.Drawing.Imaging.ImageFormat.Png)))
                        LanviVo.C_MssgBox.Meldung("IN-GM-04{" + File.FileName + "}", LanviVo.ucMssgBoxTyp.Information, "", "")
                    End If
                End Using
            End Using
        Catch ex As Exception
            LanviVo.C_MssgBox.Meldung("FE-GM-01{" & vbNewLine & ex.Message + "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
        End Try
    End Sub

    Private Sub btsHidePolterInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsHidePolterInfo.ItemClick
        For j = 0 To olPOI.Markers.Count - 1
            If TypeOf olPOI.Markers(j) Is GMapMarkerInfo Then
                ' Only GMapMarkerInfo markers are changed. When the toggle is checked their
                ' tooltips are hidden, and when it is unchecked they are shown all the time.
                olPOI.Markers(j).ToolTipMode = If(btsHidePolterInfo.Checked, MarkerTooltipMode.Never, MarkerTooltipMode.Always)

                ' The inner marker and its wrapper are both repositioned, so each is drawn at its
                ' current local coordinates.
                MapControl.UpdateMarkerLocalPosition(CType(olPOI.Markers(j), GMapMarkerInfo).InnerMarker)

                MapControl.UpdateMarkerLocalPosition(olPOI.Markers(j))

                ' The map is redrawn once for each info marker, inside the loop.
                MapControl.Refresh()
            End If
        Next
    End Sub
End Class
