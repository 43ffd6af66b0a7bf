' Loads and saves the ANNAHMESCHEIN record behind this control. SaveData creates the header row on
' the first save and then writes, in order, the field pairs, ucBemDoc, the geo position and the
' goods grid, and finally returns the header id. The position is kept in a separate GEO_POSITION
' row linked through ID_GEO_POSITION, so each save inserts, updates or deletes that row. Picking a
' transport order or a loading place copies its data and stored coordinates into the controls,
' converted to WGS84. Every coordinate change is mirrored into the degree/minute/second fields
' through uctGeoPosition_ValueChanged.
Imports DorlaVex.C_Data
Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports LanreTo
Imports GalleZa
Imports CalneRio
Imports ZenroRa


Partial Public Class ucBRIRIVO_ControlsAN
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Public Member and Sub"

    ''' <summary>
    ''' Order matters here: ID_Kopf must exist before the field write, and each child control is
    ''' given ID_Kopf before its own save so its rows attach to the same header. The header id is
    ''' returned, including for a record that was just created.
    ''' </summary>
    Public Function SaveData() As Integer

        ' ID_Kopf of 0 marks a record that has not been stored yet. The insert procedure creates
        ' the row, its first result cell becomes the new id, and the record is then locked under
        ' ID_ANNAHMESCHEIN. Later saves skip this block, so the insert and the lock happen once
        ' per record.
        If ID_Kopf = 0 Then
            ID_Kopf = Table("wfp_BRIRIVO_ANNAHMESCHEIN_INS", ParBindInt32("pID_ACL", C_SharedData.ID_ACL), ParBindInt32("pID_USERS", C_SharedData.ID_User), ParBindInt32("pID_USERS_ANDERUNG", C_SharedData.ID_User)).Rows(0)(0)
            C_Lock.LockOn("ID_ANNAHMESCHEIN", ID_Kopf)
        End If


        ' Each row pairs a column name with its source. Mostly the control itself is passed rather
        ' than its value, and ExecuteFormatSQL receives the whole array. DATUM_ANDERUNG gets the
        ' text GETDATE(), and IST_VORLAGE gets the text "0" or "1" depending on IsVorlage.
        Dim _ex(,) As Object = {
                                    {"ID_ACL_ORG ", uchACLOrg},
                                    {"ID_BEREITSMELDUNG", uchBereitsmeldungNr},
                                    {"ID_TRANSPORTAUFTRAG", uchTA},
                                    {"ID_ANLIEFERBESTAETIGUNG", uchAnlieferungNr},
                                    {"ID_LIEFERSCHEIN", uchLieferscheinNr},
                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                    {"NUMMER", uctANNr},
                                    {"NUMMER_EXTERN", uctANNrExt},
                                    {"DATUM_ANNAHMESCHEIN", ucDatumAN},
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
                                    {"ID_ADR_FRACHTZAHLER", uchFrachtZahler},
                                    {"ID_ADR_ABHOLADRESSE", uchAbholadresse},
                                    {"LIEFERANT_VERTRAG_NR", uctLieferantVNr},
                                    {"KUNDE_VERTRAG_NR", uctKundeVNr},
                                    {"LIEFERANT_BEDARFS_NR", uctLieferantBNr},
                                    {"ID_ADR_LAGERPLATZ", uchAbfOrt},
                                    {"REVIER", uctRevier},
                                    {"HERKUNFT", uctHerkunft},
                                    {"BELADEPUNKTE", uctBeladepunkte},
                                    {"IST_SNOWCHAINS", uccSchneeketten},
                                    {"IST_WARENANNAHME", uccWarennahme},
                                    {"MENGE", ucnMenge},
                                    {"ID_T_ME", uchME},
                                    {"ID_T_ME_VM", uchVerrechnungsmenge},
                                    {"IST_VORFRACHT", uccVorfracht},
                                    {"UA_ID", uctUA_ID},
                                    {"FUHR_ID", uctFUHR_ID},
                                    {"KU_UEBRNR_ID", uctKU_UEBRNR_ID},
                                    {"EH_GES_MENGE", uctEH_GES_MENGE},
                                    {"MESS_DATUM", ucdMESS_DATUM},
                                    {"MESS_TIME_IN", uctMESS_TIME_IN},
                                    {"MESS_TIME_OUT", uctMESS_TIME_OUT},
                                    {"FUHR_BRUTTO", ucnFUHR_BRUTTO},
                                    {"FUHR_TARA", ucnFUHR_TARA},
                                    {"FUHR_NETTO", ucnFUHR_NETTO},
                                    {"EINGABE_BRUTTO", ucnEINGABE_BRUTTO},
                                    {"EINGABE_TARA", ucnEINGABE_TARA},
                                    {"IST_VORLAGE", If(Me.IsVorlage = False, "0", "1")}
                                    }



        ' Writes the pairs to the ANNAHMESCHEIN row whose ID column equals ID_Kopf, which was
        ' created above if needed.
        ExecuteFormatSQL("ANNAHMESCHEIN", "ID", ID_Kopf, _ex)


        ' ucBemDoc is pointed at this header before it saves, so that what it stores belongs to
        ' the same record.
        ucBemDoc.Id_Kopf = ID_Kopf
        ucBemDoc.SaveData()


        'GeoPosition
        Dim _GeoCoord_WGS84 As New GalleZa.C_CoordWGS84("", "")
        ' A coordinate is built only when both text fields are filled. Otherwise the empty
        ' coordinate created above remains, and the branch below treats its empty Latitude_D as
        ' "no position".
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            _GeoCoord_WGS84 = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        End If
        ' Reads the header's current link. ToString turns a NULL link into an empty string, and
        ' the branches below use that to mean no GEO_POSITION row exists yet. The leading 0 keeps
        ' the condition numeric: for ID_Kopf 57 it reads ID=057, which is 57.
        Dim _ID_GridGeoPoint As String = Table("SELECT ID_GEO_POSITION FROM ANNAHMESCHEIN WHERE ID=0" & ID_Kopf).Rows(0)(0).ToString


        ' There are three cases. No coordinate but an existing link clears the link and deletes
        ' the row. A coordinate with no link inserts a new row. A coordinate with a link updates
        ' that row in place.
        If _GeoCoord_WGS84.Latitude_D = "" Then
            If _ID_GridGeoPoint <> "" Then
                ' Both statements run as one batch, and the header's link is set to NULL before
                ' the GEO_POSITION row it points to is deleted.
                Dim _sqlUpdate As String = "UPDATE ANNAHMESCHEIN SET ID_GEO_POSITION = NULL WHERE ID = " & ID_Kopf & " DELETE FROM GEO_POSITION WHERE ID = " & _ID_GridGeoPoint

                ExecuteSQL(_sqlUpdate)
            End If
        Else
            ' Builds the SQL geometry expression for the point in the SRID taken from the
            ' STANDART_SRID setting. The result is SQL text and is placed directly into the
            ' statements below.
            Dim _GeoPointSQLGeometry As String = New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).GetSQL_Geometry_Point(New GeoPoint(_GeoCoord_WGS84.Latitude, _GeoCoord_WGS84.Longitude))

            If _ID_GridGeoPoint = "" Then
                ' The INSERT and the UPDATE run as one batch, so SCOPE_IDENTITY() returns the id
                ' just generated for the new GEO_POSITION row, and the header stores that id as
                ' its link.
                Dim _sqlInsert As String = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                            " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & _GeoPointSQLGeometry & ") " &
                                            "UPDATE ANNAHMESCHEIN Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & ID_Kopf

                ExecuteSQL(_sqlInsert)
            Else
                ' The existing row keeps its id, so the header link stays unchanged. Only the
                ' changing user, the change date and the geometry are replaced.
                Dim _sqlUpdate As String = "UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,  " &
                                            " GEO = " & _GeoPointSQLGeometry & " WHERE ID =" & _ID_GridGeoPoint

                ExecuteSQL(_sqlUpdate)

            End If
        End If

        ' The goods grid is saved last, after it has received the header id.
        ucLogistikWaren.Id_Kopf = ID_Kopf
        ucLogistikWaren.SaveGrid()

        Return ID_Kopf
    End Function

    ''' <summary>
    ''' Passes the catalogue id straight to ucLogistikWaren and returns whatever it returns. No
    ''' return type is declared, so the result is typed as Object.
    ''' </summary>
    Function AddArtikel(ID_Warenkatalog As Integer)
        Return ucLogistikWaren.AddArtikel(ID_Warenkatalog)

    End Function
#End Region
#Region "Other Function and Sub"

    ''' <summary>
    ''' Opens the map dialog on a starting point and copies a picked position back into the
    ''' coordinate fields. Returns True only when the dialog hands back a latitude or a longitude.
    ''' </summary>
    Public Function ShowCoordinate() As Boolean

        Dim _result As Boolean = False

        Dim _MapPoint As New C_GmapPoint
        Dim _Latitude As Decimal = 0
        Dim _Longitude As Decimal = 0
        ' Starts from the map's default position, so the dialog always has a centre even when the
        ' contract query below yields no usable geometry.
        Dim _CenterPosition = C_Map.GetDefaultPosition
        _Latitude = _CenterPosition.Lat
        _Longitude = _CenterPosition.Lng

        _MapPoint.ID = ID_Kopf
        ' Looks up the contract selected in uchVertragKV: its PLZ_ES and ORT_ES, the loading-place
        ' name, and the customer address's stored geometry, read as STY (latitude), STX
        ' (longitude) and STSrid. The leading 0 keeps the condition valid when ValueID is empty,
        ' giving ID = 0.
        Dim _dt_ES As DataTable = Table("SELECT VERTRAG_KOPF.PLZ_ES,VERTRAG_KOPF.ORT_ES, ADR_LAGERPLATZ.LAGERNAME, " &
      " GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID FROM VERTRAG_KOPF " &
      " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
      "LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION WHERE VERTRAG_KOPF.ID = 0" & uchVertragKV.ValueID)

        If _dt_ES.Rows.Count > 0 Then

            ' The stored point is converted from its own SRID to WGS84, and it replaces the
            ' default centre only when the conversion is not empty.
            If _dt_ES.Rows(0)("LATITUDE").ToString <> "" Or _dt_ES.Rows(0)("LONGITUDE").ToString <> "" Then
                Dim _PointWGS84 = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(_dt_ES.Rows(0)("LATITUDE"), _dt_ES.Rows(0)("LONGITUDE")), _dt_ES.Rows(0)("SRID").ToString)
                If Not _PointWGS84.IsEmpty Then
                    _Latitude = _PointWGS84.Wgs84_Latit
                    _Longitude = _PointWGS84.Wgs84_Longit
                End If
            End If

            ' These values feed the tooltip below. When no row is found they stay unset and the
            ' tooltip holds only the separators.
            _MapPoint.Name = _dt_ES.Rows(0)("LAGERNAME").ToString
            _MapPoint.AdressPLZ = _dt_ES.Rows(0)("PLZ_ES").ToString
            _MapPoint.AdressOrt = _dt_ES.Rows(0)("ORT_ES").ToString
        End If

        _MapPoint.ID = ID_Kopf
        ' The tooltip is built as PLZ;Ort;Name, for example "12345;Town;Yard".
        _MapPoint.Tooltip = _MapPoint.AdressPLZ & ";" & _MapPoint.AdressOrt & ";" & _MapPoint.Name
        _dt_ES = Nothing

        ' Coordinates already typed into the fields take precedence when IsValidWGS84 accepts
        ' them. Otherwise the point falls back to the contract position, and failing that to the
        ' map default.
        Dim _CoordWGS84 As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

        _MapPoint.Latitude = Convert.ToDouble(If(_CoordWGS84.IsValidWGS84, _CoordWGS84.Latitude, _Latitude))
        _MapPoint.Longtitude = Convert.ToDouble(If(_CoordWGS84.IsValidWGS84, _CoordWGS84.Longitude, _Longitude))


        Dim _resultLat As String = ""
        Dim _resultLong As String = ""

        ' Not bolEditMode is passed as the dialog's first argument. The two strings are read back
        ' afterwards, and a chosen position shows up in them.
        Dim _f As New F_GMap
        _f.Run(Not bolEditMode, _MapPoint, _resultLat, _resultLong)

        ' If either string came back non-empty, both fields are overwritten with the returned
        ' pair.
        If _resultLat <> "" Or _resultLong <> "" Then
            uctGeoPositionLat.Value = _resultLat
            uctGeoPositionLong.Value = _resultLong
            ' Refreshes the degree/minute/second display straight away for the new values.
            uctGeoPosition_ValueChanged()
            _result = True
        End If

        ' The dialog is disposed only after its results have been read.
        _f.Dispose()

        Return _result
    End Function

    ''' <summary>
    ''' The COUNT result is converted to Boolean. Zero matches give False and any duplicate gives
    ''' True, so True means another record of the same IST_VORLAGE kind already uses this NUMMER. An
    ''' empty number always gives False.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        'Any Uniquie
        Dim _result As Boolean = False
        If Me.uctANNr.Value <> "" Then
            ' Single quotes are doubled so the number fits inside the SQL literal, for example
            ' O'Neil becomes O''Neil. Excluding ID_Kopf stops the record being checked from
            ' counting against itself.
            _result = Table("SELECT COUNT(ANNAHMESCHEIN.ID) AS POCET " &
                        " FROM ANNAHMESCHEIN " &
                        " WHERE ANNAHMESCHEIN.NUMMER ='" & Replace(Me.uctANNr.Value, "'", "''") & "' AND IST_VORLAGE=" & If(Me.IsVorlage, "1", "0") & " AND ANNAHMESCHEIN.ID <> " & ID_Kopf).Rows(0)("POCET")

        End If
        Return _result
    End Function


#End Region
#Region "Control Event"

    ''' <summary>
    ''' Opens F_CoordConvert with the current field values and copies the converted pair back only
    ''' when Run returns True. The display is refreshed either way.
    ''' </summary>
    Private Sub uctGeoPosition_ValuePressCtrl() Handles uctGeoPositionLat.ValuePressCtrl, uctGeoPositionLong.ValuePressCtrl
        Dim _resultLat As String = uctGeoPositionLat.Value
        Dim _resultLong As String = uctGeoPositionLong.Value

        Dim _f As New F_CoordConvert
        If _f.Run(Not bolEditMode, _resultLat, _resultLong) Then
            uctGeoPositionLat.Value = _resultLat
            uctGeoPositionLong.Value = _resultLong
        End If
        _f.Dispose()

        uctGeoPosition_ValueChanged()

    End Sub

    ''' <summary>
    ''' Rebuilds the degree/minute/second text in uctGeoLat and uctGeoLong from the two decimal
    ''' fields. Besides the event wiring, other methods here call it directly after they set the
    ''' fields.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        Dim _coord As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = _coord.Latitude_DMS
        uctGeoLong.Value = _coord.Longitude_DMS

    End Sub

    ''' <summary>
    ''' Supplies the lookup query for uchTA: transport orders that are not templates (IST_VORLAGE =
    ''' 0) and have no DATUM_STORNO. The quoted aliases name the result columns.
    ''' </summary>
    Private Sub uchTA_ValueDataSource() Handles uchTA.ValueDataSource
        Dim _SQL As String = "SELECT TRANSPORTAUFTRAG.ID, TRANSPORTAUFTRAG.NUMMER AS 'Nummer', TRANSPORTAUFTRAG.DATUM_VON AS 'Datum von', TRANSPORTAUFTRAG.DATUM_BIS AS 'Datum bis', T_TRANSPORTMITTEL.KURZ AS 'Transportmittel' FROM TRANSPORTAUFTRAG LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL " &
                "WHERE TRANSPORTAUFTRAG.IST_VORLAGE = 0 AND TRANSPORTAUFTRAG.DATUM_STORNO IS NULL "

        uchSQL(uchTA, _SQL)
    End Sub

    ''' <summary>
    ''' When a transport order is picked, its single row is read together with every joined name and
    ''' number. The leading 0 keeps the condition valid when ValueID is empty.
    ''' </summary>
    Private Sub uchTA_ValueChanged() Handles uchTA.ValueChanged
        Dim _Dt As DataTable

        _Dt = Table("SELECT TRANSPORTAUFTRAG.ID, BEREITSMELDUNG.ID as ID_BEREITSMELDUNG, BEREITSMELDUNG.NUMMER AS BER_NR, TRANSPORTAUFTRAG.NUMMER, TRANSPORTAUFTRAG.ID_T_ME," &
                    "T_ME.KURZ As T_ME_KURZ,T_ME.LANG As T_ME_LANG, TRANSPORTAUFTRAG.ID_ADR_EINKAUFER,ADR_EINKAUFER.NUMMER AS ADR_EINKAUFER_NUMMER,ADR_EINKAUFER.KURZBEZEICHNUNG AS ADR_EINKAUFER_KURZBEZEICHNUNG, " &
                    "TRANSPORTAUFTRAG.ID_ADR_SUBLIEFERANT,ADR_SUBLIEFERANT.NUMMER AS ADR_SUBLIEFERANT_NUMMER,ADR_SUBLIEFERANT.KURZBEZEICHNUNG AS ADR_SUBLIEFERANT_KURZBEZEICHNUNG, " &
                    " TRANSPORTAUFTRAG.ID_ADR_LOGISTIKKOORDINATOR,ADR_LOGISTIKKOORDINATOR.NUMMER AS ADR_LOGISTIKKOORDINATOR_NUMMER, ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG AS ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG, " &
                    " TRANSPORTAUFTRAG.ID_ADR_LOGISTIKANSPRECHPARTNER,ADR_LOGISTIKANSPRECHPARTNER.NUMMER AS ADR_LOGISTIKANSPRECHPARTNER_NUMMER,ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG AS ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG, " &
                    " TRANSPORTAUFTRAG.ID_T_HOLZART,T_HOLZART.KURZ AS T_HOLZART_KURZ,T_HOLZART.LANG AS T_HOLZART_LANG, TRANSPORTAUFTRAG.ID_ADR_KUNDE,ADR_KUNDE.NUMMER AS ADR_KUNDE_NUMMER,ADR_KUNDE.KURZBEZEICHNUNG AS ADR_KUNDE_KURZBEZEICHNUNG, TRANSPORTAUFTRAG.ID_T_GKL,T_GKL.KURZ AS T_GKL_KURZ,T_GKL.LANG AS T_GKL_LANG, TRANSPORTAUFTRAG.ID_T_HOLZSORTE,T_HOLZSORTE.KURZ AS T_HOLZSORTE_KURZ,T_HOLZSORTE.LANG AS T_HOLZSORTE_LANG, " &
                    "TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER ,ADR_TRANSPORTER.NUMMER AS ADR_TRANSPORTER_NUMMER,ADR_TRANSPORTER.KURZBEZEICHNUNG AS ADR_TRANSPORTER_KURZBEZEICHNUNG, " &
                    "TRANSPORTAUFTRAG.ID_ADR_LIEFERANT ,ADR_LIEFERANT.NUMMER AS ADR_LIEFERANT_NUMMER,ADR_LIEFERANT.KURZBEZEICHNUNG AS ADR_LIEFERANT_KURZBEZEICHNUNG, " &
                    "TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG ,ADR_LIEFERUNG.NUMMER AS ADR_LIEFERUNG_NUMMER,ADR_LIEFERUNG.KURZBEZEICHNUNG AS ADR_LIEFERUNG_KURZBEZEICHNUNG," &
                    " TRANSPORTAUFTRAG.DATUM_VON, TRANSPORTAUFTRAG.DATUM_BIS, ADR_LAGERPLATZ.ID as ID_ADR_LAGERPLATZ," &
                    " ADR_LAGERPLATZ.LAGERNAME as ADR_LAGERPLATZ_LAGERNAME, GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID ," &
                    "  TRANSPORTAUFTRAG.ID_VERTRAG_KOPF ,VERTRAG_KOPF.NUMMER As VERTRAG_NUMMER, TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL, " &
                    "T_TRANSPORTMITTEL.KURZ AS T_TRANSPORTMITTEL_KURZ, T_TRANSPORTMITTEL.LANG AS T_TRANSPORTMITTEL_LANG, TRANSPORTAUFTRAG.BEMERKUNG " &
                    " FROM TRANSPORTAUFTRAG LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = TRANSPORTAUFTRAG.ID_BEREITSMELDUNG LEFT JOIN T_ME On T_ME.ID = TRANSPORTAUFTRAG.ID_T_ME LEFT JOIN T_HOLZART " &
                    "On T_HOLZART.ID = TRANSPORTAUFTRAG.ID_T_HOLZART LEFT JOIN T_GKL On T_GKL.ID = TRANSPORTAUFTRAG.ID_T_GKL LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID = TRANSPORTAUFTRAG.ID_T_HOLZSORTE LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = TRANSPORTAUFTRAG.ID_ADR_KUNDE LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = " &
                    "TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERANT LEFT JOIN ADR ADR_SUBLIEFERANT " &
                    "On ADR_SUBLIEFERANT.ID = TRANSPORTAUFTRAG.ID_ADR_SUBLIEFERANT LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = TRANSPORTAUFTRAG.ID_ADR_LOGISTIKKOORDINATOR LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER " &
                    "On ADR_LOGISTIKANSPRECHPARTNER.ID = TRANSPORTAUFTRAG.ID_ADR_LOGISTIKANSPRECHPARTNER LEFT JOIN ADR ADR_LIEFERUNG " &
                    "On ADR_LIEFERUNG.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = TRANSPORTAUFTRAG.ID_ADR_EINKAUFER LEFT JOIN VERTRAG_KOPF " &
                    "On VERTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF LEFT JOIN T_LIEFERART On T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART LEFT JOIN ADR_LAGERPLATZ " &
                    "ON ADR_LAGERPLATZ.ID = TRANSPORTAUFTRAG.ID_ADR_LAGERPLATZ " &
                    " LEFT JOIN GEO_POSITION GP ON GP.ID = TRANSPORTAUFTRAG.ID_GEO_POSITION " &
                    " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL WHERE TRANSPORTAUFTRAG.ID=0" & uchTA.ValueID)

        ' If no row comes back, all controls keep their current values.
        If _Dt.Rows.Count > 0 Then
            ' Template records (IsVorlage) keep their own Bereitsmeldung and contract. Only
            ' non-templates take these two from the order.
            If Not IsVorlage Then
                uchBereitsmeldungNr.ValueID = _Dt.Rows(0)("ID_BEREITSMELDUNG").ToString
                uchBereitsmeldungNr.Value = _Dt.Rows(0)("BER_NR").ToString
                uchVertragKV.ValueID = _Dt.Rows(0)("ID_VERTRAG_KOPF").ToString  'Vertragsdaten
                uchVertragKV.Value = _Dt.Rows(0)("VERTRAG_NUMMER").ToString
            End If

            ' Each lookup is filled with its id (ValueID), its number or name (Value) and, where
            ' present, its short description (ValueLong). Any NULL becomes empty text.
            uchAbfOrt.ValueID = _Dt.Rows(0)("ID_ADR_LAGERPLATZ").ToString
            uchAbfOrt.Value = _Dt.Rows(0)("ADR_LAGERPLATZ_LAGERNAME").ToString

            uchKunde.ValueID = _Dt.Rows(0)("ID_ADR_KUNDE").ToString
            uchKunde.Value = _Dt.Rows(0)("ADR_KUNDE_NUMMER").ToString
            uchKunde.ValueLong = _Dt.Rows(0)("ADR_KUNDE_KURZBEZEICHNUNG").ToString

            uchEinkaufer.ValueID = _Dt.Rows(0)("ID_ADR_EINKAUFER").ToString
            uchEinkaufer.Value = _Dt.Rows(0)("ADR_EINKAUFER_NUMMER").ToString
            uchEinkaufer.ValueLong = _Dt.Rows(0)("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString

            uchLieferant.ValueID = _Dt.Rows(0)("ID_ADR_LIEFERANT").ToString
            uchLieferant.Value = _Dt.Rows(0)("ADR_LIEFERANT_NUMMER").ToString
            uchLieferant.ValueLong = _Dt.Rows(0)("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString

            uchSublieferant.ValueID = _Dt.Rows(0)("ID_ADR_SUBLIEFERANT").ToString
            uchSublieferant.Value = _Dt.Rows(0)("ADR_SUBLIEFERANT_NUMMER").ToString
            uchSublieferant.ValueLong = _Dt.Rows(0)("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString

            uchLogistikoordinator.ValueID = _Dt.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString
            uchLogistikoordinator.Value = _Dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
            uchLogistikoordinator.ValueLong = _Dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString

            uchLogistikansprechpartner.ValueID = _Dt.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
            uchLogistikansprechpartner.Value = _Dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
            uchLogistikansprechpartner.ValueLong = _Dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString

            uchTransporteur.ValueID = _Dt.Rows(0)("ID_ADR_TRANSPORTER").ToString
            uchTransporteur.Value = _Dt.Rows(0)("ADR_TRANSPORTER_NUMMER").ToString
            uchTransporteur.ValueLong = _Dt.Rows(0)("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString

            'Lieferadresse
            If _Dt.Rows(0)("LATITUDE").ToString = "0" Or _Dt.Rows(0)("LONGITUDE").ToString = "0" Then
                ' A stored coordinate of exactly 0 on either axis counts as no position and clears
                ' both fields.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                ' Both fields are cleared first, so an empty geometry or an empty conversion
                ' leaves them blank rather than keeping the previously shown position. A NULL
                ' geometry reads as empty text and skips the conversion.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If (_Dt.Rows(0)("LATITUDE").ToString <> "" Or _Dt.Rows(0)("LONGITUDE").ToString <> "") Then

                    ' Converts the order's stored point from its own SRID to WGS84 before it is
                    ' shown.
                    Dim _PointWGS84 = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(_Dt.Rows(0)("LATITUDE"), _Dt.Rows(0)("LONGITUDE")), _Dt.Rows(0)("SRID").ToString)
                    If Not _PointWGS84.IsEmpty Then
                        uctGeoPositionLat.Value = _PointWGS84.Wgs84_Latit
                        uctGeoPositionLong.Value = _PointWGS84.Wgs84_Longit
                    End If
                End If
            End If

            ' Refreshes the degree/minute/second display after the fields were rewritten.
            uctGeoPosition_ValueChanged()

            uchLieferadresse.ValueID = _Dt.Rows(0)("ID_ADR_LIEFERUNG").ToString
            uchLieferadresse.Value = _Dt.Rows(0)("ADR_LIEFERUNG_NUMMER").ToString
            uchLieferadresse.ValueLong = _Dt.Rows(0)("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString

            uchME.ValueID = _Dt.Rows(0)("ID_T_ME").ToString 'Mengeneinheiten
            uchME.Value = _Dt.Rows(0)("T_ME_KURZ").ToString
            uchME.ValueLong = _Dt.Rows(0)("T_ME_LANG").ToString

            ' The supplier and sub-supplier handlers are run explicitly once these fields have
            ' been filled from the order.
            UchLieferant_ValueChanged()
            UchSublieferant_ValueChanged()

        End If
        _Dt = Nothing


    End Sub
    ''' <summary>
    ''' Offers only loading places with UNZULASSIG = 0, each together with its address number and
    ''' name. valueDataTableSQL is cleared before the new query is handed over.
    ''' </summary>
    Private Sub uchAbfOrt_ValueDataSource() Handles uchAbfOrt.ValueDataSource
        Dim _SQL = "SELECT ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME AS 'Abfrachtungs Ort',ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name'  " &
            "FROM ADR_LAGERPLATZ LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"

        Me.uchAbfOrt.valueDataTableSQL = ""
        uchSQL(uchAbfOrt, _SQL)
    End Sub

    ''' <summary>
    ''' Uses the same coordinate rules as the transport-order handler, but takes the loading place's
    ''' own geometry. Picking a loading place therefore replaces any position taken from an order.
    ''' </summary>
    Private Sub uchAbfOrt_ValueChanged() Handles uchAbfOrt.ValueChanged
        Dim _Dt As DataTable

        _Dt = Table("SELECT GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID FROM ADR_LAGERPLATZ LEFT JOIN GEO_POSITION GP ON GP.ID = ADR_LAGERPLATZ.ID_GEO_POSITION WHERE ADR_LAGERPLATZ.ID =0" & uchAbfOrt.ValueID)

        If _Dt.Rows.Count > 0 Then
            'Lieferadresse
            If _Dt.Rows(0)("LATITUDE").ToString = "0" Or _Dt.Rows(0)("LONGITUDE").ToString = "0" Then
                ' A stored coordinate of exactly 0 on either axis counts as no position.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                ' Fields are cleared first, so an empty geometry or an empty conversion leaves
                ' them blank.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If (_Dt.Rows(0)("LATITUDE").ToString <> "" Or _Dt.Rows(0)("LONGITUDE").ToString <> "") Then

                    Dim _PointWGS84 = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GeoPoint(_Dt.Rows(0)("LATITUDE"), _Dt.Rows(0)("LONGITUDE")), _Dt.Rows(0)("SRID").ToString)
                    If Not _PointWGS84.IsEmpty Then
                        uctGeoPositionLat.Value = _PointWGS84.Wgs84_Latit
                        uctGeoPositionLong.Value = _PointWGS84.Wgs84_Longit
                    End If
                End If
            End If
            uctGeoPosition_ValueChanged()
        End If
        _Dt = Nothing
    End Sub

#End Region

End Class
