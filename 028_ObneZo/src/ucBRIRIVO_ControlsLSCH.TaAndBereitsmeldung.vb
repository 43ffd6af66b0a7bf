' Fills the header lookups of this user control from either a transport order or a readiness
' report. When uchTA changes, one TRANSPORTAUFTRAG row is read with its linked report, delivery
' confirmation, addresses, unit, storage place and geo position, and copied into the controls.
' When uchBereitsmeldungNr changes, a stored procedure returns the report's data, which fills the
' same party fields plus contract numbers and quantity. Both paths convert the stored position to
' WGS84, call uctGeoPosition_ValueChanged, and finish by running the supplier and sub-supplier
' handlers so those see the new values. The two handlers share the form's lookup controls, and the
' transport-order path also sets VertragKopfID.
Imports LanreTo
Imports DorlaVex
Imports DorlaVex.C_Data
Imports ObraBex
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraLayout.Utils
Imports System.Drawing.Design
Imports DevExpress.Utils.Design
Imports OpenAI.Responses
Imports DevExpress.XtraScheduler
Imports System.Linq

Imports GalleZa
Imports ObraBex.ccConstMIDETOR

Partial Public Class ucBRIRIVO_ControlsLSCH
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Runs when the transport-order lookup changes; uchTA.ValueID is its only input and only row 0
    ''' of the result is read.
    ''' </summary>
    Private Sub uchTA_ValueChanged() Handles uchTA.ValueChanged
        Dim dt As DataTable
        ' The ID is forced to a number before being concatenated: an empty ValueID gives Val("0")
        ' = 0, and "0" & "57" gives "057", which Val reads as 57, so the clause ends in ID=57.
        ' Every join is LEFT, so the order row still comes back when a linked record is absent;
        ' those columns then hold DBNull, which ToString turns into empty strings below.
        dt = DorlaVex.C_Data.Table("SELECT TRANSPORTAUFTRAG.ID, BEREITSMELDUNG.ID as ID_BEREITSMELDUNG, BEREITSMELDUNG.NUMMER AS BER_NR, ANLIEFERBESTAETIGUNG.ID AS ID_ANLIEFERBESTAETIGUNG, " _
          & " ANLIEFERBESTAETIGUNG.NUMMER as ANLIEFER_NR , " _
          & " TRANSPORTAUFTRAG.NUMMER, TRANSPORTAUFTRAG.ID_T_ME,T_ME.KURZ As T_ME_KURZ,T_ME.LANG As T_ME_LANG, TRANSPORTAUFTRAG.ID_ADR_EINKAUFER" _
          & ",ADR_EINKAUFER.NUMMER AS ADR_EINKAUFER_NUMMER,ADR_EINKAUFER.KURZBEZEICHNUNG AS ADR_EINKAUFER_KURZBEZEICHNUNG, TRANSPORTAUFTRAG.ID_ADR_SUBLIEFERANT" _
          & ",ADR_SUBLIEFERANT.NUMMER AS ADR_SUBLIEFERANT_NUMMER,ADR_SUBLIEFERANT.KURZBEZEICHNUNG AS ADR_SUBLIEFERANT_KURZBEZEICHNUNG, " _
          & " TRANSPORTAUFTRAG.ID_ADR_LOGISTIKKOORDINATOR,ADR_LOGISTIKKOORDINATOR.NUMMER AS ADR_LOGISTIKKOORDINATOR_NUMMER" _
          & ", ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG AS ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG, " _
          & " TRANSPORTAUFTRAG.ID_ADR_LOGISTIKANSPRECHPARTNER,ADR_LOGISTIKANSPRECHPARTNER.NUMMER AS ADR_LOGISTIKANSPRECHPARTNER_NUMMER" _
          & ",ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG AS ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG, " _
          & " TRANSPORTAUFTRAG.ID_T_HOLZART,T_HOLZART.KURZ AS T_HOLZART_KURZ,T_HOLZART.LANG AS T_HOLZART_LANG, TRANSPORTAUFTRAG.ID_ADR_KUNDE" _
          & ",ADR_KUNDE.NUMMER AS ADR_KUNDE_NUMMER,ADR_KUNDE.KURZBEZEICHNUNG AS ADR_KUNDE_KURZBEZEICHNUNG, TRANSPORTAUFTRAG.ID_T_GKL" _
          & ",T_GKL.KURZ AS T_GKL_KURZ,T_GKL.LANG AS T_GKL_LANG, TRANSPORTAUFTRAG.ID_T_HOLZSORTE" _
          & ",T_HOLZSORTE.KURZ AS T_HOLZSORTE_KURZ,T_HOLZSORTE.LANG AS T_HOLZSORTE_LANG, TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER " _
          & ",ADR_TRANSPORTER.NUMMER AS ADR_TRANSPORTER_NUMMER,ADR_TRANSPORTER.KURZBEZEICHNUNG AS ADR_TRANSPORTER_KURZBEZEICHNUNG, TRANSPORTAUFTRAG.ID_ADR_LIEFERANT " _
          & ",ADR_LIEFERANT.NUMMER AS ADR_LIEFERANT_NUMMER,ADR_LIEFERANT.KURZBEZEICHNUNG AS ADR_LIEFERANT_KURZBEZEICHNUNG, TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG " _
          & ",ADR_LIEFERUNG.NUMMER AS ADR_LIEFERUNG_NUMMER,ADR_LIEFERUNG.KURZBEZEICHNUNG AS ADR_LIEFERUNG_KURZBEZEICHNUNG, TRANSPORTAUFTRAG.DATUM_VON" _
          & ", TRANSPORTAUFTRAG.DATUM_BIS, ADR_LAGERPLATZ.ID as ID_ADR_LAGERPLATZ, ADR_LAGERPLATZ.LAGERNAME as ADR_LAGERPLATZ_LAGERNAME" _
          & ", GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID , " _
          & " TRANSPORTAUFTRAG.ID_VERTRAG_KOPF ,VERTRAG_KOPF.NUMMER As VERTRAG_NUMMER" _
          & ", TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL, T_TRANSPORTMITTEL.KURZ AS T_TRANSPORTMITTEL_KURZ, T_TRANSPORTMITTEL.LANG AS T_TRANSPORTMITTEL_LANG" _
          & ", TRANSPORTAUFTRAG.BEMERKUNG " _
          & " FROM TRANSPORTAUFTRAG " _
          & "LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = TRANSPORTAUFTRAG.ID_BEREITSMELDUNG" _
          & " LEFT JOIN ANLIEFERBESTAETIGUNG  On   ANLIEFERBESTAETIGUNG.ID =  TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG  LEFT JOIN T_ME On T_ME.ID = TRANSPORTAUFTRAG.ID_T_ME" _
          & " LEFT JOIN T_HOLZART On T_HOLZART.ID = TRANSPORTAUFTRAG.ID_T_HOLZART LEFT JOIN T_GKL On T_GKL.ID = TRANSPORTAUFTRAG.ID_T_GKL" _
          & " LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID = TRANSPORTAUFTRAG.ID_T_HOLZSORTE" _
          & " LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = TRANSPORTAUFTRAG.ID_ADR_KUNDE" _
          & " LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERANT" _
          & " LEFT JOIN ADR ADR_SUBLIEFERANT On ADR_SUBLIEFERANT.ID = TRANSPORTAUFTRAG.ID_ADR_SUBLIEFERANT" _
          & " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = TRANSPORTAUFTRAG.ID_ADR_LOGISTIKKOORDINATOR" _
          & " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER On ADR_LOGISTIKANSPRECHPARTNER.ID = TRANSPORTAUFTRAG.ID_ADR_LOGISTIKANSPRECHPARTNER" _
          & " LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = TRANSPORTAUFTRAG.ID_ADR_EINKAUFER " _
          & "LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF " _
          & "LEFT JOIN T_LIEFERART On T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" _
          & " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = TRANSPORTAUFTRAG.ID_ADR_LAGERPLATZ " _
          & " LEFT JOIN GEO_POSITION GP ON GP.ID = TRANSPORTAUFTRAG.ID_GEO_POSITION " _
          & " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL " _
          & "WHERE TRANSPORTAUFTRAG.ID=" & CLng(Val("0" & uchTA.ValueID)).ToString)

        ' When uchTA is cleared the query asks for ID=0; the assignments below happen only if a
        ' row is returned, otherwise every field keeps its previous content.
        If dt.Rows.Count > 0 Then

            ' ValueID is assigned before Value; if assigning Value raises
            ' uchBereitsmeldungNr_ValueChanged, that handler queries by ValueID, so it must
            ' already hold the new report ID.
            uchBereitsmeldungNr.ValueID = dt.Rows(0)("ID_BEREITSMELDUNG").ToString
            uchBereitsmeldungNr.Value = dt.Rows(0)("BER_NR").ToString
            ' uctDCN shows the linked ANLIEFERBESTAETIGUNG number and is set only in this handler,
            ' not in the readiness-report one.
            uctDCN.Value = dt.Rows(0)("ANLIEFER_NR").ToString

            ' The "0" prefix means an order without a contract yields "0" rather than an empty
            ' string, while an ID of 45 yields "045".
            VertragKopfID = "0" & dt.Rows(0)("ID_VERTRAG_KOPF").ToString
            uchAbfOrt.ValueID = dt.Rows(0)("ID_ADR_LAGERPLATZ").ToString
            uchAbfOrt.Value = dt.Rows(0)("ADR_LAGERPLATZ_LAGERNAME").ToString
            ' Each address lookup receives the ADR row's ID, its NUMMER as the shown value and its
            ' KURZBEZEICHNUNG as the long text; the same triple repeats for every party below.
            uchKunde.ValueID = dt.Rows(0)("ID_ADR_KUNDE").ToString
            uchKunde.Value = dt.Rows(0)("ADR_KUNDE_NUMMER").ToString
            uchKunde.ValueLong = dt.Rows(0)("ADR_KUNDE_KURZBEZEICHNUNG").ToString
            uchEinkaufer.ValueID = dt.Rows(0)("ID_ADR_EINKAUFER").ToString
            uchEinkaufer.Value = dt.Rows(0)("ADR_EINKAUFER_NUMMER").ToString
            uchEinkaufer.ValueLong = dt.Rows(0)("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
            uchLieferant.ValueID = dt.Rows(0)("ID_ADR_LIEFERANT").ToString
            uchLieferant.Value = dt.Rows(0)("ADR_LIEFERANT_NUMMER").ToString
            uchLieferant.ValueLong = dt.Rows(0)("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString

            uchSublieferant.ValueID = dt.Rows(0)("ID_ADR_SUBLIEFERANT").ToString
            uchSublieferant.Value = dt.Rows(0)("ADR_SUBLIEFERANT_NUMMER").ToString
            uchSublieferant.ValueLong = dt.Rows(0)("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString

            uchLogistikoordinator.ValueID = dt.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString
            uchLogistikoordinator.Value = dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
            uchLogistikoordinator.ValueLong = dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString

            uchLogistikansprechpartner.ValueID = dt.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
            uchLogistikansprechpartner.Value = dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
            uchLogistikansprechpartner.ValueLong = dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString

            uchTransporteur.ValueID = dt.Rows(0)("ID_ADR_TRANSPORTER").ToString
            uchTransporteur.Value = dt.Rows(0)("ADR_TRANSPORTER_NUMMER").ToString
            uchTransporteur.ValueLong = dt.Rows(0)("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString

            'Geoposition
            If dt.Rows(0)("LATITUDE").ToString = "0" Or dt.Rows(0)("LONGITUDE").ToString = "0" Then
                ' A coordinate stored as exactly 0 on either axis counts as no position, so both
                ' display fields are cleared.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                ' Both fields are cleared first, so an empty conversion result cannot leave the
                ' previous position on screen.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If dt.Rows(0)("LATITUDE").ToString <> "" Or dt.Rows(0)("LONGITUDE").ToString <> "" Then
                    Dim _GeoPoint As GeoPoint
                    ' The converter is built with the STANDART_SRID app setting, while the row's
                    ' own SRID is passed as the source system; LATITUDE is the geometry's STY and
                    ' LONGITUDE its STX, which is why the Y value is passed first.
                    Dim _GeoData As C_GeoData = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                    _GeoPoint = _GeoData.ConvertToWGS84(New GeoPoint(dt.Rows(0)("LATITUDE"), dt.Rows(0)("LONGITUDE")), dt.Rows(0)("SRID").ToString)
                    ' Only a non-empty converted point is displayed; otherwise both fields stay
                    ' blank from the clearing above.
                    If _GeoPoint.IsEmpty = False Then
                        uctGeoPositionLat.Value = _GeoPoint.Wgs84_Latit
                        uctGeoPositionLong.Value = _GeoPoint.Wgs84_Longit
                    End If
                End If
            End If
            ' Called directly once both coordinate fields hold their final values, either the
            ' converted pair or two blanks.
            uctGeoPosition_ValueChanged()


            uchLieferadresse.ValueID = dt.Rows(0)("ID_ADR_LIEFERUNG").ToString
            uchLieferadresse.Value = dt.Rows(0)("ADR_LIEFERUNG_NUMMER").ToString
            uchLieferadresse.ValueLong = dt.Rows(0)("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString

            ' uchME gets T_ME.KURZ as its value and T_ME.LANG as its long text.
            uchME.ValueID = dt.Rows(0)("ID_T_ME").ToString
            uchME.Value = dt.Rows(0)("T_ME_KURZ").ToString
            uchME.ValueLong = dt.Rows(0)("T_ME_LANG").ToString

            ' The supplier and sub-supplier handlers run last, after uchLieferant and
            ' uchSublieferant hold the order's addresses; they are not reached when no row was
            ' found.
            UchLieferant_ValueChanged()
            UchSublieferant_ValueChanged()
        End If
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Loads the readiness report chosen in uchBereitsmeldungNr. Compared with the transport-order
    ''' load it also fills both contract numbers and the total quantity, but leaves uctDCN and
    ''' VertragKopfID untouched.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValueChanged() Handles uchBereitsmeldungNr.ValueChanged

        'Einkaüfer, Kunord, RP, Sublieferant, Lieferant, Transporteur, Lieferadresse, Koordinator, Ansprechpartner, GPS-Position
        'Abpufort, Kundenvertragsnumer, Lieferneatverteats, Menge, ME

        If uchBereitsmeldungNr.Value <> "" Then
            ' Table gets a stored procedure name plus one Int32 parameter, pID_BEREITSMELDUNG,
            ' taken from ValueID, while the test above looks only at the displayed Value.
            Dim sqlStr As String = "midetor_BRIRIVO_BEREITSMELDUNG_SEL"
            Dim dt As DataTable = Table(sqlStr,
                                    {ParBindInt32("pID_BEREITSMELDUNG", uchBereitsmeldungNr.ValueID)})

            ' Only row 0 is used; with no row every field keeps its previous content, but the
            ' checks at the end still run.
            If dt.Rows.Count > 0 Then
                uchAbfOrt.ValueID = dt.Rows(0)("ID_ADR_LAGERPLATZ").ToString
                uchAbfOrt.Value = dt.Rows(0)("ADR_LAGERPLATZ_LAGERNAME").ToString

                ' uctLieferantVNr takes the report's contract number, uctKundeVNr the customer
                ' contract number, and ucnMenge receives MENGE_GESAMT as text.
                uctLieferantVNr.Value = dt.Rows(0)("VERTRAG_KOPF_NUMMER").ToString
                uctKundeVNr.Value = dt.Rows(0)("VERTRAG_KOPF_KUNDE_NUMMER").ToString
                ucnMenge.Value = dt.Rows(0)("MENGE_GESAMT").ToString

                ' Party fields use the same ID, NUMMER and KURZBEZEICHNUNG pattern as
                ' uchTA_ValueChanged, so a report load overwrites whatever the transport order
                ' set.
                uchKunde.ValueID = dt.Rows(0)("ID_ADR_KUNDE").ToString
                uchKunde.Value = dt.Rows(0)("ADR_KUNDE_NUMMER").ToString
                uchKunde.ValueLong = dt.Rows(0)("ADR_KUNDE_KURZBEZEICHNUNG").ToString
                uchEinkaufer.ValueID = dt.Rows(0)("ID_ADR_EINKAUFER").ToString
                uchEinkaufer.Value = dt.Rows(0)("ADR_EINKAUFER_NUMMER").ToString
                uchEinkaufer.ValueLong = dt.Rows(0)("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
                uchLieferant.ValueID = dt.Rows(0)("ID_ADR_LIEFERANT").ToString
                uchLieferant.Value = dt.Rows(0)("ADR_LIEFERANT_NUMMER").ToString
                uchLieferant.ValueLong = dt.Rows(0)("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString

                uchSublieferant.ValueID = dt.Rows(0)("ID_ADR_SUBLIEFERANT").ToString
                uchSublieferant.Value = dt.Rows(0)("ADR_SUBLIEFERANT_NUMMER").ToString
                uchSublieferant.ValueLong = dt.Rows(0)("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString

                uchLogistikoordinator.ValueID = dt.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString
                uchLogistikoordinator.Value = dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
                uchLogistikoordinator.ValueLong = dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString

                uchLogistikansprechpartner.ValueID = dt.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
                uchLogistikansprechpartner.Value = dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
                uchLogistikansprechpartner.ValueLong = dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString

                uchTransporteur.ValueID = dt.Rows(0)("ID_ADR_TRANSPORTER").ToString
                uchTransporteur.Value = dt.Rows(0)("ADR_TRANSPORTER_NUMMER").ToString
                uchTransporteur.ValueLong = dt.Rows(0)("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString

                'Geoposition
                If dt.Rows(0)("LATITUDE").ToString = "0" Or dt.Rows(0)("LONGITUDE").ToString = "0" Then
                    ' Same coordinate rule as the transport-order load: exactly 0 on either axis
                    ' clears the position, otherwise the stored point is converted from the row's
                    ' SRID to WGS84.
                    uctGeoPositionLat.Value = ""
                    uctGeoPositionLong.Value = ""
                Else
                    uctGeoPositionLat.Value = ""
                    uctGeoPositionLong.Value = ""
                    If dt.Rows(0)("LATITUDE").ToString <> "" Or dt.Rows(0)("LONGITUDE").ToString <> "" Then
                        Dim _GeoPoint As GeoPoint
                        Dim _GeoData As C_GeoData = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                        _GeoPoint = _GeoData.ConvertToWGS84(New GeoPoint(dt.Rows(0)("LATITUDE"), dt.Rows(0)("LONGITUDE")), dt.Rows(0)("SRID").ToString)
                        If _GeoPoint.IsEmpty = False Then
                            uctGeoPositionLat.Value = _GeoPoint.Wgs84_Latit
                            uctGeoPositionLong.Value = _GeoPoint.Wgs84_Longit
                        End If
                    End If
                End If
                ' Called directly here as well, after the coordinate fields are final and before
                ' the delivery address and unit are filled.
                uctGeoPosition_ValueChanged()

                uchLieferadresse.ValueID = dt.Rows(0)("ID_ADR_LIEFERUNG").ToString
                uchLieferadresse.Value = dt.Rows(0)("ADR_LIEFERUNG_NUMMER").ToString
                uchLieferadresse.ValueLong = dt.Rows(0)("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString

                uchME.ValueID = dt.Rows(0)("ID_T_ME").ToString
                uchME.Value = dt.Rows(0)("T_ME_KURZ").ToString
                uchME.ValueLong = dt.Rows(0)("T_ME_LANG").ToString

            End If
            dt = Nothing

        End If
        ' These four checks run on every change of the report number, including when Value is
        ' empty or no row came back.
        uchEinkaufer.ValueCheck()
        uchLieferadresse.ValueCheck()
        uchLieferant.ValueCheck()
        uchTransporteur.ValueCheck()
        ' Here the supplier handlers run unconditionally after the checks, whereas
        ' uchTA_ValueChanged calls them only when its query found a row.
        UchLieferant_ValueChanged()
        UchSublieferant_ValueChanged()
    End Sub

End Class
