' Validates and saves the transport order edited in this user control, and fills related fields
' when lookups change. CheckData first refreshes the maximum quantity. It then runs the required
' checks on two control groups and shows warnings for quantity, contract dates and duplicate
' numbers. SaveData creates the TRANSPORTAUFTRAG row when ID_TransAuft is 0, writes every field,
' rewrites the date-time columns, saves the documents and keeps the linked GEO_POSITION row in
' step with the latitude and longitude fields. ShowCoordinate opens a map, and the ValueChanged
' handlers copy contract and order data into dependent fields.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports GalleZa
Imports LanreTo
Imports CalneRio

Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The transporter is required only when customer and logistics coordinator hold the same ID:
    ''' customer "5" with coordinator "7" gives false, and "5" with "5" gives true. When both are
    ''' empty the flag keeps its previous state.
    ''' </summary>
    Private Sub Settings_Fields()
        If (uchKunde.ValueID <> "" Or uchLogistikoordinator.ValueID <> "") Then uchTransporteur.ValueRequired = (uchKunde.ValueID = uchLogistikoordinator.ValueID)
    End Sub
    ''' <summary>
    ''' Stores the maximum quantity for the chosen wood type and means of transport, as text in
    ''' uchTransportmittel.Tag, for CheckData to compare. Tag is reset to "" first, so a stale
    ''' maximum never remains when either key is blank or the query returns no row.
    ''' </summary>
    Private Sub CalcMaxMenge()
        Dim tbl As DataTable
        uchTransportmittel.Tag = ""
        If (uchHolzart.ValueID <> "" AndAlso uchTransportmittel.ValueID <> "") Then
            ' Each ID is prefixed with "0" so an empty selection still passes a number: holzart
            ' "12" becomes 012, and a blank unit becomes 0.
            tbl = C_Data.Table("SELECT dbo.cust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE(0" & uchHolzart.ValueID & ",0" & uchTransportmittel.ValueID & ",0" & uchVertragKV.ValueID & ",0" & uchME.ValueID & ",0" & uchHolzsorte.ValueID & ") MENGE")
            If tbl.Rows.Count > 0 Then
                uchTransportmittel.Tag = tbl.Rows(0)("MENGE").ToString
                ' The maximum only prefills an empty quantity; a quantity the user already entered
                ' is kept.
                If (ucnMenge.Value = "") Then ucnMenge.Value = tbl.Rows(0)("MENGE").ToString
            End If
            tbl = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Chooses which value to keep. On refresh the new value always wins, even Nothing. Otherwise
    ''' the new value is used only when it is not Nothing and its text is not empty, so new "" with
    ''' old "A" returns "A".
    ''' </summary>
    Private Function FillValues(ByVal IsRefresh As Boolean, ByVal newValue As Object, ByVal oldValue As Object)

        If IsRefresh Then Return newValue
        If Not newValue Is Nothing AndAlso newValue.ToString <> "" Then
            Return newValue
        Else
            Return oldValue
        End If
    End Function


    ''' <summary>
    ''' Returns True when another non-cancelled order has the same number and the same template
    ''' flag. The current record is excluded by its ID, so for a new order (ID 0) every match
    ''' counts. An empty number returns False without querying. Quotes are doubled so a number such
    ''' as O'1 stays one literal.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        Dim bolWertNok As Boolean = False
        If uctTANr.Value <> "" Then
            bolWertNok = CBool(C_Data.Table("SELECT COUNT(TRANSPORTAUFTRAG.ID) AS POCET " &
                                           " FROM TRANSPORTAUFTRAG " &
                                           " WHERE TRANSPORTAUFTRAG.NUMMER ='" & uctTANr.Value.Replace("'", "''") & "'" &
                                           " AND DATUM_STORNO IS NULL" &
                                           " AND IST_VORLAGE=" & If(IsVorlage, "1", "0") &
                                           " AND TRANSPORTAUFTRAG.ID <> " & ID_TransAuft).Rows(0)("POCET"))

        End If

        Return bolWertNok
    End Function

    ''' <summary>
    ''' Returns True as soon as both control groups pass the required check. The quantity,
    ''' delivery-window and duplicate-number findings only show warnings and never turn the result
    ''' False. CalcMaxMenge runs first so the Tag compared below is current.
    ''' </summary>
    Public Function CheckData() As Boolean
        Dim bolGeprueft As Boolean = False
        CalcMaxMenge()
        If C_Layout.RequiredCheckDX("", gcControls1) Then
            If C_Layout.RequiredCheckDX("", gcControls2) Then
                If uchTransportmittel.Tag <> "" Then
                    ' Tag and quantity are compared as Decimal: a maximum of "20" with a quantity
                    ' of "25" shows the warning with 20 inserted into the message.
                    If CType(uchTransportmittel.Tag, Decimal) < CType(ucnMenge.Value, Decimal) Then
                        C_MssgBox.Meldung("IN-LG-10{" & uchTransportmittel.Tag & "}", ucMssgBoxTyp.Warningo, "", "")
                    End If
                End If
                Dim tbl As DataTable = C_Data.Table("SELECT  DATUM_LIEFER_VON,DATUM_LIEFER_BIS FROM VERTRAG_KOPF WHERE ID = 0" & uchVertragKV.ValueID)
                If tbl.Rows.Count > 0 Then
                    ' Warns when pickup starts before the contract's delivery start or ends after
                    ' its delivery end. A null contract date skips that side of the test.
                    If (Not IsDBNull(tbl.Rows(0)("DATUM_LIEFER_VON")) AndAlso tbl.Rows(0)("DATUM_LIEFER_VON") > ucdAbfuhrVon.ValueDate) OrElse
                    (Not IsDBNull(tbl.Rows(0)("DATUM_LIEFER_BIS")) AndAlso tbl.Rows(0)("DATUM_LIEFER_BIS") < ucdAbfuhrBis.ValueDate) Then
                        C_MssgBox.Meldung("IN-LG-01", ucMssgBoxTyp.Warningo, "", "")
                    End If
                End If
                tbl = Nothing
                If UniqueNummer() Then
                    C_MssgBox.Meldung("IN-LG-07{" & uctTANr.ValueCaption & "}", ucMssgBoxTyp.Warningo, "", "")
                End If
                bolGeprueft = True
            End If
        End If

        Return bolGeprueft
    End Function


    ''' <summary>
    ''' Each of the three document actions forwards to ucBemDoc and returns its result unchanged.
    ''' </summary>
    Public Function OnDocAdd()
        Return ucBemDoc.OnActionDocNew

    End Function
    Public Function OnDocOpen()
        Return ucBemDoc.OnActionDocOpen()
    End Function
    Public Function OnDocDel()
        Return ucBemDoc.OnActionDocDelete

    End Function

    ''' <summary>
    ''' Returns the saved order's ID. If number generation yields an empty string, Exit Function
    ''' returns 0 and nothing is written.
    ''' </summary>
    Public Function SaveData() As Integer
        Dim retval As Integer = 0
        Dim newID As Integer = ID_TransAuft

        ' For a new order a number is generated unless it is a template. Templates insert whatever
        ' number is in the field, with _num left at 0. The stored procedure's first result cell
        ' becomes ID_TransAuft, and that ID is then locked.
        If ID_TransAuft = 0 Then
            Dim _num As Integer = 0
            If IsVorlage = False Then
                uctTANr.Value = C_BririvoTransport.GenerateName(False, _num)
                If uctTANr.Value = "" Then Exit Function
            End If

            ID_TransAuft = CType(C_Data.Table("wfp_BRIRIVO_TRANSPORTAUFTRAG_INS", {C_Data.ParBindNVarCh("pNUMMER", 50, uctTANr.Value), C_Data.ParBindInt32("pNUMBER_", _num), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)}).Rows(0)(0), Integer)
            C_Lock.LockOn("ID_TRANSPORTAUFTRAG", ID_TransAuft)
        End If


        ' Maps each column to its control or literal value. IST_VORLAGE is written from IsVorlage
        ' as "1" or "0".
        C_Layout.ExecuteFormatSQL("TRANSPORTAUFTRAG", "ID", ID_TransAuft, {
                                  {"ID_ACL_ORG ", uchACLOrg},
                                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                  {"DATUM_ANDERUNG", "GETDATE()"},
                                  {"NUMMER", uctTANr},
                                  {"NUMMER_EXTERN", uctTANrExt},
                                  {"ID_BEREITSMELDUNG", uchBereitsmeldungNr},
                                  {"DATUM_VON", ucdAbfuhrVon},
                                  {"DATUM_BIS", ucdAbfuhrBis},
                                  {"ID_VERTRAG_KOPF", uchVertragKV},
                                  {"ID_VERTRAG_KOPF_KUNDE", uchVertragKunde},
                                  {"ID_VERTRAG_KOPF_TRANSPORT", uchVertragTransport},
                                  {"ID_AUFTRAG_KOPF", uchAuftrag},
                                  {"ID_ADR_LAGERPLATZ", uchAbfOrt},
                                  {"ID_ADR_KUNDE", uchKunde},
                                  {"ID_ADR_EINKAUFER", uchEinkaufer},
                                  {"ID_ADR_LIEFERANT", uchLieferant},
                                  {"ID_ADR_SUBLIEFERANT", uchSublieferant},
                                  {"ID_ADR_LOGISTIKKOORDINATOR", uchLogistikoordinator},
                                  {"ID_ADR_LOGISTIKANSPRECHPARTNER", uchLogistikansprechpartner},
                                  {"ID_ADR_TRANSPORTER", uchTransporteur},
                                  {"ID_ADR_LIEFERUNG", uchLieferadresse},
                                  {"ID_ADR_FAHRER", uchFahrer},
                                  {"ID_ADR_ABHOLADRESSE", uchAbholadresse},
                                  {"ID_ADR_FRACHTZAHLER", uchFrachtZahler},
                                  {"ID_ADR_ERSTELLER", uchAdrErsteller},
                                  {"ID_T_TRANSPORTMITTEL", uchTransportmittel},
                                  {"MENGE", ucnMenge},
                                  {"ID_T_ME", uchME},
                                  {"RESTMENGE", ucnRestmenge},
                                  {"ID_T_ME_RM", uchRestMengeEinheit},
                                  {"ID_T_HOLZART", uchHolzart},
                                  {"ID_T_GKL", uchGKL},
                                  {"ID_T_HOLZSORTE", uchHolzsorte},
                                  {"ID_T_STKL", uchSTKL},
                                  {"LAENGE", ucnLange},
                                  {"IST_IMMER_BEFAHRBAR", uccImmerBefahrbar},
                                  {"TRANSPORTMITTEL_NR", uctTransportmittelNr},
                                  {"LIEFERANT_VERTRAG_NR", uctVertragKVNr},
                                  {"KUNDE_VERTRAG_NR", uctVertragKundeNr},
                                  {"TRANSPORT_VERTRAG_NR", uctVertragTranspNr},
                                  {"DIENSTLEISTER_VERTRAG_NR", uctAuftragNr},
                                  {"BESCHRAENKUNGEN", uctBeschrankungen},
                                  {"LAGER_ZU_ABGANG", ucnLagerZu},
                                  {"LAGERBEZEICHNUNG", uctLagerBezeichnung},
                                  {"TRANSPORT_BEDARF_NR", uctTransportbedarf},
                                  {"LIEFERANT_PROJEKT_NR", uctLieferantenProjekt},
                                  {"ID_JALVEVIA_APP_KONFIG_KOPF", uchJALVEVIAKonfig},
                                  {"IST_VORFRACHT", uccVorfracht},
                                  {"IST_VORLAGE", If(IsVorlage, "1", "0")}
                                 })

        ' Runs after the general write, so these combined values are the ones left in the row.
        ' Each date is joined with its time-edit text: a from-date with time "08:30" becomes
        ' "dd.MM.yyyy 08:30" before conversion. An empty date writes NULL.
        C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                        " DATUM_VON = " & If(ucdAbfuhrVon.Value = "", "NULL", C_Format.TransDateTime_toSQL(C_Format.to_string(ucdAbfuhrVon.Value, "dd.MM.yyyy") & " " & teDatumVon.Text)) & "," &
                        " DATUM_BIS = " & If(ucdAbfuhrBis.Value = "", "NULL", C_Format.TransDateTime_toSQL(C_Format.to_string(ucdAbfuhrBis.Value, "dd.MM.yyyy") & " " & teDatumBis.Text)) &
                        " WHERE ID =0" & ID_TransAuft)

        ' Documents are saved only after the ID is final, so a new order's documents attach to the
        ' new ID.
        ucBemDoc.Id_Kopf = ID_TransAuft
        ucBemDoc.SaveData()

        ' The current geo link reads as "" when the column is NULL, and that empty value selects
        ' the insert path below.
        Dim id_geo = C_Data.Table("SELECT ID_GEO_POSITION FROM TRANSPORTAUFTRAG WHERE ID=0" & ID_TransAuft).Rows(0)(0).ToString
        ' A coordinate is built from the fields only when both are filled. Otherwise the
        ' coordinate made from two empty strings decides the branch below.
        Dim coord As New GalleZa.C_CoordWGS84("", "")
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            coord = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        End If
        ' There are three outcomes. An invalid coordinate removes any existing link and its geo
        ' row. A valid one with no link inserts a new row, and a valid one with a link updates
        ' that row in place.
        If Not coord.IsValidWGS84 Then
            If id_geo <> "" Then
                ' The link is set to NULL before the delete in the same batch, so the order never
                ' points at a removed row.
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_GEO_POSITION = NULL WHERE ID = " & ID_TransAuft & " DELETE FROM GEO_POSITION WHERE ID = " & id_geo)
            End If
        Else
            ' The geometry is built in the SRID read from the STANDART_SRID application setting.
            Dim _geo_point As String = New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).GetSQL_Geometry_Point(New GeoPoint(CStr(coord.Latitude), CStr(coord.Longitude)))
            If id_geo = "" Then
                ' Insert and link run as one batch. The link takes the identity value of the
                ' GEO_POSITION row just inserted.
                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & _geo_point & ")" &
                                " UPDATE TRANSPORTAUFTRAG" &
                                " Set ID_GEO_POSITION = (Select SCOPE_IDENTITY())" &
                                " WHERE ID = " & ID_TransAuft)
            Else
                C_Data.ExecuteSQL("UPDATE GEO_POSITION" &
                                " Set  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " , " &
                                " DATUM_ANDERUNG = GETDATE() ,  " &
                                " GEO = " & _geo_point &
                                " WHERE ID =" & id_geo)
            End If

        End If

        retval = ID_TransAuft
        Return retval
    End Function

    ''' <summary>
    ''' Returns True only when the dialog is confirmed and gives back a non-empty value. The dialog
    ''' opens read-only when not in edit mode. The start position is the user's valid coordinates,
    ''' else the contract customer's stored position converted to WGS84, else the map default.
    ''' </summary>
    Public Function ShowCoordinate() As Boolean
        Dim result As Boolean = False
        Dim point As New ZenroRa.C_GmapPoint
        Dim lat As Decimal = 0.0
        Dim lon As Decimal = 0.0

        With C_Map.GetDefaultPosition()
            lat = CType(.Lat, Decimal)
            lon = CType(.Lng, Decimal)
        End With
        point.ID = ID_TransAuft
        ' The contract ID comes from uchVertragKV. Because the joins are LEFT joins, a contract
        ' without a storage place or position still returns a row, with empty name or coordinates.
        Dim tbl As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.PLZ_ES,VERTRAG_KOPF.ORT_ES, ADR_LAGERPLATZ.LAGERNAME, " &
                                          " GP.GEO.STY as LATITUDE,GP.GEO.STX" &
                                          " AS LONGITUDE, GP.GEO.STSrid " &
                                          " AS SRID" &
                                          " FROM VERTRAG_KOPF " &
                                          " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" &
                                          " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                                          " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION" &
                                          " WHERE VERTRAG_KOPF.ID = 0" & uchVertragKV.ValueID)
        If tbl.Rows.Count > 0 Then
            ' Conversion is tried when either coordinate has text. It uses the SRID stored with
            ' the geometry, and an empty result keeps the default position.
            If tbl.Rows(0)("LATITUDE").ToString <> "" Or tbl.Rows(0)("LONGITUDE").ToString <> "" Then
                Dim gdat = New GalleZa.C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                Dim gEw4 = gdat.ConvertToWGS84(New GeoPoint(CStr(tbl.Rows(0)("LATITUDE")), CStr(tbl.Rows(0)("LONGITUDE"))), CInt(tbl.Rows(0)("SRID").ToString))
                If Not gEw4.IsEmpty Then
                    lat = CType(gEw4.Wgs84_Latit, Decimal)
                    lon = CType(gEw4.Wgs84_Longit, Decimal)
                End If

            End If
            point.Name = tbl.Rows(0)("LAGERNAME").ToString
            point.AdressPLZ = tbl.Rows(0)("PLZ_ES").ToString
            point.AdressOrt = tbl.Rows(0)("ORT_ES").ToString
            ' The tooltip joins postcode, town and name with semicolons, for example
            ' "1234;Town;Yard".
            point.Tooltip = point.AdressPLZ & ";" & point.AdressOrt & ";" & point.Name
        End If
        tbl = Nothing

        ' Despite its name, this holds both fields. When they are valid WGS84 they override the
        ' position found above.
        Dim latitude As New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        point.Latitude = CType(If(latitude.IsValidWGS84, latitude.Latitude, lat), Double)
        point.Longtitude = CType(If(latitude.IsValidWGS84, latitude.Longitude, lon), Double)
        Dim _SelName As String = ""
        Dim _SelCoord As String = ""

        Dim Param As New CalneRio.F_GMap
        If Param.Run(Not bolEditMode, point, _SelName, _SelCoord) Then
            If _SelName <> "" Or _SelCoord <> "" Then
                ' The dialog's name output goes into the latitude field and its coordinate output
                ' into the longitude field. The change handler is then called directly, because
                ' setting the values here does not go through user input.
                uctGeoPositionLat.Value = _SelName
                uctGeoPositionLong.Value = _SelCoord
                uctGeoPosition_ValueChanged()
                result = True
            End If
        End If
        ' The dialog is disposed whether or not a value was returned.
        Param.Dispose()
        Return result
    End Function

    ''' <summary>
    ''' Copies the order caption into the order-number field. It then finds contracts linked through
    ''' AUFTRAG_RECH_DATA whose address category is flagged IST_AUSGANGSRECHNUNG (tagged KUNDE) or
    ''' IST_WALDBESITZER (tagged WB). Those contracts are filled only after the user answers Yes.
    ''' </summary>
    Private Sub uchAuftrag_ValueChanged() Handles uchAuftrag.ValueChanged
        If uchAuftrag.ValueID <> "" Then
            uctAuftragNr.Value = uchAuftrag.Value
            Dim _tblAuftrag As DataTable = C_Data.Table(" SELECT  VERTRAG_KOPF.ID, VERTRAG_KOPF.NUMMER " &
                                                      " , CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN 'KUNDE'" &
                                                      " WHEN T_KAT_ADRESS.IST_WALDBESITZER =1 THEN 'WB' else null end TYP " &
                                                      " FROM AUFTRAG_RECH_DATA ARD " &
                                                    " INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID= ARD.ID_VERTRAG_KOPF " &
                                                    " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                                                    " WHERE (T_KAT_ADRESS.IST_AUSGANGSRECHNUNG =1 OR T_KAT_ADRESS.IST_WALDBESITZER =1) " &
                                                    " AND ARD.ID_AUFTRAG_KOPF=0" & uchAuftrag.ValueID &
                                                    " ORDER BY T_KAT_ADRESS.LDNR, T_KAT_ADRESS.ID  ")
            If _tblAuftrag.Rows.Count > 0 AndAlso C_MssgBox.Meldung("SI-LG-16{" & uchAuftrag.ValueCaption & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                ' Rows come ordered by LDNR, then ID. Every matching row refills its lookup and
                ' calls its handler, so with several KUNDE rows the last one stays.
                For i = 0 To _tblAuftrag.Rows.Count - 1
                    If _tblAuftrag.Rows(i)("TYP").ToString = "KUNDE" Then
                        uchVertragKunde.ValueFill(_tblAuftrag.Rows(i)("ID").ToString, _tblAuftrag.Rows(i)("NUMMER").ToString, "")
                        uchVertragKunde_ValueChanged()
                    ElseIf _tblAuftrag.Rows(i)("TYP").ToString = "WB" Then
                        uchVertragKV.ValueFill(_tblAuftrag.Rows(i)("ID").ToString, _tblAuftrag.Rows(i)("NUMMER").ToString, "")
                        uchVertragKV_ValueChanged()
                    End If


                Next
            End If
            _tblAuftrag = Nothing
        End If

    End Sub

    ''' <summary>
    ''' An empty contract clears the incoterm and exits, leaving uctVertragKundeNr unchanged.
    ''' Otherwise the contract number and delivery type are copied. If no row is found, all fields
    ''' stay as they were.
    ''' </summary>
    Private Sub uchVertragKunde_ValueChanged() Handles uchVertragKunde.ValueChanged
        If uchVertragKunde.ValueID = "" Then
            uchIncotermKunde.ValueFill("", "", "")
            Exit Sub
        End If
        Dim tableVK As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER , VERTRAG_KOPF.ID_T_LIEFERART,T_LIEFERART.KURZ AS T_LIEFERART_KURZ,T_LIEFERART.LANG AS T_LIEFERART_LANG " &
                                              " FROM VERTRAG_KOPF " &
                                              " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" &
                                              " WHERE VERTRAG_KOPF.ID = 0" & uchVertragKunde.ValueID)
        If tableVK.Rows.Count > 0 Then
            uctVertragKundeNr.Value = tableVK.Rows(0)("VERTRAG_KOPF_NUMMER").ToString
            uchIncotermKunde.ValueID = tableVK.Rows(0)("ID_T_LIEFERART").ToString
            uchIncotermKunde.Value = tableVK.Rows(0)("T_LIEFERART_KURZ").ToString
            uchIncotermKunde.ValueLong = tableVK.Rows(0)("T_LIEFERART_LANG").ToString
        End If

        tableVK = Nothing

    End Sub

    ''' <summary>
    ''' Only a non-empty selection copies the caption; clearing the contract leaves the number field
    ''' as it was.
    ''' </summary>
    Private Sub uchVertragTransport_ValueChanged() Handles uchVertragTransport.ValueChanged
        If uchVertragTransport.ValueID <> "" Then
            uctVertragTranspNr.Value = uchVertragTransport.Value
        End If
    End Sub
End Class
