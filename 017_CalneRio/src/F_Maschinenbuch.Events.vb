' Loads, edits and saves one machine record in MASCHINENBUCH, plus an optional geographic position
' kept in a separate GEO_POSITION row. RefreshData fills the controls from the stored procedure
' result, or presets defaults when no row is found. ValueData binds the fixed lookup lists, and
' EnableButtons switches between view mode and edit mode. The save handler checks the input,
' writes the record, then inserts, updates or deletes the linked position row, and reloads the
' form. Whether the save button is enabled is the edit-mode flag that the closing, cancel and
' picker handlers test, and IdMaschinenbuch and IdGeoPosition are the form state they share.
Imports DevExpress.XtraBars
Imports System.Data
Imports GMap.NET
Imports JalviVia.C_Layout
Imports ObraBex
Imports LanreTo
Imports LanviVo
Imports GMapNETFrmCore
Imports ZenroRa
Imports DorlaVex
Imports DorlaVex.C_Data
Imports WfpNGgen.C_Selection
Imports DevExpress.XtraEditors
Imports GalleZa


Partial Public Class F_Maschinenbuch
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Copies the single row returned for pIdMaschinenBuch into the edit controls. When no row
    ''' comes back, only the ACL lookup is preset to the current user's ACL and every other control
    ''' keeps whatever it already holds.
    ''' </summary>
    Private Sub RefreshData(ByVal pIdMaschinenBuch As Integer)

        Dim tabMaschinenbuch As DataTable
        tabMaschinenbuch = Table("wfp_MASCHINENBUCH_SEL", ParBindInt32("ID_MASCHINENBUCH", pIdMaschinenBuch))
        If tabMaschinenbuch.Rows.Count = 0 Then
            ' Neuanlage Defaultwerte setzen

            Dim tabDef As DataTable
            ' The ACL id is appended after a literal "0", so an id of 7 gives "ID = 07", which the
            ' database compares as 7.
            tabDef = Table("SELECT ID,KURZ,LANG FROM ACL WHERE ID = 0" & C_SharedData.ID_ACL)

            uchACL.ValueID = tabDef.Rows(0)("ID")
            uchACL.Value = tabDef.Rows(0)("KURZ")
            uchACL.ValueLong = tabDef.Rows(0)("LANG")

            tabDef = Nothing


            Exit Sub
        End If
        ' Daten abfüllen

        Dim row As DataRow
        row = tabMaschinenbuch.Rows(0)

        uctNummer.Value = row("NUMMER").ToString
        uctName.Value = row("NAME").ToString
        ucnNutzungsdauer.Value = row("NUTZUNGSDAUER").ToString
        uctFahrgestNum.Value = row("FAHRGEST_NUM").ToString
        uctPolizKennz.Value = row("POLIZ_KENNZ").ToString
        ucnAnschaffJahr.Value = row("ANSCHAFF_JAHR").ToString
        ucnSatz.Value = row("SATZ").ToString
        uchME.ValueID = row("ID_T_ME").ToString
        uchME.Value = row("T_ME_KURZ").ToString
        uchME.ValueLong = row("T_ME_LANG").ToString
        uchKLRLohnarten.ValueID = row("ID_T_KLR_LOHNARTEN").ToString
        uchKLRLohnarten.Value = row("T_KLR_LOHNARTEN_NUMMER").ToString
        uchKLRLohnarten.ValueLong = row("T_KLR_LOHNARTEN_LANG").ToString
        uchACL.ValueID = row("ID_ACL_ORG").ToString
        uchACL.Value = row("ACL_ORG_KURZ").ToString
        uchACL.ValueLong = row("ACL_ORG_LANG").ToString
        ucrBemerkung.Value = row("BEMERKUNG").ToString
        uchWarenkatalog.ValueID = row("ID_WARENKATALOG").ToString
        uchWarenkatalog.Value = row("WARENKATALOG_NUMMER").ToString
        uchWarenkatalog.ValueLong = row("WARENKATALOG_LANG").ToString
        uchKostentraeger.ValueID = row("ID_T_KLR_KOSTENTRAEGER").ToString
        uchKostentraeger.Value = row("T_KLR_KOSTENTRAEGER_KURZ").ToString
        uchKostentraeger.ValueLong = row("T_KLR_KOSTENTRAEGER_LANG").ToString
        uchAdr.ValueID = row("ID_ADR").ToString
        uchAdr.Value = row("ADR_NUMMER").ToString
        uchAdr.ValueLong = row("ADR_KURZ").ToString
        uccUnzulassig.ValueChecked = row("UNZULASSIG")
        uccStartStop.ValueChecked = row("START_STOP")
        ' IdGeoPosition holds the linked position id as text. The save handler treats an empty
        ' value as "no position yet" and inserts a new position row instead of updating one.
        IdGeoPosition = row("ID_GEO_POSITION").ToString
        uctFreitext1.Value = row("FREITEXT1").ToString
        uctFreitext2.Value = row("FREITEXT2").ToString
        uctFreitext3.Value = row("FREITEXT3").ToString
        uccFreiBit1.ValueChecked = row("FREIBIT1")
        uccFreiBit2.ValueChecked = row("FREIBIT2")
        uccFreiBit3.ValueChecked = row("FREIBIT3")
        ucdFreiDatum1.Value = row("FREIDATUM1")
        ucdFreiDatum2.Value = row("FREIDATUM2")
        ucdFreiDatum3.Value = row("FREIDATUM3")
        uchRelTable1.ValueID = row("T_RELTABLE1_ID").ToString
        uchRelTable1.Value = row("T_RELTABLE1_KURZ").ToString
        uchRelTable1.ValueLong = row("T_RELTABLE1_LANG").ToString
        uchRelTable2.ValueID = row("T_RELTABLE2_ID").ToString
        uchRelTable2.Value = row("T_RELTABLE2_KURZ").ToString
        uchRelTable2.ValueLong = row("T_RELTABLE2_LANG").ToString
        uchRelTable3.ValueID = row("T_RELTABLE3_ID").ToString
        uchRelTable3.Value = row("T_RELTABLE3_KURZ").ToString
        uchRelTable3.ValueLong = row("T_RELTABLE3_LANG").ToString

        Dim objCoord_WGS84 As C_CoordWGS84

        ' Stored coordinates carry their own SRID and are transformed to WGS84 first, so the
        ' latitude and longitude fields show WGS84 decimal degrees whatever reference system the
        ' row uses.
        objCoord_WGS84 = C_Map.TransformCoordinateToWGS84(row("LATITUDE").ToString, row("LONGITUDE").ToString, row("SRID").ToString)

        uctGeoPositionLat.Value = objCoord_WGS84.Latitude_D
        uctGeoPositionLong.Value = objCoord_WGS84.Longitude_D
        ' Called directly so the degree-minute-second fields match the decimal values just loaded.
        uctGeoPosition_ValueChanged()


    End Sub
    ''' <summary>
    ''' Binds queries that do not depend on another control: allowed ACLs of the user, allowed
    ''' units, and the three relation tables. The lookups filtered by the chosen ACL are built on
    ''' demand in the ValueDataSource handlers below.
    ''' </summary>
    Private Sub ValueData()

        ' IIf chooses the deputy user when ID_USER_VERTRETER is non-zero. For example, a deputy id
        ' of 0 and a user id of 12 filter the ACLs by user 12.
        C_Comm.uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")

        C_Comm.uchSQL(uchME, "SELECT T_ME.ID,T_ME.KURZ, T_ME.LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY LDNR")

        ' The three relation queries differ only in POS. EINST_REL_POS maps positions 1, 2 and 3
        ' of module MASCHINENBUCH to a relation type, so each lookup lists only allowed entries of
        ' its configured type, ordered by LDNR.
        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP" & " IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'MASCHINENBUCH' AND POS = 1) ORDER BY T_RELTABLE.LDNR")

        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP" & " IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'MASCHINENBUCH' AND POS = 2) ORDER BY T_RELTABLE.LDNR")

        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP" & " IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'MASCHINENBUCH' AND POS = 3) ORDER BY T_RELTABLE.LDNR")


    End Sub
    ''' <summary>
    ''' pValue True is view mode: gcMain is disabled, info and close work, and save and cancel do
    ''' not. False is edit mode and reverses this. The save button's state set here is what other
    ''' handlers read to decide whether editing is in progress.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        EnabledGroupBoxDX(Not pValue, gcMain)

        ' Edit stays disabled even in view mode while bolReadOnly is set.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiInfo.Enabled = pValue
        bbiClose.Enabled = pValue

        If pValue = True Then
            gcMain.Focus()
        End If


    End Sub
    ''' <summary>
    ''' Asks about unsaved changes only in edit mode. Yes runs the save handler, No runs the cancel
    ''' handler, and Cancel keeps the form open.
    ''' </summary>
    Private Sub F_Maschinenbuch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' The save handler leaves the save button enabled only when a check stopped it
                    ' early, so closing is cancelled and the entered values stay on screen.
                    If bbiSpeichern.Enabled = True Then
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

        ' Reached only when closing goes ahead, so the window position is stored just once, on the
        ' real close.
        C_Position.SaveFormDX(Me)

    End Sub

