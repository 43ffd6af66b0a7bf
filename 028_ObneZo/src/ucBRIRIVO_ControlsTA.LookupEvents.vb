' Event handlers for the transport order control's lookup fields. ValueDataSource handlers build a
' SELECT string and pass it to C_Comm.uchSQL as the lookup's row source. ValuePressCtrl handlers
' open a search form and, on success, set ValuePressCtrlOK to "ID". ValueChanged handlers cascade:
' they copy data from a selected record into dependent fields, call ValueCheck on lookups whose
' lists depend on the changed value, and recompute quantities through CalcMaxMenge. IdWert and
' IdListe turn ID text into plain integer literals before it is concatenated into SQL.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraGrid
Imports System.Drawing.Printing
Imports DorlaVex
Imports LanviVo
Imports ObraBex
Imports ValvaLia
Imports CalbeTra
Imports MidetorLocCore
Imports LanreTo
Imports MidetorNGgen.C_Selection
Imports MidetorNGgen
Imports CalneRio
Imports GalleZa
Imports WfpNGgen
Imports WfpNGgen.C_Selection

Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Builds the query in two stages. The inner query selects the IDs of released, non-template
    ''' ANLIEFERBESTAETIGUNG rows that are linked either to no TRANSPORTAUFTRAG or to the current
    ''' one. GROUP BY removes the duplicates that the LEFT JOIN produces when several orders point
    ''' at one confirmation.
    ''' </summary>
    Private Sub uchAnlieferung_ValueDataSource() Handles uchAnlieferung.ValueDataSource
        Dim strSQL As String = ""
        ' The literal "0" is placed in front of ID_TransAuft, so an ID of 57 becomes "= 057",
        ' which SQL reads as 57. A new order with ID 0 becomes "= 00", which matches only ID 0.
        strSQL = "SELECT ANLIEFERBESTAETIGUNG.ID FROM ANLIEFERBESTAETIGUNG " &
      "  LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID " &
      " WHERE ANLIEFERBESTAETIGUNG.IST_VORLAGE = 0 " &
      " AND  ANLIEFERBESTAETIGUNG.DATUM_FREIGABE IS NOT NULL " &
      " AND (TRANSPORTAUFTRAG.ID IS NULL OR TRANSPORTAUFTRAG.ID = 0" & ID_TransAuft & ") " &
      ACL("ANLIEFERBESTAETIGUNG", C_SharedData.ID_ACL) & " GROUP BY ANLIEFERBESTAETIGUNG.ID "
        ' The outer query joins the filtered IDs back to their display columns. The customer and
        ' supplier columns are aliased with the captions of uchKunde and uchLieferant, so the list
        ' headers match those fields.
        strSQL = "SELECT ANLIEFERBESTAETIGUNG.ID, ANLIEFERBESTAETIGUNG.NUMMER ,ANLIEFERBESTAETIGUNG.DATUM_VON, ANLIEFERBESTAETIGUNG.DATUM_BIS,  " &
       " ADR_KUNDE.KURZBEZEICHNUNG [" & uchKunde.ValueCaption & "], ADR_LIEFERANT.KURZBEZEICHNUNG [" & uchLieferant.ValueCaption & "] " &
       "  FROM (" & strSQL & ") MAIN" &
       "   INNER JOIN  ANLIEFERBESTAETIGUNG ON ANLIEFERBESTAETIGUNG.ID = MAIN.ID " &
       "  LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERANT " &
       " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = ANLIEFERBESTAETIGUNG.ID_ADR_KUNDE " &
       " ORDER BY ANLIEFERBESTAETIGUNG.NUMMER"
        C_Comm.uchSQL(uchAnlieferung, strSQL)
    End Sub

    ''' <summary>
    ''' When a Bereitsmeldung is chosen, the stored procedure's first row prefills contracts,
    ''' addresses, wood data, units and position. The checks further down run even when the field is
    ''' empty.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValueChanged() Handles uchBereitsmeldungNr.ValueChanged
        If uchBereitsmeldungNr.Value <> "" Then
            Dim dtBeleg As DataTable
            ' ValueID is bound as an Int32 parameter, not concatenated into the statement.
            dtBeleg = C_Data.Table("midetor_BRIRIVO_BEREITSMELDUNG_SEL", C_Data.ParBindInt32("pID_BEREITSMELDUNG", uchBereitsmeldungNr.ValueID))
            ' If no row comes back, every field keeps its current value.
            If dtBeleg.Rows.Count > 0 Then
                uchAbfOrt.ValueID = dtBeleg.Rows(0)("ID_ADR_LAGERPLATZ").ToString()
                uchAbfOrt.Value = dtBeleg.Rows(0)("ADR_LAGERPLATZ_LAGERNAME").ToString()
                uchVertragKV.ValueID = dtBeleg.Rows(0)("ID_VERTRAG_KOPF").ToString()
                uchVertragKV.Value = dtBeleg.Rows(0)("VERTRAG_KOPF_NUMMER").ToString()
                uchIncoterm.ValueID = dtBeleg.Rows(0)("ID_T_LIEFERART").ToString()
                uchIncoterm.Value = dtBeleg.Rows(0)("T_LIEFERANT_KURZ").ToString()
                uchIncoterm.ValueLong = dtBeleg.Rows(0)("T_LIEFERANT_LANG").ToString()
                uctVertragKVNr.Value = dtBeleg.Rows(0)("LIEFERANT_VERTRAG_NR").ToString()
                uchVertragKunde.ValueID = dtBeleg.Rows(0)("ID_VERTRAG_KOPF_KUNDE").ToString()
                uchVertragKunde.Value = dtBeleg.Rows(0)("VERTRAG_KOPF_KUNDE_NUMMER").ToString()
                uchIncotermKunde.ValueID = dtBeleg.Rows(0)("ID_T_LIEFERART_KUNDE").ToString()
                uchIncotermKunde.Value = dtBeleg.Rows(0)("T_LIEFERART_KUNDE_KURZ").ToString()
                uchIncotermKunde.ValueLong = dtBeleg.Rows(0)("T_LIEFERART_KUNDE_LANG").ToString()
                ' Cut to 50 characters before it is assigned.
                uctVertragKundeNr.Value = Strings.Left(dtBeleg.Rows(0)("VERTRAG_NR_EXTERN").ToString, 50)
                ' The pickup window runs from today to the first weekday on or after the first of
                ' next month.
                ucdAbfuhrVon.Value = Today
                Dim MonatErster As Date = New Date(Today.Year, Today.Month, 1)
                Dim monatende As Date = MonatErster.AddMonths(1)
                ' If the first of next month is a Saturday, the loop adds two days and stops on
                ' Monday. If it is a Sunday, it adds one day.
                While monatende.DayOfWeek = DayOfWeek.Saturday Or monatende.DayOfWeek = DayOfWeek.Sunday
                    monatende = monatende.AddDays(1)
                End While
                ucdAbfuhrBis.Value = monatende
                ucnMenge.Value = dtBeleg.Rows(0)("MENGE_GESAMT").ToString()
                uchHolzart.ValueID = dtBeleg.Rows(0)("ID_T_HOLZART").ToString()
                uchHolzart.Value = dtBeleg.Rows(0)("T_HOLZART_KURZ").ToString()
                ' Holzart is assigned again further down with T_HOLZART_LANG, and that later
                ' assignment is the one that stays.
                uchHolzart.ValueLong = dtBeleg.Rows(0)("T_HOLZART_KURZ").ToString()
                uchKunde.ValueID = dtBeleg.Rows(0)("ID_ADR_KUNDE").ToString()
                uchKunde.Value = dtBeleg.Rows(0)("ADR_KUNDE_NUMMER").ToString()
                uchKunde.ValueLong = dtBeleg.Rows(0)("ADR_KUNDE_KURZBEZEICHNUNG").ToString()
                uchEinkaufer.ValueID = dtBeleg.Rows(0)("ID_ADR_EINKAUFER").ToString()
                uchEinkaufer.Value = dtBeleg.Rows(0)("ADR_EINKAUFER_NUMMER").ToString()
                uchEinkaufer.ValueLong = dtBeleg.Rows(0)("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString()
                uchLieferant.ValueID = dtBeleg.Rows(0)("ID_ADR_LIEFERANT").ToString()
                uchLieferant.Value = dtBeleg.Rows(0)("ADR_LIEFERANT_NUMMER").ToString()
                uchLieferant.ValueLong = dtBeleg.Rows(0)("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString()
                uchSublieferant.ValueID = dtBeleg.Rows(0)("ID_ADR_SUBLIEFERANT").ToString()
                uchSublieferant.Value = dtBeleg.Rows(0)("ADR_SUBLIEFERANT_NUMMER").ToString()
                uchSublieferant.ValueLong = dtBeleg.Rows(0)("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString()
                uchLogistikoordinator.ValueID = dtBeleg.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString()
                uchLogistikoordinator.Value = dtBeleg.Rows(0)("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString()
                uchLogistikoordinator.ValueLong = dtBeleg.Rows(0)("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString()
                uchLogistikansprechpartner.ValueID = dtBeleg.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString()
                uchLogistikansprechpartner.Value = dtBeleg.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString()
                uchLogistikansprechpartner.ValueLong = dtBeleg.Rows(0)("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString()
                uchTransporteur.ValueID = dtBeleg.Rows(0)("ID_ADR_TRANSPORTER").ToString()
                uchTransporteur.Value = dtBeleg.Rows(0)("ADR_TRANSPORTER_NUMMER").ToString()
                uchTransporteur.ValueLong = dtBeleg.Rows(0)("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString()
                ' A stored "0" in either coordinate clears both position fields.
                If dtBeleg.Rows(0)("LATITUDE").ToString() = "0" Or dtBeleg.Rows(0)("LONGITUDE").ToString() = "0" Then
                    uctGeoPositionLat.Value = ""
                    uctGeoPositionLong.Value = ""
                Else
                    ' Both fields are cleared first, so a missing or failed conversion leaves them
                    ' empty rather than stale.
                    uctGeoPositionLat.Value = ""
                    uctGeoPositionLong.Value = ""
                    ' Conversion is attempted as long as at least one coordinate is non-empty.
                    If dtBeleg.Rows(0)("LATITUDE").ToString() <> "" Or dtBeleg.Rows(0)("LONGITUDE").ToString() <> "" Then
                        ' The converter is built with the STANDART_SRID app setting, and the row's
                        ' own SRID tells it which system the source point is in.
                        Dim cGeoData As C_GeoData = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                        Dim GeoPoint As GeoPoint = cGeoData.ConvertToWGS84(New GeoPoint(dtBeleg.Rows(0)("LATITUDE"), dtBeleg.Rows(0)("LONGITUDE")), dtBeleg.Rows(0)("SRID").ToString)
                        ' An empty result from the conversion leaves both fields blank.
                        If Not GeoPoint.IsEmpty Then
                            uctGeoPositionLat.Value = GeoPoint.Wgs84_Latit
                            uctGeoPositionLong.Value = GeoPoint.Wgs84_Longit
                        End If
                    End If
                End If
                ' Called directly once both coordinates are set, so the position logic runs on the
                ' final pair.
                uctGeoPosition_ValueChanged()
                uchLieferadresse.ValueID = dtBeleg.Rows(0)("ID_ADR_LIEFERUNG").ToString()
                uchLieferadresse.Value = dtBeleg.Rows(0)("ADR_LIEFERUNG_NUMMER").ToString()
                uchLieferadresse.ValueLong = dtBeleg.Rows(0)("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString()
                uchTransportmittel.ValueID = dtBeleg.Rows(0)("ID_T_TRANSPORTMITTEL").ToString()
                uchTransportmittel.Value = dtBeleg.Rows(0)("T_TRANSPORTMITTEL_KURZ").ToString()
                uchTransportmittel.ValueLong = dtBeleg.Rows(0)("T_TRANSPORTMITTEL_LANG").ToString()
                uchME.ValueID = dtBeleg.Rows(0)("ID_T_ME").ToString()
                uchME.Value = dtBeleg.Rows(0)("T_ME_KURZ").ToString()
                uchME.ValueLong = dtBeleg.Rows(0)("T_ME_LANG").ToString()
                ' These assignments override the earlier Holzart values; only ValueLong changes,
                ' from the short text to the long one.
                uchHolzart.ValueID = dtBeleg.Rows(0)("ID_T_HOLZART").ToString()
                uchHolzart.Value = dtBeleg.Rows(0)("T_HOLZART_KURZ").ToString()
                uchHolzart.ValueLong = dtBeleg.Rows(0)("T_HOLZART_LANG").ToString()
                uchGKL.ValueID = dtBeleg.Rows(0)("ID_T_GKL").ToString()
                uchGKL.Value = dtBeleg.Rows(0)("T_GKL_KURZ").ToString()
                uchGKL.ValueLong = dtBeleg.Rows(0)("T_GKL_LANG").ToString()
                uchHolzsorte.ValueID = dtBeleg.Rows(0)("ID_T_HOLZSORTE").ToString()
                uchHolzsorte.Value = dtBeleg.Rows(0)("T_HOLZSORTE_KURZ").ToString()
                uchHolzsorte.ValueLong = dtBeleg.Rows(0)("T_HOLZSORTE_LANG").ToString()
                ' A database NULL is shown as unchecked.
                uccImmerBefahrbar.ValueChecked = If(IsDBNull(dtBeleg.Rows(0)("IST_IMMER_BEFAHRBAR")), False, dtBeleg.Rows(0)("IST_IMMER_BEFAHRBAR"))
            End If
            dtBeleg = Nothing
        End If

        ' Runs whenever a KV contract is set, whether or not a record was just loaded. It
        ' revalidates the address lookups and re-runs the supplier and sub-supplier handlers.
        If uchVertragKV.ValueID <> "" Then
            uchEinkaufer.ValueCheck()
            uchLieferadresse.ValueCheck()
            uchLieferant.ValueCheck()
            uchTransporteur.ValueCheck()
            Call UchLieferant_ValueChanged()
            Call UchSublieferant_ValueChanged()
        End If
        ' Field settings are refreshed last, after all values above are in place.
        Call Settings_Fields()

    End Sub

    ''' <summary>
    ''' CalcMaxMenge runs first. Afterwards, a numeric Tag on uchTransportmittel is compared with
    ''' the entered quantity.
    ''' </summary>
    Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
        CalcMaxMenge()
        ' AndAlso keeps CDec away from an empty Tag. With Tag "25" and quantity 30, message
        ' IN-LG-10{25} is shown. With a quantity of 20, no message appears.
        If uchTransportmittel.Tag <> "" AndAlso CDec(uchTransportmittel.Tag) < CDec(ucnMenge.Value) Then
            C_MssgBox.Meldung("IN-LG-10{" & uchTransportmittel.Tag & "}")
        End If
    End Sub

    ''' <summary>
    ''' Lists Holzart entries that are not flagged UNZULASSIG and are mapped to the selected
    ''' Holzsorte through TSP_HS_HA. The WHERE tests a TSP_HS_HA column, so unmapped entries drop
    ''' out.
    ''' </summary>
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        Dim strSQL As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " &
                  "  FROM T_HOLZART " &
                  " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
 " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & IdWert(uchHolzsorte.ValueID) & " ORDER BY T_HOLZART.LDNR "
        C_Comm.uchSQL(uchHolzart, strSQL)

    End Sub
    Private Sub uchHolzart_ValueChanged() Handles uchHolzart.ValueChanged
        CalcMaxMenge()
    End Sub
    ''' <summary>
    ''' Holzart, GKL and STKL lists are all filtered by Holzsorte, so each is revalidated against
    ''' the new choice before quantities are recalculated.
    ''' </summary>
    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged
        uchHolzart.ValueCheck()
        uchGKL.ValueCheck()
        uchSTKL.ValueCheck()
        CalcMaxMenge()
    End Sub
    ''' <summary>
    ''' Same pattern as the Holzart list, but through the TSP_HS_GKL mapping.
    ''' </summary>
    Private Sub uchGkl_ValueDataSource() Handles uchGKL.ValueDataSource
        Dim strSQL As String = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " &
                  "  FROM T_GKL " &
                 " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" &
 " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & IdWert(uchHolzsorte.ValueID) & " ORDER BY T_GKL.LDNR "
        C_Comm.uchSQL(uchGKL, strSQL)
    End Sub
    ''' <summary>
    ''' Same pattern as above, but through the TSP_HS_STKL mapping.
    ''' </summary>
    Private Sub uchSTKL_ValueDataSource() Handles uchSTKL.ValueDataSource
        Dim strSQL As String = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG " &
          "  FROM T_STKL " &
         " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" &
 " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & IdWert(uchHolzsorte.ValueID) & " ORDER BY T_STKL.LDNR "
        C_Comm.uchSQL(uchSTKL, strSQL)
    End Sub
    ''' <summary>
    ''' Only storage places whose UNZULASSIG is 0 are offered. The quoted aliases become the list's
    ''' column headers.
    ''' </summary>
    Private Sub uchAbfOrt_ValueDataSource() Handles uchAbfOrt.ValueDataSource
        Dim strSQL As String = "SELECT ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME AS 'Abfrachtungs Ort'," &
                               "ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name' " &
                               " FROM ADR_LAGERPLATZ" &
                               " LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" &
                               " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"
        C_Comm.uchSQL(uchAbfOrt, strSQL)
    End Sub
    ''' <summary>
    ''' Loads the geo position of the chosen storage place. STY is read as latitude and STX as
    ''' longitude, together with the point's SRID.
    ''' </summary>
    Private Sub uchAbfOrt_ValueChanged() Handles uchAbfOrt.ValueChanged
        Dim dtBeleg As DataTable
        dtBeleg = C_Data.Table("SELECT GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID" &
                               " FROM ADR_LAGERPLATZ" &
                               " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" &
                               " WHERE ADR_LAGERPLATZ.ID = " & IdWert(uchAbfOrt.ValueID))
        ' Nothing changes when the ID matches no storage place.
        If dtBeleg.Rows.Count > 0 Then
            ' C_Map converts the stored coordinates from their SRID to WGS84 before they are
            ' shown.
            Dim coord As C_CoordWGS84 = C_Map.TransformCoordinateToWGS84(dtBeleg.Rows(0)("LATITUDE").ToString(), dtBeleg.Rows(0)("LONGITUDE").ToString(), dtBeleg.Rows(0)("SRID").ToString())
            uctGeoPositionLat.Value = coord.Latitude_D
            uctGeoPositionLong.Value = coord.Longitude_D
            ' Runs the position handler explicitly, as the Bereitsmeldung handler does.
            uctGeoPosition_ValueChanged()
        End If
        dtBeleg = Nothing
    End Sub

    ''' <summary>
    ''' Opens the extended search for pickup places. The list shows more columns than the plain
    ''' lookup, plus postal code, town and technical e-mail.
    ''' </summary>
    Private Sub uchAbfOrt_ValuePressCtrl() Handles uchAbfOrt.ValuePressCtrl
        Dim strSQL As String = ""
        Dim strID As String = ""
        Dim strSE As String = "SELECT ADR_LAGERPLATZ.ID,ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name'," &
                              " ADR_LAGERPLATZ.LAGERNAME AS 'Lagername', ADR_LAGERPLATZ.PLZ AS 'PLZ'," &
                              " ADR_LAGERPLATZ.ORT AS 'Ort', ADR_LAGERPLATZ.TECH_EMAIL AS 'Techn. Email' " &
                              " FROM ADR_LAGERPLATZ" &
                              " LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" &
                              " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"


        Dim frmAbfrOrt As New F_AbfrOrt_Help
        Dim vAdrName As String = ""
        ' When the pickup address type is 4, the sub-supplier's name is passed to the form;
        ' otherwise the supplier's name is used.
        If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4 Then
            vAdrName = uchSublieferant.ValueLong
        Else
            vAdrName = uchLieferant.ValueLong
        End If

        ' After Run returns True, strID is read as the comma-separated list of chosen storage
        ' place IDs.
        If frmAbfrOrt.Run(C_Loc.Language, uchAbfOrt.ValueCaption, strID,
                          C_Data.Table(strSE), Me.Left, Me.Top, Me.Height, Me.Width, 0, 0, C_SharedData.Zoom, vAdrName) Then
            If strID <> "" Then
                Dim strC As String = "LAGERNAME"
                ' IdListe normalizes the chosen IDs, so "12, 7" becomes "12,7" inside IN.
                strSQL = "SELECT " & strC & " AS LAGER FROM ADR_LAGERPLATZ WHERE ID IN ( " & IdListe(strID) & ") "
                uchAbfOrt.ValuePressCtrlOK = "ID"   ' dann läuft Aufruf mit ID=Wert
                Dim dtAuswahl As DataTable = C_Data.Table(strSQL)
                If dtAuswahl.Rows.Count > 0 Then
                    uchAbfOrt.ValueID = strID
                    ' Shows all chosen names joined by ", ", for example two places as "A, B",
                    ' while ValueID keeps the raw ID list.
                    uchAbfOrt.Value = String.Join(", ", dtAuswahl.Rows.Cast(Of DataRow)().Select(Function(r) r("LAGER").ToString()))
                End If
                dtAuswahl = Nothing
            End If
        End If


    End Sub

    ''' <summary>
    ''' The customer is copied into the delivery address only while that field is empty, so a
    ''' delivery address set by the user is not replaced.
    ''' </summary>
    Private Sub uchKunde_ValueChanged() Handles uchKunde.ValueChanged
        Call Settings_Fields()
        If uchKunde.ValueID <> "" AndAlso uchLieferadresse.ValueID = "" Then
            uchLieferadresse.ValueID = uchKunde.ValueID
            uchLieferadresse.Value = uchKunde.Value
            uchLieferadresse.ValueLong = uchKunde.ValueLong
            uchLieferadresse.ValueCheck()
        End If
    End Sub
    ''' <summary>
    ''' The position fields are cleared whenever the logistics coordinator differs from the
    ''' customer.
    ''' </summary>
    Private Sub uchLogistikoordinator_ValueChanged() Handles uchLogistikoordinator.ValueChanged
        Call Settings_Fields()
        If uchKunde.ValueID <> uchLogistikoordinator.ValueID Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        End If
    End Sub
    ''' <summary>
    ''' For a new transport order (ID 0), the order is prefilled from the chosen confirmation
    ''' straight away. For an existing order, the user must answer Yes to SI-LG-02 first.
    ''' </summary>
    Private Sub uchAnlieferung_ValueChanged() Handles uchAnlieferung.ValueChanged
        If uchAnlieferung.ValueID <> "" Then
            If ID_TransAuft = 0 Then
                Dim drRueckfuehrung As DataRow
                ' Prefixing "0" turns an empty ValueID into "0".
                drRueckfuehrung = C_BririvoTransport.PrefillTransportFromAnlieferung(ID_TransAuft, "0" & uchAnlieferung.ValueID)
                ' The returned row reloads the control through RefreshData, with False as its
                ' second argument.
                Call RefreshData(drRueckfuehrung, False)
            Else
                Dim msgbAnwortLoeschen As MsgBoxResult
                msgbAnwortLoeschen = C_MssgBox.Meldung("SI-LG-02", ucMssgBoxTyp.Abfrage)
                If msgbAnwortLoeschen = vbYes Then
                    Dim drRueckfuehrung As DataRow
                    drRueckfuehrung = C_BririvoTransport.PrefillTransportFromAnlieferung(ID_TransAuft, "0" & uchAnlieferung.ValueID)
                    Call RefreshData(drRueckfuehrung, False)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unit, transport means, Holzart and Holzsorte changes all lead to a CalcMaxMenge call.
    ''' </summary>
    Private Sub uchME_ValueChanged() Handles uchME.ValueChanged
        CalcMaxMenge()
    End Sub

    Private Sub uchTransportmittel_ValueChanged() Handles uchTransportmittel.ValueChanged
        CalcMaxMenge()
    End Sub
    ''' <summary>
    ''' Clearing the date also clears teDatumVon's EditValue.
    ''' </summary>
    Private Sub ucdAbfuhrVon_ValueChanged() Handles ucdAbfuhrVon.ValueChanged
        If ucdAbfuhrVon.Value = "" Then
            teDatumVon.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the end date and teDatumBis.
    ''' </summary>
    Private Sub ucdAbfuhrBis_ValueChanged() Handles ucdAbfuhrBis.ValueChanged
        If ucdAbfuhrBis.Value = "" Then
            teDatumBis.EditValue = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Contract lists are scoped to the organization in uchACLOrg. The "0" prefix turns an empty ID
    ''' into "0".
    ''' </summary>
    Private Sub uchVertragKV_ValueDataSource() Handles uchVertragKV.ValueDataSource
        Dim strSQL As String
        strSQL = C_LogistikJALVEVIA_Comm.SQL_DataSource_VertragKV("0" & uchACLOrg.ValueID)

        C_Comm.uchSQL(uchVertragKV, strSQL)

    End Sub
    Private Sub uchVertragKV_ValuePressCtrl() Handles uchVertragKV.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKV(uchVertragKV, "0" & uchACLOrg.ValueID)
    End Sub
    Private Sub uchVertragKunde_ValueDataSource() Handles uchVertragKunde.ValueDataSource
        Dim strSQL As String
        strSQL = C_LogistikJALVEVIA_Comm.SQL_DataSource_Vertrag_Kunde("0" & uchACLOrg.ValueID)
        C_Comm.uchSQL(uchVertragKunde, strSQL)
    End Sub
    Private Sub uchVertragKunde_ValuePressCtrl() Handles uchVertragKunde.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKunde(uchVertragKunde, "0" & uchACLOrg.ValueID)
    End Sub
    Private Sub uchVertragTransport_ValueDataSource() Handles uchVertragTransport.ValueDataSource
        Dim strSQL As String
        strSQL = C_LogistikJALVEVIA_Comm.SQL_DataSource_Vertrag_Transp("0" & uchACLOrg.ValueID)
        C_Comm.uchSQL(uchVertragTransport, strSQL)
    End Sub
    Private Sub uchVertragTransport_ValuePressCtrl() Handles uchVertragTransport.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragTranspport(uchVertragTransport, "0" & uchACLOrg.ValueID)
    End Sub

    ''' <summary>
    ''' Lists only orders without DATUM_ABSCHLIESEN, scoped by the ACL clause for the chosen
    ''' organization and sorted by number.
    ''' </summary>
    Private Sub uchAuftrag_ValueDataSource() Handles uchAuftrag.ValueDataSource
        Dim strSQL As String = ""

        strSQL = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " _
              & C_Selection.ACL("AUFTRAG_KOPF", "0" & uchACLOrg.ValueID) _
              & " ORDER BY AUFTRAG_KOPF.NUMMER"

        C_Comm.uchSQL(uchAuftrag, strSQL)
    End Sub
    ''' <summary>
    ''' Contract and order lookups are scoped by uchACLOrg, so each is revalidated when the
    ''' organization changes.
    ''' </summary>
    Private Sub uchACLOrg_ValueChanged() Handles uchACLOrg.ValueChanged
        uchVertragKV.ValueCheck()
        uchVertragKunde.ValueCheck()
        uchVertragTransport.ValueCheck()
        uchAuftrag.ValueCheck()

    End Sub
    ''' <summary>
    ''' MainFromWhere fills the FROM part and the address condition for help key
    ''' ADR_JALVEVIA_2_HELP. WHERE is appended only when a condition came back.
    ''' </summary>
    Private Sub uchEinkaufer_ValueDataSource() Handles uchEinkaufer.ValueDataSource
        Dim strFromWhere As String = ""
        Dim strWhereAdr As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_2_HELP", strFromWhere, strWhereAdr, "0" & uchACLOrg.ValueID)

        C_Comm.uchSQL(uchEinkaufer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFromWhere &
                      IIf(strWhereAdr = "", "", " WHERE " & strWhereAdr))
    End Sub

    ''' <summary>
    ''' Using disposes the search form. A successful Run sets ValuePressCtrlOK to "ID", as in the
    ''' pickup place search.
    ''' </summary>
    Private Sub uchEinkaufer_ValuePressCtrl() Handles uchEinkaufer.ValuePressCtrl
        Using frmAdr As New F_Adresse_Suchen
            If frmAdr.Run(uchEinkaufer.ValueID, "ADR_JALVEVIA_2_HELP", "0" & uchACLOrg.ValueID) Then
                uchEinkaufer.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern as uchEinkaufer_ValueDataSource, with help key ADR_JALVEVIA_1_HELP.
    ''' </summary>
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        Dim strFromWhere As String = ""
        Dim strWhereAdr As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_1_HELP", strFromWhere, strWhereAdr, "0" & uchACLOrg.ValueID)

        C_Comm.uchSQL(uchKunde, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFromWhere &
                      IIf(strWhereAdr = "", "", " WHERE " & strWhereAdr))
    End Sub

    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        Using frmAdr As New F_Adresse_Suchen
            If frmAdr.Run(uchKunde.ValueID, "ADR_JALVEVIA_1_HELP", "0" & uchACLOrg.ValueID) Then
                uchKunde.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern as uchEinkaufer_ValueDataSource, with help key ADR_JALVEVIA_3_HELP.
    ''' </summary>
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource
        Dim strFromWhere As String = ""
        Dim strWhereAdr As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_3_HELP", strFromWhere, strWhereAdr, "0" & uchACLOrg.ValueID)

        C_Comm.uchSQL(uchLieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFromWhere &
                      IIf(strWhereAdr = "", "", " WHERE " & strWhereAdr))
    End Sub

    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        Using frmAdr As New F_Adresse_Suchen
            If frmAdr.Run(uchLieferant.ValueID, "ADR_JALVEVIA_3_HELP", "0" & uchACLOrg.ValueID) Then
                uchLieferant.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns the ID as canonical invariant digits, or "0" when it cannot be parsed as a Long, so
    ''' SQL always gets a number. Leading and trailing spaces are trimmed and a sign is allowed. For
    ''' example, " 0042 " gives "42", "-5" gives "-5", and "12a", Nothing or a value beyond Long
    ''' range give "0".
    ''' </summary>
    Private Shared Function IdWert(value As String) As String
        Dim id As Long
        If Long.TryParse(If(value, "").Trim(), System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, id) Then
            Return id.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "0"
    End Function

    ''' <summary>
    ''' Splits on commas, skips blank parts and normalizes the rest with IdWert. For example, "3,
    ''' x,,8" gives "3,0,8". An empty or Nothing input gives "0", so IN ( ) is never left empty.
    ''' </summary>
    Private Shared Function IdListe(value As String) As String
        Dim ids As New List(Of String)
        For Each teil As String In If(value, "").Split(","c)
            If teil.Trim() <> "" Then ids.Add(IdWert(teil))
        Next
        If ids.Count = 0 Then Return "0"
        Return String.Join(",", ids)
    End Function

End Class
