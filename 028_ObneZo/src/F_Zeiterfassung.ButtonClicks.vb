' Ribbon button handlers and the grid focus handler for a time-entry form, which moves records
' between the focused row of gvArbeitsZeit, the editor controls and the database. bbiNeu.Tag is
' state shared across calls: bbiNeu_ItemClick sets it to "NEW", and bbiSpeichern_ItemClick reads
' it to decide between creating and updating a record and which columns to write. Saving checks
' the required groups and coordinates, creates a row through a stored procedure when the record is
' new, writes the editor values with C_Layout.ExecuteFormatSQL, and then keeps the linked
' GEO_POSITION row in step before refreshing the grid. gvStamm_FocusedRowChanged loads a row into
' the editors, decides which of the worker, machine and catalog lookups may be edited, and is
' reused by Cancel to throw away edits.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_Layout
Imports CalbeTra.c_format
Imports JalviVia.C_PrintXtra
Imports ValvaLia
Imports ValvaLia.C_Focus
Imports DorlaVex
Imports GalleZa
Imports LanreTo.C_AppSettings

Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' A locked lookup is cleared before validation, so its value reaches neither the required
        ' checks nor the saved columns.
        If uchArbeiter.ValueLock Then uchArbeiter.Value = ""
        If uchMaschinenbuch.ValueLock Then uchMaschinenbuch.Value = ""
        If uchWarenkatalog.ValueLock Then uchWarenkatalog.Value = ""

        ' OrElse stops at the first group that fails, and the handler leaves before any database
        ' write.
        If Not RequiredCheckDX("", gcAllgemein) OrElse
               Not RequiredCheckDX("", gcBetriebswirtschaft) OrElse
               Not RequiredCheckDX("", gcKosten) OrElse
               Not RequiredCheckDX("", gcWGS) Then
            Exit Sub
        End If


        ' Coordinates are checked only when both fields are filled. If either is blank, the check
        ' is skipped and the geo position is dealt with further down instead.
        If Not uctGeoPositionLat.Value = "" And Not uctGeoPositionLong.Value = "" Then
            Dim po_geoCoordsWeb = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            If Not po_geoCoordsWeb.IsValidWGS84 Then
                C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Error, "", "")
                uctGeoPositionLat.Focus()
                Exit Sub
            End If
        End If

        Me.rcData.Focus()
        Dim id_ZeitErfassung As Integer
        Dim str_ID_GEO_POSITION = ""
        ' Tag "NEW" comes from bbiNeu_ItemClick. Otherwise the focused row supplies the ID, and a
        ' DBNull ID_GEO_POSITION becomes "" through ToString, which marks "no linked geo row"
        ' below.
        If bbiNeu.Tag = "NEW" Then
            id_ZeitErfassung = 0
        Else
            id_ZeitErfassung = Me.gvArbeitsZeit.GetFocusedRowCellValue("ID")
            str_ID_GEO_POSITION = Me.gvArbeitsZeit.GetFocusedRowCellValue("ID_GEO_POSITION").ToString()
        End If

        ' A negative result from the custom check cancels the save. New records reach it with ID
        ' 0.
        If CustPrufungBeforeSave(id_ZeitErfassung) < 0 Then Exit Sub
        ' For a new record, the stored procedure creates the row, and the first column of its
        ' first result row is taken as the new ID. Tag is cleared only in that case, so the field
        ' list below is built as for an existing row.
        If id_ZeitErfassung = 0 Then

            Const str_StoredProcedure = "midetor_ZEIT_ERFASSUNG_INS"
            Dim sqlParams = New SqlParameter() {
                        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("pDATUM", DateTime.Now),
                        C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}

            Dim dt = C_Data.Table(str_StoredProcedure, sqlParams)
            If dt.Rows.Count > 0 Then
                id_ZeitErfassung = dt.Rows(0)(0)
                bbiNeu.Tag = ""
            End If

        End If

        Const str_Tabellenname_heute = "ZEIT_ERFASSUNG"
        Const str_Suchfeld = "ID"
        Dim str_Suchwert As String = CStr(id_ZeitErfassung)
        ' Each pair holds a column name and a value or editor control. Names chosen by IIf depend
        ' on Tag and on whether the time editors are enabled. Example: after the procedure returns
        ' ID 57, Tag is "", so the ID_ACL and ID_USERS names become empty and DATUM_ANDERUNG gets
        ' GETDATE().
        Dim str_Felder As Object(,) = {
            {IIf(bbiNeu.Tag = "NEW", "ID_ACL", ""), C_SharedData.ID_ACL},
            {IIf(bbiNeu.Tag = "NEW", "ID_USERS", ""), C_SharedData.ID_User},
            {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
            {IIf(bbiNeu.Tag = "NEW", "", "DATUM_ANDERUNG"), "GETDATE()"},
            {"DATUM_BUCHUNG", ucdBuchungsDatum},
            {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
            {"ID_ADR_ARB", uchArbeiter},
            {"ID_MASCHINENBUCH", uchMaschinenbuch},
            {"ID_WARENKATALOG", uchWarenkatalog},
            {"ID_T_KLR_LOHNARTEN", uchLohnarten},
            {"MENGE", ucnMenge},
            {"ERFASSUNGSMENGE", ucnErfassteMenge},
            {"ID_T_KLR_STUNDENFAKTOR", uchStundenFaktor},
            {"ID_T_KLR_KOSTENTRAEGER", uchKostenTraeger},
            {"ID_T_KLR_TAETIGKEIT", uchTaetigKeit},
            {"ID_T_QUASATOR", uchQuasator},
            {"ID_T_KLR_KOSTENART", uchKostenArt},
            {"ID_T_KLR_PROJEKT", uchProjekt},
            {"ID_T_KLR_ERLOESGRUPPE", uchErloesGruppe},
            {"ID_T_KLR_BETRIEBSNR", uchBetriebsNr},
            {"ID_OBRINO_KOPF", uchObrinoMassnahme},
            {"KOSTEN_SATZ", ucnKostenSatz},
            {"ID_T_KLR_KOSTENFAKTOR", uchKostenFaktor},
            {"BEMERKUNG", ucrBemerkung},
            {"NICHT_VERRECHNEN", uccNichtVerrechnen},
            {IIf(teTimeStart.Enabled, "TIME_START", ""), teTimeStart},
            {IIf(teTimeStop.Enabled, "TIME_STOP", ""), teTimeStop}
        }
        ' The ID is read back from str_Suchwert after this call, so whatever value the call leaves
        ' there is the ID used for the geo position and the grid refresh.
        C_Layout.ExecuteFormatSQL(str_Tabellenname_heute, str_Suchfeld, str_Suchwert, str_Felder)
        id_ZeitErfassung = CInt(str_Suchwert)


        ' When either field is blank, the coordinate is built from empty strings, and IsValidWGS84
        ' alone decides the branch below.
        Dim po_geoCoords = New C_CoordWGS84("", "")
        If Not uctGeoPositionLat.Value = "" And Not uctGeoPositionLong.Value = "" Then
            po_geoCoords = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        End If

        ' Without a valid position, an existing geo row is first unlinked from ZEIT_ERFASSUNG and
        ' then deleted, in one batch, so no time entry is left pointing at the removed row.
        If Not po_geoCoords.IsValidWGS84 Then
            If Not str_ID_GEO_POSITION = "" Then
                Dim SQL As String
                SQL = "UPDATE ZEIT_ERFASSUNG SET ID_GEO_POSITION = NULL WHERE ID = " & id_ZeitErfassung &
                      " DELETE FROM GEO_POSITION WHERE ID = " & str_ID_GEO_POSITION
                C_Data.ExecuteSQL(SQL)
            End If
        Else
            ' The WGS84 latitude and longitude are turned into SQL geometry text for the SRID held
            ' in the STANDART_SRID app setting.
            Dim str_geom = New C_GeoData(GetAppSettings(Of Integer)("STANDART_SRID")).GetSQL_Geometry_Point(New GeoPoint(CStr(po_geoCoords.Latitude), CStr(po_geoCoords.Longitude)))
            ' With no linked row yet, the insert and the link run in one batch. SCOPE_IDENTITY()
            ' returns the identity created by that insert in the same scope. An existing row is
            ' updated in place instead.
            If str_ID_GEO_POSITION = "" Then
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " & " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & str_geom & ") " & "UPDATE ZEIT_ERFASSUNG Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & id_ZeitErfassung)
            Else
                C_Data.ExecuteSQL("UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,   GEO = " & str_geom & " WHERE ID =" & str_ID_GEO_POSITION)
            End If

        End If
        ' The grid is refreshed positioned on the saved ID. bolChange records that data was
        ' written.
        EnableButtons(True)
        Me.RefreshGrid(id_ZeitErfassung)
        Call SetFocus(Me, bbiNeu)
        bolChange = True
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' When a start time is set and the stop time still holds defaultTimeValue, the stop time
        ' is filled with the current time for the user to confirm.
        EnableButtons(False)
        If Me.teTimeStart.Enabled Then
            If teTimeStart.EditValue <> defaultTimeValue Then
                If teTimeStop.EditValue = defaultTimeValue Then teTimeStop.EditValue = Now
            End If
        End If
        ' Clearing Tag makes the next save update the focused row instead of creating one.
        bbiNeu.Tag = ""
        Call SetFocus(Me, uchAuftrag_Kopf)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' While Tag is "NEW", the next save creates a new record. Lookups not reset below keep the
        ' values of the previously shown row and act as defaults for the new entry.
        bbiNeu.Tag = "NEW"
        EnableButtons(False)

        ' The booking date falls back to ccArbeitsZeit when it is empty or no row is focused;
        ' otherwise the last shown date is kept. Or evaluates both conditions.
        If ucdBuchungsDatum.Value = "" Or (gvArbeitsZeit.FocusedRowHandle < 0) Then ucdBuchungsDatum.Value = ccArbeitsZeit.EditValue
        ucnErfassteMenge.Value = ""
        ucnMenge.Value = ""
        ' Only enabled time editors get the current time. Disabled ones are set to
        ' defaultTimeValue below, and the stop time is always reset.
        If teTimeStart.Enabled Then
            teTimeStart.EditValue = Now
        End If
        ' With a machine selected, its SATZ preloads the cost rate. The ID must match a
        ' MASCHINENBUCH row, because Rows(0) is read without a count check.
        If Not uchMaschinenbuch.ValueID = "" Then
            Dim ldt_TablePreis = C_Data.Table("SELECT MASCHINENBUCH.SATZ FROM MASCHINENBUCH WHERE MASCHINENBUCH.ID = " & uchMaschinenbuch.ValueID)
            If Not ldt_TablePreis.Rows(0)("SATZ").ToString() = "" Then
                ucnKostenSatz.Value = ldt_TablePreis.Rows(0)("SATZ").ToString()
            End If
            ldt_TablePreis = Nothing
        End If
        uccGESPERRT.ValueChecked = False
        uccNichtVerrechnen.ValueChecked = False


        If Not teTimeStart.Enabled Then teTimeStart.EditValue = defaultTimeValue
        teTimeStop.EditValue = defaultTimeValue
        Call RequiredGeoPosition()
        SumKosten()
        Call SetFocus(Me, ucdBuchungsDatum)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The ID is taken before the transaction, from the row that is focused when the button is
        ' clicked.
        Dim id As Integer = Me.gvArbeitsZeit.GetFocusedRowCellValue("ID")
        C_Data.BeginTransaction()
        Try
            Const str_StoredProcedure = "midetor_ZEIT_ERFASSUNG_DEL"
            Dim sqlParams = New SqlParameter() {
                        C_Data.ParBindInt32("pID", id)}

            C_Data.Table(str_StoredProcedure, sqlParams)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Error, "", "")
            Exit Sub
        End Try
        ' The row is removed locally only after the commit. DoEvents lets the grid move its focus,
        ' and the newly focused row's ID, or 0 when no row is left, is used for the refresh.
        Me.gvArbeitsZeit.GetFocusedDataRow.Delete()
        Application.DoEvents()
        Dim datarow = Me.gvArbeitsZeit.GetDataRow(Me.gvArbeitsZeit.FocusedRowHandle)
        If Me.gvArbeitsZeit.FocusedRowHandle < 0 Then id = 0 Else id = datarow("ID").ToString
        datarow = Nothing
        EnableButtons(True)
        RefreshGrid(id)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Calling the focus handler with Nothing reloads the editors from the focused row, which
        ' discards unsaved edits.
        gvStamm_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick,
        bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick
        ' A tab other than the two listed leaves the freshly created, empty grid and view to be
        ' exported.
        Dim gc0 As New GridControl
        Dim gv0 As New GridView
        Dim activeTab = xtcMain.SelectedTabPage
        Select Case activeTab.Name
            Case xtpArbeitsZeit.Name
                gc0 = gcArbeitsZeit
                gv0 = gvArbeitsZeit
            Case xtpSummenKontrolle.Name
                gc0 = gcSummenKontrolle
                gv0 = gvSummenKontrolle
        End Select
        c_grid.Export(gc0, gv0, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Print preview always uses the work-time grid, whatever tab is active.
        DruckPreview(gcArbeitsZeit, Text, 1)
    End Sub

    Private Sub gvStamm_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvArbeitsZeit.FocusedRowChanged
        Dim datarow As DataRow
        ' With no focused row, a new row from the bound DataTable supplies column defaults.
        ' Typically every field is DBNull, so the editors empty out and IdAcl falls back to the
        ' user's ACL.
        If Me.gvArbeitsZeit.FocusedRowHandle < 0 Then
            datarow = DirectCast(Me.gcArbeitsZeit.DataSource, DataTable).NewRow
        Else
            datarow = Me.gvArbeitsZeit.GetDataRow(Me.gvArbeitsZeit.FocusedRowHandle)
        End If
        IdAcl = IIf(IsDBNull(datarow("ID_ACL")), C_SharedData.ID_ACL, datarow("ID_ACL").ToString)
        ucdBuchungsDatum.Value = IIf(IsDBNull(datarow("DATUM_BUCHUNG")), "", datarow("DATUM_BUCHUNG"))

        uchAuftrag_Kopf.ValueID = datarow("ID_AUFTRAG_KOPF").ToString
        uchAuftrag_Kopf.Value = datarow("AUFTRAG_KOPFNUMMER").ToString
        uchAuftrag_Kopf.ValueLong = datarow("AUFTRAG_KOPFNAME").ToString

        uchArbeiter.ValueID = datarow("ID_ADR_ARB").ToString
        uchArbeiter.Value = datarow("ADRNUMMER").ToString
        uchArbeiter.ValueLong = datarow("ADRKURZBEZEICHNUNG").ToString

        uchMaschinenbuch.ValueID = datarow("ID_MASCHINENBUCH").ToString
        uchMaschinenbuch.Value = datarow("MASCHINENBUCHNUMMER").ToString
        uchMaschinenbuch.ValueLong = datarow("MASCHINENBUCHNAME").ToString

        uchWarenkatalog.ValueID = datarow("ID_WARENKATALOG").ToString
        uchWarenkatalog.Value = datarow("WARENKATALOGNUMMER").ToString
        uchWarenkatalog.ValueLong = datarow("WARENKATALOGLANG").ToString

        ucTagessumme.Value = to_string(datarow("TAGESUMME"), "0.00")
        uchLohnarten.ValueID = datarow("ID_T_KLR_LOHNARTEN").ToString
        uchLohnarten.Value = datarow("T_KLR_LOHNARTENNUMMER").ToString
        uchLohnarten.ValueLong = datarow("T_KLR_LOHNARTENLANG").ToString

        ' Each flag is True when the matching EXISTS column is DBNull.
        bolLockArbeit = IsDBNull(datarow("EXISTARBEITER"))
        bolLockmasch = IsDBNull(datarow("EXISTSMASCHINE"))
        bolLockWK = IsDBNull(datarow("EXISTSWARENKATALOG"))

        ' The worker takes precedence, then the machine, then the catalog item. The filled lookup
        ' stays editable, the other two are locked, and the start/stop editors follow KOMMEN_GEHEN
        ' or START_STOP. Catalog entries never get them.
        If Not uchArbeiter.ValueID = "" Then
            uchArbeiter.ValueLock = False
            uchMaschinenbuch.ValueLock = True
            uchWarenkatalog.ValueLock = True
            ' The ID is appended after a literal 0, so ValueID "42" yields "042", which SQL Server
            ' reads as 42.
            Dim kommen_gehen = "SELECT ADR_ARB_LOHN.KOMMEN_GEHEN FROM ADR JOIN ADR_ARB_LOHN ON ADR_ARB_LOHN.ID_ADR = ADR.ID WHERE ADR.ID = 0" & uchArbeiter.ValueID
            Dim dt = C_Data.Table(kommen_gehen)
            If dt.Rows.Count > 0 Then EnableStartStop(CBool(dt.Rows(0)("KOMMEN_GEHEN"))) Else EnableStartStop(False)
        ElseIf Not uchMaschinenbuch.ValueID = "" Then
            uchArbeiter.ValueLock = True
            uchMaschinenbuch.ValueLock = False
            uchWarenkatalog.ValueLock = True
            Dim start_stop = "SELECT MASCHINENBUCH.START_STOP  FROM MASCHINENBUCH WHERE MASCHINENBUCH.ID = " & uchMaschinenbuch.ValueID
            Dim dt = C_Data.Table(start_stop)
            If dt.Rows.Count > 0 Then EnableStartStop(CBool(dt.Rows(0)("START_STOP"))) Else EnableStartStop(False)
        ElseIf Not uchWarenkatalog.ValueID = "" Then
            uchArbeiter.ValueLock = True
            uchMaschinenbuch.ValueLock = True
            uchWarenkatalog.ValueLock = False
            EnableStartStop(False)
        Else
            ' With none of the three filled, each lookup's lock follows its EXISTS column.
            uchArbeiter.ValueLock = IsDBNull(datarow("EXISTARBEITER"))
            uchMaschinenbuch.ValueLock = IsDBNull(datarow("EXISTSMASCHINE"))
            uchWarenkatalog.ValueLock = IsDBNull(datarow("EXISTSWARENKATALOG"))
        End If

        ' The wage type is locked whenever a machine or a catalog item is set.
        uchLohnarten.ValueLock = (Not uchMaschinenbuch.ValueID = "") Or (Not uchWarenkatalog.ValueID = "")

        ' DBNull times become defaultTimeValue, the value bbiBearbeiten_ItemClick compares
        ' against.
        teTimeStart.EditValue = IIf(IsDBNull(datarow("TIME_START")), defaultTimeValue, datarow("TIME_START"))
        teTimeStop.EditValue = IIf(IsDBNull(datarow("TIME_STOP")), defaultTimeValue, datarow("TIME_STOP"))


        ucnErfassteMenge.Value = IIf(IsDBNull(datarow("ERFASSUNGSMENGE")), "", datarow("ERFASSUNGSMENGE"))
        ucnMenge.Value = IIf(IsDBNull(datarow("MENGE")), "", datarow("MENGE"))
        lcME.Text = datarow("T_MEKURZ").ToString()
        lcME2.Text = lcME.Text

        uccGESPERRT.ValueChecked = IIf(IsDBNull(datarow("GESPERRT")), False, datarow("GESPERRT"))
        uccNichtVerrechnen.ValueChecked = IIf(IsDBNull(datarow("NICHT_VERRECHNEN")), False, datarow("NICHT_VERRECHNEN"))

        uchStundenFaktor.ValueID = datarow("ID_T_KLR_STUNDENFAKTOR").ToString
        uchStundenFaktor.Value = datarow("T_KLR_STUNDENFAKTORKURZ").ToString
        uchStundenFaktor.ValueLong = datarow("T_KLR_STUNDENFAKTORLANG").ToString

        uchKostenTraeger.ValueID = datarow("ID_T_KLR_KOSTENTRAEGER").ToString
        uchKostenTraeger.Value = datarow("T_KLR_KOSTENTRAEGERNUMMER").ToString
        uchKostenTraeger.ValueLong = datarow("T_KLR_KOSTENTRAEGERLANG").ToString

        uchTaetigKeit.ValueID = datarow("ID_T_KLR_TAETIGKEIT").ToString
        uchTaetigKeit.Value = datarow("T_KLR_TAETIGKEITNUMMER").ToString
        uchTaetigKeit.ValueLong = datarow("T_KLR_TAETIGKEITLANG").ToString

        uchQuasator.ValueID = datarow("ID_T_QUASATOR").ToString
        uchQuasator.Value = datarow("WO_KURZ").ToString
        uchQuasator.ValueLong = datarow("WO_LANG").ToString

        uchKostenArt.ValueID = datarow("ID_T_KLR_KOSTENART").ToString
        uchKostenArt.Value = datarow("T_KLR_KOSTENARTNUMMER").ToString
        uchKostenArt.ValueLong = datarow("T_KLR_KOSTENARTLANG").ToString

        uchProjekt.ValueID = datarow("ID_T_KLR_PROJEKT").ToString
        uchProjekt.Value = datarow("T_KLR_PROJEKTNUMMER").ToString
        uchProjekt.ValueLong = datarow("T_KLR_PROJEKTLANG").ToString

        uchErloesGruppe.ValueID = datarow("ID_T_KLR_ERLOESGRUPPE").ToString
        uchErloesGruppe.Value = datarow("T_KLR_ERLOESGRUPPENUMMER").ToString
        uchErloesGruppe.ValueLong = datarow("T_KLR_ERLOESGRUPPELANG").ToString

        uchBetriebsNr.ValueID = datarow("ID_T_KLR_BETRIEBSNR").ToString
        uchBetriebsNr.Value = datarow("T_KLR_BETRIEBSNRNUMMER").ToString
        uchBetriebsNr.ValueLong = datarow("T_KLR_BETRIEBSNRLANG").ToString

        uchObrinoMassnahme.ValueID = datarow("ID_OBRINO_KOPF").ToString
        uchObrinoMassnahme.Value = datarow("OBRINO_KOPFNAME").ToString
        uchObrinoMassnahme.ValueLong = datarow("OBRINO_KOPFBEMERKUNG").ToString


        ucnKostenSatz.Value = IIf(IsDBNull(datarow("KOSTEN_SATZ")), "", datarow("KOSTEN_SATZ"))
        uchKostenFaktor.ValueID = datarow("ID_T_KLR_KOSTENFAKTOR").ToString
        uchKostenFaktor.Value = datarow("T_KLR_KOSTENFAKTORNUMMER").ToString
        uchKostenFaktor.ValueLong = datarow("T_KLR_KOSTENFAKTORLANG").ToString

        ucrBemerkung.Value = datarow("BEMERKUNG").ToString

        uctErfasserWeb.Value = datarow("ADR_ERFASSER_KURZ").ToString
        uctFreigabeWeb.Value = datarow("ADR_FREIGABE_KURZ").ToString
        ucdFreigabeDatum.Value = datarow("DATUM_FREIGABE")

        ' A stored "0" in either coordinate column counts as no position.
        If datarow("LATITUDE").ToString = "0" Or datarow("LONGITUDE").ToString = "0" Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        Else
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            ' Stored coordinates are converted from the row's SRID to WGS84. An empty result
            ' leaves both fields blank. CInt requires SRID to be filled whenever a coordinate is
            ' present.
            If Not datarow("LATITUDE").ToString = "" Or Not datarow("LONGITUDE").ToString = "" Then
                Dim con = New C_GeoData(GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(CStr(datarow("LATITUDE")), CStr(datarow("LONGITUDE"))), CInt(datarow("SRID").ToString))
                If Not con.IsEmpty Then
                    uctGeoPositionLat.Value = con.Wgs84_Latit
                    uctGeoPositionLong.Value = con.Wgs84_Longit
                End If
            End If
        End If

        ' These follow-up calls run only after every editor holds the loaded row's values.
        OnGeoPositionChanged()
        RequiredGeoPosition()
        SumKosten()
        EnableButtons(True)

    End Sub
End Class
