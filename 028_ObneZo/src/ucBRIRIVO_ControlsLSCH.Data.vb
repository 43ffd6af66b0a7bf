' Loads one delivery-note header row into the form's fields, fills the lookup lists, checks the
' input, and writes the fields back to the LIEFERSCHEIN table together with a linked geo position.
' ID_Kopf is the shared key: RefreshData reads with it, and SaveData inserts a new header when it
' is 0 and then reuses the new ID for the update, the goods grid and the document control.
' RefreshData also sets VertragKopfID, which ShowCoordinate later uses to find the contract's
' location. IsVorlage switches off number generation, the number lock and the marketing status
' update. The decimal latitude/longitude fields drive the DMS display fields through
' uctGeoPosition_ValueChanged.
Imports MidetorAI

Imports DevExpress.AIIntegration.WinForms
Imports DevExpress.Office.History
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Model
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports ObneZo.MidetorBaseControl
Imports SoltaRo
Imports LanreTo
Imports CalneRio
Imports JaldeRio
Imports MidetorNGrep
Imports DorlaVex.C_Data
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports Microsoft.Data
Imports CalneRio.C_Uni


Partial Public Class ucBRIRIVO_ControlsLSCH
    Inherits XtraUserControl

    ''' <summary>
    ''' Calls the select procedure with ID_Kopf as its only parameter. If no row comes back, a
    ''' detached NewRow of the same table is used instead, so every column reads as DBNull and the
    ''' form shows empty fields. The row is returned so callers can read columns this method does
    ''' not display.
    ''' </summary>
    Public Function RefreshData() As DataRow
        Dim SQL As String = "midetor_BRIRIVO_LIEFERSCHEIN_SEL"
        Dim dtV As DataTable
        Dim drV As DataRow
        Dim Par(0) As SqlClient.SqlParameter
        Par(0) = ParBindInt32("pID_LIEFERSCHEIN", ID_Kopf)
        dtV = Table(SQL, Par)

        ' A NewRow is never added to the table; its columns stay DBNull, so each ToString below
        ' gives "" and the checkboxes fall back to False.
        If dtV.Rows.Count = 0 Then
            drV = dtV.NewRow
        Else
            drV = dtV.Rows(0)
        End If
        dtV = Nothing
        uchTLFS_Orig.ValueID = drV("ID_LIEFERSCHEIN_ORIG").ToString
        uchTLFS_Orig.Value = drV("ORIGLIEFERSCHEIN_NR").ToString
        uchTLFS_Sub.ValueID = drV("ID_LIEFERSCHEIN_SUB").ToString
        uchTLFS_Sub.Value = drV("SUBLIEFERSCHEIN_NR").ToString
        uchBereitsmeldungNr.ValueID = drV("ID_BEREITSMELDUNG").ToString
        uchBereitsmeldungNr.Value = drV("BER_NR").ToString
        uctJALVEVIABereitsmeldungNr.Value = drV("JALVEVIA_BM_NR").ToString
        uchACLOrg.ValueID = drV("ID_ACL_ORG").ToString
        uchACLOrg.Value = drV("ACL_ORGKURZ").ToString
        uchACLOrg.ValueLong = drV("ACL_ORGLANG").ToString
        uctTLFSNr.Value = drV("NUMMER").ToString
        uchTA.ValueID = drV("ID_TRANSPORTAUFTRAG").ToString
        uchTA.Value = drV("TA_NUMMER").ToString
        uctFHPTA.Value = drV("JALVEVIA_TA_NR").ToString
        ' The leading "0" keeps the ID numeric even when it is missing: "" becomes "0" and "17"
        ' becomes "017". ShowCoordinate puts this text after a further "0", giving "0017", which
        ' SQL still reads as 17.
        VertragKopfID = "0" & drV("ID_VERTRAG_KOPF").ToString

        uctAN.Value = drV("NUMMER_AN").ToString
        ' Assigned as the raw column value rather than a string, so the date control receives
        ' DBNull for a new record.
        ucdErstelldatum.Value = drV("DATUM_LIEFERSCHEIN")
        uctTLFSNrExt.Value = drV("NUMMER_EXTERN").ToString
        uctDCN.Value = drV("NUMMER_DCN").ToString
        uchKunde.ValueID = drV("ID_ADR_KUNDE").ToString
        uchKunde.Value = drV("ADR_KUNDE_NUMMER").ToString
        uchKunde.ValueLong = drV("ADR_KUNDE_KURZBEZEICHNUNG").ToString
        uctJALVEVIAKunde.Value = drV("JALVEVIA_ADR_KUNDE").ToString
        uchEinkaufer.ValueID = drV("ID_ADR_EINKAUFER").ToString
        uchEinkaufer.Value = drV("ADR_EINKAUFER_NUMMER").ToString
        uchEinkaufer.ValueLong = drV("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
        uctJALVEVIAEinkaufer.Value = drV("JALVEVIA_ADR_EINKAUFER").ToString

        uchLieferant.ValueID = drV("ID_ADR_LIEFERANT").ToString
        uchLieferant.Value = drV("ADR_LIEFERANT_NUMMER").ToString
        uchLieferant.ValueLong = drV("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString
        uctJALVEVIALieferant.Value = drV("JALVEVIA_ADR_LIEFERANT").ToString

        uchSublieferant.ValueID = drV("ID_ADR_SUBLIEFERANT").ToString
        uchSublieferant.Value = drV("ADR_SUBLIEFERANT_NUMMER").ToString
        uchSublieferant.ValueLong = drV("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString
        uctJALVEVIASublieferant.Value = drV("JALVEVIA_ADR_SUBLIEFERANT").ToString

        uchLogistikoordinator.ValueID = drV("ID_ADR_LOGISTIKKOORDINATOR").ToString
        uchLogistikoordinator.Value = drV("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
        uchLogistikoordinator.ValueLong = drV("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString
        uctJALVEVIALogistikoordinator.Value = drV("JALVEVIA_ADR_LOGISTIKKOORDINATOR").ToString

        uchLogistikansprechpartner.ValueID = drV("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
        uchLogistikansprechpartner.Value = drV("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
        uchLogistikansprechpartner.ValueLong = drV("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString
        uctJALVEVIALogistikansprechpartner.Value = drV("JALVEVIA_ADR_ANSPRECHPARTNER").ToString

        uchTransporteur.ValueID = drV("ID_ADR_TRANSPORTER").ToString
        uchTransporteur.Value = drV("ADR_TRANSPORTER_NUMMER").ToString
        uchTransporteur.ValueLong = drV("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString
        uctJALVEVIATransporteur.Value = drV("JALVEVIA_ADR_TRANSPORTER").ToString

        uchAdrErsteller.ValueID = drV("ID_ADR_ERSTELLER").ToString
        uchAdrErsteller.Value = drV("ADR_ERSTELLER_NUMMER").ToString
        uchAdrErsteller.ValueLong = drV("ADR_ERSTELLER_KURZBEZEICHNUNG").ToString
        uctJALVEVIAErsteller.Value = drV("JALVEVIA_ADR_ERSTELLER").ToString

        uchLieferadresse.ValueID = drV("ID_ADR_LIEFERUNG").ToString
        uchLieferadresse.Value = drV("ADR_LIEFERUNG_NUMMER").ToString
        uchLieferadresse.ValueLong = drV("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString
        uctJALVEVIALieferadresse.Value = drV("JALVEVIA_ADR_LIEFERUNG").ToString

        uchFahrer.ValueID = drV("ID_ADR_FAHRER").ToString
        uchFahrer.Value = drV("ADR_FAHRER_NUMMER").ToString
        uchFahrer.ValueLong = drV("ADR_FAHRER_KURZBEZEICHNUNG").ToString
        uctJALVEVIAFahrer.Value = drV("JALVEVIA_ADR_FAHRER").ToString

        uchAbholadresse.ValueID = drV("ID_ADR_ABHOLADRESSE").ToString
        uchAbholadresse.Value = drV("ADR_ABHOLADRESSE_NUMMER").ToString
        uchAbholadresse.ValueLong = drV("ADR_ABHOLADRESSE_KURZBEZEICHNUNG").ToString
        uctJALVEVIAAbholadresse.Value = drV("JALVEVIA_ADR_ABHOLADRESSE").ToString

        uchFrachtZahler.ValueID = drV("ID_ADR_FRACHTZAHLER").ToString
        uchFrachtZahler.Value = drV("ADR_FRACHTZAHLER_NUMMER").ToString
        uchFrachtZahler.ValueLong = drV("ADR_FRACHTZAHLER_KURZBEZEICHNUNG").ToString
        uctJALVEVIAFrachtZahler.Value = drV("JALVEVIA_ADR_FRACHTZAHLER").ToString

        uctKundeVNr.Value = drV("KUNDE_VERTRAG_NR").ToString() 'Kunde Vertragsnummer
        uctLieferantVNr.Value = drV("LIEFERANT_VERTRAG_NR").ToString() 'Lieferant Vertragsnummer
        uctTransportVNr.Value = drV("TRANSPORT_VERTRAG_NR").ToString() 'Transport Vertragsnummer
        uctTransportBNr.Value = drV("TRANSPORT_BEDARFS_NR").ToString() 'Transport Bedarfsnummer


        uchAbfOrt.ValueID = drV("ID_ADR_LAGERPLATZ").ToString
        uchAbfOrt.Value = drV("ADR_LAGERPLATZ_LAGERNAME").ToString

        'GEO Daten
        If drV("LATITUDE").ToString() = "0" Or drV("LONGITUDE").ToString() = "0" Then
            ' A stored value of exactly "0" on either axis is treated as no position, and both
            ' fields are cleared.
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        Else

            ' Both fields are cleared first, so they stay empty if both coordinates are blank or
            ' the conversion returns an empty point.
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""

            ' Or means one non-empty coordinate is enough to attempt the conversion; both values
            ' are still passed to the GeoPoint.
            If drV("LATITUDE").ToString() <> "" Or drV("LONGITUDE").ToString() <> "" Then
                ' The converter is built with the application's default SRID; the row's own SRID
                ' column is passed as the source system, and the result is in WGS84.
                Dim GeoConv As C_GeoData = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                Dim point As GeoPoint
                Dim CoordWGS84 As GeoPoint
                point = New GeoPoint(CStr(drV("LATITUDE")), CStr(drV("LONGITUDE")))
                CoordWGS84 = GeoConv.ConvertToWGS84(point, CInt(drV("SRID").ToString))
                If Not CoordWGS84.IsEmpty Then
                    uctGeoPositionLat.Value = CoordWGS84.Wgs84_Latit
                    uctGeoPositionLong.Value = CoordWGS84.Wgs84_Longit
                End If
            End If
        End If
        ' Called directly so the DMS display fields follow the values just loaded, whether or not
        ' the assignments above raised the change events.
        uctGeoPosition_ValueChanged()

        uctRevier.Value = drV("REVIER").ToString
        uctHerkunft.Value = drV("HERKUNFT").ToString
        uctBeladepunkte.Value = drV("BELADEPUNKTE").ToString

        ' A null flag becomes False; otherwise the database value is converted implicitly to the
        ' Boolean property.
        uccSchneeketten.ValueChecked = If(IsDBNull(drV("IST_SNOWCHAINS")), False, drV("IST_SNOWCHAINS"))
        uccVorfracht.ValueChecked = If(IsDBNull(drV("IST_VORFRACHT")), False, drV("IST_VORFRACHT"))


        ucnMenge.Value = drV("MENGE").ToString
        uchME.ValueID = drV("ID_T_ME").ToString
        uchME.Value = drV("T_ME_KURZ").ToString
        uchME.ValueLong = drV("T_ME_LANG").ToString

        ucnRestmenge.Value = drV("RESTMENGE").ToString
        uchRestMengeEinheit.ValueID = drV("ID_T_ME_RM").ToString
        uchRestMengeEinheit.Value = drV("T_ME_RM_KURZ").ToString
        uchRestMengeEinheit.ValueLong = drV("T_ME_RM_LANG").ToString

        uchVerrechnungsmenge.ValueID = drV("ID_T_ME_VM").ToString
        uchVerrechnungsmenge.Value = drV("T_ME_VM_KURZ").ToString
        uchVerrechnungsmenge.ValueLong = drV("T_ME_VM_LANG").ToString

        uchJALVEVIAKonfig.ValueID = drV("ID_JALVEVIA_APP_KONFIG_KOPF").ToString
        uchJALVEVIAKonfig.Value = drV("APP_KONFIG_NAME").ToString
        ' For a new record, the customer and organisation default to the address and ACL entry of
        ' the signed-in ACL. The ACL ID is concatenated directly into the SQL text.
        If ID_Kopf = 0 Then
            'Charge Eigentuemer
            Dim dt As DataTable = Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM ADR LEFT JOIN ACL ON ACL.ID_ADR = ADR.ID WHERE ACL.ID = " & C_SharedData.ID_ACL)
            If dt.Rows.Count > 0 Then
                uchKunde.ValueID = dt.Rows(0)("ID").ToString
                uchKunde.Value = dt.Rows(0)("NUMMER").ToString
                uchKunde.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
                ' Only the customer lookup is asked to re-check its value after the default is
                ' set.
                uchKunde.ValueCheck()
            End If
            dt = Nothing

            Dim dtACL = Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID = " & C_SharedData.ID_ACL)
            If dtACL.Rows.Count > 0 Then
                uchACLOrg.ValueID = dtACL.Rows(0)("ID").ToString
                uchACLOrg.Value = dtACL.Rows(0)("KURZ").ToString
                uchACLOrg.ValueLong = dtACL.Rows(0)("LANG").ToString
            Else
                ' If the ACL is not found, only the display value is cleared; ValueID keeps what
                ' the empty row gave it.
                uchACLOrg.Value = ""
            End If
            dtACL = Nothing
            ' A number is generated only for real records, not templates, and only when the
            ' generator reports that generation is possible.
            If IsVorlage = False Then
                If Cl_GenNr.isPossibleGen Then
                    Cl_GenNr.gen(uctTLFSNr, 0)
                End If
            End If
        End If

        ' The child controls are refreshed after the header fields are set. The document control
        ' receives 0 rather than ID_Kopf.
        ucLogistikWaren.RefreshGrid()

        ucBemDoc.RefreshData(0)
        ' For a saved non-template record, the number field is locked unless the generator allows
        ' manual editing.
        If IsVorlage = False And ID_Kopf > 0 Then

            uctTLFSNr.ValueLock = Not Cl_GenNr.AllowManualEdit

        End If

        Return drV
    End Function

    ''' <summary>
    ''' Forwards to the goods grid. No return type is declared, so the result comes back as Object.
    ''' </summary>
    Public Function AddArtikel(ID_Warenkatalog As Integer)
        Return ucLogistikWaren.AddArtikel(ID_Warenkatalog)
    End Function

    ''' <summary>
    ''' Assigns the SQL sources for the lookup fields that do not load their data in their own event
    ''' handler.
    ''' </summary>
    Sub ValueData()
        Dim SQL As String

        uchSQL(Me.uchACLOrg, SQL_ACL_USER_ALL(False))

        SQL = ""
        ' One query feeds all three unit lookups. It lists only units with HOLZ=1 that are not
        ' flagged UNZULASSIG (null counts as allowed), ordered by LDNR.
        SQL = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " _
                         & " FROM T_ME " _
                         & " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1 " _
                         & " ORDER BY T_ME.LDNR "
        uchSQL(Me.uchME, SQL)
        uchSQL(Me.uchRestMengeEinheit, SQL)
        uchSQL(Me.uchVerrechnungsmenge, SQL)

        ' The model name is aliased LANG as the display text. Global models are listed first, then
        ' standard models, then the rest by name.
        SQL = "SELECT JALVEVIA_APP_KONFIG_KOPF.ID, MODELS.NAME [LANG] " _
              & " FROM JALVEVIA_APP_KONFIG_KOPF " _
              & " INNER JOIN MODELS " _
              & " ON MODELS.ID = JALVEVIA_APP_KONFIG_KOPF.ID_MODELS " _
              & " ORDER BY MODELS.GLOBAL_MODEL DESC,MODELS.STANDART DESC, MODELS.NAME  "
        uchSQL(Me.uchJALVEVIAKonfig, SQL)

    End Sub


    ''' <summary>
    ''' Returns True only when both control groups pass the required-field check and neither branch
    ''' below rejects the record.
    ''' </summary>
    Public Function CheckData() As Boolean
        Dim checkOK As Boolean = False
        If RequiredCheckDX("", Me.gcControls1) AndAlso RequiredCheckDX("", Me.gcControls2) Then
            ' For a new non-template record whose number check fails, the result is always False.
            ' A message is shown only when manual entry is forbidden, generation is impossible and
            ' the number field is empty. For example, a failed Check with AllowManualEdit True
            ' returns False, and this method shows no message.
            If IsVorlage = False AndAlso ID_Kopf = 0 AndAlso Not Cl_GenNr.Check Then
                If Not Cl_GenNr.AllowManualEdit AndAlso Not Cl_GenNr.isPossibleGen AndAlso Me.uctTLFSNr.Value = "" Then
                    C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.Critical, "", "")
                    checkOK = False
                Else
                    checkOK = False
                End If
            ElseIf Not ucLogistikWaren.ValidGrid Then

                Meldung("FE-G1-39{" & Me.gcWarenGrid.Text & vbNewLine & "}", ucMssgBoxTyp.Critical, "", "")
            Else
                checkOK = True
            End If
        End If
        Return checkOK
    End Function

    ''' <summary>
    ''' Speichert die Daten Key zu Register Allgemein
    ''' </summary>

    Public Function SaveData() As Integer
        ' Order matters here: the insert assigns ID_Kopf, then the header update, the documents,
        ' the geo row and the goods grid all use that ID.
        Dim SQLGeo As String
        Dim GeoExist As String
        Dim Tablename As String = "LIEFERSCHEIN"
        Dim where As String = "ID"
        Dim Nr As Integer
        Dim pars(-1) As SqlClient.SqlParameter
        Dim Cols(,) As Object

        ' The three integer parameters (ACL, user, changing user) are appended by growing the
        ' array one slot at a time. The first cell of the procedure's first row becomes the new
        ' ID, and a lock is taken on it at once.
        If ID_Kopf = 0 Then
            Dim p_ID_Users As SqlClient.SqlParameter = ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
            ReDim Preserve pars(pars.Length)
            pars(pars.Length - 1) = p_ID_Users

            Dim p_id As SqlClient.SqlParameter = ParBindInt32("pID_USERS", C_SharedData.ID_User)
            ReDim Preserve pars(pars.Length)
            pars(pars.Length - 1) = p_id

            Dim p_ID_User_Anderung As SqlClient.SqlParameter = ParBindInt32("pID_USERS_ANDERUNG", C_SharedData.ID_User)
            ReDim Preserve pars(pars.Length)
            pars(pars.Length - 1) = p_ID_User_Anderung

            ID_Kopf = Table("midetor_BRIRIVO_LIEFERSCHEIN_INS", pars).Rows(0)(0)
            C_Lock.LockOn("ID_LIEFERSCHEIN", ID_Kopf)

            ' The generator's last number is written only when it is positive.
            Nr = Cl_GenNr.LastNr  'Neue Nummer generieren
            If Nr > 0 Then ExecuteFormatSQL(Tablename, where, ID_Kopf, {{"NUMBER_ ", Nr}})
        End If

        ' Each row pairs a column name with a control, a plain value or SQL text such as
        ' GETDATE(). Rows 37 and 38 are filled by index below, so adding or removing a row above
        ' them shifts those indexes.
        Cols = {{"ID_ACL_ORG ", Me.uchACLOrg},
                 {"ID_BEREITSMELDUNG", uchBereitsmeldungNr},
                 {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                 {"DATUM_ANDERUNG", "GETDATE()"},
                 {"NUMMER", uctTLFSNr},
                 {"NUMMER_EXTERN", Me.uctTLFSNrExt},
                 {"ID_TRANSPORTAUFTRAG", uchTA},
                 {"DATUM_LIEFERSCHEIN", ucdErstelldatum},
                 {"NUMMER_AN", Me.uctAN},
                 {"NUMMER_DCN", Me.uctDCN},
                 {"ID_ADR_KUNDE", uchKunde},
                 {"ID_ADR_EINKAUFER", uchEinkaufer},
                 {"ID_ADR_LIEFERANT", uchLieferant},
                 {"ID_ADR_SUBLIEFERANT", uchSublieferant},
                 {"ID_ADR_LOGISTIKKOORDINATOR", uchLogistikoordinator},
                 {"ID_ADR_LOGISTIKANSPRECHPARTNER", uchLogistikansprechpartner},
                 {"ID_ADR_TRANSPORTER", uchTransporteur},
                 {"ID_ADR_LIEFERUNG", uchLieferadresse},
                 {"ID_ADR_ERSTELLER", uchAdrErsteller},
                 {"ID_ADR_FAHRER", uchFahrer},
                 {"ID_ADR_ABHOLADRESSE", uchAbholadresse},
                 {"ID_ADR_FRACHTZAHLER", uchFrachtZahler},
                 {"KUNDE_VERTRAG_NR", uctKundeVNr},
                 {"LIEFERANT_VERTRAG_NR", uctLieferantVNr},
                 {"TRANSPORT_VERTRAG_NR", uctTransportVNr},
                 {"TRANSPORT_BEDARFS_NR", uctTransportBNr},
                 {"ID_ADR_LAGERPLATZ", uchAbfOrt},
                 {"REVIER", uctRevier},
                 {"HERKUNFT", uctHerkunft},
                 {"BELADEPUNKTE", uctBeladepunkte},
                 {"IST_SNOWCHAINS", uccSchneeketten},
                 {"MENGE", ucnMenge},
                 {"ID_T_ME", uchME},
                 {"RESTMENGE", ucnRestmenge},
                 {"ID_T_ME_RM", uchRestMengeEinheit},
                 {"ID_T_ME_VM", uchVerrechnungsmenge},
                 {"IST_VORFRACHT", uccVorfracht},
                 {"IST_VORLAGE", Nothing},
                 {Nothing, Nothing}
            }
        ' Row 37 is IST_VORLAGE: "0" for a real record, "1" for a template.
        If IsVorlage = False Then
            Cols(37, 1) = "0"
        Else
            Cols(37, 1) = "1"
        End If

        ' The last row, left as Nothing in the initialiser, receives the app configuration column
        ' and its lookup control.
        Cols(38, 0) = "ID_JALVEVIA_APP_KONFIG_KOPF"
        Cols(38, 1) = uchJALVEVIAKonfig

        ExecuteFormatSQL(Tablename, where, ID_Kopf, Cols)

        ' The document control receives the ID only after the insert, so a new record's documents
        ' are saved under the new ID.
        ucBemDoc.Id_Kopf = ID_Kopf
        ucBemDoc.SaveData()


        'GPS Daten update
        Dim coord As C_CoordWGS84 = New C_CoordWGS84("", "")

        ' Both decimal fields must be filled; otherwise coord keeps its empty values, and the code
        ' below removes any existing geo row.
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            coord = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        End If
        ' The ID is appended after "0" (42 gives "ID=042"). Rows(0) relies on the header row
        ' existing, which the insert above ensures. A null link reads as "", meaning no geo row
        ' exists yet.
        GeoExist = Table("SELECT ID_GEO_POSITION FROM LIEFERSCHEIN WHERE ID=0" & ID_Kopf).Rows(0).Item(0).ToString


        ' Deleting clears the link before the GEO_POSITION row is removed, within one batch.
        If coord.Latitude_D = "" Then
            'Geo löschen
            If GeoExist <> "" Then

                ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_GEO_POSITION = NULL WHERE ID = " & ID_Kopf &
                           " DELETE FROM GEO_POSITION WHERE ID = " & GeoExist)
            End If
        Else

            ' The WGS84 values are turned into SQL geometry text using the default SRID. That text
            ' is embedded directly in the statements below.
            Dim geoConv As C_GeoData = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
            SQLGeo = geoConv.GetSQL_Geometry_Point(New GeoPoint(CStr(coord.Latitude), CStr(coord.Longitude)))

            'Geo einsetzen
            If GeoExist = "" Then

                ' The insert and the link run in one batch, so SCOPE_IDENTITY returns the ID from
                ' this insert.
                ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & SQLGeo & ") UPDATE LIEFERSCHEIN Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & ID_Kopf)

            Else
                'Geo existiert schon
                ExecuteSQL("UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,   GEO = " & SQLGeo & " WHERE ID =" & GeoExist)
            End If
        End If


        ' The goods grid is saved after the header, with the same ID.
        ucLogistikWaren.Id_Kopf = ID_Kopf
        ucLogistikWaren.SaveGrid()

        ' Templates skip the marketing status update on the transport order.
        If IsVorlage = False Then
            'Update Status über Vermarktung in TA
            C_LogistikComm.UpdateLieferscheinVermarktung(ID_Kopf, 0)
        End If



        ' For an inserted record, this returns the new ID rather than 0.
        Return ID_Kopf
    End Function

    ''' <summary>
    ''' The three document actions forward to the document control and return its result as Object.
    ''' </summary>
    Public Function OnDocAdd()
        Return ucBemDoc.OnActionDocNew()
    End Function

    Public Function OnDocOpen()
        Return ucBemDoc.OnActionDocOpen()
    End Function

    Public Function OnDocDel()
        Return ucBemDoc.OnActionDocDelete()
    End Function

    ''' <summary>
    ''' The map's starting point is chosen in order of preference: the map default, then the
    ''' contract customer's stored position converted to WGS84, then the form's own fields if they
    ''' hold valid WGS84. Returns True only when the map dialog hands back a coordinate.
    ''' </summary>
    Public Function ShowCoordinate() As Boolean
        Dim CGmapPoint As C_GmapPoint = New C_GmapPoint
        Dim lng As Decimal = 0.0
        Dim lat As Decimal = 0.0
        Dim CoordWGS84 As GeoPoint
        Dim CoordGeo As C_CoordWGS84
        Dim dt As DataTable
        Dim res As Boolean = False
        Dim latS As String
        Dim longS As String
        Dim pos = C_Map.GetDefaultPosition()
        lat = pos.Lat
        lng = pos.Lng
        CGmapPoint.ID = ID_Kopf
        ' STY is read as latitude and STX as longitude. The SRID comes from the stored geometry
        ' and is used as the conversion source below.
        Dim vertragsSQL = "SELECT VERTRAG_KOPF.PLZ_ES,VERTRAG_KOPF.ORT_ES, ADR_LAGERPLATZ.LAGERNAME, " _
                              & " GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID" _
                              & " FROM VERTRAG_KOPF " _
                              & " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES " _
                              & "LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " _
                              & "LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION " _
                              & "WHERE VERTRAG_KOPF.ID = 0" & VertragKopfID

        dt = Table(vertragsSQL)
        ' With no contract row, the name, postcode and place stay at their defaults and only the
        ' coordinates are used.
        If dt.Rows.Count > 0 Then
            'GEO Daten
            If dt.Rows(0)("LATITUDE").ToString() <> "" Or dt.Rows(0)("LONGITUDE").ToString() <> "" Then
                Dim geoConv As C_GeoData = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                CoordWGS84 = geoConv.ConvertToWGS84(New GeoPoint(CStr(dt.Rows(0)("LATITUDE")), CStr(dt.Rows(0)("LONGITUDE"))), CInt(dt.Rows(0)("SRID").ToString))
                If Not CoordWGS84.IsEmpty Then
                    lat = CoordWGS84.Wgs84_Latit
                    lng = CoordWGS84.Wgs84_Longit
                End If
            End If

            CGmapPoint.Name = dt.Rows(0)("LAGERNAME").ToString
            CGmapPoint.AdressPLZ = dt.Rows(0)("PLZ_ES").ToString
            CGmapPoint.AdressOrt = dt.Rows(0)("ORT_ES").ToString

        End If

        CGmapPoint.ID = ID_Kopf
        ' The tooltip joins postcode, place and name with semicolons; missing parts leave empty
        ' slots, such as ";;" when nothing is known.
        CGmapPoint.Tooltip = CGmapPoint.AdressPLZ & ";" & CGmapPoint.AdressOrt & ";" & CGmapPoint.Name

        dt = Nothing
        CoordGeo = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

        ' The form's own coordinates take precedence over the contract position whenever they form
        ' a valid WGS84 pair.
        CGmapPoint.Latitude = If(CoordGeo.IsValidWGS84, CoordGeo.Latitude, lat)
        CGmapPoint.Longtitude = If(CoordGeo.IsValidWGS84, CoordGeo.Longitude, lng)
        ' Both outputs are reset before the dialog, so only values the dialog sets can count as a
        ' result.
        latS = ""
        longS = ""

        Dim native As New F_GMap
        ' The first argument is the negated edit flag.
        native.Run(Not bolEditMode, CGmapPoint, latS, longS)
        ' One non-empty output is enough to overwrite both fields, and the DMS display is then
        ' refreshed.
        If latS <> "" Or longS <> "" Then
            uctGeoPositionLat.Value = latS
            uctGeoPositionLong.Value = longS
            uctGeoPosition_ValueChanged()
            res = True
        End If
        native.Dispose()

        Return res
    End Function

    ''' <summary>
    ''' Rebuilds the DMS text fields from the decimal fields. It runs on each change of either field
    ''' and is also called directly after loads and dialogs.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLong.ValueChanged, uctGeoPositionLat.ValueChanged
        Dim coordWGS84 As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

        uctGeoLat.Value = coordWGS84.Latitude_DMS
        uctGeoLong.Value = coordWGS84.Longitude_DMS

    End Sub

    ''' <summary>
    ''' Opens the conversion dialog on the current decimal values. The fields are overwritten only
    ''' when the dialog returns True, but the DMS refresh runs either way.
    ''' </summary>
    Private Sub uctGeoPosition_ValuePressCtrl() Handles uctGeoPositionLong.ValuePressCtrl, uctGeoPositionLat.ValuePressCtrl
        Dim vLat As String = uctGeoPositionLat.Value
        Dim vLong As String = uctGeoPositionLong.Value

        Dim native As New F_CoordConvert
        Dim res As Boolean = native.Run(Not bolEditMode, vLat, vLong)
        If res = True Then
            uctGeoPositionLat.Value = vLat
            uctGeoPositionLong.Value = vLong
        End If
        native.Dispose()
        uctGeoPosition_ValueChanged()
    End Sub

    Private Sub uchTA_ValueDataSource() Handles uchTA.ValueDataSource
        Dim SQL As String
        ' Lists only transport orders that are neither templates nor cancelled. The left join
        ' keeps orders that have no transport means.
        SQL = "SELECT TRANSPORTAUFTRAG.ID, TRANSPORTAUFTRAG.NUMMER AS 'Nummer', " _
              & "TRANSPORTAUFTRAG.DATUM_VON AS 'Datum von', TRANSPORTAUFTRAG.DATUM_BIS AS 'Datum bis', " _
              & "T_TRANSPORTMITTEL.KURZ AS 'Transportmittel' FROM TRANSPORTAUFTRAG " _
              & "LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL " _
              & "WHERE TRANSPORTAUFTRAG.IST_VORLAGE = 0 AND TRANSPORTAUFTRAG.DATUM_STORNO IS NULL "
        uchSQL(uchTA, SQL)

    End Sub

End Class
