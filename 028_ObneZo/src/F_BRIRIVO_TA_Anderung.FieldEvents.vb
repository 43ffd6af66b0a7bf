' Keeps the form's lookup, text, date and number controls in step with each other through their
' change events. Picking a Bereitsmeldung loads one row through a stored procedure and copies it
' into every field whose ValueLock is off. Changes to wood type, wood sort, unit, transport means
' or quantity rerun CalcMaxMenge, which stores the allowed maximum in uchTransportmittel.Tag for
' the quantity handler to check against. Contract and order lookups build their lists with the ACL
' from GetAclID, so changing the organisation revalidates them. Coordinates are converted to WGS84
' and mirrored as DMS text.
Imports System.Linq.Expressions.Expression
Imports WfpAIcore
Imports WfpAIGenCore
Imports LanviVo
Imports DorlaVex
Imports ZenroRa
Imports GalleZa
Imports WfpNGgen
Imports JaldeRio
Imports CalbeTra
Imports JalviVia
Imports ObraBex

Partial Public Class F_BRIRIVO_TA_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Fills the form from the chosen Bereitsmeldung. Each target is written only when its
    ''' ValueLock is off, so fields the user has locked keep their values.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValueChanged() Handles uchBereitsmeldungNr.ValueChanged
        If uchBereitsmeldungNr.Value <> "" Then
            Dim procName = "wfp_BRIRIVO_BEREITSMELDUNG_SEL"
            ' The selected entry's ValueID is bound as an Int32 parameter, and only the first
            ' returned row is used.
            Dim dt As DataTable = C_Data.Table(procName, {C_Data.ParBindInt32("pID_BEREITSMELDUNG", uchBereitsmeldungNr.ValueID)})
            If dt.Rows.Count > 0 Then
                'Einsatzort
                If Not uchAbfOrt.ValueLock Then
                    uchAbfOrt.ValueID = dt.Rows(0)("ID_ADR_LAGERPLATZ").ToString
                    uchAbfOrt.Value = dt.Rows(0)("ADR_LAGERPLATZ_LAGERNAME").ToString
                End If
                'Vertrag KV
                If Not uchVertragKV.ValueLock Then
                    uchVertragKV.ValueID = dt.Rows(0)("ID_VERTRAG_KOPF").ToString
                    uchVertragKV.Value = dt.Rows(0)("VERTRAG_KOPF_NUMMER").ToString
                End If
                'Vertrag KV NR
                If Not uctVertragKVNr.ValueLock Then
                    uctVertragKVNr.Value = dt.Rows(0)("LIEFERANT_VERTRAG_NR").ToString
                End If
                'Vertrag Kunde
                If Not uchVertragKunde.ValueLock Then
                    uchVertragKunde.ValueID = dt.Rows(0)("ID_VERTRAG_KOPF_KUNDE").ToString
                    uchVertragKunde.Value = dt.Rows(0)("VERTRAG_KOPF_KUNDE_NUMMER").ToString
                End If
                'Vertrag Kunde NR
                If Not uctVertragKundeNr.ValueLock Then
                    ' Strings.Left caps the external contract number at 50 characters and returns
                    ' shorter strings unchanged.
                    uctVertragKundeNr.Value = Strings.Left(dt.Rows(0)("VERTRAG_NR_EXTERN").ToString, 50)
                End If
                'Datum von
                'Datum bis
                If Not ucdAbfuhrVon.ValueLock Then
                    ucdAbfuhrVon.Value = DateTime.Today
                    teDatumVon.EditValue = DateTime.Now.Date.AddDays(1)
                End If
                If Not ucdAbfuhrBis.ValueLock Then
                    ' The end date is the first of next month, pushed forward past a weekend. If
                    ' that day is a Saturday, the loop adds two days and lands on Monday; if it is
                    ' a Sunday, it adds one.
                    Dim first As DateTime = DateTime.Today
                    first = New DateTime(DateTime.Today.Year, DateTime.Today.Month, 1)
                    Dim dbis As DateTime = first.AddMonths(1)
                    While dbis.DayOfWeek = DayOfWeek.Saturday Or dbis.DayOfWeek = DayOfWeek.Sunday
                        dbis = dbis.AddDays(1)
                    End While
                    ' Tomorrow at midnight minus one minute gives today at 23:59.
                    teDatumBis.EditValue = DateTime.Now.Date.AddDays(1).AddMinutes(-1)
                    ucdAbfuhrBis.Value = dbis
                End If

                'Menge
                If Not ucnMenge.ValueLock Then
                    ucnMenge.Value = dt.Rows(0)("MENGE_GESAMT").ToString
                End If
                'Holzart
                If Not uchHolzart.ValueLock Then
                    uchHolzart.ValueID = dt.Rows(0)("ID_T_HOLZART").ToString
                    uchHolzart.Value = dt.Rows(0)("T_HOLZART_KURZ").ToString
                    uchHolzart.ValueLong = dt.Rows(0)("T_HOLZART_KURZ").ToString
                End If
                'Kunde
                If Not uchKunde.ValueLock Then
                    uchKunde.ValueID = dt.Rows(0)("ID_ADR_KUNDE").ToString
                    uchKunde.Value = dt.Rows(0)("ADR_KUNDE_NUMMER").ToString
                    uchKunde.ValueLong = dt.Rows(0)("ADR_KUNDE_KURZBEZEICHNUNG").ToString
                End If
                If Not uchEinkaufer.ValueLock Then
                    uchEinkaufer.ValueID = dt.Rows(0)("ID_ADR_EINKAUFER").ToString
                    uchEinkaufer.Value = dt.Rows(0)("ADR_EINKAUFER_NUMMER").ToString
                    uchEinkaufer.ValueLong = dt.Rows(0)("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
                End If
                If Not uchLieferant.ValueLock Then
                    uchLieferant.ValueID = dt.Rows(0)("ID_ADR_LIEFERANT").ToString
                    uchLieferant.Value = dt.Rows(0)("ADR_LIEFERANT_NUMMER").ToString
                    uchLieferant.ValueLong = dt.Rows(0)("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString
                End If
                If Not uchSublieferant.ValueLock Then
                    uchSublieferant.ValueID = dt.Rows(0)("ID_ADR_SUBLIEFERANT").ToString
                    uchSublieferant.Value = dt.Rows(0)("ADR_SUBLIEFERANT_NUMMER").ToString
                    uchSublieferant.ValueLong = dt.Rows(0)("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString
                End If
                If Not uchLogistikoordinator.ValueLock Then
                    uchLogistikoordinator.ValueID = dt.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString
                    uchLogistikoordinator.Value = dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
                    uchLogistikoordinator.ValueLong = dt.Rows(0)("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString
                End If
                If Not uchLogistikansprechpartner.ValueLock Then
                    uchLogistikansprechpartner.ValueID = dt.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
                    uchLogistikansprechpartner.Value = dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
                    uchLogistikansprechpartner.ValueLong = dt.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString
                End If
                If Not uchTransporteur.ValueLock Then
                    uchTransporteur.ValueID = dt.Rows(0)("ID_ADR_TRANSPORTER").ToString
                    uchTransporteur.Value = dt.Rows(0)("ADR_TRANSPORTER_NUMMER").ToString
                    uchTransporteur.ValueLong = dt.Rows(0)("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString
                End If
                ' The lock on the latitude field also decides whether the longitude field is
                ' written.
                If Not uctGeoPositionLat.ValueLock Then
                    ' A coordinate read as "0" counts as no position, so both fields are cleared.
                    If dt.Rows(0)("LATITUDE").ToString = "0" Or dt.Rows(0)("LONGITUDE").ToString = "0" Then
                        uctGeoPositionLat.Value = ""
                        uctGeoPositionLong.Value = ""
                    Else
                        uctGeoPositionLat.Value = ""
                        uctGeoPositionLong.Value = ""
                        ' Both coordinates must be non-empty. The point is converted from the
                        ' row's own SRID to WGS84 by a converter built with the STANDART_SRID
                        ' option. If the result is empty, the fields stay cleared.
                        If dt.Rows(0)("LATITUDE").ToString <> "" AndAlso dt.Rows(0)("LONGITUDE").ToString <> "" Then
                            Dim GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                            Dim gp = GeoData.ConvertToWGS84(New GeoPoint(CStr(dt.Rows(0)("LATITUDE")), CStr(dt.Rows(0)("LONGITUDE"))), CInt(dt.Rows(0)("SRID").ToString))
                            If Not gp.IsEmpty Then
                                uctGeoPositionLat.Value = CStr(gp.Wgs84_Latit)
                                uctGeoPositionLong.Value = CStr(gp.Wgs84_Longit)
                            End If
                        End If
                    End If
                    ' Called directly so the DMS display is rebuilt from whatever now sits in the
                    ' two coordinate fields, including when they were cleared.
                    uctGeoPosition_ValueChanged()
                End If
                If Not uchLieferadresse.ValueLock Then
                    uchLieferadresse.ValueID = dt.Rows(0)("ID_ADR_LIEFERUNG").ToString
                    uchLieferadresse.Value = dt.Rows(0)("ADR_LIEFERUNG_NUMMER").ToString
                    uchLieferadresse.ValueLong = dt.Rows(0)("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString
                End If
                If Not uchTransportmittel.ValueLock Then
                    uchTransportmittel.ValueID = dt.Rows(0)("ID_T_TRANSPORTMITTEL").ToString
                    uchTransportmittel.Value = dt.Rows(0)("T_TRANSPORTMITTEL_KURZ").ToString
                    uchTransportmittel.ValueLong = dt.Rows(0)("T_TRANSPORTMITTEL_LANG").ToString
                End If
                If Not uchME.ValueLock Then
                    uchME.ValueID = dt.Rows(0)("ID_T_ME").ToString
                    uchME.Value = dt.Rows(0)("T_ME_KURZ").ToString
                    uchME.ValueLong = dt.Rows(0)("T_ME_LANG").ToString
                End If
                If Not uchHolzart.ValueLock Then
                    uchHolzart.ValueID = dt.Rows(0)("ID_T_HOLZART").ToString
                    uchHolzart.Value = dt.Rows(0)("T_HOLZART_KURZ").ToString
                    uchHolzart.ValueLong = dt.Rows(0)("T_HOLZART_LANG").ToString
                End If
                If Not uchGKL.ValueLock Then
                    uchGKL.ValueID = dt.Rows(0)("ID_T_GKL").ToString
                    uchGKL.Value = dt.Rows(0)("T_GKL_KURZ").ToString
                    uchGKL.ValueLong = dt.Rows(0)("T_GKL_LANG").ToString
                End If
                If Not uchHolzsorte.ValueLock Then
                    uchHolzsorte.ValueID = dt.Rows(0)("ID_T_HOLZSORTE").ToString
                    uchHolzsorte.Value = dt.Rows(0)("T_HOLZSORTE_KURZ").ToString
                    uchHolzsorte.ValueLong = dt.Rows(0)("T_HOLZSORTE_LANG").ToString
                End If
                If Not uccImmerBefahrbar.ValueLock Then
                    ' A DBNull in IST_IMMER_BEFAHRBAR becomes unchecked.
                    uccImmerBefahrbar.ValueChecked = If(IsDBNull(dt.Rows(0)("IST_IMMER_BEFAHRBAR")), False, dt.Rows(0)("IST_IMMER_BEFAHRBAR"))
                End If
                If Not ucrBemerkung.ValueLock Then
                    ucrBemerkung.Value = dt.Rows(0)("BEMERKUNG").ToString()
                End If
            End If
            dt = Nothing
        End If
        'Einkäufer
        'Lieferadresse
        'Lieferant
        'Transporteur

        If uchVertragKV.ValueID <> "" Then
            uchEinkaufer.ValueCheck()
            uchLieferadresse.ValueCheck()
            uchLieferant.ValueCheck()
            uchTransporteur.ValueCheck()
        End If
    End Sub

    ''' <summary>
    ''' A new wood sort re-runs the checks on the GKL and wood type lookups before the maximum
    ''' quantity is recomputed.
    ''' </summary>
    Private Sub UchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged
        uchGKL.ValueCheck()
        uchHolzart.ValueCheck()
        CalcMaxMenge()
    End Sub
    Private Sub uchME_ValueChanged() Handles uchME.ValueChanged
        CalcMaxMenge()
    End Sub
    Private Sub uchTransportmittel_ValueChanged() Handles uchTransportmittel.ValueChanged
        CalcMaxMenge()
    End Sub
    Private Sub uchHolzart_ValueChanged() Handles uchHolzart.ValueChanged
        CalcMaxMenge()
    End Sub
    ''' <summary>
    ''' CalcMaxMenge runs first so that Tag holds the current maximum. For example, if Tag is "25"
    ''' and the quantity is "30", then 25 &lt; 30 and message IN-LG-10 is shown with the 25 embedded
    ''' in braces. An empty Tag skips the check.
    ''' </summary>
    Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
        CalcMaxMenge()
        If uchTransportmittel.Tag <> "" Then
            If CDec(uchTransportmittel.Tag) < CDec(ucnMenge.Value) Then
                C_MssgBox.Meldung("IN-LG-10{" & uchTransportmittel.Tag & "}", ucMssgBoxTyp.ucMsgX, "", "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles both coordinate fields and is also called from the Bereitsmeldung loader. It
    ''' rebuilds the degrees-minutes-seconds texts from the current decimal values.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        Dim gp = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = gp.Latitude_DMS
        uctGeoLong.Value = gp.Longitude_DMS
    End Sub
    ''' <summary>
    ''' Looks up the maximum quantity for the current wood type, transport means, KV contract, unit
    ''' and wood sort. It stores the result in uchTransportmittel.Tag. When the quantity is locked,
    ''' nothing runs and Tag keeps its previous value.
    ''' </summary>
    Private Sub CalcMaxMenge()
        If Not ucnMenge.ValueLock Then
            ' Tag is cleared first so that a maximum from an earlier combination is not checked if
            ' the lookup yields no row.
            uchTransportmittel.Tag = ""
            ' Wood type and transport means are both required; the other three IDs may be empty.
            If uchHolzart.ValueID <> "" AndAlso uchTransportmittel.ValueID <> "" Then
                ' Each ID is prefixed with "0", so an empty ValueID becomes 0 and "12" becomes
                ' "012", which is still 12. The scalar function therefore always gets five numeric
                ' arguments.
                Dim s = "SELECT " &
                        "dbo.cust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE(0" & uchHolzart.ValueID & ",0" & uchTransportmittel.ValueID & ",0" & uchVertragKV.ValueID & ",0" & uchME.ValueID & ",0" & uchHolzsorte.ValueID & ") MENGE"
                Dim dt As DataTable = C_Data.Table(s)
                If dt.Rows.Count > 0 Then
                    uchTransportmittel.Tag = dt.Rows(0)("MENGE").ToString
                    ' The maximum becomes the default quantity only when none has been entered. An
                    ' existing value is left for the check in ucnMenge_ValueChanged.
                    If ucnMenge.Value = "" Then
                        ucnMenge.Value = dt.Rows(0)("MENGE").ToString
                    End If
                End If
                dt = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing a date also clears its paired time editor.
    ''' </summary>
    Private Sub ucdAbfuhrVon_ValueChanged() Handles ucdAbfuhrVon.ValueChanged
        If ucdAbfuhrVon.Value = "" Then teDatumVon.EditValue = Nothing
    End Sub
    Private Sub ucdAbfuhrBis_ValueChanged() Handles ucdAbfuhrBis.ValueChanged
        If ucdAbfuhrBis.Value = "" Then teDatumBis.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Builds the KV contract list for the ACL from GetAclID and hands it to the lookup control.
    ''' </summary>
    Private Sub uchVertragKV_ValueDataSource() Handles uchVertragKV.ValueDataSource
        Dim sSQL = C_LogistikJALVEVIA_Comm.SQL_DataSource_VertragKV(GetAclID)
        C_Comm.uchSQL(uchVertragKV, sSQL)
    End Sub
    ''' <summary>
    ''' Opens the KV contract selection with the same ACL as the list.
    ''' </summary>
    Private Sub uchVertragKV_ValuePressCtrl() Handles uchVertragKV.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKV(uchVertragKV, GetAclID)
    End Sub
    Private Sub uchVertragKunde_ValueDataSource() Handles uchVertragKunde.ValueDataSource
        Dim sSQL = C_LogistikJALVEVIA_Comm.SQL_DataSource_Vertrag_Kunde(GetAclID)
        C_Comm.uchSQL(uchVertragKunde, sSQL)
    End Sub
    Private Sub uchVertragKunde_ValuePressCtrl() Handles uchVertragKunde.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKunde(uchVertragKunde, GetAclID)
    End Sub
    ''' <summary>
    ''' Builds the transport contract list for the ACL from GetAclID and hands it to the lookup
    ''' control.
    ''' </summary>
    Private Sub uchVertragTransport_ValueDataSource() Handles uchVertragTransport.ValueDataSource
        Dim sSQL = C_LogistikJALVEVIA_Comm.SQL_DataSource_Vertrag_Transp(GetAclID)
        C_Comm.uchSQL(uchVertragTransport, sSQL)

    End Sub
    Private Sub uchVertragTransport_ValuePressCtrl() Handles uchVertragTransport.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragTranspport(uchVertragTransport, GetAclID)
    End Sub

    ''' <summary>
    ''' Lists only orders with no DATUM_ABSCHLIESEN, ordered by number. The name is aliased as LANG,
    ''' and the ACL filter fragment is appended to the WHERE clause.
    ''' </summary>
    Private Sub uchAuftrag_ValueDataSource() Handles uchAuftrag.ValueDataSource
        Dim sSQL = ""
        sSQL = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG " &
               "FROM AUFTRAG_KOPF " &
               "WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & WfpNGgen.C_Selection.ACL("AUFTRAG_KOPF", GetAclID) & " " &
                "ORDER BY AUFTRAG_KOPF.NUMMER"
        C_Comm.uchSQL(uchAuftrag, sSQL)
    End Sub
    ''' <summary>
    ''' GetAclID depends on the organisation, so the contract and order lookups are checked again
    ''' against the new ACL.
    ''' </summary>
    Private Sub uchACLOrg_ValueChanged() Handles uchACLOrg.ValueChanged
        uchVertragKV.ValueCheck()
        uchVertragKunde.ValueCheck()
        uchVertragTransport.ValueCheck()
        uchAuftrag.ValueCheck()
    End Sub
    ''' <summary>
    ''' Copies the chosen contract's number into the text field unless that field is locked or no
    ''' contract ID is set. The two handlers below work the same way for transport contracts and
    ''' orders.
    ''' </summary>
    Private Sub uchVertragKunde_ValueChanged() Handles uchVertragKunde.ValueChanged
        If Not uctVertragKundeNr.ValueLock And uchVertragKunde.ValueID <> "" Then
            uctVertragKundeNr.Value = uchVertragKunde.Value
        End If
    End Sub
    Private Sub uchVertragTransport_ValueChanged() Handles uchVertragTransport.ValueChanged
        If Not uctVertragTranspNr.ValueLock And uchVertragTransport.ValueID <> "" Then
            uctVertragTranspNr.Value = uchVertragTransport.Value
        End If
    End Sub
    Private Sub uchAuftrag_ValueChanged() Handles uchAuftrag.ValueChanged
        If Not uctAuftragNr.ValueLock And uchAuftrag.ValueID <> "" Then
            uctAuftragNr.Value = uchAuftrag.Value
        End If
    End Sub


    ''' <summary>
    ''' Uses the organisation picked on the form if there is one, otherwise the shared default ACL
    ''' ID. A non-numeric ValueID would make CInt throw.
    ''' </summary>
    Private Function GetAclID() As Integer
        Return If(uchACLOrg.ValueID = "", C_SharedData.ID_ACL, CInt(uchACLOrg.ValueID))
    End Function

End Class
