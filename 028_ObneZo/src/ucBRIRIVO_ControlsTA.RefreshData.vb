' Copies one transport-order data row into the editor fields of this control. RefreshData reads
' each column by name and writes it to its control, passing most values through FillValues with
' the refresh flag and the control's current value, while some fields take the row value directly.
' Stored coordinates are converted to WGS84 through C_Map before they are shown. When ID_TransAuft
' is 0, the method then loads the organisation and address of the current ACL and sets default
' dates, so those values replace whatever the row supplied for them.
Imports LanviVo
Imports CalbeTra
Imports DevExpress.XtraEditors
Imports ObraBex
Imports GalleZa
Imports DorlaVex
Imports System.Numerics

Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Fills the controls from dr and returns the same row. The shown code only reads dr and never
    ''' writes to it. IsRefresh is passed to every FillValues call and also decides whether the
    ''' delivery handle and the geo position are overwritten unconditionally.
    ''' </summary>
    Public Function RefreshData(ByVal dr As DataRow, ByVal IsRefresh As Boolean) As DataRow
        ' collected comboboxes are used to show ids
        If Me.IsVorlage = False Then
            Me.uchBereitsmeldungNr.ValueID = FillValues(IsRefresh, dr("ID_BEREITSMELDUNG").ToString, Me.uchBereitsmeldungNr.ValueID)
            Me.uchBereitsmeldungNr.Value = FillValues(IsRefresh, dr("BER_NR").ToString, Me.uchBereitsmeldungNr.Value)
            ' The JALVEVIA number bypasses FillValues, so it always follows the row.
            Me.uctJALVEVIABereitsmeldungNr.Value = dr("JALVEVIA_BM_NR").ToString
            ' The delivery confirmation handle has no FillValues fallback. It is written only on a
            ' refresh, and otherwise keeps whatever it already shows.
            If IsRefresh Then
                Me.uchAnlieferung.ValueID = dr("ID_ANLIEFERBESTAETIGUNG").ToString
                Me.uchAnlieferung.Value = dr("ANLIEFER_NR").ToString
            End If
            Me.uctJALVEVIAAnlieferung.Value = dr("JALVEVIA_ALB_NR").ToString
        End If

        ' The organisation set here is replaced again further down for a new order (ID_TransAuft =
        ' 0) by the lookup on the current ACL.
        Me.uchACLOrg.ValueID = FillValues(IsRefresh, dr("ID_ACL_ORG").ToString, Me.uchACLOrg.ValueID)
        Me.uchACLOrg.Value = FillValues(IsRefresh, dr("ACL_ORGKURZ").ToString, Me.uchACLOrg.Value)
        Me.uchACLOrg.ValueLong = FillValues(IsRefresh, dr("ACL_ORGLANG").ToString, Me.uchACLOrg.ValueLong)

        Me.uchJALVEVIAKonfig.ValueID = FillValues(IsRefresh, dr("ID_JALVEVIA_APP_KONFIG_KOPF").ToString, Me.uchJALVEVIAKonfig.ValueID)
        Me.uchJALVEVIAKonfig.Value = FillValues(IsRefresh, dr("APP_KONFIG_NAME").ToString, Me.uchJALVEVIAKonfig.Value)


        ' Each FillValues call returns the value for the field from three inputs: the refresh
        ' flag, the row's string, and the control's current value. A DBNull column arrives as an
        ' empty string, because DBNull.ToString returns "".
        Me.uctTANr.Value = FillValues(IsRefresh, dr("NUMMER").ToString, Me.uctTANr.Value)
        Me.uctTANrExt.Value = FillValues(IsRefresh, dr("NUMMER_EXTERN").ToString, Me.uctTANrExt.Value)

        ' These four handle fields are assigned directly rather than through FillValues. A null
        ' column comes back from the DataRow indexer as DBNull, not Nothing, so its ToString
        ' yields "" and the field ends up empty.
        Me.uchTA_Orig.ValueID = If(dr("ID_TRANSPORT_ORIG") IsNot Nothing, dr("ID_TRANSPORT_ORIG").ToString, "")
        Me.uchTA_Orig.Value = If(dr("ORIGTRANSPORT_NR") IsNot Nothing, dr("ORIGTRANSPORT_NR").ToString, "")
        Me.uchTA_Sub.ValueID = If(dr("ID_TRANSPORT_SUB") IsNot Nothing, dr("ID_TRANSPORT_SUB").ToString, "")
        Me.uchTA_Sub.Value = If(dr("SUBTRANSPORT_NR") IsNot Nothing, dr("SUBTRANSPORT_NR").ToString, "")

        ' Each lookup handle is filled as a group of ID, short value and, where present, long
        ' text. Keep the members of a group in step when changing column names.
        Me.uchVertragKV.ValueID = FillValues(IsRefresh, dr("ID_VERTRAG_KOPF").ToString, Me.uchVertragKV.ValueID)
        Me.uchVertragKV.Value = FillValues(IsRefresh, dr("VERTRAG_KOPF_NUMMER").ToString, Me.uchVertragKV.Value)
        Me.uchIncoterm.ValueID = FillValues(IsRefresh, dr("ID_T_LIEFERART").ToString, Me.uchIncoterm.ValueID)
        Me.uchIncoterm.Value = FillValues(IsRefresh, dr("T_LIEFERART_KURZ").ToString, Me.uchIncoterm.Value)
        Me.uchIncoterm.ValueLong = FillValues(IsRefresh, dr("T_LIEFERART_LANG").ToString, Me.uchIncoterm.ValueLong)

        Me.uchVertragKunde.ValueID = FillValues(IsRefresh, dr("ID_VERTRAG_KOPF_KUNDE").ToString, Me.uchVertragKunde.ValueID)
        Me.uchVertragKunde.Value = FillValues(IsRefresh, dr("VERTRAG_KOPF_KUNDE_NUMMER").ToString, Me.uchVertragKunde.Value)
        Me.uchIncotermKunde.ValueID = FillValues(IsRefresh, dr("ID_T_LIEFERART_KUNDE").ToString, Me.uchIncotermKunde.ValueID)
        Me.uchIncotermKunde.Value = FillValues(IsRefresh, dr("T_LIEFERART_KUNDE_KURZ").ToString, Me.uchIncotermKunde.Value)
        Me.uchIncotermKunde.ValueLong = FillValues(IsRefresh, dr("T_LIEFERART_KUNDE_LANG").ToString, Me.uchIncotermKunde.ValueLong)

        Me.uchVertragTransport.ValueID = FillValues(IsRefresh, dr("ID_VERTRAG_KOPF_TRANSPORT").ToString, Me.uchVertragTransport.ValueID)
        Me.uchVertragTransport.Value = FillValues(IsRefresh, dr("VERTRAG_KOPF_TRANSPORT_NUMMER").ToString, Me.uchVertragTransport.Value)

        Me.uchAuftrag.ValueID = FillValues(IsRefresh, dr("ID_AUFTRAG_KOPF").ToString, Me.uchAuftrag.ValueID)
        Me.uchAuftrag.Value = FillValues(IsRefresh, dr("AUFTRAG_KOPF_NUMMER").ToString, Me.uchAuftrag.Value)
        Me.uchAuftrag.ValueLong = FillValues(IsRefresh, dr("AUFTRAG_KOPF_NAME").ToString, Me.uchAuftrag.ValueLong)

        Me.uctVertragKVNr.Value = FillValues(IsRefresh, dr("LIEFERANT_VERTRAG_NR").ToString, Me.uctVertragKVNr.Value)


        Me.uctVertragKundeNr.Value = FillValues(IsRefresh, dr("KUNDE_VERTRAG_NR").ToString, Me.uctVertragKundeNr.Value)
        Me.uctVertragTranspNr.Value = FillValues(IsRefresh, dr("TRANSPORT_VERTRAG_NR").ToString, Me.uctVertragTranspNr.Value)
        Me.uctAuftragNr.Value = FillValues(IsRefresh, dr("DIENSTLEISTER_VERTRAG_NR").ToString, Me.uctAuftragNr.Value)

        Me.uctBeschrankungen.Value = FillValues(IsRefresh, dr("BESCHRAENKUNGEN").ToString, Me.uctBeschrankungen.Value)
        Me.uctTransportbedarf.Value = FillValues(IsRefresh, dr("TRANSPORT_BEDARF_NR").ToString, Me.uctTransportbedarf.Value)

        Me.uctLieferantenProjekt.Value = FillValues(IsRefresh, dr("LIEFERANT_PROJEKT_NR").ToString, Me.uctLieferantenProjekt.Value)
        ' The numeric control receives the column as a string. A null stock movement therefore
        ' arrives as "".
        Me.ucnLagerZu.Value = FillValues(IsRefresh, dr("LAGER_ZU_ABGANG").ToString, Me.ucnLagerZu.Value)
        Me.uctLagerBezeichnung.Value = FillValues(IsRefresh, dr("LAGERBEZEICHNUNG").ToString, Me.uctLagerBezeichnung.Value)

        ' Here the raw column object is passed rather than its string, so the date control gets a
        ' DateTime or DBNull.
        Me.ucdAbfuhrVon.Value = FillValues(IsRefresh, dr("DATUM_VON"), Me.ucdAbfuhrVon.Value)
        ' A null date column turns into "" through ToString. In that case Nothing is offered for
        ' the time edit, which accepts an empty value.
        If dr("DATUM_VON").ToString = "" Then
            ' Leer akzeptieren
            Me.teDatumVon.EditValue = FillValues(IsRefresh, Nothing, Me.teDatumVon.EditValue)
        Else
            ' CDate converts the stored value. Only the hour and minute of its time of day go into
            ' the time edit.
            Dim d As DateTime = CDate(dr("DATUM_VON"))
            ' Each part is left-padded to two digits by prefixing "0" and keeping the last two
            ' characters. For 7:05 this gives "07" and "05", so "07:05". For 14:30 the hour
            ' becomes "014", which trims to "14".
            Me.teDatumVon.EditValue = FillValues(IsRefresh, Strings.Right("0" & d.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & d.TimeOfDay.Minutes, 2), Me.teDatumVon.EditValue)
        End If
        ' The end date follows the same pattern as the start date above, using the DATUM_BIS
        ' column.
        Me.ucdAbfuhrBis.Value = FillValues(IsRefresh, dr("DATUM_BIS"), Me.ucdAbfuhrBis.Value)
        If dr("DATUM_BIS").ToString = "" Then
            Me.teDatumBis.EditValue = FillValues(IsRefresh, Nothing, Me.teDatumBis.EditValue)
        Else
            Dim d As DateTime = CDate(dr("DATUM_BIS"))
            Me.teDatumBis.EditValue = FillValues(IsRefresh, Strings.Right("0" & d.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & d.TimeOfDay.Minutes, 2), Me.teDatumBis.EditValue)
        End If

        Me.uchAbfOrt.ValueID = FillValues(IsRefresh, dr("ID_ADR_LAGERPLATZ").ToString, Me.uchAbfOrt.ValueID)
        Me.uchAbfOrt.Value = FillValues(IsRefresh, dr("ADR_LAGERPLATZ_LAGERNAME").ToString, Me.uchAbfOrt.Value)
        Me.uchKunde.ValueID = FillValues(IsRefresh, dr("ID_ADR_KUNDE").ToString, Me.uchKunde.ValueID)
        Me.uchKunde.Value = FillValues(IsRefresh, dr("ADR_KUNDE_NUMMER").ToString, Me.uchKunde.Value)
        Me.uchKunde.ValueLong = FillValues(IsRefresh, dr("ADR_KUNDE_KURZBEZEICHNUNG").ToString, Me.uchKunde.ValueLong)
        ' Each JALVEVIA_ADR_* field below is assigned directly, so it always follows the row even when
        ' the matching address field is left as it was.
        Me.uctJALVEVIAKunde.Value = dr("JALVEVIA_ADR_KUNDE").ToString
        ' Each address role below follows the same pattern: ID, number and short name go through
        ' FillValues, then the matching JALVEVIA field is set from the row.
        Me.uchEinkaufer.ValueID = FillValues(IsRefresh, dr("ID_ADR_EINKAUFER").ToString, Me.uchEinkaufer.ValueID)
        Me.uchEinkaufer.Value = FillValues(IsRefresh, dr("ADR_EINKAUFER_NUMMER").ToString, Me.uchEinkaufer.Value)
        Me.uchEinkaufer.ValueLong = FillValues(IsRefresh, dr("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString, Me.uchEinkaufer.ValueLong)
        Me.uctJALVEVIAEinkaufer.Value = dr("JALVEVIA_ADR_EINKAUFER").ToString

        Me.uchLieferant.ValueID = FillValues(IsRefresh, dr("ID_ADR_LIEFERANT").ToString, Me.uchLieferant.ValueID)
        Me.uchLieferant.Value = FillValues(IsRefresh, dr("ADR_LIEFERANT_NUMMER").ToString, Me.uchLieferant.Value)
        Me.uchLieferant.ValueLong = FillValues(IsRefresh, dr("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString, Me.uchLieferant.ValueLong)
        Me.uctJALVEVIALieferant.Value = dr("JALVEVIA_ADR_LIEFERANT").ToString

        Me.uchSublieferant.ValueID = FillValues(IsRefresh, dr("ID_ADR_SUBLIEFERANT").ToString, Me.uchSublieferant.ValueID)
        Me.uchSublieferant.Value = FillValues(IsRefresh, dr("ADR_SUBLIEFERANT_NUMMER").ToString, Me.uchSublieferant.Value)
        Me.uchSublieferant.ValueLong = FillValues(IsRefresh, dr("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString, Me.uchSublieferant.ValueLong)
        Me.uctJALVEVIASublieferant.Value = dr("JALVEVIA_ADR_SUBLIEFERANT").ToString

        Me.uchLogistikoordinator.ValueID = FillValues(IsRefresh, dr("ID_ADR_LOGISTIKKOORDINATOR").ToString, Me.uchLogistikoordinator.ValueID)
        Me.uchLogistikoordinator.Value = FillValues(IsRefresh, dr("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString, Me.uchLogistikoordinator.Value)
        Me.uchLogistikoordinator.ValueLong = FillValues(IsRefresh, dr("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString, Me.uchLogistikoordinator.ValueLong)
        Me.uctJALVEVIALogistikoordinator.Value = dr("JALVEVIA_ADR_LOGISTIKKOORDINATOR").ToString

        Me.uchLogistikansprechpartner.ValueID = FillValues(IsRefresh, dr("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString, Me.uchLogistikansprechpartner.ValueID)
        Me.uchLogistikansprechpartner.Value = FillValues(IsRefresh, dr("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString, Me.uchLogistikansprechpartner.Value)
        Me.uchLogistikansprechpartner.ValueLong = FillValues(IsRefresh, dr("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString, Me.uchLogistikansprechpartner.ValueLong)
        Me.uctJALVEVIALogistikansprechpartner.Value = dr("JALVEVIA_ADR_ANSPRECHPARTNER").ToString

        Me.uchTransporteur.ValueID = FillValues(IsRefresh, dr("ID_ADR_TRANSPORTER").ToString, Me.uchTransporteur.ValueID)
        Me.uchTransporteur.Value = FillValues(IsRefresh, dr("ADR_TRANSPORTER_NUMMER").ToString, Me.uchTransporteur.Value)
        Me.uchTransporteur.ValueLong = FillValues(IsRefresh, dr("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString, Me.uchTransporteur.ValueLong)
        Me.uctJALVEVIATransporteur.Value = dr("JALVEVIA_ADR_TRANSPORTER").ToString

        Me.uchLieferadresse.ValueID = FillValues(IsRefresh, dr("ID_ADR_LIEFERUNG").ToString, Me.uchLieferadresse.ValueID)
        Me.uchLieferadresse.Value = FillValues(IsRefresh, dr("ADR_LIEFERUNG_NUMMER").ToString, Me.uchLieferadresse.Value)
        Me.uchLieferadresse.ValueLong = FillValues(IsRefresh, dr("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString, Me.uchLieferadresse.ValueLong)
        Me.uctJALVEVIALieferadresse.Value = dr("JALVEVIA_ADR_LIEFERUNG").ToString

        Me.uchAdrErsteller.ValueID = FillValues(IsRefresh, dr("ID_ADR_ERSTELLER").ToString, Me.uchAdrErsteller.ValueID)
        Me.uchAdrErsteller.Value = FillValues(IsRefresh, dr("ADR_ERSTELLER_NUMMER").ToString, Me.uchAdrErsteller.Value)
        Me.uchAdrErsteller.ValueLong = FillValues(IsRefresh, dr("ADR_ERSTELLER_KURZBEZEICHNUNG").ToString, Me.uchAdrErsteller.ValueLong)
        Me.uctJALVEVIAErsteller.Value = dr("JALVEVIA_ADR_ERSTELLER").ToString

        Me.uchFahrer.ValueID = FillValues(IsRefresh, dr("ID_ADR_FAHRER").ToString, Me.uchFahrer.ValueID)
        Me.uchFahrer.Value = FillValues(IsRefresh, dr("ADR_FAHRER_NUMMER").ToString, Me.uchFahrer.Value)
        Me.uchFahrer.ValueLong = FillValues(IsRefresh, dr("ADR_FAHRER_KURZBEZEICHNUNG").ToString, Me.uchFahrer.ValueLong)
        Me.uctJALVEVIAFahrer.Value = dr("JALVEVIA_ADR_FAHRER").ToString

        ' Unlike the other address roles, the pickup address handle bypasses FillValues. Its ID,
        ' number and short name are overwritten from the row on every call.
        Me.uchAbholadresse.ValueID = dr("ID_ADR_ABHOLADRESSE").ToString
        Me.uchAbholadresse.Value = dr("ADR_ABHOLADRESSE_NUMMER").ToString
        Me.uchAbholadresse.ValueLong = dr("ADR_ABHOLADRESSE_KURZBEZEICHNUNG").ToString
        Me.uctJALVEVIAAbholadresse.Value = dr("JALVEVIA_ADR_ABHOLADRESSE").ToString

        Me.uchFrachtZahler.ValueID = FillValues(IsRefresh, dr("ID_ADR_FRACHTZAHLER").ToString, Me.uchFrachtZahler.ValueID)
        Me.uchFrachtZahler.Value = FillValues(IsRefresh, dr("ADR_FRACHTZAHLER_NUMMER").ToString, Me.uchFrachtZahler.Value)
        Me.uchFrachtZahler.ValueLong = FillValues(IsRefresh, dr("ADR_FRACHTZAHLER_KURZBEZEICHNUNG").ToString, Me.uchFrachtZahler.ValueLong)
        Me.uctJALVEVIAFrachtZahler.Value = dr("JALVEVIA_ADR_FRACHTZAHLER").ToString

        Me.uchTransportmittel.ValueID = FillValues(IsRefresh, dr("ID_T_TRANSPORTMITTEL").ToString, Me.uchTransportmittel.ValueID)
        Me.uchTransportmittel.Value = FillValues(IsRefresh, dr("T_TRANSPORTMITTEL_KURZ").ToString, Me.uchTransportmittel.Value)
        Me.uchTransportmittel.ValueLong = FillValues(IsRefresh, dr("T_TRANSPORTMITTEL_LANG").ToString, Me.uchTransportmittel.ValueLong)
        ' Tag holds TRANS_MENGE next to the transport means lookup, so code reading the quantity
        ' must use Tag rather than Value.
        Me.uchTransportmittel.Tag = FillValues(IsRefresh, dr("TRANS_MENGE").ToString, Me.uchTransportmittel.Tag)
        Me.uctTransportmittelNr.Value = FillValues(IsRefresh, dr("TRANSPORTMITTEL_NR").ToString, Me.uctTransportmittelNr.Value)


        ' A null flag becomes False before FillValues. The current checkbox state is passed as the
        ' fallback, and CBool converts the returned object back to Boolean.
        Me.uccVorfracht.ValueChecked = CBool(FillValues(IsRefresh, If(IsDBNull(dr("IST_VORFRACHT")), False, dr("IST_VORFRACHT")), CBool(Me.uccVorfracht.ValueChecked)))
        Me.ucnMenge.Value = FillValues(IsRefresh, dr("MENGE").ToString, Me.ucnMenge.Value)
        Me.uchME.ValueID = FillValues(IsRefresh, dr("ID_T_ME").ToString, Me.uchME.ValueID)
        Me.uchME.Value = FillValues(IsRefresh, dr("T_ME_KURZ").ToString, Me.uchME.Value)
        Me.uchME.ValueLong = FillValues(IsRefresh, dr("T_ME_LANG").ToString, Me.uchME.ValueLong)
        Me.ucnRestmenge.Value = FillValues(IsRefresh, dr("RESTMENGE").ToString, Me.ucnRestmenge.Value)
        Me.uchRestMengeEinheit.ValueID = FillValues(IsRefresh, dr("ID_T_ME_RM").ToString, Me.uchRestMengeEinheit.ValueID)
        Me.uchRestMengeEinheit.Value = FillValues(IsRefresh, dr("T_ME_RM_KURZ").ToString, Me.uchRestMengeEinheit.Value)
        Me.uchRestMengeEinheit.ValueLong = FillValues(IsRefresh, dr("T_ME_RM_LANG").ToString, Me.uchRestMengeEinheit.ValueLong)
        Me.uchHolzart.ValueID = FillValues(IsRefresh, dr("ID_T_HOLZART").ToString, Me.uchHolzart.ValueID)
        Me.uchHolzart.Value = FillValues(IsRefresh, dr("T_HOLZART_KURZ").ToString, Me.uchHolzart.Value)
        Me.uchHolzart.ValueLong = FillValues(IsRefresh, dr("T_HOLZART_LANG").ToString, Me.uchHolzart.ValueLong)
        Me.uchGKL.ValueID = FillValues(IsRefresh, dr("ID_T_GKL").ToString, Me.uchGKL.ValueID)
        Me.uchGKL.Value = FillValues(IsRefresh, dr("T_GKL_KURZ").ToString, Me.uchGKL.Value)
        Me.uchGKL.ValueLong = FillValues(IsRefresh, dr("T_GKL_LANG").ToString, Me.uchGKL.ValueLong)
        Me.uchHolzsorte.ValueID = FillValues(IsRefresh, dr("ID_T_HOLZSORTE").ToString, Me.uchHolzsorte.ValueID)
        Me.uchHolzsorte.Value = FillValues(IsRefresh, dr("T_HOLZSORTE_KURZ").ToString, Me.uchHolzsorte.Value)
        Me.uchHolzsorte.ValueLong = FillValues(IsRefresh, dr("T_HOLZSORTE_LANG").ToString, Me.uchHolzsorte.ValueLong)
        Me.uchSTKL.ValueID = FillValues(IsRefresh, dr("ID_T_STKL").ToString, Me.uchSTKL.ValueID)
        Me.uchSTKL.Value = FillValues(IsRefresh, dr("T_STKL_KURZ").ToString, Me.uchSTKL.Value)
        Me.uchSTKL.ValueLong = FillValues(IsRefresh, dr("T_STKL_LANG").ToString, Me.uchSTKL.ValueLong)
        Me.ucnLange.Value = FillValues(IsRefresh, dr("LAENGE").ToString, Me.ucnLange.Value)
        ' This is the same DBNull-to-False handling as the prepayment flag, applied to the
        ' always-passable flag.
        Me.uccImmerBefahrbar.ValueChecked = CBool(FillValues(IsRefresh, If(IsDBNull(dr("IST_IMMER_BEFAHRBAR")), False, dr("IST_IMMER_BEFAHRBAR")), CBool(Me.uccImmerBefahrbar.ValueChecked)))


        ' On a refresh the position is always recomputed from LATITUDE, LONGITUDE and SRID and
        ' converted to WGS84.
        If IsRefresh Then
            Dim pos As C_CoordWGS84 = CalneRio.C_Map.TransformCoordinateToWGS84(dr("LATITUDE").ToString, dr("LONGITUDE").ToString, dr("SRID").ToString)
            Me.uctGeoPositionLat.Value = pos.Latitude_D
            Me.uctGeoPositionLong.Value = pos.Longitude_D
            ' uctGeoPosition_ValueChanged is called only after both latitude and longitude are
            ' set, so the handler sees the new pair together.
            uctGeoPosition_ValueChanged()
        Else
            ' Without a refresh, the position is rebuilt only when latitude or longitude is empty.
            ' A complete position already shown in the controls is left as it is.
            If Me.uctGeoPositionLat.Value = "" Or Me.uctGeoPositionLong.Value = "" Then
                Dim pos As C_CoordWGS84 = CalneRio.C_Map.TransformCoordinateToWGS84(dr("LATITUDE").ToString, dr("LONGITUDE").ToString, dr("SRID").ToString)
                Me.uctGeoPositionLat.Value = pos.Latitude_D
                Me.uctGeoPositionLong.Value = pos.Longitude_D
                uctGeoPosition_ValueChanged()
            End If
        End If


        ' Start and destination share the single SRID_ROUTE column and are always written,
        ' regardless of IsRefresh. They are shown as the ToString of the converted coordinate.
        Dim st As C_CoordWGS84 = CalneRio.C_Map.TransformCoordinateToWGS84(dr("LATITUDE_START").ToString, dr("LONGITUDE_START").ToString, dr("SRID_ROUTE").ToString)
        Dim zl As C_CoordWGS84 = CalneRio.C_Map.TransformCoordinateToWGS84(dr("LATITUDE_ZIEL").ToString, dr("LONGITUDE_ZIEL").ToString, dr("SRID_ROUTE").ToString)
        Me.uctGeoStart.Value = st.ToString
        Me.uctGeoZiel.Value = zl.ToString
        ' The distance is copied directly from the row and does not go through FillValues.
        Me.ucnDistanceKM.Value = dr("DISTANCE_KM").ToString

        ' The attached document/remark control is refreshed with argument 0 on every call, before
        ' the new-order defaults are applied.
        Me.ucBemDoc.RefreshData(0)
        ' An ID_TransAuft of 0 marks an order not yet saved. The defaults below run after all row
        ' values, so they take precedence over them.
        If Me.ID_TransAuft = 0 Then
            ' The customer default is applied only when no customer ID was filled from the row. It
            ' is the address linked to the current ACL, and the WHERE on ACL.ID keeps only
            ' addresses that have a matching ACL row.
            If Me.uchKunde.ValueID = "" Then
                Dim tabAdr As DataTable = C_Data.Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM ADR LEFT JOIN ACL ON ACL.ID_ADR = ADR.ID WHERE ACL.ID = " & C_SharedData.ID_ACL)
                ' When several addresses match, the first returned row is used. When none match,
                ' the customer stays empty.
                If tabAdr.Rows.Count > 0 Then
                    Me.uchKunde.ValueID = tabAdr.Rows(0)("ID").ToString
                    Me.uchKunde.Value = tabAdr.Rows(0)("NUMMER").ToString
                    Me.uchKunde.ValueLong = tabAdr.Rows(0)("KURZBEZEICHNUNG").ToString
                End If
                tabAdr = Nothing
            End If
            ' The organisation is always reloaded from the current ACL for a new order, overriding
            ' the values filled from the row earlier.
            Dim tabACL As DataTable = C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID = " & C_SharedData.ID_ACL)
            If tabACL.Rows.Count > 0 Then
                Me.uchACLOrg.ValueID = tabACL.Rows(0)("ID").ToString
                Me.uchACLOrg.Value = tabACL.Rows(0)("KURZ").ToString
                Me.uchACLOrg.ValueLong = tabACL.Rows(0)("LANG").ToString
            Else
                Me.uchACLOrg.Value = ""
            End If
            tabACL = Nothing

            ' neue TA Defaults
            Me.teDatumVon.EditValue = Date.Now.Date.AddDays(1)
            Me.ucdAbfuhrVon.Value = Date.Now.Date
            Me.teDatumBis.EditValue = Date.Now.Date.AddDays(1).AddMinutes(-1)
        End If

        ' The incoming row is handed back unchanged, so callers can chain on the same DataRow.
        Return dr

    End Function

End Class