#Region "Buttons"
    ''' <summary>
    ''' Enters edit mode and puts the cursor in the number field.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)

        uctNummer.Focus()


    End Sub
    ''' <summary>
    ''' Steps run in order: required fields, number uniqueness, unit warning, coordinate check,
    ''' record write, position row, reload, view mode. Any early Exit Sub leaves the form in edit
    ''' mode. In the write, the ID_ACL and ID_USERS column names become empty when IdMaschinenbuch
    ''' is non-zero, so the owner ACL and creator are written only for a new record (id 0).
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim strSQL As String
        Dim idWarenkatalog As String
        Dim idMe As String
        Dim rowWarenkatalog As DataRow

        ' Stops before any query when a required control in gcMain is empty.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub

        ' Prüfung
        strSQL = "SELECT NUMMER FROM MASCHINENBUCH" & " WHERE NUMMER='" & uctNummer.Value.Replace("'", "''") & "'" & " AND ID <> " & IdMaschinenbuch

        ' When option MASCH_NR_UNQ_OVER is "ACL", the number only needs to be unique within the
        ' selected ACL. With no ACL chosen, or with any other option value, it must be unique
        ' across the whole table. The record's own ID is excluded, so resaving an unchanged number
        ' passes.
        If C_Optionen.GetText("MASCH_NR_UNQ_OVER") = "ACL" Then
            If uchACL.ValueID <> "" Then strSQL = strSQL & " AND ID_ACL_ORG = " & uchACL.ValueID
        End If

        If Table(strSQL).Rows.Count > 0 Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Mssg_Error, "", "")
            uctNummer.Focus()
            Exit Sub
        End If


        ' Check ob ME des Katalogs gleicht, wenn nicht ausgewähltes akzeptieren oder abbrechen

        idWarenkatalog = uchWarenkatalog.ValueID
        idMe = uchME.ValueID

        ' Only a warning: after the message the save continues, so a unit that differs from the
        ' catalog entry's unit is kept.
        If idWarenkatalog <> "" And idMe <> "" Then

            rowWarenkatalog = Table("wfp_WARENKATALOG_SEL", ParBindInt32("ID_WARENKAT", idWarenkatalog)).Rows(0)

            If rowWarenkatalog("ID_T_ME").ToString <> "" Then

                If rowWarenkatalog("ID_T_ME").ToString <> idMe Then
                    C_MssgBox.Meldung("IN-HV-01", ucMssgBoxTyp.Mssg_Warning, "", "")

                End If
            End If

        End If

        ' Prüfung geopos

        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            ' Validated only when both fields are filled. If just one is filled, this check and
            ' the position write are skipped, and an existing position is deleted further down.
            Dim objCoord_WGS84 As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

            If objCoord_WGS84.IsValidWGS84 = False Then
                C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Mssg_Error, "", "")
                Exit Sub

            End If
        End If


        ' Save

        LanviVo.C_Layout.ExecuteFormatSQL("MASCHINENBUCH", "ID", IdMaschinenbuch,
                                  {{IIf(IdMaschinenbuch = 0, "ID_ACL", ""), C_SharedData.ID_ACL},
                                  {IIf(IdMaschinenbuch = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                  {"NUMMER", uctNummer},
                                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                  {"DATUM_ANDERUNG", "GETDATE()"},
                                  {"NAME", uctName},
                                  {"NUTZUNGSDAUER", ucnNutzungsdauer},
                                  {"FAHRGEST_NUM", uctFahrgestNum},
                                  {"POLIZ_KENNZ", uctPolizKennz},
                                  {"ANSCHAFF_JAHR", ucnAnschaffJahr},
                                  {"SATZ", ucnSatz},
                                  {"ID_T_ME", uchME},
                                  {"ID_T_KLR_LOHNARTEN", uchKLRLohnarten},
                                  {"ID_ACL_ORG", uchACL},
                                  {"UNZULASSIG", uccUnzulassig},
                                  {"START_STOP", uccStartStop},
                                  {"BEMERKUNG", ucrBemerkung},
                                  {"ID_WARENKATALOG", uchWarenkatalog.ValueID},
                                  {"ID_T_KLR_KOSTENTRAEGER", uchKostentraeger.ValueID},
                                  {"ID_ADR", uchAdr.ValueID},
                                  {"FREITEXT1", uctFreitext1},
                                  {"FREITEXT2", uctFreitext2},
                                  {"FREITEXT3", uctFreitext3},
                                  {"FREIBIT1", uccFreiBit1},
                                  {"FREIBIT2", uccFreiBit2},
                                  {"FREIBIT3", uccFreiBit3},
                                  {"FREIDATUM1", ucdFreiDatum1},
                                  {"FREIDATUM2", ucdFreiDatum2},
                                  {"FREIDATUM3", ucdFreiDatum3},
                                  {"ID_T_RELTABLE1", uchRelTable1.ValueID},
                                  {"ID_T_RELTABLE2", uchRelTable2.ValueID},
                                  {"ID_T_RELTABLE3", uchRelTable3.ValueID}})

        ' Geopos
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then

            ' The SQL geometry expression is built with the configured STANDART_SRID option from
            ' the coordinates parsed again from the two text fields.
            Dim objGeoData As C_GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")) ' Default für die Lib-datasource
            Dim objCoord_WGS84 As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            Dim sqlGeo As String = objGeoData.GetSQL_Geometry_Point(New GalleZa.GeoPoint(CStr(objCoord_WGS84.Latitude), CStr(objCoord_WGS84.Longitude)))
            ' An existing position row is updated in place, so its id and the machine's link to it
            ' stay unchanged.
            If IdGeoPosition <> "" Then ' UPDATE GEO_POSITION

                strSQL = "UPDATE GEO_POSITION SET " & " ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " , " & " DATUM_ANDERUNG = GETDATE() , " & "  GEO = " & sqlGeo & " WHERE ID =" & IdGeoPosition

            Else ' INSERT GEO_POSITION

                ' The position row is inserted and linked in one batch; SCOPE_IDENTITY reads the
                ' identity this batch gave GEO_POSITION, so the machine then points at the row just
                ' written.
                strSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) VALUES( " & C_SharedData.ID_User & "," & C_SharedData.ID_User & "," & "GETDATE() , GETDATE() , " & sqlGeo & ") " & "UPDATE MASCHINENBUCH SET ID_GEO_POSITION = " & "(SELECT SCOPE_IDENTITY()) WHERE ID = " & IdMaschinenbuch

            End If

            ' Runs the update, or the insert-and-link batch, for the position.
            ExecuteSQL(strSQL)

        Else

            ' Reached when either coordinate field is empty. An existing position is then removed.
            If IdGeoPosition <> "" Then ' DELETE GEO_POSITION

                ' The link is cleared before the position row is deleted, in one batch, so the
                ' machine no longer references the row when it disappears.
                strSQL = " UPDATE MASCHINENBUCH SET ID_GEO_POSITION = NULL WHERE ID = " & IdMaschinenbuch & " DELETE FROM GEO_POSITION WHERE ID = " & IdGeoPosition

                uctGeoLat.Value = ""
                uctGeoLong.Value = ""

                ExecuteSQL(strSQL)

            End If

        End If

        ' Records that at least one save went through while the form was open.
        bolChange = True

        ' Reloading shows the stored values, including the IdGeoPosition a fresh insert just
        ' assigned. Without it, a second save would insert another position row instead of
        ' updating this one.
        RefreshData(IdMaschinenbuch)

        EnableButtons(True)

    End Sub
    ''' <summary>
    ''' Discards the edits. A new record (id 0) has nothing to reload, so the form closes. Otherwise
    ''' the stored values are read back.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        EnableButtons(True)

        If IdMaschinenbuch = 0 Then

            Me.Close()

            Exit Sub

        End If


        RefreshData(IdMaschinenbuch)

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub
    ''' <summary>
    ''' DoEvents processes pending window messages before focus moves. Existing records focus the
    ''' ribbon and then the form, and new records start in the number field.
    ''' </summary>
    Private Sub F_Maschinenbuch_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Application.DoEvents()

        If IdMaschinenbuch <> 0 Then
            rcMaschinenbuch.Focus()
            Me.Focus()
        Else
            uctNummer.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Works only in edit mode, since the close button is enabled only in view mode.
    ''' </summary>
    Private Sub uchWarenkatalog_ValuePressCtrl() Handles uchWarenkatalog.ValuePressCtrl

        If bbiClose.Enabled Then Exit Sub

        Dim ID_WarenKat As String
        Dim row As DataRow


        Dim f As New F_Waren_Suchen
        Dim bolTrue As Boolean

        ID_WarenKat = uchWarenkatalog.ValueID

        bolTrue = f.Run(False, uchACL.ValueID, ID_WarenKat, 0)
        If bolTrue = True Then
            ' A non-empty id is looked up to fill the number and long text, and an empty id clears
            ' the selection.
            If ID_WarenKat <> "" Then
                Dim tabWaren As DataTable
                tabWaren = Table("wfp_WARENKATALOG_SEL", ParBindInt32("ID_WARENKAT", ID_WarenKat))
                ' If the catalog row is not found, the lookup keeps its previous values and the
                ' dialog is disposed before leaving.
                If tabWaren.Rows.Count = 0 Then f.Dispose() : Exit Sub

                row = tabWaren.Rows(0)
                uchWarenkatalog.Value = row("NUMMER").ToString
                uchWarenkatalog.ValueID = ID_WarenKat
                uchWarenkatalog.ValueLong = row("LANG").ToString
            Else
                uchWarenkatalog.ValueID = ""
            End If
        End If

        f.Dispose()

    End Sub
    ''' <summary>
    ''' Opens the detail info dialog for this record's id in table MASCHINENBUCH.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick

        Dim f As New F_DetailInfo

        f.Run(IdMaschinenbuch, "MASCHINENBUCH")

        f.Dispose()


    End Sub


#End Region 'Buttons

#Region "ValueData / ValuePressCtrl"

    ''' <summary>
    ''' MainFromWhere builds the FROM and WHERE parts for help context ADR_ARBEI_HELP and the
    ''' current ACL. WHERE is appended only when strWhere is not empty.
    ''' </summary>
    Private Sub uchAdresse_ValueDataSource() Handles uchAdr.ValueDataSource

        Dim strFromWhere As String = ""
        Dim strWhere As String = ""

        MainFromWhere("ADR_ARBEI_HELP", strFromWhere, strWhere, C_SharedData.ID_ACL)

        C_Comm.uchSQL(uchAdr, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFromWhere & IIf(strWhere = "", "", " WHERE " & strWhere))

    End Sub
    Private Sub uchAdresse_ValuePressCtrl() Handles uchAdr.ValuePressCtrl

        ' Adresse 

        Dim f As New F_Adresse_Suchen
        If f.Run(uchAdr.ValueID, "ADR_ARBEI_HELP", C_SharedData.ID_ACL) = True Then
            uchAdr.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()

    End Sub

    ''' <summary>
    ''' Both coordinate fields share this picker. The map opens on the entered point when it is
    ''' valid WGS84, and on the default map position otherwise. The first argument tells the map
    ''' whether the form is in view mode.
    ''' </summary>
    Private Sub uctGeoPositionLat_ValuePressCtrl() Handles uctGeoPositionLong.ValuePressCtrl, uctGeoPositionLat.ValuePressCtrl

        Dim objCoord_WGS84 As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        Dim objMapPosition As PointLatLng = C_Map.GetDefaultPosition()

        Dim gmOsXY As New C_GmapPoint

        gmOsXY.Latitude = If(objCoord_WGS84.IsValidWGS84 = True, Convert.ToDouble(objCoord_WGS84.Latitude), objMapPosition.Lat)
        gmOsXY.Longtitude = If(objCoord_WGS84.IsValidWGS84 = True, Convert.ToDouble(objCoord_WGS84.Longitude), objMapPosition.Lng)

        Dim strLat As String = ""
        Dim strLong As String = ""

        Dim f As New F_GMap
        If f.Run(Not bbiSpeichern.Enabled, gmOsXY, strLat, strLong) = True Then
            ' Fields are replaced only when the dialog succeeds and returns at least one non-empty
            ' value.
            If strLat <> "" Or strLong <> "" Then
                uctGeoPositionLat.Value = strLat
                uctGeoPositionLong.Value = strLong
                uctGeoPosition_ValueChanged()
            End If

        End If
        f.Dispose()

    End Sub
    ''' <summary>
    ''' Recomputes both degree-minute-second displays whenever either decimal field changes.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLong.ValueChanged, uctGeoPositionLat.ValueChanged

        Dim objCoord_WGS84 As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

        uctGeoLat.Value = objCoord_WGS84.Latitude_DMS
        uctGeoLong.Value = objCoord_WGS84.Longitude_DMS

    End Sub

    ''' <summary>
    ''' The labour type and catalog lists are filtered by ACL, so their current selections are
    ''' checked again after the ACL changes.
    ''' </summary>
    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged
        uchKLRLohnarten.ValueCheck()
        uchWarenkatalog.ValueCheck()
    End Sub

    Private Sub uchKLRLohnarten_ValueDataSource() Handles uchKLRLohnarten.ValueDataSource

        ' The ACL filter is added only when an ACL is chosen.
        C_Comm.uchSQL(uchKLRLohnarten, "SELECT T_KLR_LOHNARTEN.ID,T_KLR_LOHNARTEN.NUMMER, T_KLR_LOHNARTEN.LANG FROM T_KLR_LOHNARTEN " & " WHERE ISNULL(T_KLR_LOHNARTEN.UNZULASSIG,0) = 0 " &
                      If(uchACL.ValueID = "", "", ACL("T_KLR_LOHNARTEN", CInt("0" & uchACL.ValueID))) & " ORDER BY LDNR")
    End Sub
    Private Sub uchWarenkatalog_ValueDataSource() Handles uchWarenkatalog.ValueDataSource

        Dim strSQL As String

        ' Prefixing "0" keeps CInt from failing on an empty id. For example, "5" becomes 5.
        strSQL = " SELECT WARENKATALOG.ID, WARENKATALOG.NUMMER, " & " WARENKATALOG.LANG " & " FROM WARENKATALOG  LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL  " & " WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " & ACL("WARENKATALOG", CInt("0" & uchACL.ValueID))

        C_Comm.uchSQL(uchWarenkatalog, strSQL)

    End Sub
    Private Sub uchKostentraeger_ValueDataSource() Handles uchKostentraeger.ValueDataSource

        Dim strACL As String = ""
        Dim strSQLkt As String

        ' Mid from position 6 drops the first five characters of the clause ACL returns and puts
        ' "OR " in their place. Cost units then match either no ACL or the chosen one.
        If uchACL.ValueID <> "" Then strACL = strACL & "OR " & Mid(ACL("T_KLR_KOSTENTRAEGER", CInt(uchACL.ValueID)), 6)

        ' UNZULASSIG is compared without ISNULL here, unlike the other lookups, so rows where it
        ' is NULL are not listed.
        strSQLkt = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER," & "T_KLR_KOSTENTRAEGER.LANG FROM T_KLR_KOSTENTRAEGER " & "WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 " & "AND (T_KLR_KOSTENTRAEGER.ID_ACL IS NULL " & strACL & ") ORDER BY T_KLR_KOSTENTRAEGER.LDNR"

        C_Comm.uchSQL(uchKostentraeger, strSQLkt)

    End Sub


#End Region 'ValueData / ValuePressCtrl

End Class
