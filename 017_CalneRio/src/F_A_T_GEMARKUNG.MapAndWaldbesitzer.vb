' Handles the map and forest-owner parts of the Gemarkung form. A click on a map polygon, route or
' marker has two modes, chosen by bbiSpeichern.Enabled. With saving disabled, the click focuses
' the grid row whose ID matches the object's GeoTag. With saving enabled, a right-click on an
' object of the current record deletes it after confirmation: the object leaves gOverlay and its
' tag is collected in alDelMapObj. Grid filter and focus events, the map toggle and shapefile
' import redraw the map through RefreshGmap. The Waldbesitzer sub-grid over dtGemWaldbesizter adds
' owners via address lookup and validates mandatory columns.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET.WindowsForms
Imports LanviVo
Imports ValvaLia.C_Common
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports WfpLocCore
Imports C_Map = LanreTo.C_Map
Imports WfpRepCore
Imports WfpNGgen

Partial Public Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Converts decimal degrees to a degrees-minutes-seconds string, working on the absolute value
    ''' and adding the sign in front. For -7.5125: G = 7, M = Int(0.5125*60 = 30.75) = 30, S =
    ''' (30.75-30)*60 = 45, giving "-7° 30' 45''". Seconds are rounded to two decimals.
    ''' </summary>
    Private Function CalcGMS(pDec As Double) As String
        Dim GMS As String
        Dim G As Integer = Int(Math.Abs(pDec))
        Dim M As Integer = Int((Math.Abs(pDec) - G) * 60)
        Dim S As Double = Math.Round(((Math.Abs(pDec) - G) * 60 - M) * 60, 2, MidpointRounding.AwayFromZero)
        GMS = If(pDec < 0, "-", "") & CStr(G) & "° " & CStr(M) & "' " & CStr(S) & "''"
        Return GMS
    End Function

    ''' <summary>
    ''' Gives "NEW" while a record is being created (bbiNeu.Tag = "NEW"), otherwise the focused
    ''' row's ID, or "" when no data row is focused. The click handlers compare it with a map
    ''' object's ID_TABLE to keep edits to the current record.
    ''' </summary>
    Private Function GetGemarkungID() As String
        Dim strID As String = ""
        If bbiNeu.Tag = "NEW" Then
            strID = "NEW"
        Else
            If gvGemarkung.FocusedRowHandle >= 0 Then
                strID = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString
            End If
        End If
        Return strID
    End Function

    Private Sub bbiAlleZeigen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlleZeigen.ItemClick
        MapControl.ZoomAllGeoObjects()
    End Sub

    Private Sub bbiExportMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportMap.ItemClick
        Try
            Dim SaveFileDialog As New SaveFileDialog
            SaveFileDialog.Filter = "PNG (*.png)|*.png"
            SaveFileDialog.FileName = "Kartenausdruck"

            ' The Using block disposes the rendered image whether or not the user confirms the
            ' dialog.
            Using mBit As Image = MapControl.ToImage()
                If (mBit IsNot Nothing) Then
                    If (SaveFileDialog.ShowDialog() = DialogResult.OK) Then
                        mBit.Save(SaveFileDialog.FileName)
                        C_MssgBox.Meldung("IN-GM-04{" & SaveFileDialog.FileName & "}", ucMssgBoxTyp.Information, "", "")
                    End If
                End If
            End Using
        Catch ex As Exception
            ' Any failure from rendering or saving ends here and is shown with the exception text.
            C_MssgBox.Meldung("FE-GM-01{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
        End Try
    End Sub

    Private Sub gmcGMap_OnPolygonClick(item As GMap.NET.WindowsForms.GMapPolygon, e As MouseEventArgs) Handles ucMap.Map_OnPolygonClick
        Dim GMO As GMap.NET.WindowsForms.GMapOverlay = gOverlay
        ' Saving disabled means no edit is in progress, so the click only navigates the grid.
        If bbiSpeichern.Enabled = False Then
            Dim strID As String = DirectCast(DirectCast(item, GMap.NET.MapRoute).Tag, GeoTag).ID_TABLE
            Dim index As Integer
            ' Searches the ID column by display text, starting at row 0 because index is still 0.
            ' A miss returns Integer.MinValue, the grid's invalid row handle.
            index = gvGemarkung.LocateByDisplayText(index, gvGemarkung.Columns("ID"), strID) 'ID im Grid suchen
            ' Refocuses only on a real, different row, so clicking the current record's object
            ' raises no focus change.
            If index <> Integer.MinValue AndAlso index <> gvGemarkung.FocusedRowHandle Then 'Zeile gefunden?
                gvGemarkung.FocusedRowHandle = index 'Zeile aktivieren
            End If
        Else
            ' In edit mode, objects that belong to another record may not be touched; the message
            ' names the current record.
            If GetGemarkungID() <> DirectCast(DirectCast(item, GMap.NET.MapRoute).Tag, GeoTag).ID_TABLE Then
                C_MssgBox.Meldung("FE-GM-06{" & uctGemarkung.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

            ' Only a right-click deletes; a left-click in edit mode does nothing here.
            If e.Button = MouseButtons.Right Then 'Löschen
                If C_MssgBox.Meldung("SI-GM-03", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    ' The tag is queued before the polygon leaves the overlay, so the record of
                    ' the deletion survives the removal.
                    alDelMapObj.Add(DirectCast(item, GMap.NET.MapRoute).Tag)
                    Dim GeoT As GeoTag = DirectCast(DirectCast(item, GMap.NET.MapRoute).Tag, GeoTag)
                    GMO.Polygons.Remove(item)
                    Dim I As Integer
                    ' Walks backwards so removing a marker does not shift the indices still to be
                    ' visited.
                    For I = GMO.Markers.Count - 1 To 0 Step -1
                        Dim GeoT2 As GeoTag = GMO.Markers.Item(I).Tag
                        ' Markers count as part of this polygon when GeoTyp, ID_TABLE and
                        ' ID_TABLE_GEO all match its tag; they are removed with it.
                        If (GeoT2.GeoTyp = GeoT.GeoTyp) And (GeoT2.ID_TABLE = GeoT.ID_TABLE) And (GeoT2.ID_TABLE_GEO = GeoT.ID_TABLE_GEO) Then
                            GMO.Markers.Remove(GMO.Markers.Item(I))
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the polygon handler for routes, with its own confirmation message.
    ''' </summary>
    Private Sub gmcGMap_OnRouteClick(item As GMap.NET.WindowsForms.GMapRoute, e As MouseEventArgs) Handles ucMap.Map_OnRouteClick
        Dim GMO As GMap.NET.WindowsForms.GMapOverlay = gOverlay
        If bbiSpeichern.Enabled = False Then
            Dim strID As String = DirectCast(DirectCast(item, GMap.NET.MapRoute).Tag, GeoTag).ID_TABLE
            Dim index As Integer
            index = gvGemarkung.LocateByDisplayText(index, gvGemarkung.Columns("ID"), strID) 'ID im Grid suchen
            If index <> Integer.MinValue AndAlso index <> gvGemarkung.FocusedRowHandle Then 'Zeile gefunden?
                gvGemarkung.FocusedRowHandle = index 'Zeile aktivieren
            End If
        Else
            If GetGemarkungID() <> DirectCast(DirectCast(item, GMap.NET.MapRoute).Tag, GeoTag).ID_TABLE Then
                C_MssgBox.Meldung("FE-GM-06{" & uctGemarkung.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

            If e.Button = MouseButtons.Right Then 'Löschen
                If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    alDelMapObj.Add(DirectCast(item, GMap.NET.MapRoute).Tag)
                    ' GeoT is untyped here, so its GeoTyp, ID_TABLE and ID_TABLE_GEO members are
                    ' resolved at run time in the comparison below.
                    Dim GeoT = DirectCast(item, GMap.NET.MapRoute).Tag
                    GMO.Routes.Remove(item)
                    Dim I As Integer
                    For I = GMO.Markers.Count - 1 To 0 Step -1
                        Dim GeoT2 As GeoTag = GMO.Markers.Item(I).Tag
                        If (GeoT2.GeoTyp = GeoT.GeoTyp) And (GeoT2.ID_TABLE = GeoT.ID_TABLE) And (GeoT2.ID_TABLE_GEO = GeoT.ID_TABLE_GEO) Then
                            GMO.Markers.Remove(GMO.Markers.Item(I))
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub gmcGMap_OnMarkerClick(item As GMap.NET.WindowsForms.GMapMarker, e As MouseEventArgs) Handles ucMap.Map_OnMarkerClick
        Dim GMO As GMap.NET.WindowsForms.GMapOverlay = gOverlay
        If bbiSpeichern.Enabled = False Then
            Dim strID As String = DirectCast(item.Tag, GeoTag).ID_TABLE
            Dim index As Integer
            index = gvGemarkung.LocateByDisplayText(index, gvGemarkung.Columns("ID"), strID) 'ID im Grid suchen
            If index <> Integer.MinValue AndAlso index <> gvGemarkung.FocusedRowHandle Then 'Zeile gefunden?
                gvGemarkung.FocusedRowHandle = index 'Zeile aktivieren
            End If
        Else
            ' Markers of polygons are skipped in edit mode; they are removed only together with
            ' their polygon in the polygon handler.
            If DirectCast(item.Tag, GeoTag).GeoTyp.StartsWith("POLYGON") Then Exit Sub
            If GetGemarkungID() <> DirectCast(item.Tag, GeoTag).ID_TABLE Then
                C_MssgBox.Meldung("FE-GM-06{" & uctGemarkung.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

            If e.Button = MouseButtons.Right Then 'Löschen
                If C_MssgBox.Meldung("SI-GM-04", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    ' Unlike polygons and routes, only the clicked marker itself is removed.
                    alDelMapObj.Add(item.Tag)
                    GMO.Markers.Remove(item)
                End If
            End If
        End If

    End Sub

    Private Sub gvGemarkung_HiddenEditor(sender As Object, e As EventArgs) Handles gvGemarkung.HiddenEditor
        ' Redraws when an editor closes and the filter text differs from the last one drawn; the
        ' Visible check skips this while the form is not shown.
        If Me.Visible AndAlso LastFilter <> gvGemarkung.FilterPanelText Then
            RefreshGmap(True)
        End If
    End Sub

    Private Sub gvGemarkung_ColumnFilterChanged(sender As Object, e As EventArgs) Handles gvGemarkung.ColumnFilterChanged
        ' Covers only the case of a cleared filter while LastFilter still holds a value.
        If gvGemarkung.FilterPanelText = "" AndAlso LastFilter <> "" Then
            RefreshGmap(True)
        End If
    End Sub

    Private Sub gvGemarkung_RowCountChanged(sender As Object, e As EventArgs) Handles gvGemarkung.RowCountChanged
        ' sender is late-bound; focus logic is rerun only when the focused handle still resolves
        ' to a data row.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvGemarkung_FocusedRowChanged(gvGemarkung, Nothing)
        End If
    End Sub

    Private Sub tgsShowMap_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowMap.CheckedChanged
        ' Button states are recalculated with the current close-button state before the map is
        ' redrawn.
        EnableButtons(bbiClose.Enabled)
        RefreshGmap(True)
    End Sub

    Private Sub bbiAddWaldbesizter_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim ValueID As String = ""
        Dim F As New F_Adresse_Suchen

        ' Uses the organisation ACL when one is chosen, else the shared one. Prefixing "0" lets an
        ' empty ValueID convert to 0, which fails the > 0 check.
        If F.Run(ValueID, "ADR_WALDB_HELP", If(uchACLOrg.ValueID = "", C_SharedData.ID_ACL, uchACLOrg.ValueID)) _
        AndAlso CInt("0" & ValueID) > 0 Then
            ' "ID=0" & ValueID keeps the SQL well-formed, e.g. "15" gives "ID=015".
            Dim dtTemp As DataTable = C_Data.Table("SELECT ID,KURZBEZEICHNUNG FROM ADR WHERE ID=0" & ValueID)
            If dtTemp.Rows.Count > 0 Then
                Dim drNew As DataRow = dtGemWaldbesizter.NewRow
                ' ID and ID_T_GEMARKUNG start at 0 and ANTEIL at 0; ANTEIL must be non-empty to
                ' pass ValidWBRow, and 0 passes.
                drNew("ID") = 0
                drNew("ID_T_GEMARKUNG") = 0
                drNew("ID_ADR_WB") = CInt("0" & ValueID)
                drNew("KURZBEZEICHNUNG") = dtTemp.Rows(0)("KURZBEZEICHNUNG").ToString
                drNew("ANTEIL") = 0
                dtGemWaldbesizter.Rows.Add(drNew)
                gvAdrWB.RefreshData()
            End If
            dtTemp = Nothing
        End If
    End Sub

    Private Sub AdrWB_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcAdrWB.ProcessGridKey
        ' Pressing Ctrl in edit mode opens the address lookup, but only on the ID_ADR_WB column
        ' and only when the grid is editable.
        If bbiSpeichern.Enabled AndAlso e.KeyCode = Keys.ControlKey AndAlso e.Control Then
            If gvAdrWB.Editable Then
                If gvAdrWB.FocusedColumn.FieldName = "ID_ADR_WB" Then
                    Dim ValueID As String = ""
                    ' The lookup opens pre-filled with the focused row's current owner ID, or
                    ' empty on the new item row.
                    If gvAdrWB.FocusedRowHandle >= 0 Then
                        ValueID = gvAdrWB.GetDataRow(gvAdrWB.FocusedRowHandle)("ID_ADR_WB").ToString
                    End If

                    Dim F As New F_Adresse_Suchen
                    If F.Run(ValueID, "ADR_WALDB_HELP", If(uchACLOrg.ValueID = "", C_SharedData.ID_ACL, uchACLOrg.ValueID)) _
                     AndAlso CInt("0" & ValueID) > 0 Then
                        Dim dtTemp As DataTable = C_Data.Table("SELECT ID,KURZBEZEICHNUNG FROM ADR WHERE ID=0" & ValueID)
                        If dtTemp.Rows.Count > 0 Then
                            ' The three cell writes are batched, then the row is posted and
                            ' repainted; choosing a new owner resets ANTEIL to 0.
                            gvAdrWB.BeginDataUpdate()
                            gvAdrWB.SetRowCellValue(gvAdrWB.FocusedRowHandle, "ID_ADR_WB", CInt("0" & ValueID))
                            gvAdrWB.SetRowCellValue(gvAdrWB.FocusedRowHandle, "KURZBEZEICHNUNG", dtTemp.Rows(0)("KURZBEZEICHNUNG").ToString)
                            gvAdrWB.SetRowCellValue(gvAdrWB.FocusedRowHandle, "ANTEIL", 0)
                            gvAdrWB.EndDataUpdate()
                            gvAdrWB.UpdateCurrentRow()
                            gvAdrWB.RefreshRow(gvAdrWB.FocusedRowHandle)
                        End If
                        dtTemp = Nothing
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gvAdrWB_ShownEditor(sender As Object, e As EventArgs) Handles gvAdrWB.ShownEditor
        Dim View As GridView = TryCast(sender, GridView)
        ' Marks the editor as modified on the new item row, so the row is taken as changed even if
        ' the user keeps the shown value.
        If View.IsNewItemRow(View.FocusedRowHandle) Then
            View.ActiveEditor.IsModified = True
        End If
    End Sub

    Private Sub gvWaldbesizter_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvAdrWB.CellValueChanged
        If e.Column.FieldName = "ID_ADR_WB" Then
            ' A null, DBNull or empty owner ID clears the short name.
            If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse e.Value.ToString = "" Then
                gvAdrWB.SetRowCellValue(e.RowHandle, "KURZBEZEICHNUNG", "")
            Else
                ' Val reads the leading number, so "12abc" looks up ID 12; an unknown ID leaves
                ' the name unchanged.
                Dim dtTemp As DataTable = C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID=" & CLng(Val(e.Value.ToString)))
                If dtTemp.Rows.Count > 0 Then
                    gvAdrWB.SetRowCellValue(e.RowHandle, "KURZBEZEICHNUNG", dtTemp.Rows(0)("KURZBEZEICHNUNG").ToString)
                End If
                dtTemp = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns a boxed Boolean: False when not editing, True once the row is handled. A negative
    ''' focused handle, as on the new item row, cancels the pending input instead of deleting.
    ''' </summary>
    Private Function ButtonDeleteWalbesitzerClick()
        Dim blnReturn As Object = False
        If bbiSpeichern.Enabled Then
            If gvAdrWB.FocusedRowHandle < 0 Then
                gvAdrWB.CloseEditor()
                gvAdrWB.CancelUpdateCurrentRow()
                blnReturn = True
            Else
                gvAdrWB.DeleteRow(gvAdrWB.FocusedRowHandle)
                blnReturn = True
            End If
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' Only ID_ADR_WB and ANTEIL are mandatory. Each one's error is cleared first, and the loop
    ''' stops at the first empty one, so at most one column shows error text 2698.
    ''' </summary>
    Private Function ValidWBRow(rowIndex As Integer) As Boolean
        Dim blnReturn As Boolean = True
        Dim intCount As Integer = 0
        For intCount = 0 To gvAdrWB.Columns.Count - 1
            Select Case gvAdrWB.Columns(intCount).FieldName
                Case "ID_ADR_WB", "ANTEIL" 'mandatory fields
                    gvAdrWB.SetColumnError(gvAdrWB.Columns(intCount), "")
                    If gvAdrWB.GetRowCellValue(rowIndex, gvAdrWB.Columns(intCount).FieldName) Is Nothing OrElse _
                       gvAdrWB.GetRowCellValue(rowIndex, gvAdrWB.Columns(intCount).FieldName).ToString = "" Then
                        gvAdrWB.SetColumnError(gvAdrWB.Columns(intCount), ColString.Item("2698"))
                        blnReturn = False
                        Exit For
                    End If
            End Select
        Next
        Return blnReturn
    End Function

    Private Sub gvAdrWB_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvAdrWB.InvalidRowException
        ' NoAction suppresses the grid's default message; the column error from ValidWBRow stays
        ' as the only hint and the row remains in edit.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub gvAdrWB_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvAdrWB.ValidateRow
        e.Valid = ValidWBRow(e.RowHandle)
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim ID As Integer = 0

        If gvGemarkung.FocusedRowHandle >= 0 Then
            ' The string ID is converted to Integer implicitly; with no focused row the detail
            ' form gets 0.
            ID = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString
        End If

        Dim F As New F_DetailInfo
        F.Run(ID, "T_GEMARKUNG")
        F.Dispose()
    End Sub

    Private Sub bbiGeoShapeImport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGeoShapeImport.ItemClick
        ' Import needs a focused record to attach the geometry to.
        If gvGemarkung.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim ID_T_GEMARKUNG As String = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("ID").ToString

        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Filter = "shp|*.shp"
        OpenFileDialog.Title = C_Loc.MeldungText("IN-G1-12")
        OpenFileDialog.FileName = ""
        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            Dim FilePath As String
            Dim bolRefresh As Boolean = False
            FilePath = OpenFileDialog.FileName
            Dim dtGeoShp As DataTable = C_Map.GeoFromShp(Me, FilePath)
            ' A Nothing result from GeoFromShp ends the import without a further message here.
            If dtGeoShp Is Nothing Then Exit Sub
            If dtGeoShp.Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-15", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If

            ' A single shape is inserted directly; several shapes go through a selection list.
            If dtGeoShp.Rows.Count = 1 Then
                If GeoObject_InsertFromShp(ID_T_GEMARKUNG, dtGeoShp.Rows(0)) > 0 Then
                    C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
                    bolRefresh = True
                End If
            Else
                C_MssgBox.Meldung("IN-SD-02", ucMssgBoxTyp.Information, "", "")
                Dim outID As String = ""
                ' Multiselect is switched off so exactly one shape can be chosen.
                C_Position.GridHelpMultiselect = False
                Dim strGeoShp As String = C_Map.GeoShp_DatatableToSql(dtGeoShp)
                If strGeoShp = "" Then Exit Sub
                If C_Position.GridHelp(Me, ColString.Item("1296"), outID, strGeoShp) Then
                    If outID <> "" Then
                        ' outID is used as the row position in dtGeoShp, so the list returns row
                        ' indices.
                        If GeoObject_InsertFromShp(ID_T_GEMARKUNG, dtGeoShp.Rows(CInt(outID))) > 0 Then
                            C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
                            bolRefresh = True
                        End If
                    End If
                End If
            End If
            ' The map is redrawn only after a successful insert.
            If bolRefresh Then
                RefreshGmap(False)
            End If
        End If
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' The user model number is kept in the item's Name; a non-numeric name gives 0.
        Dim lngUserModel As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)
        ' Keeps the model number read before the dialog, so InitModelle_Spalten gets it alongside
        ' lngUserModel as it stands after Run.
        Dim lngColumnCount As Integer = lngUserModel

        Dim streamLayout As Stream = New MemoryStream()
        ' The current full grid layout is handed to the models dialog as a stream.
        gcGemarkung.MainView.SaveLayoutToStream(streamLayout, OptionsLayoutBase.FullLayout)

        ' Help mode uses its own lookup key with the suffix "_HELP".
        Dim strLookupID As String = "F_GEMARKUNG" & If(bolHelp, "_HELP", "")

        Dim F As New F_ModelsDX
        F.Run(strLookupID, "", lngUserModel, streamLayout)
        F.Dispose()

        InitModelle_Spalten(lngColumnCount, lngUserModel)
    End Sub
End Class
