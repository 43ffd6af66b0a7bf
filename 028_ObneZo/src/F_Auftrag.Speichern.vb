' Saves the order form for whichever tab page is selected, all in one ribbon-button handler. On
' the request tab it checks required fields, coordinates, the date range and that the order number
' is unique. It then creates the order header on first save, writes the header and free fields,
' and keeps the linked GEO_POSITION row in step. The processing tab replays the pending add and
' remove entries in alChange, the journal tab writes one journal row from the date and time
' pickers, and the HAB tab writes billing rows from the grid and can push them into HAB data.
' Unless a check exits early, the handler then records the header change, runs the "SAVE" add-on
' and marks the form as changed.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports GalleZa
Imports LanreTo
Imports CalneRio

Imports WfpNGgen
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports DorlaVex.C_Data

Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The branch is chosen by comparing the selected tab page's Name with each known page. In the
    ''' request and journal branches, every Return or Exit Sub happens before anything is written,
    ''' so a failed check leaves the database untouched.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As System.EventArgs) Handles bbiSpeichern.ItemClick

        ' cSql is reused for each statement in turn, so every use assigns it fresh before running
        ' it.
        Dim cSql As String = ""
        Dim cTab = DirectCast(xtcAuftrag.SelectedTabPage, Control).Name
        If cTab = xtpAnfrage.Name Then

            ' The groups are checked in this order, and the first one for which RequiredCheckDX
            ' returns False ends the save. Later groups are then not checked at all.
            If C_Layout.RequiredCheckDX("", gcAnfrage) = False Then Return
            If C_Layout.RequiredCheckDX("", gcAdr) = False Then Return
            If C_Layout.RequiredCheckDX("", gcBemerkung) = False Then Return
            If C_Layout.RequiredCheckDX("", gcDatum) = False Then Return
            If C_Layout.RequiredCheckDX("", gcObjekte) = False Then Return
            If C_Layout.RequiredCheckDX("", gcWGS) = False Then Return
            If C_Layout.RequiredCheckDX("", gcAuftragFrei) = False Then Return


            ' Latitude/Longitude prüfen
            xtpAnfrage.Focus()
            ' Coordinates are validated only when both are filled. If just one is filled, the
            ' check is skipped and the save later treats the order as having no coordinate.
            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
                Dim coordWGS84 As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
                If coordWGS84.IsValidWGS84 = False Then
                    C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Critical, "", "") ' Keine gültige Geokoordinate 
                    uctGeoPositionLat.Focus()
                    Exit Sub
                End If
            End If

            ' Datumsangaben in der Anfrage prüfen
            If ucdDatumVon.Value <> "" And ucdDatumBis.Value <> "" Then
                ' The start must be strictly earlier than the end, so two equal dates are rejected
                ' too. Both captions are appended in braces to fill the {1} and {2} placeholders
                ' of the message.
                If ucdDatumVon.ValueDate >= ucdDatumBis.ValueDate Then
                    C_MssgBox.Meldung("FE-GL-43" & "{" & ucdDatumVon.ValueCaption & "}{" & ucdDatumBis.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "") ' DATUM: Das Feld {1} muss ein Wert größer {2} sein.  
                    ucdDatumVon.Focus()
                    Exit Sub
                End If
            End If

            ' prüfen ob AUFRAGS_NR existiert
            If uctAufragsNummer.Value = "" Then
                ' The field caption is appended in braces to fill the message placeholder.
                C_MssgBox.Meldung("FE-GL-49" & "{" & uctAufragsNummer.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "") ' feld_leer
                uctAufragsNummer.Focus()  ' feld_leer
                Exit Sub
            End If

            ' prüfen ob AUFRAGS_NR doppelt ist
            Dim cOrgTable As String = ""
            ' cOrgTable and cOrgWhere together form the FROM and extra WHERE parts of the
            ' duplicate-number query.
            Dim cOrgWhere As String = ""

            ' Organisationsabhängig prüfen?
            ' Standard, wenn uchACLorg.ValueID = 0 dann alle Organisationen checken.
            If uchACLorg.ValueID <> "" AndAlso C_Optionen.GetNumber("AUFTRAG_NR_ORG") = 1 Then
                ' Used only when an organisation is chosen and the option AUFTRAG_NR_ORG is 1.
                ' Both strings are passed for MainFromWhere to fill.
                C_Selection.MainFromWhere("AUFTRAGE", cOrgTable, cOrgWhere, uchACLorg.ValueID)
            Else
                ' Otherwise the number must be unique across the whole AUFTRAG_KOPF table.
                cOrgTable = "AUFTRAG_KOPF"
                cOrgWhere = ""
            End If

            ' Single quotes in the number are doubled for the SQL literal, so O'Neil becomes
            ' 'O''Neil'. When the order already exists, its own ID is excluded so that saving it
            ' again does not match itself.
            cSql = "SELECT AUFTRAG_KOPF.ID FROM " & cOrgTable & " WHERE AUFTRAG_KOPF.NUMMER = '" & uctAufragsNummer.Value.Replace("'", "''") & "'" & IIf(cOrgWhere = "", "", " AND " & cOrgWhere) & IIf(IdAuftragKopf = 0, "", " AND AUFTRAG_KOPF.ID <> " & IdAuftragKopf)
            ' Any returned row means another order already uses this number.
            If C_Data.Table(cSql).Rows.Count <> 0 Then
                C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Critical, "", "") ' eindeutig
                uctAufragsNummer.Focus()
                Exit Sub
            End If

            ' Alten WGS-Punkt nicht in der Kopftabelle löschen
            Dim cWgsId = ""

            ' An IdAuftragKopf of 0 means the order has not been stored yet, so this save creates
            ' it.
            If IdAuftragKopf = 0 Then
                If bolCustomGenNr = False Then
                    ' Runs only when the number was not custom-generated. "0" is prefixed to the
                    ' organisation ID, so an empty ValueID is passed as "0" and 5 is passed as
                    ' "05".
                    If Cl_GenNr.Check(True, True, "0" & uchACLorg.ValueID) = False Then Exit Sub
                End If
                ' After the first save the number field is locked.
                uctAufragsNummer.ValueLock = True
                ' The stored procedure inserts the header, and the first cell of its result
                ' becomes the new ID. Every later write in this branch depends on that ID, and the
                ' header is then locked under it.
                IdAuftragKopf = C_Data.Table("wfp_AUFTRAG_KOPF_INS", C_Data.ParBindNVarCh("NUMMER", uctAufragsNummer.ValueMaxLenght, uctAufragsNummer.Value), C_Data.ParBindNVarCh("NAME", uctAuftragsname.ValueMaxLenght, uctAuftragsname.Value), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)).Rows(0)(0)
                C_Lock.LockOn("ID_AUFTRAG_KOPF", IdAuftragKopf)


                ' cSql is cleared here so it can carry the wood configuration found below, or stay
                ' empty if none is found.
                cSql = ""
                ' The first cell of the model result is split on "|". When there are at least
                ' three parts and the third is not empty, that third part becomes the
                ' configuration, so "a|b|c" yields "c".
                Dim tblSql = C_Data.Table(C_Uni.StandardModel("VIEW_AUFTRAG_HDS"))
                If tblSql.Rows.Count > 0 Then
                    Dim arrStr = Split(tblSql.Rows(0).Item(0).ToString, "|")
                    If UBound(arrStr) >= 2 Then
                        If arrStr(2) <> "" Then  ' KEINE Infomation ...
                            cSql = arrStr(2)
                        End If
                    End If
                End If
                tblSql = Nothing
                ' holzpartien auf 1
                cSql = "UPDATE AUFTRAG_KOPF SET CONFIG_HOLZ = '" & IIf(cSql = "", "156;10;12;66;71;7712", cSql) & "|1|0' WHERE ID = " & IdAuftragKopf
                C_Data.ExecuteSQL(cSql)

                ' Form Title Aktualisieren
                Me.Text = Me.Text & "   " & uctAufragsNummer.Value & "   " & uctAuftragsname.Value
                RefreshHab()
            Else
                ' For an existing order, the current geo-position ID is read before the header is
                ' rewritten. A NULL reads as "" through DBNull.ToString, which later selects
                ' insert instead of update.
                cWgsId = C_Data.Table("SELECT ID_GEO_POSITION FROM AUFTRAG_KOPF WHERE ID = " & IdAuftragKopf).Rows(0)(0).ToString
            End If

            ' Each pair is a column name with a bound control or a value. They are written to the
            ' AUFTRAG_KOPF row whose ID is IdAuftragKopf, with "GETDATE()" passed as an expression
            ' string.
            C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF", "ID", IdAuftragKopf, New Object(,) {
                                     {"NUMMER", uctAufragsNummer},
                                     {"NAME", uctAuftragsname},
                                     {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                     {"DATUM_ANDERUNG", "GETDATE()"},
                                     {"ID_ADR_AUFTRAGGEBER", uchAftraggeber},
                                     {"ID_ADR_ANSPRECH", uchAnsprechperson},
                                     {"ID_ADR_RECHNUNG", uchRechnungAn},
                        {"RECH_SEND_ANSPP", uccAnsprSend},
                                     {"BESCHREIBUNG", ucrBeschreibung},
                                     {"INTERTN_NOTIZ", ucrInterneNotiz},
                                     {"ID_ADR_INTER_ZUSTAND", uchInterZust},
                                     {"DATUM_1_BEARBEITUNG", ucdBearbeitung},
                                     {"DATUM_1_KONTAKT", ucdKontakt},
                                     {"DATUM_1_BESICHTIGUNG", ucdBesichtigung},
                                     {"DATUM_VON", ucdDatumVon},
                                     {"DATUM_BIS", ucdDatumBis},
                                     {"ID_ACL_ORG", uchACLorg},
                                     {"AUFTRAGSORT", uctAuftragSort},
                                     {"ZEITERFASSUNG", IIf(btsZeiterfassung.Checked, 1, 0)},
                                     {"ID_MASCHINENBUCH", uchMaschine},
                                     {"ID_T_AUFTRAG_PRIORITAT", uchPrioritat},
                                     {"ID_T_AUFTRAG_STATUS", uchStatus},
                                     {"ID_T_AUFTRAGSART", uchAuftragsart},
                                     {"MAP_ZOOM", CInt(MapControl.Zoom)},
                                     {"ERLEDIGUNG_PROZENT", tbc.Value}})

            ' The free fields are kept in AUFTRAG_KOPF_FREE, keyed by ID_AUFTRAG_KOPF and not by
            ' ID.
            C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF_FREE", "ID_AUFTRAG_KOPF", IdAuftragKopf, New Object(,) {
                                      {"ID_T_RELTABLE1", uchRelTable1},
                                      {"ID_T_RELTABLE2", uchRelTable2},
                                      {"ID_T_RELTABLE3", uchRelTable3},
                                      {"ID_T_RELTABLE4", uchRelTable4},
                                      {"ID_T_RELTABLE5", uchRelTable5},
                                      {"FREIDATUM1", ucdFreiDatum1},
                                      {"FREIDATUM2", ucdFreiDatum2},
                                      {"FREIDATUM3", ucdFreiDatum3},
                                      {"FREIDATUM4", ucdFreiDatum4},
                                      {"FREIDATUM5", ucdFreiDatum5},
                                      {"FREINUM1", ucnFreiNum1},
                                      {"FREINUM2", ucnFreiNum2},
                                      {"FREINUM3", ucnFreiNum3},
                                      {"FREINUM4", ucnFreiNum4},
                                      {"FREINUM5", ucnFreiNum5},
                                      {"FREITEXT1", uctFreiText1},
                                      {"FREITEXT2", uctFreiText2},
                                      {"FREITEXT3", uctFreiText3},
                                      {"FREITEXT4", uctFreiText4},
                                      {"FREITEXT5", uctFreiText5}})
            ' A second write to the same header row covers three more lookup columns.
            C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF", "ID", IdAuftragKopf, New Object(,) {
                                     {"ID_T_NA", uchNA},
                                     {"ID_T_KALAMITAET", uchKalamitat},
                                     {"ID_T_GEMARKUNG", uchGemarkung}})

            ' For a new order this passes the ID that was just created.
            ucEudrData.ModuleId = IdAuftragKopf


            'Abschließen Wert speichern
            C_Auftrag.SetAbschliessen(IdAuftragKopf, btsAbgeschlossen.Checked)
            ' GEO_POSITION

            Dim coordinate As New C_CoordWGS84("", "")

            ' The coordinate stays empty unless both values are present. An invalid pair was
            ' already rejected above, so an invalid coordinate here means a missing one.
            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
                coordinate = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            End If

            ' When there is no coordinate but a point existed, the header's reference is cleared
            ' before the GEO_POSITION row is deleted. Both happen in one batch, so the header
            ' never points at a deleted row.
            If coordinate.IsValidWGS84 = False Then
                ' GEO_POSITION wenn vorhanden löschen
                If cWgsId <> "" Then
                    C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET ID_GEO_POSITION = NULL WHERE ID = " & IdAuftragKopf & " DELETE FROM GEO_POSITION WHERE ID = " & cWgsId)
                End If
            Else
                ' Builds the SQL point expression in the SRID taken from the STANDART_SRID app
                ' setting.
                Dim sqlPointWkt As String = (New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))).GetSQL_Geometry_Point(New GeoPoint(CStr(coordinate.Latitude), CStr(coordinate.Longitude)))
                If cWgsId = "" Then
                    ' The new point is linked through SCOPE_IDENTITY, which returns the
                    ' identity value this insert created for GEO_POSITION.
                    C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                      " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & sqlPointWkt & ") " &
                                      "UPDATE AUFTRAG_KOPF Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & IdAuftragKopf)
                Else
                    ' An existing point is updated in place and keeps its ID, so the header link
                    ' stays valid.
                    C_Data.ExecuteSQL("UPDATE GEO_POSITION Set " &
                                      " ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " , " &
                                      " DATUM_ANDERUNG = GETDATE() ,  " &
                                      " GEO = " & sqlPointWkt & " WHERE ID =" & cWgsId)
                End If
            End If


            ' Billing defaults are set only when a client is selected.
            If uchAftraggeber.ValueID <> "" Then
                ' Inserts a billing row for the lowest T_KAT_ADRESS ID flagged IST_WALDBESITZER =
                ' 1, unless this order already has one; the LEFT JOIN with IS NULL drops
                ' duplicates. The "0" prefix makes ID 42 read as 042, which SQL treats as 42.
                cSql = " INSERT INTO AUFTRAG_RECH_DATA (ID_AUFTRAG_KOPF,ID_T_KAT_ADRESS, ID_USERS,ID_USERS_ANDERUNG) " &
                        "   SELECT " & IdAuftragKopf & " ID_AUFTRAG_KOPF, M.ID_T_KAT_ADRESS ," & C_SharedData.ID_User & " ID_USERS ," & C_SharedData.ID_User & " ID_USERS_ANDERUNG " &
                        "   FROM ( SELECT MIN(ID) ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE  IST_WALDBESITZER = 1 ) M " &
                        " LEFT JOIN AUFTRAG_RECH_DATA ON AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = 0" & IdAuftragKopf & " AND AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS = M.ID_T_KAT_ADRESS WHERE AUFTRAG_RECH_DATA.ID IS NULL "
                C_Data.ExecuteSQL(cSql)

                ' Sets that row's address to the client, but only while no HAB row refers to this
                ' order.
                C_Data.ExecuteSQL("UPDATE AUFTRAG_RECH_DATA SET ID_ADR =" & uchAftraggeber.ValueID &
                                  " FROM AUFTRAG_RECH_DATA " &
                                  " INNER JOIN ( SELECT MIN(ID) ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE  IST_WALDBESITZER = 1 ) M ON  M.ID_T_KAT_ADRESS = AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS  " &
                                  " WHERE AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF= " & IdAuftragKopf & " AND NOT EXISTS(SELECT ID FROM HAB WHERE HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf & ")")

                ' Reloads the marketing view so it shows the billing row just written.
                RefreshAuftragVermarktung()
            End If


        ElseIf cTab = xtpAbwicklung.Name Then
            ' Tabellen checken und Änderung in eine Tabelle schreiben, bevor die Juornaleinträge gemacht werden
            Dim uBnd As Integer = alChange.Count - 1
            ' Audit columns and the geo-obligation flag are written before the queued link changes
            ' are replayed.
            C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF", "ID", IdAuftragKopf, New Object(,) {
                                     {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                     {"DATUM_ANDERUNG", "GETDATE()"},
                                     {"IST_GEO_PFLICHT", IIf(btsiGeoPflicht.Checked = True, 1, 0)}})

            ' Each alChange entry holds the table name at index 0, the linked ID at index 1 and an
            ' add flag at index 2. Entries are applied in the order they were queued, so a later
            ' remove undoes an earlier add.
            For i As Integer = 0 To uBnd
                Dim cIdent = ""
                ' The key column comes from the table name. Two tables map to ID_ADR and one to
                ' ID_OBRINO_KOPF; any other AUFTRAG_X becomes ID_X.
                Select Case alChange(i)(0)
                    Case "AUFTRAG_ADR_ARB", "AUFTRAG_ADR_DIENST"
                        cIdent = "ID_ADR"
                    Case "AUFTRAG_OBRINO_MASSNAHME"
                        cIdent = "ID_OBRINO_KOPF"
                    Case Else
                        cIdent = alChange(i)(0).ToString.Replace("AUFTRAG_", "ID_")
                End Select

                ' The insert runs only if the order and ID pair is missing, so a repeated add
                ' entry does not create a duplicate link.
                If alChange(i)(2) Then ' Eintrag neu hinzu fügen
                    cSql = "INSERT INTO " & alChange(i)(0) & " (ID_AUFTRAG_KOPF," & cIdent & ") " &
                                  " SELECT MAIN.ID_AUFTRAG_KOPF, MAIN." & cIdent &
                                  " FROM  (  SELECT " & IdAuftragKopf & " ID_AUFTRAG_KOPF, " & alChange(i)(1) & " " & cIdent & " ) AS MAIN " &
                                  " LEFT JOIN " & alChange(i)(0) & " AS UPD_TABLE ON  UPD_TABLE.ID_AUFTRAG_KOPF = MAIN.ID_AUFTRAG_KOPF " &
                                  " AND  UPD_TABLE." & cIdent & " = MAIN." & cIdent &
                                  " WHERE UPD_TABLE." & cIdent & "  IS NULL "
                Else
                    ' A remove entry deletes the link for this order and ID.
                    cSql = "DELETE FROM " & alChange(i)(0) & " WHERE ID_AUFTRAG_KOPF = " & IdAuftragKopf & " And " & cIdent & " = " & alChange(i)(1)
                End If
                C_Data.ExecuteSQL(cSql)
            Next
            ' The check procedure runs after all changes are applied. A non-blank first cell in
            ' its result is shown as an information message.
            Dim tblSql = C_Data.Table("cust_wfp_AUFTRAG_ABWICKLUNG_PRUF", C_Data.ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

            If tblSql.Rows.Count > 0 Then
                If tblSql.Rows(0).Item(0).ToString.Trim <> "" Then
                    C_MssgBox.Meldung("IN-SP-01" & "{" & tblSql.Rows(0).Item(0).ToString & "}", ucMssgBoxTyp.Information, "", "") ' DATAITEM ist Verantwortlich für Inventory {1}
                End If
            End If
            tblSql = Nothing


            ' Änderung in Journal schreiben?
            'Updaten oder bei Bedarf Neu (Journaleinträge schreiben)
            If alChange.Count > 0 Then
                ' The processing view is reloaded only when changes were queued.
                RefreshAbwicklung(IdAuftragKopf)
            End If

        ElseIf cTab = xtpJournale.Name Then

            ' A failed required check ends the journal save before any date is built.
            If C_Layout.RequiredCheckDX("", gcJournals) = False Then Return
            ' Both bounds default to the current time. A set date without a time gives the date
            ' alone; with a time, minutes are kept and seconds set to 0, so day D at 14:30 becomes
            ' D 14:30:00.
            Dim cVonDate As String = c_format.TransDateTime_toSQL(c_format.to_string(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            If deFrom.Text <> "" Then
                cVonDate = c_format.TransDate_toSQL(c_format.to_string(deFrom.DateTime, "dd.MM.yyyy"))
                If teTimeFrom.Text <> "" Then
                    cVonDate = c_format.TransDateTime_toSQL(c_format.to_string(New Date(deFrom.DateTime.Year, deFrom.DateTime.Month, deFrom.DateTime.Day, teTimeFrom.Time.Hour, teTimeFrom.Time.Minute, 0), "dd.MM.yyyy HH:mm:ss"))
                End If
            End If

            Dim cBisDate As String = c_format.TransDateTime_toSQL(c_format.to_string(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            If deTo.Text <> "" Then
                cBisDate = c_format.TransDate_toSQL(c_format.to_string(deTo.DateTime, "dd.MM.yyyy"))
                If teTimeTo.Text <> "" Then
                    cBisDate = c_format.TransDateTime_toSQL(c_format.to_string(New Date(deTo.DateTime.Year, deTo.DateTime.Month, deTo.DateTime.Day, teTimeTo.Time.Hour, teTimeTo.Time.Minute, 0), "dd.MM.yyyy HH:mm:ss"))
                End If
            End If

            ' The date expressions are wrapped as subqueries so they can be passed as column
            ' values.
            Dim cSqlVon = "(SELECT " & cVonDate & ")"
            Dim cSqlBis = "(SELECT " & cBisDate & ")"

            ' When a date box is empty, the server's GETDATE() is written instead of the computed
            ' string. The row is the one identified by ID_Journal.
            C_Layout.ExecuteFormatSQL("AUFTRAG_JOURNAL", "ID", ID_Journal, New Object(,) {
                  {"TIME_FROM", IIf(deFrom.Text = "", "GETDATE()", cSqlVon)},
                  {"TIME_TO", IIf(deTo.Text = "", "GETDATE()", cSqlBis)},
                  {"BETREFF", uctBetreff},
                  {"NOTIZ", ucrNotiz},
                  {"ID_T_KAT_JOURNAL", uchKatJournal},
                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                  {"DATUM_ANDERUNG", "GETDATE()"}})
            ' Button states are reset before the journal list is reloaded.
            EnableButtons(True)



            ' Layout aktualisieren
            RefreshJournal(ID_Journal)
        ElseIf cTab = xtpHab.Name Then
            ' Commits the cell being edited to the data source, so the loop below reads its value.
            gvDef_Stamm.CloseEditor() ' damit  die Änderung gespeichert wird

            ' The question is asked before anything is written. A Yes triggers the HAB billing
            ' update at the end.
            Dim bolRechdata As Boolean = C_MssgBox.Meldung("SI-HE-18", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes
            Dim cID = ""
            Dim cFilter As String = "AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = " & IdAuftragKopf
            Dim bolRowChange As Boolean = False
            ' cFilter is always set just above, so this block always runs.
            If cFilter <> "" Then

                ' Each row of the grid's DataView is written to the billing rows of its
                ' T_KAT_ADRESS category.
                Dim dv = TryCast(gvDef_Stamm.DataSource, DataView)
                Dim bnd As Integer = dv.Count - 1
                For i As Integer = 0 To bnd
                    Dim row As DataRow = dv(i).Row()
                    Dim cNeu As String = ""
                    Dim cID_Org = ""

                    ' The three passes always append text, so cNeu is never empty and every row
                    ' counts as changed. IS_VISIBLE = 2 forces the values to NULL, so ADR_ID 7
                    ' with IS_VISIBLE 2 writes ID_ADR = NULL.
                    For a As Integer = 1 To 3
                        Select Case a
                            Case 1
                                cNeu = cNeu & ",AUFTRAG_RECH_DATA.ID_ADR = " & If(IsDBNull(row("ADR_ID")) OrElse row("IS_VISIBLE") = 2, "NULL", CLng(row("ADR_ID")).ToString) &
                                        ",AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF = " & If(IsDBNull(row("VERTRAG_KOPF_ID")) OrElse row("IS_VISIBLE") = 2, "NULL", CLng(row("VERTRAG_KOPF_ID")).ToString)
                                ' Keeps the row's contract ID whatever IS_VISIBLE is, using "NULL"
                                ' when it is DBNull.
                                cID_Org = If(IsDBNull(row("VERTRAG_KOPF_ID")), "NULL", CLng(row("VERTRAG_KOPF_ID")).ToString)
                            Case 2
                                ' The invariant culture makes 12,5 print as 12.5, so SQL reads it
                                ' as a number.
                                cNeu = cNeu & ",AUFTRAG_RECH_DATA.PREIS_EINH = " & If(IsDBNull(row("PREIS_EINH")) OrElse row("IS_VISIBLE") = 2, "NULL", Convert.ToDecimal(row("PREIS_EINH")).ToString(Global.System.Globalization.CultureInfo.InvariantCulture))
                            Case 3
                                cNeu = cNeu & ",AUFTRAG_RECH_DATA.ID_T_ME = " & If(IsDBNull(row("T_ME_ID")) OrElse row("IS_VISIBLE") = 2, "NULL", CLng(row("T_ME_ID")).ToString)
                        End Select
                    Next
                    If cNeu <> "" Then
                        bolRowChange = True

                        ' Kontrolle ob Eintrag vorhanden ist ....
                        Dim cTmpTKAT As Integer = row("T_KAT_ADRESS_ID")


                        ' Creates the billing row for this order and category only if it is
                        ' missing, so the UPDATE below always has a row to change.
                        cSql = " INSERT INTO AUFTRAG_RECH_DATA (ID_AUFTRAG_KOPF,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) " &
                                                                             "SELECT MAIN.ID_AUFTRAG_KOPF,MAIN.ID_T_KAT_ADRESS,MAIN.ID_USERS,MAIN.ID_USERS_ANDERUNG " &
                                                                                " FROM ( SELECT " & IdAuftragKopf & " ID_AUFTRAG_KOPF," & cTmpTKAT & " ID_T_KAT_ADRESS ," & C_SharedData.ID_User & " ID_USERS ," & C_SharedData.ID_User & " ID_USERS_ANDERUNG ) AS MAIN " &
                                                                                " LEFT JOIN AUFTRAG_RECH_DATA ON AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = MAIN.ID_AUFTRAG_KOPF AND AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS = " & cTmpTKAT &
                                                                                " WHERE AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF is null AND  AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS IS NULL "


                        C_Data.ExecuteSQL(cSql)


                        ' cID_Org is always set at this point. The query finds rows for this
                        ' category whose contract differs from the grid's.
                        If cID_Org <> "" Then
                            cSql = "SELECT AUFTRAG_RECH_DATA.ID FROM AUFTRAG_RECH_DATA WHERE AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS = " & cTmpTKAT & "  AND " & cFilter
                            If cID_Org = "NULL" Then
                                cSql = cSql & " AND AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL"
                            Else
                                ' ISNULL maps a missing contract to 0, so such a row counts as
                                ' different from any nonzero contract ID.
                                cSql = cSql & " AND ISNULL(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF,0) <> " & cID_Org
                            End If

                            Dim tblSql = C_Data.Table(cSql)
                            Dim bndIn As Integer = tblSql.Rows.Count - 1
                            For iI As Integer = 0 To bndIn
                                ' Matching IDs are gathered into a comma-separated list that grows
                                ' across all grid rows.
                                cID = cID & IIf(cID = "", "", ",") & tblSql.Rows(iI).Item(0)
                            Next
                            tblSql = Nothing

                        End If

                        ' cNeu starts with a comma, so it follows DATUM_ANDERUNG directly. All
                        ' rows of this order and category get the same values.
                        cSql = "UPDATE AUFTRAG_RECH_DATA SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE()" & cNeu & " WHERE AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS = " & cTmpTKAT & " AND " & cFilter
                        C_Data.ExecuteSQL(cSql)
                    End If
                Next
            End If

            If bolRowChange Then
                ' Removes this order's billing rows in which all four values are NULL, such as rows
                ' cleared through IS_VISIBLE = 2.
                cSql = "DELETE FROM AUFTRAG_RECH_DATA  WHERE ID_ADR IS NULL And PREIS_EINH IS NULL And ID_T_ME IS NULL And ID_VERTRAG_KOPF IS NULL AND " & cFilter
                C_Data.ExecuteSQL(cSql)
                ' Marks the form as changed once any grid row was written.
                bolChange = True
            End If

            If bolRechdata = True Then
                ' HAB head 0 is passed together with this order. A non-blank first cell in the
                ' result is shown as plain text rather than as a message code.
                Dim tblSql = C_Data.Table("cust_wfp_AUFTRAG_HAB", C_Data.ParBindInt32("pID_HAB_KOPF", 0), C_Data.ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
                If tblSql.Rows.Count > 0 AndAlso tblSql.Columns.Count > 0 Then
                    If tblSql.Rows(0).Item(0).ToString.Trim <> "" Then
                        C_MssgBox.ucMssgBox(tblSql.Rows(0).Item(0).ToString, ucMssgBoxTyp.Information, "", "")
                    End If
                End If
                tblSql = Nothing

                Dim cSqlHabKopfId As String = ""
                ' If any HAB row of this order has a closed head (DATUM_ABGESCHLOSSEN set), the
                ' update is limited to HAB rows whose head is still open, and the user is told.
                ' Otherwise an empty restriction is passed.
                cSql = "SELECT TOP 1 HAB.ID FROM HAB INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF AND HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NOT NULL WHERE HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf
                If C_Data.Table(cSql).Rows.Count <> 0 Then
                    cSqlHabKopfId = "HAB.ID IN (SELECT HAB.ID FROM HAB INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF AND HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NULL WHERE HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf & ")"
                    C_MssgBox.Meldung("IN-AU-01", ucMssgBoxTyp.Information, "", "")
                Else
                    cSqlHabKopfId = ""
                End If

                c_hab.UpdateHabRechdataFromAuftrag(IdAuftragKopf, cSqlHabKopfId)
            End If

            ' Buttons, header and marketing view are refreshed so they show the rewritten billing
            ' data.
            EnableButtons(True)

            RefreshKopf()
            RefreshAuftragVermarktung()
        End If
        ' Runs after every branch that did not exit early, and also when none of the listed tabs
        ' is selected.
        C_Auftrag.AUFTRAG_KOPF_ANDERUNG(IdAuftragKopf)


        ' The custom add-on hook is called with "SAVE" after all writes.
        ExecuteCustomAddon("SAVE")

        ' The form is flagged as changed and the buttons are reset, whichever tab was saved.
        bolChange = True
        EnableButtons(True)

    End Sub


End Class
