' Handles the buttons, close logic and grid events of a ribbon form that edits one
' STEH_PROTOKOLL_KOPF header record and its STEH_PROTOKOLL detail rows, each row optionally linked
' to a GEO_POSITION point shown on a map. Save, edit, new, delete and cancel all branch on the
' selected tab page, so each button acts on either the header or the focused grid row. Shared
' state ties the handlers together: IdStehProtokolKopf is 0 until the header is first inserted,
' bbiNeu.Tag is "NEW" for a pending row insert and "" for an update, and the Enabled state of
' bbiSpeichern, bbiBearbeiten and bbiClose is read as the edit-mode flag. The header is locked
' right after its insert, the lock is released on close, and bolChange tells the MDI manager
' whether anything was saved.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET.WindowsForms
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports CalneRio
Imports WfpNGgen
Imports DorlaVex.C_Data
Imports LanviVo.C_Lock
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout

Partial Public Class F_StehProtokol
    Inherits RibbonForm

    ''' <summary>
    ''' Closing is treated as unsaved when bbiSpeichern is still enabled; the Yes path clicks save
    ''' and, if the button is still enabled afterwards, the save is taken as aborted by one of its
    ''' early exits and the close is cancelled.
    ''' </summary>
    Private Sub F_StehProtokol_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22") 'Änderungen wurden noch nicht gespeichert. Wollen Sie Speichern?
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' With no header inserted yet there is nothing to reload, and bbiAbbrechen
                    ' would call Me.Close again in that case, so it is only clicked for an
                    ' existing header.
                    If IdStehProtokolKopf = 0 Then
                    Else
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The grid layout is stored before the lock and the MDI entry are released.
        Call C_Position.SaveFormDX(Me, {gcStamm})
        ' A read-only form never edits, so only a writable form releases the header lock.
        If bolReadOnly = False Then ' Datensatz freigeben
            LockOff("ID_STEH_PROTOKOLL_KOPF", IdStehProtokolKopf)
        End If
        ' bolChange becomes True after any successful save, so the MDI manager learns whether this
        ' header changed during the session.
        Call c_mdi.MDIFormClose(Handle, bolChange, IdStehProtokolKopf)
    End Sub

    Private Sub xtcStehProt_Click(sender As Object, e As EventArgs) Handles xtcStehProtokoll.Click


        ' Button state is only re-applied when not editing, so clicking the tab control cannot
        ' leave an open edit.
        If bbiSpeichern.Enabled = False Then Call EnableButtons(True)

    End Sub

    Private Sub F_StehProtokol_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' A new header has no rows or markers yet, so only the date field gets focus.
        If IdStehProtokolKopf = 0 Then
            ucdProtokoll.Focus()
            Exit Sub
        End If

        ' Zooming is skipped for a single marker and runs only when more than one point is on the
        ' POI overlay.
        If goPOI.Markers.Count > 1 Then
            MapControl.ZoomAndCenterMarkers(goPOI.Id)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick


        Me.Close()

    End Sub

    ''' <summary>
    ''' Saves whichever tab is selected; each validation failure exits before any database write and
    ''' before EnableButtons(True), which FormClosing and bbiSpeichernClose rely on to detect a
    ''' failed save.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim lngID As Integer
        Dim strSQL As String
        Dim PArrayStehPro() As SqlParameter
        Dim dtTmp As DataTable
        Dim strTable As String
        Dim strKeyOrSQL As String
        Dim arlFields(,) As Object
        Dim bolRunFunzB_Korr_Kubatur As Boolean = False

        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStehProtokollKopf.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub

                ' The number check gets the number, the org ACL and the current header id; a
                ' failing check aborts the save with the number field focused.
                If C_Steh.CheckUqnNummer(uctNummer.Value, uchACLorg.ValueID, IdStehProtokolKopf) = False Then
                    C_MssgBox.Meldung("FE-SH-01", ucMssgBoxTyp.Critical, "", "")
                    uctNummer.Focus()
                    Exit Sub
                End If

                If IdStehProtokolKopf = 0 Then
                    strSQL = "wfp_STEH_PROTOKOLL_KOPF_INS"
                    PArrayStehPro = {ParBindNVarCh("pNummer", 20, uctNummer.Value),
                                     ParBindInt32("pIdAcl", ID_ACL),
                                     ParBindInt32("pIdUSers", ID_User),
                                     ParBindInt32("pIdUsersAnderung", ID_User)}
                    ' The insert procedure returns the new header id in the first cell of its
                    ' result; the id is stored at once so every later save updates this record.
                    lngID = CInt(Table(strSQL, PArrayStehPro).Rows(0)(0))
                    IdStehProtokolKopf = lngID
                    ' The fresh record is locked right away, like an opened one, and FormClosing
                    ' releases the lock again.
                    LockOn("ID_STEH_PROTOKOLL_KOPF", IdStehProtokolKopf)
                Else
                    ' The stored values are read before they are overwritten so a change can be
                    ' detected; the LEFT JOIN with COUNT yields CNT 0 for a header without rows.
                    dtTmp = Table("SELECT KORR_FAKTOR, ID_T_STEH_WUCHSREGION, COUNT (STEH_PROTOKOLL.ID) AS CNT" &
                                        " FROM STEH_PROTOKOLL_KOPF LEFT JOIN STEH_PROTOKOLL ON STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF = STEH_PROTOKOLL_KOPF.ID " &
                                        " WHERE STEH_PROTOKOLL_KOPF.ID = " & IdStehProtokolKopf &
                                        "GROUP BY STEH_PROTOKOLL_KOPF.KORR_FAKTOR,STEH_PROTOKOLL_KOPF.ID_T_STEH_WUCHSREGION")
                    If dtTmp.Rows.Count > 0 Then
                        ' The comparison is on text: stored KORR_FAKTOR "1.1" against control
                        ' value "1.2" with CNT 3 prompts, while the same change with CNT 0 does
                        ' not, because there are no rows to recalculate.
                        If ((dtTmp.Rows(0).Item("KORR_FAKTOR").ToString <> ucnKorr_Faktor.Value) Or (dtTmp.Rows(0).Item("ID_T_STEH_WUCHSREGION").ToString <> uchWuchsRegion.ValueID)) And dtTmp.Rows(0).Item("CNT") <> 0 Then
                            If C_MssgBox.Meldung("SI-SH-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                                bolRunFunzB_Korr_Kubatur = True
                            End If
                        End If
                    End If
                    dtTmp = Nothing
                End If

                strTable = "STEH_PROTOKOLL_KOPF"
                strKeyOrSQL = "ID"
                ' Each pair maps a column to a control or a raw value; ID_User and the literal
                ' GETDATE() are passed as values, not controls.
                arlFields = {{"NUMMER", uctNummer},
                {"ID_USERS_ANDERUNG", ID_User},
                {"DATUM_ANDERUNG", "GETDATE()"},
               {"DATUM_PROTOKOLL", ucdProtokoll},
               {"KORR_FAKTOR", ucnKorr_Faktor},
               {"ID_ACL_ORG", uchACLorg},
                {"ID_T_STEH_WUCHSREGION", uchWuchsRegion},
                {"ID_T_FWJ", uchFWJ},
               {"ZUSATZTEXT", uctZusatzText},
               {"ID_AUFTRAG_KOPF", uchAuftragKopf},
               {"ID_ADR_WB", uchWaldbesitzer},
               {"ID_T_QUASATOR", uchQuasator},
               {"ID_T_GEMARKUNG", uchGemarkung},
               {"ID_T_KLR_BETRIEBSNR", uchBetriebsNr},
               {"ID_OBRINO_KOPF", uchObrinoMassnahme},
               {"ID_T_KLR_PROJEKT", uchProjekt},
               {"ID_T_RELTABLE1", uchRelTable1},
               {"ID_T_RELTABLE2", uchRelTable2},
               {"ID_T_RELTABLE3", uchRelTable3},
               {"ID_T_RELTABLE4", uchRelTable4},
               {"ID_T_RELTABLE5", uchRelTable5},
                {"ID_T_RELTABLE6", uchRelTable6},
                {"ID_T_RELTABLE7", uchRelTable7},
                {"ID_T_RELTABLE8", uchRelTable8},
                {"ID_T_RELTABLE9", uchRelTable9},
                {"ID_T_RELTABLE10", uchRelTable10},
                {"ID_T_RELTABLE11", uchRelTable11},
                {"ID_T_RELTABLE12", uchRelTable12},
                {"ID_T_RELTABLE13", uchRelTable13},
                {"ID_T_RELTABLE14", uchRelTable14},
                {"ID_T_RELTABLE15", uchRelTable15},
                {"ID_T_RELTABLE16", uchRelTable16},
                {"BEMERKUNG_INTERN", ucrBemerkungIntern},
                {"BEMERKUNG_EXTERN", ucrBemerkungExtern}}

                ' The header is written before recalculation so CalcKorrKubatur works on the new
                ' KORR_FAKTOR and ID_T_STEH_WUCHSREGION.
                ExecuteFormatSQL(strTable, strKeyOrSQL, IdStehProtokolKopf, arlFields)
                If bolRunFunzB_Korr_Kubatur Then
                    Call C_Steh.CalcKorrKubatur(IdStehProtokolKopf)
                    ' After recalculation the grid is reloaded and the editors are refilled from
                    ' the focused row, since KUBATUR values may have changed.
                    Call RefreshStamm(0)
                    gvStamm_FocusedRowChanged(Nothing, Nothing)
                End If
                Call EnableButtons(True)

            Case xtpStamm.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcProtokol) = False Then Exit Sub
                Call rcStehProtokol.Focus()

                ' Coordinates are optional; validation runs only when both latitude and longitude
                ' are filled in.
                Dim KoordLat As String = uctGeoPositionLat.Value
                Dim KoordLng As String = uctGeoPositionLong.Value
                Dim KoordSql As C_CoordWGS84

                If KoordLat <> "" And KoordLng <> "" Then
                    KoordSql = New C_CoordWGS84(KoordLat, KoordLng)
                    If KoordSql.IsValidWGS84 = False Then                        'Prüfung Fehler in den Koordinaten
                        C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Critical, "", "")
                        uctGeoPositionLat.Focus()
                        Exit Sub
                    End If
                End If


                ' bbiNeu sets Tag to "NEW" and bbiBearbeiten clears it, which decides between
                ' inserting a row and updating the focused one.
                If bbiNeu.Tag = "NEW" Then
                    strSQL = "wfp_STEH_PROTOKOLL_INS"
                    PArrayStehPro = {ParBindInt32("ID_STEH_PROTOKOLL_KOPF", IdStehProtokolKopf),
                                     ParBindInt32("ID_T_HOLZART", uchHolzart.ValueID),
                                     ParBindInt32("ID_T_STEH_BHD_STUFEN", uchStufe.ValueID),
                                     ParBindDec("STUCK", ucnStk.ValueSize, ucnStk.ValueDecimal, ucnStk.Value.Replace(",", "."))}
                    ' The procedure creates the row with its key fields and returns its id;
                    ' ExecuteFormatSQL then writes the full field set onto that same row.
                    lngID = CInt(Table(strSQL, PArrayStehPro).Rows(0)(0))
                Else
                    lngID = gvStamm.GetFocusedRowCellValue("ID")
                End If

                strTable = "STEH_PROTOKOLL"
                strKeyOrSQL = "ID"
                arlFields = {{"NUMMER", ucnStammNr},
                             {"ID_T_HOLZART", uchHolzart},
                             {"ID_T_STEH_BHD_STUFEN", uchStufe},
                             {"STUCK", ucnStk},
                             {"KUBATUR", ucnKubatur},
                             {"ID_T_NA", uchNA},
                             {"ID_T_KALAMITAET", uchKalamitat},
                             {"PARZELLE", uctParzelle}}

                ExecuteFormatSQL(strTable, strKeyOrSQL, lngID, arlFields)

                ' The "0" prefix keeps the literal numeric, so id 42 becomes ID=042; an unlinked
                ' row gives an empty string from the DBNull value.
                Dim CoordIS As String = Table("SELECT ID_GEO_POSITION FROM STEH_PROTOKOLL WHERE ID=0" & lngID).Rows(0)(0).ToString
                ' Rebuilt from the current fields because the earlier object exists only when both
                ' were filled; empty fields end up in the invalid branch below.
                KoordSql = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

                If KoordSql.IsValidWGS84 = False Then
                    If CoordIS <> "" Then 'Punkt wurde gelöscht aber dafür gibt es noch eine Koordinate in der DB
                        ' The link is cleared before the point is deleted, both in one batch, so
                        ' the row never points to a missing GEO_POSITION.
                        ExecuteSQL("UPDATE STEH_PROTOKOLL SET ID_GEO_POSITION = NULL WHERE ID = " & lngID &
                                        " " &
                                        "DELETE FROM GEO_POSITION WHERE ID = " & CoordIS)
                    End If
                Else
                    ' The geometry literal is built in the SRID stored under the STANDART_SRID
                    ' option.
                    Dim GeoSQL_Geometry As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Point(New GeoPoint(KoordSql.Latitude, KoordSql.Longitude))
                    If CoordIS = "" Then

                        ' The new point is linked through SCOPE_IDENTITY() in the
                        ' same batch as the insert.
                        ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                        " VALUES (" & ID_User & "," & ID_User & ",GETDATE() , GETDATE() , " & GeoSQL_Geometry & ") " &
                                        "UPDATE STEH_PROTOKOLL Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & lngID)
                    Else
                        ' An already linked point is updated in place, so ID_GEO_POSITION on the
                        ' row stays unchanged.
                        ExecuteSQL("UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & ID_User & " , " &
                                        " DATUM_ANDERUNG = GETDATE() ,   GEO = " & GeoSQL_Geometry & " WHERE ID =" & CoordIS)
                    End If
                End If

                ' Reloading with the saved id refocuses that row, which refills the editors and
                ' the map.
                Call RefreshStamm(lngID)
                EnableButtons(True)
                Call c_focus.SetFocus(Me, bbiNeu)
            Case Else
                ' Other tabs have nothing to save, so bolChange stays as it was.
                Exit Sub
        End Select
        bolChange = True
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick


        ' Enters edit mode and marks the next row save as an update.
        Call EnableButtons(False)
        bbiNeu.Tag = ""

        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStehProtokollKopf.Name
                Call ucdProtokoll.Focus()
            Case xtpStamm.Name
                ' A row without coordinates gets a marker at the current map centre, labelled with
                ' its latitude and longitude and keyed by the focused row's ID, so the user can
                ' place it.
                If (uctGeoPositionLat.Value = "") Or (uctGeoPositionLong.Value = "") Then
                    Call SelectGeoObject("", True)
                    AddPOIMarker(MapControl.Position, "Latit: " & MapControl.Position.Lat.ToString & vbCrLf & "Longtit: " & MapControl.Position.Lng.ToString, gvStamm.GetDataRow(gvStamm.FocusedRowHandle).Item("ID").ToString)
                End If
                ucnBHD.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Only the detail tab resets editors here; on other tabs the click just enters edit mode and
    ''' sets the "NEW" tag.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        Call EnableButtons(False)
        bbiNeu.Tag = "NEW"

        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStamm.Name
                ucnStammNr.Value = ""
                Call GenNewStamNr()
                ' A new row starts with STUCK 1; uchHolzart is not cleared, so the previous row's
                ' species carries over.
                ucnStk.Value = 1
                uchStufe.ValueID = ""
                uchStufe.Value = ""
                ucnBHD.Value = ""
                ucnKubatur.Value = ""
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                Call uctGeoPosition_ValueChanged()
                Call SelectGeoObject("", True)
                Call EnableButtons(False)
                ' With a species already carried over, input starts at BHD; otherwise the species
                ' must be picked first.
                If uchHolzart.Value = "" Then
                    uchHolzart.Focus()
                Else
                    Call c_focus.SetFocus(Me, ucnBHD)
                End If

        End Select
    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStamm.Name
                Dim intSt_ID As Integer = gvStamm.GetFocusedRowCellValue("ID")
                ' The grid row is removed only after the database delete succeeded and committed.
                If deleteProtokolDS(intSt_ID) = True Then
                    gvStamm.GetFocusedDataRow.Delete()
                    ' DoEvents lets the grid settle its focus after the delete before the new
                    ' focused row is read.
                    Application.DoEvents()
                    Dim lRowView As DataRow = gvStamm.GetDataRow(gvStamm.FocusedRowHandle)
                    ' A negative handle means no row is left, so the reload is done with id 0.
                    If gvStamm.FocusedRowHandle < 0 Then intSt_ID = 0 Else intSt_ID = lRowView.Item("ID").ToString()
                    lRowView = Nothing
                    Call RefreshStamm(intSt_ID)
                    Call EnableButtons(True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms and the delete procedure commits; any exception
    ''' rolls back, shows the message text in braces after the message key and returns False.
    ''' </summary>
    Private Function deleteProtokolDS(ID As String) As Boolean
        deleteProtokolDS = False
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            BeginTransaction()
            Try
                ExecuteSQL("wfp_STEH_PROTOKOLL_DEL", {ParBindInt32("ID", ID)})
                Commit()
                deleteProtokolDS = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                Rollback()
            End Try
        End If
    End Function

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick


        ' With no header saved there is nothing to restore, so the form closes; buttons are reset
        ' first because FormClosing decides on prompting from bbiSpeichern.Enabled.
        If IdStehProtokolKopf = 0 Then
            EnableButtons(True)
            Me.Close()
            Exit Sub
        End If

        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStehProtokollKopf.Name
                ' Reloads the header from the database, discarding unsaved edits.
                Call RefreshKopf()
            Case xtpStamm.Name
                ' Refills the editors from the focused grid row, discarding unsaved row edits.
                Call gvStamm_FocusedRowChanged(Nothing, Nothing)
        End Select

        Call EnableButtons(True)

    End Sub


    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick

        ' Only the detail tab has a grid to export; on any other tab the freshly created empty
        ' grid is passed.
        Dim gcExport As New GridControl
        Dim gvExport As New GridView

        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStamm.Name
                gcExport = gcStamm
                gvExport = gvStamm
        End Select

        c_grid.Export(gcExport, gvExport, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        ' As with export, only the detail tab supplies gcStamm; otherwise an empty new grid is
        ' previewed.
        Dim gcDruck As New GridControl

        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStamm.Name
                gcDruck = gcStamm
        End Select

        ' The preview title is the form caption, six spaces, then the tab caption.
        C_PrintXtra.DruckPreview(gcDruck, Me.Text & "      " & xtcStehProtokoll.SelectedTabPage.Text, 1)

    End Sub

    ''' <summary>
    ''' Also called directly with Nothing arguments from save, cancel and RowCountChanged, so it
    ''' reads only the view's focused row and never its parameters.
    ''' </summary>
    Private Sub gvStamm_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvStamm.FocusedRowChanged

        Dim lRowView As DataRow = gvStamm.GetDataRow(gvStamm.FocusedRowHandle)

        ' No focused row means an empty grid, so every editor is cleared and the map selection is
        ' reset.
        If gvStamm.FocusedRowHandle < 0 Then
            ucnStammNr.Value = ""
            ucnStk.Value = ""
            uchStufe.ValueID = ""
            uchStufe.Value = ""
            ucnBHD.Value = ""
            ucnKubatur.Value = ""
            uctParzelle.Value = ""
            uchHolzart.ValueID = ""
            uchHolzart.Value = ""
            uchHolzart.ValueLong = ""
            uchNA.ValueID = ""
            uchNA.Value = ""
            uchNA.ValueLong = ""
            uchKalamitat.ValueID = ""
            uchKalamitat.Value = ""
            uchKalamitat.ValueLong = ""
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            SelectGeoObject("", True)
        Else
            ucnStammNr.Value = lRowView.Item("NUMMER").ToString()
            ucnStk.Value = lRowView.Item("STUCK").ToString()
            uchStufe.ValueID = lRowView.Item("ID_T_STEH_BHD_STUFEN").ToString()
            uchStufe.Value = lRowView.Item("STUFE").ToString()
            ucnBHD.Value = lRowView.Item("BHD").ToString()
            ucnKubatur.Value = lRowView.Item("KUBATUR").ToString()
            uctParzelle.Value = lRowView.Item("PARZELLE").ToString()
            uchHolzart.ValueID = lRowView.Item("ID_T_HOLZART").ToString()
            uchHolzart.Value = lRowView.Item("T_HOLZART_KURZ").ToString()
            uchHolzart.ValueLong = lRowView.Item("T_HOLZART_LANG").ToString()
            uchNA.ValueID = lRowView.Item("ID_T_NA").ToString()
            uchNA.Value = lRowView.Item("T_NA_KURZ").ToString()
            uchNA.ValueLong = lRowView.Item("T_NA_LANG").ToString()
            uchKalamitat.ValueID = lRowView.Item("ID_T_KALAMITAET").ToString()
            uchKalamitat.Value = lRowView.Item("T_KALAMITAET_KURZ").ToString()
            uchKalamitat.ValueLong = lRowView.Item("T_KALAMITAET_LANG").ToString()
            ' Coordinates are stored with their own SRID and are converted to WGS84 for display in
            ' decimal form.
            Dim Koord As C_CoordWGS84 = C_Map.TransformCoordinateToWGS84(lRowView.Item("LATITUDE").ToString(), lRowView.Item("LONGITUDE").ToString(), lRowView.Item("SRID").ToString())
            uctGeoPositionLat.Value = Koord.Latitude_D
            uctGeoPositionLong.Value = Koord.Longitude_D
            SelectGeoObject(lRowView.Item("ID").ToString(), True)
        End If

        lRowView = Nothing
        ' Runs after both coordinate fields are set, so it sees the final pair.
        Call uctGeoPosition_ValueChanged()
        EnableButtons(True)

    End Sub

    Private Sub gvStamm_DataSourceChanged(sender As Object, e As EventArgs) Handles gvStamm.DataSourceChanged
        ' The map points are rebuilt whenever the grid gets a new data source.
        Call RefreshMapPoi()
    End Sub


    Private Sub gvStamm_RowCountChanged(sender As Object, e As EventArgs) Handles gvStamm.RowCountChanged

        ' sender is used late-bound; editors are refilled only when a focused data row exists,
        ' while the map refresh runs in every case.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            Call gvStamm_FocusedRowChanged(gvStamm, Nothing)
        End If
        RefreshMapPoi()
    End Sub

    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvStamm.BeforeLeaveRow

        ' Leaving a row is allowed only while bbiClose is enabled or ChangeInRefresh is set, so
        ' focus cannot move away from a row during an edit except by a refresh.
        e.Allow = bbiClose.Enabled Or ChangeInRefresh

    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim frmInfo As New F_DetailInfo
        ' F_DetailInfo shows details for the header id in STEH_PROTOKOLL_KOPF and is disposed
        ' after Run returns.
        frmInfo.Run(IdStehProtokolKopf, "STEH_PROTOKOLL_KOPF")
        frmInfo.Dispose()

    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick

        bbiSpeichern.PerformClick()
        ' bbiBearbeiten enabled after the save is read as success; after a failed save the form
        ' stays open.
        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If

    End Sub

    Private Sub gvStamm_DoubleClick(sender As Object, e As EventArgs) Handles gvStamm.DoubleClick

        ' Double-click starts editing only when the edit button is enabled and visible and the
        ' click hit a data row rather than a header or empty space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            If view.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub


    Private Sub uchWaldbesitzer_ValueDataSource() Handles uchWaldbesitzer.ValueDataSource

        ' Supplies the lookup query each time the Waldbesitzer selector asks for its data.
        uchSQL(uchWaldbesitzer, Waldbesitzer_DatasourceSQL)

    End Sub

    ''' <summary>
    ''' With a Gemarkung chosen and ADR_GEMARKUNGEN rows found, the list is limited to those ADR
    ''' ids; otherwise, even with a Gemarkung that has no rows, the general ADR_WALDB_HELP source
    ''' for the org ACL is used.
    ''' </summary>
    Private Function Waldbesitzer_DatasourceSQL() As String

        Dim strFrom As String = ""
        Dim strWhere As String = ""
        Dim strGemarkungIDs As String = ""
        Dim dtTmp As DataTable

        If uchGemarkung.ValueID <> "" Then
            dtTmp = Table("SELECT  ADR_GEMARKUNGEN.ID_ADR_WB FROM ADR_GEMARKUNGEN " &
                          " WHERE ADR_GEMARKUNGEN.ID_T_GEMARKUNG=0" & Val(uchGemarkung.ValueID))
            For i As Integer = 0 To dtTmp.Rows.Count - 1
                ' Builds a comma list, e.g. rows 12 and 34 give "12,34".
                strGemarkungIDs = strGemarkungIDs & IIf(strGemarkungIDs = "", "", ",") & dtTmp.Rows(i).Item("ID_ADR_WB").ToString
            Next
            dtTmp = Nothing
        End If

        If strGemarkungIDs = "" Then
            ' The "0" prefix turns an empty ValueID into 0 and "7" into 7.
            MainFromWhere("ADR_WALDB_HELP", strFrom, strWhere, CInt("0" & uchACLorg.ValueID))
        Else
            strFrom = "ADR"
            ' The leading 0 merges with the first id, so "12,34" becomes IN ( 012,34), matching 12
            ' and 34.
            strWhere = " ADR.ID IN ( 0" & strGemarkungIDs & ")"
        End If

        ' WHERE is appended only when a condition exists.
        Return "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" &
                    " FROM " & strFrom & IIf(strWhere = "", "", " WHERE " & strWhere)

    End Function
End Class
