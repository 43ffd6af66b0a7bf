' Loads, edits, checks and saves one BEREITSMELDUNG record, or a template of one, through
' DevExpress layout groups full of lookup, text, number, date and coordinate fields. Init must run
' first: it stores the record ID and template flag and creates the number generator that
' RefreshData, CheckData and SaveData all use. After that a host can fill the pick lists with
' ValueData, load the record or new-record defaults with RefreshData, switch editing with
' EnableButtons, run CheckData before SaveData, and pass document actions to ucBemDoc through the
' OnDoc functions. SaveData replaces an ID of 0 with the newly inserted one, so later saves update
' that row. Change handlers pass values between fields: the uchVertragKV contract fills parties,
' wood fields and position; Holzsorte narrows three lists; the ACL org narrows contract and
' address lists; and the decimal coordinates are mirrored as degree-minute-second text.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports WfpLocCore
Imports CalneRio
Imports SoltaRo
Imports WfpNGgen

Public Class ucBRIRIVO_ControlsBM
    '---------------------------------------------------------------------
    Private ID_BereitsMeldung As Integer
    ''' <summary>
    ''' True when a template is edited. Init then swaps the number caption, UniqueNummer compares
    ''' only within the same IST_VORLAGE value, RefreshData neither generates nor locks the number,
    ''' and SaveData writes it as IST_VORLAGE 1 or 0.
    ''' </summary>
    Private IsVorlage As Boolean
    ''' <summary>
    ''' Set by EnableButtons to the opposite of its argument, which is the state in which both
    ''' layout groups are enabled; its negation is passed to the map and coordinate-converter
    ''' dialogs.
    ''' </summary>
    Private bolEditMode As Boolean
    ''' <summary>
    ''' Localized strings loaded in Init; only key 2864 is read, as the number caption for
    ''' templates.
    ''' </summary>
    Private ColString As Collection = Nothing
    ''' <summary>
    ''' Created in Init with key LOGBER; calling RefreshData, CheckData or SaveData before Init
    ''' leaves this Nothing and their member calls fail.
    ''' </summary>
    Private Cl_GenNr As C_GenNr
    '---------------------------------------------------------------------
    Public Sub Init(_ID_BereitsMeldung As Integer, _IsVorlage As Boolean)
        ' The ID and template flag stored here drive every query, default and save path below; an
        ' ID of 0 means a record that is not yet saved.
        Me.ID_BereitsMeldung = _ID_BereitsMeldung
        Me.IsVorlage = _IsVorlage
        ' Form captions load before the template caption is set below, so for templates that later
        ' caption is the one that stays.
        C_Loc.LoadFormStrings(Me, Me.GetType().Name, True)
        ColString = C_Loc.LoadColString(1, "2864", "")
        Me.Cl_GenNr = New C_GenNr("LOGBER")
        If IsVorlage Then
            uctNummer.ValueCaption = ColString("2864")
        End If
        ' The document sub-control gets the same ID, table and template flag; SaveData updates its
        ' Id_Kopf after an insert changes the ID.
        ucBemDoc.Init(ID_BereitsMeldung, JalveviaType.Bereitstellungsmeldung.Table, IsVorlage)
        'Laenge
        ucnLange.ValueSize = 2 + LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLange.ValueDecimal = ucnLange.ValueSize - 2
    End Sub
    '---------------------------------------------------------------------
    Public Sub EnableButtons(Value As Boolean)
        ' A call with False enables both groups and sets bolEditMode to True, a call with True
        ' does the reverse; ucBemDoc receives the argument unchanged.
        bolEditMode = Not Value
        ucBemDoc.EnableButtons(Value)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControls1)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControls2)
    End Sub
    '---------------------------------------------------------------------
    Public Function RefreshData() As DataRow
        ' The SELECT procedure returns the record; with no row (ID 0 or an unknown ID) a detached
        ' new row of the same table is used, so every column lookup below still works and DBNull
        ' values turn into empty text through ToString.
        Dim Dat As DataTable
        Dim Dr As DataRow
        Dim Datum As Date
        Dim Transformed_geodata As GalleZa.GeoPoint
        Dim cGeoData As GalleZa.C_GeoData
        Dim wfp_proc As String = "wfp_BRIRIVO_BEREITSMELDUNG_SEL"
        Dim pars(0) As Microsoft.Data.SqlClient.SqlParameter
        pars(0) = DorlaVex.C_Data.ParBindInt32("pID_BEREITSMELDUNG", ID_BereitsMeldung)
        Dat = DorlaVex.C_Data.Table(wfp_proc, pars)
        If Dat.Rows.Count = 0 Then
            Dr = Dat.NewRow()
        Else
            Dr = Dat.Rows(0)
        End If
        ' Only the table variable is released; Dr stays readable and is the row this function
        ' returns.
        Dat = Nothing
        uchACLOrg.ValueID = Dr("ID_ACL_ORG").ToString
        uchACLOrg.Value = Dr("ACL_ORGKURZ").ToString
        uchACLOrg.ValueLong = Dr("ACL_ORGLANG").ToString

        uctNummer.Value = Dr("NUMMER").ToString
        uctNummerExtern.Value = Dr("NUMMER_EXTERN").ToString()
        uctProjekt.Value = Dr("PROJEKT_NR_EXTERN").ToString()
        ' The date control receives the raw column value, which can be DBNull; the time of day
        ' goes to teDatumVon separately.
        ucdDatumVon.Value = Dr("DATUM_VON")
        If Dr("DATUM_VON").ToString = "" Then
            teDatumVon.EditValue = Nothing
        Else
            Datum = CType(Dr("DATUM_VON"), Date)
            ' HH:mm is built by putting a zero in front and keeping the last two characters: hour
            ' 7 gives "07", hour 14 gives "014" and then "14"; minutes work the same way.
            teDatumVon.EditValue = Strings.Right("0" & Datum.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & Datum.TimeOfDay.Minutes, 2)
        End If
        ucdDatumBis.Value = Dr("DATUM_BIS")
        If Dr("DATUM_BIS").ToString = "" Then
            teDatumBis.EditValue = Nothing
        Else
            Datum = CType(Dr("DATUM_BIS"), Date)
            ' Same two-digit formatting as the start time; SaveData later joins this text with the
            ' date again.
            teDatumBis.EditValue = Strings.Right("0" & Datum.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & Datum.TimeOfDay.Minutes, 2)
        End If
        ' Lookup IDs are kept as text, and an empty ValueID marks an unset lookup everywhere in
        ' this control; that is why many queries put "0" in front of an ID.
        uchVertragKV.ValueID = Dr("ID_VERTRAG_KOPF").ToString
        uchVertragKV.Value = Dr("VERTRAG_KOPF_NUMMER").ToString
        uchIncoterm.ValueID = Dr("ID_T_LIEFERART").ToString
        uchIncoterm.Value = Dr("T_LIEFERANT_KURZ").ToString
        uchIncoterm.ValueLong = Dr("T_LIEFERANT_LANG").ToString
        uctVertragNrExtKV.Value = Dr("LIEFERANT_VERTRAG_NR").ToString

        uchVertragKunde.ValueID = Dr("ID_VERTRAG_KOPF_KUNDE").ToString
        uchVertragKunde.Value = Dr("VERTRAG_KOPF_KUNDE_NUMMER").ToString
        uchIncotermKunde.ValueID = Dr("ID_T_LIEFERART_KUNDE").ToString
        uchIncotermKunde.Value = Dr("T_LIEFERART_KUNDE_KURZ").ToString
        uchIncotermKunde.ValueLong = Dr("T_LIEFERART_KUNDE_LANG").ToString

        uctVertragNrExt.Value = Dr("VERTRAG_NR_EXTERN").ToString

        uchAbfOrt.ValueID = Dr("ID_ADR_LAGERPLATZ").ToString
        uchAbfOrt.Value = Dr("ADR_LAGERPLATZ_LAGERNAME").ToString

        uchKunde.ValueID = Dr("ID_ADR_KUNDE").ToString
        uchKunde.Value = Dr("ADR_KUNDE_NUMMER").ToString
        uchKunde.ValueLong = Dr("ADR_KUNDE_KURZBEZEICHNUNG").ToString
        ' Each party lookup has a JALVEVIA text field next to it, filled here; SaveData does not
        ' write these fields.
        uctJALVEVIAKunde.Value = Dr("JALVEVIA_ADR_KUNDE").ToString
        uchEinkaufer.ValueID = Dr("ID_ADR_EINKAUFER").ToString
        uchEinkaufer.Value = Dr("ADR_EINKAUFER_NUMMER").ToString
        uchEinkaufer.ValueLong = Dr("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
        uctJALVEVIAEinkaufer.Value = Dr("JALVEVIA_ADR_EINKAUFER").ToString
        uchLieferant.ValueID = Dr("ID_ADR_LIEFERANT").ToString
        uchLieferant.Value = Dr("ADR_LIEFERANT_NUMMER").ToString
        uchLieferant.ValueLong = Dr("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString
        uctJALVEVIALieferant.Value = Dr("JALVEVIA_ADR_LIEFERANT").ToString
        uchSublieferant.ValueID = Dr("ID_ADR_SUBLIEFERANT").ToString
        uchSublieferant.Value = Dr("ADR_SUBLIEFERANT_NUMMER").ToString
        uchSublieferant.ValueLong = Dr("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString
        uctJALVEVIASublieferant.Value = Dr("JALVEVIA_ADR_SUBLIEFERANT").ToString
        uchLogistikoordinator.ValueID = Dr("ID_ADR_LOGISTIKKOORDINATOR").ToString
        uchLogistikoordinator.Value = Dr("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
        uchLogistikoordinator.ValueLong = Dr("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString
        uctJALVEVIALogistikoordinator.Value = Dr("JALVEVIA_ADR_LOGISTIKKOORDINATOR").ToString
        uchLogistikansprechpartner.ValueID = Dr("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
        uchLogistikansprechpartner.Value = Dr("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
        uchLogistikansprechpartner.ValueLong = Dr("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString
        uctJALVEVIALogistikansprechpartner.Value = Dr("JALVEVIA_ADR_ANSPRECHPARTNER").ToString
        uchVorschlagFrachter.ValueID = Dr("ID_ADR_TRANSPORTER").ToString
        uchVorschlagFrachter.Value = Dr("ADR_TRANSPORTER_NUMMER").ToString
        uchVorschlagFrachter.ValueLong = Dr("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString
        uctJALVEVIATransporteur.Value = Dr("JALVEVIA_ADR_TRANSPORTER").ToString
        uchAbholadresse.ValueID = Dr("ID_ADR_ABHOLADRESSE").ToString
        uchAbholadresse.Value = Dr("ADR_ABHOLADRESSE_NUMMER").ToString
        uchAbholadresse.ValueLong = Dr("ADR_ABHOLADRESSE_KURZBEZEICHNUNG").ToString
        uctJALVEVIAAbholadresse.Value = Dr("JALVEVIA_ADR_ABHOLADRESSE").ToString
        uchVorschlagZieladresse.ValueID = Dr("ID_ADR_LIEFERUNG").ToString
        uchVorschlagZieladresse.Value = Dr("ADR_LIEFERUNG_NUMMER").ToString
        uchVorschlagZieladresse.ValueLong = Dr("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString
        uctJALVEVIALieferadresse.Value = Dr("JALVEVIA_ADR_LIEFERUNG").ToString
        ' A stored 0 in either coordinate counts as no position. Otherwise the fields are cleared
        ' and then filled only when a value is present and the conversion gives a non-empty WGS84
        ' point; the converter is built with the STANDART_SRID setting and given the row's own
        ' SRID.
        If Dr("LATITUDE").ToString = "0" Or Dr("LONGITUDE").ToString = "0" Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        Else
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            ' Or means one present coordinate is enough to try the conversion; DBNull columns read
            ' as empty text here, so a blank row skips this branch.
            If Dr("LATITUDE").ToString <> "" Or Dr("LONGITUDE").ToString <> "" Then
                cGeoData = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                Transformed_geodata = cGeoData.ConvertToWGS84(New GalleZa.GeoPoint(Dr("LATITUDE"), Dr("LONGITUDE")), CType(Dr("SRID").ToString, Integer))
                If Not Transformed_geodata.IsEmpty Then
                    uctGeoPositionLat.Value = Transformed_geodata.Wgs84_Latit
                    uctGeoPositionLong.Value = Transformed_geodata.Wgs84_Longit
                End If
            End If
        End If
        ' Updates the DMS display from the final decimal pair, including when both were cleared.
        uctGeoPosition_ValueChanged()
        uchTransportmittel.ValueID = Dr("ID_T_TRANSPORTMITTEL").ToString
        uchTransportmittel.Value = Dr("T_TRANSPORTMITTEL_KURZ").ToString
        uchTransportmittel.ValueLong = Dr("T_TRANSPORTMITTEL_LANG").ToString

        ucnGesamtMenge.Value = Dr("MENGE_GESAMT").ToString
        ucnMengeFreigAbfracht.Value = Dr("MENGE_FREIG_ABFRACHT").ToString
        ucnMaxProTagMenge.Value = Dr("MENGE_TAG").ToString
        uchME.ValueID = Dr("ID_T_ME").ToString
        uchME.Value = Dr("T_ME_KURZ").ToString
        uchME.ValueLong = Dr("T_ME_LANG").ToString
        uchHolzart.ValueID = Dr("ID_T_HOLZART").ToString
        uchHolzart.Value = Dr("T_HOLZART_KURZ").ToString
        uchHolzart.ValueLong = Dr("T_HOLZART_LANG").ToString
        uchGKL.ValueID = Dr("ID_T_GKL").ToString
        uchGKL.Value = Dr("T_GKL_KURZ").ToString
        uchGKL.ValueLong = Dr("T_GKL_LANG").ToString
        uchSTKL.ValueID = Dr("ID_T_STKL").ToString
        uchSTKL.Value = Dr("T_STKL_KURZ").ToString
        uchSTKL.ValueLong = Dr("T_STKL_LANG").ToString
        uchHolzsorte.ValueID = Dr("ID_T_HOLZSORTE").ToString
        uchHolzsorte.Value = Dr("T_HOLZSORTE_KURZ").ToString
        uchHolzsorte.ValueLong = Dr("T_HOLZSORTE_LANG").ToString
        ucnLange.Value = Dr("LAENGE").ToString
        ' DBNull maps to unchecked; any other value is assigned as it is.
        uccImmerBefahrbar.ValueChecked = If(IsDBNull(Dr("IST_IMMER_BEFAHRBAR")), False, Dr("IST_IMMER_BEFAHRBAR"))

        uctPoiSymbol.Value = Dr("KARTE_SYMBOL").ToString()
        ' A saved record that is not a template gets its number locked unless the generator allows
        ' manual editing; new records and templates keep the field editable.
        If (Not IsVorlage And ID_BereitsMeldung > 0) Then
            uctNummer.ValueLock = (Not Cl_GenNr.AllowManualEdit)
        End If
        ucBemDoc.RefreshData(0)
        ' New-record defaults replace what the blank row produced: customer and org from the
        ' logged-in ACL, the map symbol option, the dates, and for non-templates a generated
        ' number.
        If ID_BereitsMeldung = 0 Then
            Dim dt_adr As DataTable
            'prednastavit prihlaseneho uzivatele z ACL
            dt_adr = DorlaVex.C_Data.Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM ADR LEFT JOIN ACL ON ACL.ID_ADR = ADR.ID WHERE ACL.ID = " & LanviVo.C_SharedData.ID_ACL)
            ' If the ACL has no address, the customer stays empty.
            If dt_adr.Rows.Count > 0 Then
                uchKunde.ValueID = dt_adr.Rows(0).Item("ID").ToString()
                uchKunde.Value = dt_adr.Rows(0).Item("NUMMER").ToString()
                uchKunde.ValueLong = dt_adr.Rows(0).Item("KURZBEZEICHNUNG").ToString()
            End If
            dt_adr = Nothing
            'prednastavit prihlaseneho uzivatele org. einheit z ACL
            Dim dt_acl As DataTable
            dt_acl = DorlaVex.C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID = " & LanviVo.C_SharedData.ID_ACL)
            ' Without an ACL row only the short text is cleared; ID and long text keep the
            ' blank-row values, which are already empty.
            If dt_acl.Rows.Count > 0 Then
                uchACLOrg.ValueID = dt_acl.Rows(0).Item("ID").ToString()
                uchACLOrg.Value = dt_acl.Rows(0).Item("KURZ").ToString()
                uchACLOrg.ValueLong = dt_acl.Rows(0).Item("LANG").ToString()
            Else
                uchACLOrg.Value = ""
            End If
            dt_acl = Nothing
            uctPoiSymbol.Value = LanviVo.C_Optionen.GetText("BRIRIVO_BM_KARTE_SYMBOL")
            ucdDatumVon.Value = Date.Now.Date
            ' The start time is set to tomorrow at 00:00 and the end time to one minute before
            ' that, so 23:59 today; SaveData joins each time editor's text with its date field,
            ' and ucdDatumBis is not set here.
            teDatumVon.EditValue = Date.Now.Date.AddDays(1)
            teDatumBis.EditValue = Date.Now.Date.AddDays(1).AddMinutes(-1)
            If Not IsVorlage Then
                ' A number is generated only when the generator says it is possible, and it is
                ' written straight into uctNummer.
                If Cl_GenNr.isPossibleGen Then
                    Cl_GenNr.gen(uctNummer, 0) 'generovat cislo, ale ke konci, prekonroluje se jeste v Checkdata() => zda je volne
                End If
            End If
        End If
        ' The caller gets the loaded row; for a new record this is the blank row, not the defaults
        ' written into the controls above.
        Return Dr
    End Function
    '---------------------------------------------------------------------
    Public Function OnDocAdd()
        ' These three functions only forward to ucBemDoc and return its result; they have no
        ' declared return type, so the result is typed as Object.
        Return ucBemDoc.OnActionDocNew()
    End Function
    '---------------------------------------------------------------------
    Public Function OnDocOpen()
        Return ucBemDoc.OnActionDocOpen()
    End Function
    '---------------------------------------------------------------------
    Public Function OnDocDel()
        Return ucBemDoc.OnActionDocDelete()
    End Function
    '---------------------------------------------------------------------
    Private Function UniqueNummer() As Boolean
        ' Returns True when the number is already taken. The COUNT of other records with the same
        ' number and the same template flag, excluding this ID, is converted to Boolean: 0 gives
        ' False and any positive count gives True. An empty number is not checked and gives False.
        Dim Dm As Boolean = False
        If uctNummer.Value <> "" Then
            ' Single quotes are doubled for the SQL literal, so A'B is sent as 'A''B'; leaving out
            ' the own ID lets a saved record keep its number, and a new record with ID 0 is
            ' compared with all others.
            Dm = DorlaVex.C_Data.Table("SELECT COUNT(BEREITSMELDUNG.ID) AS POCET " & " FROM BEREITSMELDUNG " & " WHERE BEREITSMELDUNG.NUMMER ='" & Replace(uctNummer.Value, "'", "''") & "' " & "AND IST_VORLAGE=" & If(IsVorlage, "1", "0") & " AND BEREITSMELDUNG.ID <> " & ID_BereitsMeldung).Rows(0).Item("POCET")
        End If
        Return Dm
    End Function
    '---------------------------------------------------------------------
    Public Function CheckData() As Boolean
        ' The result starts as False, so every early return and every branch that does not set it
        ' rejects the data; only the last Else sets True.
        Dim Dm As Boolean = False
        ' Both layout groups must pass the required-field check before anything else is checked;
        ' if either fails, False is returned with no message from this method.
        If LanviVo.C_Layout.RequiredCheckDX("", gcControls1) AndAlso LanviVo.C_Layout.RequiredCheckDX("", gcControls2) Then
            If uchVertragKV.ValueID <> "" Then
                Dim Dt As DataTable
                ' Putting "0" in front keeps the SQL numeric: ID "42" becomes 042, and an empty ID
                ' would become 0.
                Dt = DorlaVex.C_Data.Table("SELECT " & _
          " DATUM_LIEFER_VON,DATUM_LIEFER_BIS" & _
          " FROM VERTRAG_KOPF" & _
          " WHERE ID = 0" & uchVertragKV.ValueID)
                If Dt.Rows.Count > 0 Then
                    ' Information only. If the contract window starts after this record's start or
                    ' ends before its end, IN-LG-01 is shown but checking goes on; for example, a
                    ' contract from day 5 and a record from day 3 triggers it. Null contract dates
                    ' are skipped.
                    If (Not IsDBNull(Dt.Rows(0).Item("DATUM_LIEFER_VON")) AndAlso Dt.Rows(0).Item("DATUM_LIEFER_VON") > ucdDatumVon.ValueDate) _
                    OrElse (Not IsDBNull(Dt.Rows(0).Item("DATUM_LIEFER_BIS")) AndAlso Dt.Rows(0).Item("DATUM_LIEFER_BIS") < ucdDatumBis.ValueDate) Then
                        Call C_MssgBox.Meldung("IN-LG-01", ucMssgBoxTyp.InfoOkAnzeigen, "", "")
                    End If
                End If
                Dt = Nothing
            End If
            ' A number that is taken rejects the data and puts the focus on the number field.
            If UniqueNummer() Then
                Call C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.FehlerOkAnzeigen, "", "")
                uctNummer.Focus()
                Return Dm
            End If
            If uctPoiSymbol.Value <> "" Then
                Dim isEnabledGMT As Boolean = False
                ' The symbol must match a GMap.NET GMarkerGoogleType enum name; both sides are
                ' compared in lower case, so differences in case still match. An empty symbol
                ' skips this check.
                For Each gmarkerType As Object In [Enum].GetValues(GetType(GMap.NET.WindowsForms.Markers.GMarkerGoogleType))
                    If gmarkerType.ToString().ToLower() = uctPoiSymbol.Value.ToLower Then
                        isEnabledGMT = True
                        Exit For
                    End If
                Next
                If isEnabledGMT = False Then
                    ' The message key carries the field caption in braces for the text.
                    Call C_MssgBox.Meldung("FE-GL-35{" & uctPoiSymbol.ValueCaption & "}", ucMssgBoxTyp.FehlerOkAnzeigen, "", "")
                    uctPoiSymbol.Focus()
                    Return False
                End If
            End If
            ' For a new record that is not a template and whose generator Check fails, the result
            ' is always False; the message appears only when manual editing and generation are
            ' both unavailable and the number is blank. In every other case a blank number is
            ' rejected with the same message and a filled number is accepted.
            If Not IsVorlage AndAlso ID_BereitsMeldung = 0 AndAlso Not Cl_GenNr.Check() Then
                ' sem nevrati ani jde do prace
                If Not Cl_GenNr.AllowManualEdit AndAlso Not Cl_GenNr.isPossibleGen AndAlso uctNummer.Value = "" Then
                    Call C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.FehlerOkAnzeigen, "", "")
                    Dm = False
                End If
            ElseIf uctNummer.Value = "" Then
                Call C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.FehlerOkAnzeigen, "", "")
                Dm = False
            Else
                Dm = True
            End If
        End If
        Return Dm
    End Function
    '---------------------------------------------------------------------
    Public Function SaveData() As Integer
        ' The steps must stay in this order: insert if new, write most columns, write the two
        ' date-times again with their times, save documents under the final ID, then create,
        ' update or delete the geo position. The return value is the record ID, which is the newly
        ' inserted one for a new record.
        Dim i_digit As Integer
        Dim Dat As String
        Dim GeoPosition As String
        Dim gd As GalleZa.C_CoordWGS84
        ' A new record is first created by the INS procedure with ACL, user and dates; the first
        ' cell of its result becomes the ID, and the record is locked under it before anything
        ' else is written.
        If ID_BereitsMeldung = 0 Then
            i_digit = Cl_GenNr.LastNr
            ID_BereitsMeldung = DorlaVex.C_Data.Table("wfp_BRIRIVO_BEREITSMELDUNG_INS", _
                                                          {DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL), _
                                                           DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User), _
                                                           DorlaVex.C_Data.ParBindInt32("pID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User), _
                                                           DorlaVex.C_Data.ParBindDateTime("pDATUM_VON", ucdDatumVon.ValueDate), _
                                                           DorlaVex.C_Data.ParBindDateTime("pDATUM_BIS", ucdDatumBis.ValueDate)}).Rows(0).Item(0)
            LanviVo.C_Lock.LockOn("ID_BEREITSMELDUNG", ID_BereitsMeldung)
        End If
        ' One update keyed by ID writes each listed column from its control or literal, with the
        ' text GETDATE() given for DATUM_ANDERUNG. The JALVEVIA texts and the coordinates are not
        ' in this list and are saved elsewhere or not at all.
        LanviVo.C_Layout.ExecuteFormatSQL("BEREITSMELDUNG", "ID", ID_BereitsMeldung, {{"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User}, _
                                    {"DATUM_ANDERUNG", "GETDATE()"}, _
                                    {"NUMMER", uctNummer}, _
                                    {"NUMMER_EXTERN", uctNummerExtern}, _
                                    {"ID_ACL_ORG ", uchACLOrg}, _
                                    {"PROJEKT_NR_EXTERN", uctProjekt}, _
                                      {"KARTE_SYMBOL", uctPoiSymbol}, _
                                    {"DATUM_VON", ucdDatumVon}, _
                                    {"DATUM_BIS", ucdDatumBis}, _
                                    {"ID_VERTRAG_KOPF", uchVertragKV}, _
                                    {"LIEFERANT_VERTRAG_NR", uctVertragNrExtKV}, _
                                    {"ID_VERTRAG_KOPF_KUNDE", uchVertragKunde}, _
                                    {"VERTRAG_NR_EXTERN", uctVertragNrExt}, _
                                    {"ID_ADR_LAGERPLATZ", uchAbfOrt}, _
                                    {"ID_ADR_KUNDE", uchKunde}, _
                                    {"ID_ADR_EINKAUFER", uchEinkaufer}, _
                                    {"ID_ADR_LIEFERANT", uchLieferant}, _
                                    {"ID_ADR_SUBLIEFERANT", uchSublieferant}, _
                                    {"ID_ADR_LOGISTIKKOORDINATOR", uchLogistikoordinator}, _
                                     {"ID_ADR_LOGISTIKANSPRECHPARTNER", uchLogistikansprechpartner}, _
                                    {"ID_ADR_TRANSPORTER", uchVorschlagFrachter}, _
                                    {"ID_ADR_ABHOLADRESSE", uchAbholadresse}, _
                                    {"ID_ADR_LIEFERUNG", uchVorschlagZieladresse}, _
                                    {"ID_T_TRANSPORTMITTEL", uchTransportmittel}, _
                                    {"MENGE_GESAMT", ucnGesamtMenge}, _
                                    {"MENGE_FREIG_ABFRACHT", ucnMengeFreigAbfracht}, _
                                    {"MENGE_TAG", ucnMaxProTagMenge}, _
                                    {"ID_T_ME", uchME}, _
                                    {"ID_T_HOLZART", uchHolzart}, _
                                    {"ID_T_GKL", uchGKL}, _
                                    {"ID_T_STKL", uchSTKL}, _
                    {"LAENGE", ucnLange}, _
                    {"ID_T_HOLZSORTE", uchHolzsorte}, _
                                    {"IST_IMMER_BEFAHRBAR", uccImmerBefahrbar}, {"IST_VORLAGE", If(IsVorlage, "1", "0")}})
        ' This runs after the general update, so its full date-and-time values replace the
        ' date-only ones from ucdDatumVon and ucdDatumBis. The date is formatted dd.MM.yyyy and
        ' the time editor text is added after a space, for example " 07:30"; an empty date writes
        ' NULL.
        Dat = "UPDATE BEREITSMELDUNG SET " & _
                      " DATUM_VON = " & If(ucdDatumVon.Value <> "", CalbeTra.c_format.TransDateTime_toSQL(CalbeTra.c_format.to_string(ucdDatumVon.Value, "dd.MM.yyyy") & " " & teDatumVon.Text), "NULL") & _
                      ", DATUM_BIS = " & If(ucdDatumBis.Value <> "", CalbeTra.c_format.TransDateTime_toSQL(CalbeTra.c_format.to_string(ucdDatumBis.Value, "dd.MM.yyyy") & " " & teDatumBis.Text), "NULL") & _
                      " WHERE ID =0" & ID_BereitsMeldung
        DorlaVex.C_Data.ExecuteSQL(Dat)
        ' The document control must get the final ID before it saves, because the insert above may
        ' have just replaced 0.
        ucBemDoc.Id_Kopf = ID_BereitsMeldung
        ucBemDoc.SaveData()
        ' Reads the current link to a position row as text; empty means no link. The "=0" in front
        ' keeps the comparison valid.
        GeoPosition = DorlaVex.C_Data.Table("SELECT ID_GEO_POSITION FROM BEREITSMELDUNG WHERE ID=0" & ID_BereitsMeldung).Rows(0).Item(0).ToString
        gd = New GalleZa.C_CoordWGS84("", "")
        ' gd stays built from empty strings unless both coordinate fields have text, so one blank
        ' field removes the stored position.
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            gd = New GalleZa.C_CoordWGS84(Me.uctGeoPositionLat.Value, Me.uctGeoPositionLong.Value)
        End If

        ' No position: the record's link is cleared before the old GEO_POSITION row is deleted,
        ' both in one batch; nothing is run when there was no link.
        If gd.Latitude_D = "" Then
            If GeoPosition <> "" Then
                DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET ID_GEO_POSITION = NULL WHERE ID = " & ID_BereitsMeldung & " DELETE FROM GEO_POSITION WHERE ID = " & GeoPosition)
            End If
        Else
            ' The WGS84 values become SQL geometry text through a converter built with the
            ' STANDART_SRID setting.
            Dim position As String = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).GetSQL_Geometry_Point(New GalleZa.GeoPoint(gd.Latitude, gd.Longitude))
            If GeoPosition = "" Then
                ' Insert and link go in one batch, so SCOPE_IDENTITY() returns the ID of the row
                ' just inserted in that batch and the record points at it.
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " & _
                      " VALUES (" & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & position & ") " & _
                   "UPDATE BEREITSMELDUNG Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & ID_BereitsMeldung)
            Else
                ' An existing position row is updated in place and keeps its ID, so the record's
                ' link stays valid.
                DorlaVex.C_Data.ExecuteSQL("UPDATE GEO_POSITION Set " & _
        " ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & _
        " , " & " DATUM_ANDERUNG = GETDATE() " & _
                  ",  " & " GEO = " & position & _
      " WHERE ID =" & GeoPosition)
            End If
        End If
        Return ID_BereitsMeldung
    End Function
    '---------------------------------------------------------------------
    Public Sub ValueData()
        'ID_ACL_ORG
        C_Comm.uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
        'Holzsorte  
        Dim sql As String
        ' Each list leaves out rows flagged UNZULASSIG and is sorted by LDNR; ISNULL lets a
        ' missing flag count as allowed.
        sql = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " & _
                "  FROM T_HOLZSORTE " & _
                " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " & _
                " ORDER BY T_HOLZSORTE.LDNR "
        C_Comm.uchSQL(uchHolzsorte, sql)

        'ME
        sql = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " & _
                " FROM T_ME " & _
                " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1 " & _
                " ORDER BY T_ME.LDNR "
        ' Units are also limited to rows with HOLZ = 1.
        C_Comm.uchSQL(uchME, sql)
        'Transportmittel
        C_Comm.uchSQL(uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 ORDER BY T_TRANSPORTMITTEL.LDNR")
    End Sub
    '---------------------------------------------------------------------
    Public Function ShowCoordinate() As Boolean
        ' Opens the map dialog on the record's position or a fallback and writes back what it
        ' returns; the result is True only when the dialog returns a latitude or longitude.
        Dim Dm As Boolean = False
        Dim poi As ZenroRa.C_GmapPoint = New ZenroRa.C_GmapPoint
        Dim lat_gm As Decimal = 0
        Dim long_gm As Decimal = 0
        Dim geoc As GalleZa.C_CoordWGS84
        Dim Dt As DataTable
        Dim Transformed_geodata As GalleZa.GeoPoint
        Dim cGeoData As GalleZa.C_GeoData
        ' The first fallback is the map's default position; below it is replaced by the contract
        ' customer's position when that converts.
        Dim dt_d As GMap.NET.PointLatLng = CalneRio.C_Map.GetDefaultPosition()
        lat_gm = dt_d.Lat
        long_gm = dt_d.Lng
        poi.ID = ID_BereitsMeldung
        ' The derived table KOPF always gives one row, with ID 0 when no contract is chosen, and
        ' every other table is LEFT JOINed, so there is a row even without a contract; its columns
        ' are then empty.
        Dt = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.PLZ_ES,VERTRAG_KOPF.ORT_ES," & _
                                   " ADR_LAGERPLATZ.LAGERNAME, " & _
                                   " GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID " & _
                                   " FROM (SELECT " & IIf(uchVertragKV.ValueID = "", 0, uchVertragKV.ValueID) & " AS ID) KOPF" & _
                                   " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = KOPF.ID" & _
                                   " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" & _
                                   " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" & _
                                   " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION")
        If Dt.Rows.Count > 0 Then
            ' The customer address position is converted to WGS84 the same way RefreshData does
            ' it; an empty result keeps the default position.
            If Dt.Rows(0).Item("LATITUDE").ToString <> "" Or Dt.Rows(0).Item("LONGITUDE").ToString <> "" Then
                cGeoData = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                Transformed_geodata = cGeoData.ConvertToWGS84(New GalleZa.GeoPoint(Dt.Rows(0).Item("LATITUDE"), Dt.Rows(0).Item("LONGITUDE")), CType(Dt.Rows(0).Item("SRID").ToString, Integer))
                If Not Transformed_geodata.IsEmpty Then
                    lat_gm = Transformed_geodata.Wgs84_Latit
                    long_gm = Transformed_geodata.Wgs84_Longit
                End If
            End If
            poi.ID = ID_BereitsMeldung
            poi.Name = Dt.Rows(0).Item("LAGERNAME").ToString
            poi.AdressPLZ = Dt.Rows(0).Item("PLZ_ES").ToString
            poi.AdressOrt = Dt.Rows(0).Item("ORT_ES").ToString
        End If
        ' The tooltip is PLZ;Ort;Name, so a contract with nothing found gives ";;".
        poi.Tooltip = poi.AdressPLZ & ";" & poi.AdressOrt & ";" & poi.Name
        Dt = Nothing

        geoc = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        ' The record's own coordinates are used when they form a valid WGS84 pair; otherwise the
        ' fallback is shown.
        poi.Latitude = Convert.ToDouble(If(geoc.IsValidWGS84, geoc.Latitude, lat_gm))
        poi.Longtitude = Convert.ToDouble(If(geoc.IsValidWGS84, geoc.Longitude, long_gm))
        Dim lat As String = "" 'input/output
        Dim [long] As String = "" 'input/output
        Dim f_gmap As New CalneRio.F_GMap
        'zobarzeni vstub poloha  
        f_gmap.Run(Not bolEditMode, poi, lat, [long])

        ' Any non-empty lat or long from the dialog is taken as the new position, then the DMS
        ' display is updated.
        If lat <> "" Or [long] <> "" Then
            uctGeoPositionLat.Value = lat
            uctGeoPositionLong.Value = [long]
            uctGeoPosition_ValueChanged()
            Dm = True
        End If
        ' The dialog is disposed whether or not a position came back.
        f_gmap.Dispose()
        Return Dm
    End Function
    '---------------------------------------------------------------------
    Private Sub uctGeoPosition_ValuePressCtrl() Handles uctGeoPositionLat.ValuePressCtrl, uctGeoPositionLong.ValuePressCtrl
        ' The converter dialog starts from the current decimal values; only a True result writes
        ' its output back, but the DMS display is updated in every case.
        Dim lat As String = uctGeoPositionLat.Value
        Dim [long] As String = uctGeoPositionLong.Value
        Dim fConvert As F_CoordConvert = New F_CoordConvert
        If fConvert.Run(Not bolEditMode, lat, [long]) Then
            uctGeoPositionLat.Value = lat
            uctGeoPositionLong.Value = [long]
        End If
        fConvert.Dispose()
        uctGeoPosition_ValueChanged()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        ' Rebuilds the degree-minute-second display fields from the two decimal fields; it runs on
        ' edits and is also called directly after code sets both fields.
        Dim geo As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84(CType(uctGeoPositionLat.Value, String), CType(uctGeoPositionLong.Value, String))
        uctGeoLat.Value = geo.Latitude_DMS
        uctGeoLong.Value = geo.Longitude_DMS
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchVertragKunde_ValueChanged() Handles uchVertragKunde.ValueChanged
        ' An emptied customer contract clears its incoterm and returns; uctVertragNrExt keeps its
        ' value.
        If uchVertragKunde.ValueID = "" Then
            uchIncotermKunde.ValueFill("", "", "")
            Exit Sub
        End If
        Dim Dt As DataTable
        ' A chosen contract writes its number into uctVertragNrExt and its delivery terms into
        ' uchIncotermKunde; an unknown ID changes nothing.
        Dt = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER " & _
      ", VERTRAG_KOPF.ID_T_LIEFERART,T_LIEFERART.KURZ AS T_LIEFERART_KURZ,T_LIEFERART.LANG AS T_LIEFERART_LANG " & _
      " FROM VERTRAG_KOPF " & _
       " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" & _
       " WHERE VERTRAG_KOPF.ID = 0" & uchVertragKunde.ValueID)
        If Dt.Rows.Count > 0 Then
            uctVertragNrExt.Value = Dt.Rows(0).Item("VERTRAG_KOPF_NUMMER").ToString
            uchIncotermKunde.ValueID = Dt.Rows(0).Item("ID_T_LIEFERART").ToString
            uchIncotermKunde.Value = Dt.Rows(0).Item("T_LIEFERART_KURZ").ToString
            uchIncotermKunde.ValueLong = Dt.Rows(0).Item("T_LIEFERART_LANG").ToString
        End If
        Dt = Nothing
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchVertragKV_ValueChanged() Handles uchVertragKV.ValueChanged
        ' uchIncoterm is cleared first, so an emptied or unknown contract leaves it blank.
        uchIncoterm.ValueFill("", "", "")
        If uchVertragKV.ValueID <> "" Then
            ' One query collects everything the contract can supply. It can return several rows,
            ' one for each address-type mapping of the linked contract's address category; fields
            ' used once are read from the first row. The position falls back from the contract's
            ' own geo to its storage place and then to its address, and only the first quantity
            ' row and the first valid certificate by LDNR are joined. RANK numbers repeated rows
            ' within each mapping, and the loop below uses only rank 1.
            Dim sql As String = "SELECT VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER" & _
           ", VERTRAG_KOPF.ID_T_LIEFERART,T_LIEFERART.KURZ AS T_LIEFERART_KURZ,T_LIEFERART.LANG AS T_LIEFERART_LANG," & _
           "   TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP," & _
           " ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG," & _
           " VERTRAG_KOPF.VERTRAG_NR_EXTERN," & _
           " ADR_LAGERPLATZ.ID as ID_ADR_LAGERPLATZ," & _
           " ADR_LAGERPLATZ.LAGERNAME as ADR_LAGERPLATZ_LAGERNAME," & _
           " ZERT1.ID AS ZERT1_ID,ZERT1.KURZ AS ZERT1_KURZ," & _
           " ZERT1.LANG AS ZERT1_LANG,ZERT1.PROZENT,ZERT1.IST_PROZENT," & _
           " ISNULL(GP.GEO.STY,ISNULL(GP_LAGER.GEO.STY,GP_ADR_ES.GEO.STY)) as LATITUDE," & _
           " ISNULL(GP.GEO.STX,ISNULL(GP_LAGER.GEO.STX,GP_ADR_ES.GEO.STX)) AS LONGITUDE," & _
           " ISNULL( GP.GEO.STSrid, GP_ADR_ES.GEO.STSrid) " & _
           " AS SRID , " & _
           "  ROW_NUMBER()OVER( PARTITION BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID ORDER BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID) " & _
           " AS RANK," & _
           " ADR_USERS.ID AS ADR_USERS_ID," & _
           " ADR_USERS.NUMMER AS ADR_USERS_NUMMER," & _
           "ADR_USERS.KURZBEZEICHNUNG AS ADR_USERS_KURZBEZEICHNUNG," & _
           " ADR_KU.ID AS ADR_KU_ID," & _
           " ADR_KU.NUMMER AS ADR_KU_NUMMER," & _
           "ADR_KU.KURZBEZEICHNUNG AS ADR_KU_KURZBEZEICHNUNG," & _
           " ISNULL(ADR_KU.IST_LOGISTIKKOORDINATOR,0) IST_LOGISTIKKOORDINATOR," & _
           "   VERTRAG_MENGEN.ID_T_ME,T_ME.KURZ AS T_ME_KURZ,T_ME.LANG AS T_ME_LANG," & _
           " VERTRAG_MENGEN.SELEKTION_NG" & _
           " FROM VERTRAG_KOPF " & _
           " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" & _
           " LEFT JOIN VERTRAG_KOPF_KV ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = VERTRAG_KOPF.ID" & _
           " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_ZU.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF" & _
           " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS" & _
           " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU" & _
           " LEFT JOIN GEO_POSITION GP ON GP.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES" & _
           " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" & _
           " LEFT JOIN GEO_POSITION GP_LAGER ON GP_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" & _
           " LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES " & _
           " LEFT JOIN GEO_POSITION GP_ADR_ES ON GP_ADR_ES.ID = ADR_ES.ID_GEO_POSITION" & _
           " LEFT JOIN USERS ON USERS.ID = VERTRAG_KOPF.ID_USERS" & _
           " LEFT JOIN ADR ADR_USERS ON ADR_USERS.ID = USERS.ID_ADR_ANSPRECH" & _
           " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = VERTRAG_KOPF.ID_ADR_KU" & _
           " LEFT JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID = (SELECT TOP 1 ID FROM VERTRAG_MENGEN WHERE VERTRAG_MENGEN.ID_VERTRAG = " & uchVertragKV.ValueID & ")" & _
           " LEFT JOIN T_ME ON T_ME.ID = VERTRAG_MENGEN.ID_T_ME" & _
           " LEFT JOIN (SELECT TOP 1 T_ZERT_ART.ID,T_ZERT_ART.KURZ,T_ZERT_ART.LANG,T_ZERT_ART.IST_PROZENT,VERTRAG_ZERT.ID_VERTRAG_KOPF,VERTRAG_ZERT.PROZENT FROM T_ZERT_ART" & _
           " INNER JOIN VERTRAG_ZERT ON VERTRAG_ZERT.ID_VERTRAG_KOPF = " & uchVertragKV.ValueID & _
           " INNER JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT AND ADR_ZERT.ID_T_ZERT_ART= T_ZERT_ART.ID" & _
           " WHERE ISNULL(ADR_ZERT.UNZULASSIG,0) = 0 AND " & _
           " ISNULL(ADR_ZERT.DAT_BIS,GETDATE()) >= GETDATE() ORDER BY T_ZERT_ART.LDNR) ZERT1 ON ZERT1.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID" & _
           " WHERE VERTRAG_KOPF.ID = " & uchVertragKV.ValueID
            ' Pickup-address type 4 sends the contract customer to uchSublieferant; any other type
            ' sends it to uchLieferant, the same split that UchLieferant_ValueChanged (type 3) and
            ' UchSublieferant_ValueChanged (type 4) use.
            Dim is_abh As Boolean = C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4
            Dim Dt As DataTable
            Dt = DorlaVex.C_Data.Table(sql)
            If Dt.Rows.Count > 0 Then
                uchIncoterm.ValueID = Dt.Rows(0).Item("ID_T_LIEFERART").ToString
                uchIncoterm.Value = Dt.Rows(0).Item("T_LIEFERART_KURZ").ToString
                uchIncoterm.ValueLong = Dt.Rows(0).Item("T_LIEFERART_LANG").ToString
                ' The contract number is cut to 50 characters; a 60-character number keeps its
                ' first 50.
                uctVertragNrExtKV.Value = Strings.Left(Dt.Rows(0).Item("VERTRAG_KOPF_NUMMER").ToString, 50)
                ' A new record takes the full set of defaults from the contract; a saved one
                ' refreshes only uchHolzsorte, uchEinkaufer, uchLieferant or uchSublieferant, and
                ' uchIncoterm in the Else branch.
                If ID_BereitsMeldung = 0 Then
                    uchAbfOrt.ValueID = Dt.Rows(0).Item("ID_ADR_LAGERPLATZ").ToString
                    uchAbfOrt.Value = Dt.Rows(0).Item("ADR_LAGERPLATZ_LAGERNAME").ToString
                    'mne
                    uchME.ValueID = Dt.Rows(0).Item("ID_T_ME").ToString
                    uchME.Value = Dt.Rows(0).Item("T_ME_KURZ").ToString
                    uchME.ValueLong = Dt.Rows(0).Item("T_ME_LANG").ToString
                    ' SELEKTION_NG is split on semicolons and passed to c_vertrag.IsQuickSelection
                    ' with ten part variables; they start empty and the lookups below read them.
                    Dim selekce() As String = Split(Dt.Rows(0).Item("SELEKTION_NG").ToString(), ";")
                    Dim holzart, holzsorte, gkl, stkl, ghmk, ghmb, abf_ort, zert_art, zert_um, zert_pr As String
                    holzart = ""
                    holzsorte = ""
                    gkl = ""
                    stkl = ""
                    ghmk = ""
                    ghmb = ""
                    abf_ort = ""
                    zert_art = ""
                    zert_um = ""
                    zert_pr = ""
                    c_vertrag.IsQuickSelection(selekce, holzart, holzsorte, gkl, stkl, ghmk, ghmb, abf_ort, zert_art, zert_um, zert_pr)
                    'holzart
                    Dim dt_h As DataTable
                    ' Each part is matched by exact KURZ among allowed rows; the first match fills
                    ' the lookup, and no match leaves the field as it was.
                    dt_h = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZART WHERE KURZ = '" & Replace(holzart, "'", "''") & "' AND UNZULASSIG = 0")
                    If dt_h.Rows.Count > 0 Then
                        uchHolzart.ValueID = dt_h.Rows(0).Item("ID").ToString
                        uchHolzart.Value = dt_h.Rows(0).Item("KURZ").ToString
                        uchHolzart.ValueLong = dt_h.Rows(0).Item("LANG").ToString
                    End If
                    dt_h = Nothing
                    'GKL
                    dt_h = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_GKL WHERE KURZ = '" & Replace(gkl, "'", "''") & "' AND UNZULASSIG = 0")
                    If dt_h.Rows.Count > 0 Then
                        uchGKL.ValueID = dt_h.Rows(0).Item("ID").ToString
                        uchGKL.Value = dt_h.Rows(0).Item("KURZ").ToString
                        uchGKL.ValueLong = dt_h.Rows(0).Item("LANG").ToString
                    End If
                    dt_h = Nothing
                    'STKL
                    dt_h = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_STKL WHERE KURZ = '" & Replace(stkl, "'", "''") & "' AND UNZULASSIG = 0")
                    If dt_h.Rows.Count > 0 Then
                        uchSTKL.ValueID = dt_h.Rows(0).Item("ID").ToString
                        uchSTKL.Value = dt_h.Rows(0).Item("KURZ").ToString
                        uchSTKL.ValueLong = dt_h.Rows(0).Item("LANG").ToString
                    End If
                    dt_h = Nothing
                    'ID_T_HOLZSORTE
                    dt_h = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE KURZ = '" & Replace(holzsorte, "'", "''") & "' AND UNZULASSIG = 0")
                    If dt_h.Rows.Count > 0 Then
                        uchHolzsorte.ValueID = dt_h.Rows(0).Item("ID").ToString
                        uchHolzsorte.Value = dt_h.Rows(0).Item("KURZ").ToString
                        uchHolzsorte.ValueLong = dt_h.Rows(0).Item("LANG").ToString
                    End If
                    dt_h = Nothing

                    'einkaufer
                    If Not IsDBNull(Dt.Rows(0).Item("ADR_USERS_ID")) Then
                        uchEinkaufer.ValueID = Dt.Rows(0).Item("ADR_USERS_ID").ToString
                        uchEinkaufer.Value = Dt.Rows(0).Item("ADR_USERS_NUMMER").ToString
                        uchEinkaufer.ValueLong = Dt.Rows(0).Item("ADR_USERS_KURZBEZEICHNUNG").ToString
                    End If
                    ' Filled only when the contract has a customer address; in this branch
                    ' uchSublieferant gets ValueCheck and uchLieferant does not.
                    If Not IsDBNull(Dt.Rows(0).Item("ADR_KU_ID")) Then
                        If is_abh Then
                            'sublieferant
                            uchSublieferant.ValueID = Dt.Rows(0).Item("ADR_KU_ID").ToString
                            uchSublieferant.Value = Dt.Rows(0).Item("ADR_KU_NUMMER").ToString
                            uchSublieferant.ValueLong = Dt.Rows(0).Item("ADR_KU_KURZBEZEICHNUNG").ToString
                            uchSublieferant.ValueCheck()
                        Else
                            'lieferant
                            uchLieferant.ValueID = Dt.Rows(0).Item("ADR_KU_ID").ToString
                            uchLieferant.Value = Dt.Rows(0).Item("ADR_KU_NUMMER").ToString
                            uchLieferant.ValueLong = Dt.Rows(0).Item("ADR_KU_KURZBEZEICHNUNG").ToString
                        End If
                    End If
                    'pokud zakaznik je logistikoordinator
                    If CBool(Not IsDBNull(Dt.Rows(0).Item("IST_LOGISTIKKOORDINATOR")) AndAlso CBool(Dt.Rows(0).Item("IST_LOGISTIKKOORDINATOR"))) Then
                        With uchLogistikoordinator
                            .ValueID = uchKunde.ValueID
                            .Value = uchKunde.Value
                            .ValueLong = uchKunde.ValueLong
                        End With
                    Else
                        uchLogistikoordinator.ValueID = IIf(is_abh, uchSublieferant.ValueID, uchLieferant.ValueID)
                        uchLogistikoordinator.Value = IIf(is_abh, uchSublieferant.Value, uchLieferant.Value)
                        uchLogistikoordinator.ValueLong = IIf(is_abh, uchSublieferant.ValueLong, uchLieferant.ValueLong)
                        uchLogistikoordinator.ValueCheck()
                    End If
                    If Not IsDBNull(Dt.Rows(0).Item("ADR_USERS_ID")) Then
                        uchLogistikansprechpartner.ValueID = Dt.Rows(0).Item("ADR_USERS_ID").ToString
                        uchLogistikansprechpartner.Value = Dt.Rows(0).Item("ADR_USERS_NUMMER").ToString
                        uchLogistikansprechpartner.ValueLong = Dt.Rows(0).Item("ADR_USERS_KURZBEZEICHNUNG").ToString
                    End If

                    Dim Transformed_geodata As GalleZa.GeoPoint
                    Dim cGeoData As GalleZa.C_GeoData
                    ' The contract position is used only when uchKunde and uchLogistikoordinator
                    ' hold the same ID; otherwise the coordinates are cleared, the same rule as
                    ' uchLogistikoordinator_ValueChanged.
                    If uchKunde.ValueID <> uchLogistikoordinator.ValueID Then
                        uctGeoPositionLat.Value = ""
                        uctGeoPositionLong.Value = ""
                    Else
                        If Dt.Rows(0).Item("LATITUDE").ToString = "0" Or Dt.Rows(0).Item("LONGITUDE").ToString = "0" Then
                            uctGeoPositionLat.Value = ""
                            uctGeoPositionLong.Value = ""
                        Else
                            uctGeoPositionLat.Value = ""
                            uctGeoPositionLong.Value = ""
                            If Dt.Rows(0).Item("LATITUDE").ToString <> "" Or Dt.Rows(0).Item("LONGITUDE").ToString <> "" Then
                                cGeoData = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                                Transformed_geodata = cGeoData.ConvertToWGS84(New GalleZa.GeoPoint(Dt.Rows(0).Item("LATITUDE"), Dt.Rows(0).Item("LONGITUDE")), CType(Dt.Rows(0).Item("SRID").ToString, Integer))
                                If Not Transformed_geodata.IsEmpty Then
                                    uctGeoPositionLat.Value = Transformed_geodata.Wgs84_Latit
                                    uctGeoPositionLong.Value = Transformed_geodata.Wgs84_Longit
                                End If
                            End If
                        End If
                    End If
                    uctGeoPosition_ValueChanged()
                    Dim i As Integer
                    ' Every row is read because each address-type mapping comes on its own row.
                    ' Types 6 and 12 fill uchVorschlagFrachter and uchVorschlagZieladresse, the
                    ' same numbers as in their ADR_JALVEVIA_6_HELP and ADR_JALVEVIA_12_HELP
                    ' lookups; a later matching row overwrites an earlier one.
                    For i = 0 To Dt.Rows.Count - 1
                        If Not IsDBNull(Dt.Rows(i).Item("ID_T_JALVEVIA_ADRESS_TYP")) Then
                            Select Case Dt.Rows(i).Item("ID_T_JALVEVIA_ADRESS_TYP")
                                Case 6 'uchVorschlagFrachter
                                    ' Only the first row of each mapping, and only one with an
                                    ' address ID, is used.
                                    If Dt.Rows(i).Item("RANK") = 1 AndAlso Not IsDBNull(Dt.Rows(i).Item("ID")) Then
                                        uchVorschlagFrachter.ValueID = Dt.Rows(i).Item("ID").ToString
                                        uchVorschlagFrachter.Value = Dt.Rows(i).Item("NUMMER").ToString
                                        uchVorschlagFrachter.ValueLong = Dt.Rows(i).Item("KURZBEZEICHNUNG").ToString
                                    End If
                                Case 12 'uchVorschlagZieladresse
                                    If Dt.Rows(i).Item("RANK") = 1 AndAlso Not IsDBNull(Dt.Rows(i).Item("ID")) Then
                                        uchVorschlagZieladresse.ValueID = Dt.Rows(i).Item("ID").ToString
                                        uchVorschlagZieladresse.Value = Dt.Rows(i).Item("NUMMER").ToString
                                        uchVorschlagZieladresse.ValueLong = Dt.Rows(i).Item("KURZBEZEICHNUNG").ToString
                                    End If
                            End Select
                        End If
                    Next
                    'doplnime PZ, kteri pocintame z vertragMengen
                    'ADR_LAGERPLATZ
                    Dim dt_lager As DataTable
                    ' The storage place named in the selection string is looked up among that
                    ' party's places; an empty party ID becomes ID_ADR = 0. This runs after
                    ' uchAbfOrt was set from ID_ADR_LAGERPLATZ and replaces it when a name
                    ' matches.
                    dt_lager = DorlaVex.C_Data.Table("SELECT ID,LAGERNAME FROM ADR_LAGERPLATZ WHERE LAGERNAME = '" & Replace(abf_ort, "'", "''") & "' AND ID_ADR = 0" & IIf(is_abh, uchSublieferant.ValueID, uchLieferant.ValueID))
                    If dt_lager.Rows.Count > 0 Then
                        uchAbfOrt.ValueID = dt_lager.Rows(0).Item("ID").ToString()
                        uchAbfOrt.Value = dt_lager.Rows(0).Item("LAGERNAME").ToString()
                    End If
                    dt_lager = Nothing
                Else
                    'plneni DB
                    Dim selekce() As String = Split(Dt.Rows(0).Item("SELEKTION_NG").ToString(), ";")
                    Dim holzart, holzsorte, gkl, stkl, ghmk, ghmb, abf_ort, zert_art, zert_um, zert_pr As String
                    holzart = ""
                    holzsorte = ""
                    gkl = ""
                    stkl = ""
                    ghmk = ""
                    ghmb = ""
                    abf_ort = ""
                    zert_art = ""
                    zert_um = ""
                    zert_pr = ""
                    c_vertrag.IsQuickSelection(selekce, holzart, holzsorte, gkl, stkl, ghmk, ghmb, abf_ort, zert_art, zert_um, zert_pr)
                    'holzsorte
                    Dim dt_h As DataTable
                    dt_h = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE KURZ = '" & Replace(holzsorte, "'", "''") & "' AND UNZULASSIG = 0")
                    If dt_h.Rows.Count > 0 Then
                        uchHolzsorte.ValueID = dt_h.Rows(0).Item("ID").ToString
                        uchHolzsorte.Value = dt_h.Rows(0).Item("KURZ").ToString
                        uchHolzsorte.ValueLong = dt_h.Rows(0).Item("LANG").ToString
                    End If
                    dt_h = Nothing
                    'einkaufer
                    If Not IsDBNull(Dt.Rows(0).Item("ADR_USERS_ID")) Then
                        uchEinkaufer.ValueID = Dt.Rows(0).Item("ADR_USERS_ID").ToString
                        uchEinkaufer.Value = Dt.Rows(0).Item("ADR_USERS_NUMMER").ToString
                        uchEinkaufer.ValueLong = Dt.Rows(0).Item("ADR_USERS_KURZBEZEICHNUNG").ToString
                    End If
                    If Not IsDBNull(Dt.Rows(0).Item("ADR_KU_ID")) Then
                        If is_abh Then
                            'sublieferant
                            uchSublieferant.ValueID = Dt.Rows(0).Item("ADR_KU_ID").ToString
                            uchSublieferant.Value = Dt.Rows(0).Item("ADR_KU_NUMMER").ToString
                            uchSublieferant.ValueLong = Dt.Rows(0).Item("ADR_KU_KURZBEZEICHNUNG").ToString
                            uchSublieferant.ValueCheck()
                        Else
                            'lieferant
                            uchLieferant.ValueID = Dt.Rows(0).Item("ADR_KU_ID").ToString
                            uchLieferant.Value = Dt.Rows(0).Item("ADR_KU_NUMMER").ToString
                            uchLieferant.ValueLong = Dt.Rows(0).Item("ADR_KU_KURZBEZEICHNUNG").ToString
                            uchLieferant.ValueCheck()
                        End If
                    End If
                    ' uchIncoterm is set again with the same values as at the start of this
                    ' method.
                    uchIncoterm.ValueID = Dt.Rows(0).Item("ID_T_LIEFERART").ToString
                    uchIncoterm.Value = Dt.Rows(0).Item("T_LIEFERART_KURZ").ToString
                    uchIncoterm.ValueLong = Dt.Rows(0).Item("T_LIEFERART_LANG").ToString
                End If
            End If

            Dt = Nothing
        End If
        
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        Dim sql As String
        ' Holzart choices are limited to those linked to the chosen Holzsorte through TSP_HS_HA;
        ' with no Holzsorte the filter becomes ID_T_HOLZSORTE = 0.
        sql = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " & _
                              "  FROM T_HOLZART " & _
                              " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" & _
                              " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID & _
                              " ORDER BY T_HOLZART.LDNR "
        C_Comm.uchSQL(uchHolzart, sql)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchGkl_ValueDataSource() Handles uchGKL.ValueDataSource
        Dim sql As String
        ' Same Holzsorte filter as for Holzart, this time through TSP_HS_GKL.
        sql = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " & _
                                              "  FROM T_GKL " & _
                                              " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" & _
                                              " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID & _
                                              " ORDER BY T_GKL.LDNR "
        C_Comm.uchSQL(uchGKL, sql)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchSTKL_ValueDataSource() Handles uchSTKL.ValueDataSource
        Dim sql As String
        ' Same Holzsorte filter, through TSP_HS_STKL.
        sql = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG " & _
                                              "  FROM T_STKL " & _
                                              " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" & _
                                              " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID & _
                                              " ORDER BY T_STKL.LDNR "
        C_Comm.uchSQL(uchSTKL, sql)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchAbfOrt_ValueDataSource() Handles uchAbfOrt.ValueDataSource
        Dim sql As String
        ' Offers every allowed storage place with its owner's number and name, with no filter by
        ' party.
        sql = "SELECT ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME,ADR.NUMMER,ADR.KURZBEZEICHNUNG " & _
            " FROM ADR_LAGERPLATZ" & _
            " LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" & _
            " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"
        C_Comm.uchSQL(uchAbfOrt, sql)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchAbfOrt_ValueChanged() Handles uchAbfOrt.ValueChanged
        Dim Dt As DataTable
        ' A chosen storage place replaces the coordinates with its own position, using the same
        ' zero and empty rules and WGS84 conversion as RefreshData; an empty selection becomes ID
        ' 0.
        Dt = DorlaVex.C_Data.Table("SELECT GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID   " & _
        "FROM ADR_LAGERPLATZ" & _
        " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" & _
        " WHERE ADR_LAGERPLATZ.ID =0" & uchAbfOrt.ValueID)
        ' If no row comes back, the coordinate fields and the DMS display are left as they are.
        If Dt.Rows.Count > 0 Then
            If Dt.Rows(0).Item("LATITUDE").ToString = "0" Or Dt.Rows(0).Item("LONGITUDE").ToString = "0" Then
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If Dt.Rows(0).Item("LATITUDE").ToString <> "" Or Dt.Rows(0).Item("LONGITUDE").ToString <> "" Then
                    Dim cGeoData As GalleZa.C_GeoData
                    cGeoData = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                    Dim transformed_geodata As GalleZa.GeoPoint = cGeoData.ConvertToWGS84(New GalleZa.GeoPoint(Dt.Rows(0).Item("LATITUDE"), Dt.Rows(0).Item("LONGITUDE")), CType(Dt.Rows(0).Item("SRID").ToString, Integer))
                    If Not transformed_geodata.IsEmpty Then
                        uctGeoPositionLat.Value = transformed_geodata.Wgs84_Latit
                        uctGeoPositionLong.Value = transformed_geodata.Wgs84_Longit
                    End If
                End If
            End If
            uctGeoPosition_ValueChanged()
        End If
        Dt = Nothing
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLogistikoordinator_ValueChanged() Handles uchLogistikoordinator.ValueChanged
        ' A coordinator that differs from the customer clears the coordinates; when the two match,
        ' the coordinates are kept.
        If uchKunde.ValueID <> uchLogistikoordinator.ValueID Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        End If
    End Sub
    '---------------------------------------------------------------------
    Private Sub uctSymbol_ValuePressCtrl() Handles uctPoiSymbol.ValuePressCtrl
        ' The symbol picker is shown in an OK/Cancel dialog titled with the field caption; only OK
        ' writes the chosen symbol type, which CheckData later checks against the marker enum.
        Dim srect As GeoElementSymbolControl = New GeoElementSymbolControl()
        If DevExpress.XtraEditors.XtraDialog.Show(srect, uctPoiSymbol.ValueCaption, MessageBoxButtons.OKCancel) = DialogResult.OK Then
            uctPoiSymbol.Value = srect.GetSymbolType()
        End If
        srect.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchAbfOrt_ValuePressCtrl() Handles uchAbfOrt.ValuePressCtrl
        Dim sql As String
        sql = "SELECT ADR_LAGERPLATZ.ID,ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name', ADR_LAGERPLATZ.LAGERNAME AS 'Lagername', " & _
              "ADR_LAGERPLATZ.PLZ AS 'PLZ', ADR_LAGERPLATZ.ORT AS 'Ort', ADR_LAGERPLATZ.TECH_EMAIL AS 'Techn. Email' " & _
              " FROM ADR_LAGERPLATZ" & _
              " LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" & _
              " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"
        ' strh receives the chosen IDs from the help dialog and is put into an IN list, so several
        ' places can be chosen at once.
        Dim strh As String = ""
        Dim adr_sub_nazev As String = ""
        ' The current uchSublieferant or uchLieferant name goes to the dialog, chosen by the same
        ' type-4 rule as elsewhere.
        Dim is_abh As Boolean = C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4
        If is_abh Then
            adr_sub_nazev = uchSublieferant.ValueLong()
        Else
            adr_sub_nazev = uchLieferant.ValueLong()
        End If
        Dim fAbfrOrt As New F_AbfrOrt_Help()
        ' The dialog receives the language, caption, place table, this control's position and
        ' size, the zoom and the party name.
        If fAbfrOrt.Run(C_Loc.Language, uchAbfOrt.ValueCaption, strh, DorlaVex.C_Data.Table(sql), Me.Left, Me.Top, Me.Height, Me.Width, 0, 0, LanviVo.C_SharedData.Zoom, adr_sub_nazev) Then
            If strh <> "" Then
                Dim select_txt As String
                Dim pz_col As String = ("LAGERNAME")
                select_txt = "SELECT " & pz_col & " AS LAGER " & _
                  "FROM ADR_LAGERPLATZ" & _
                  " WHERE ID IN ( " & strh & ") "
                uchAbfOrt.ValuePressCtrlOK = "ID"
                Dim Dat As DataTable = DorlaVex.C_Data.Table(select_txt)

                If Dat.Rows.Count > 0 Then
                    ' ValueID holds the raw ID list text and Value joins the names with ", " in
                    ' query order; for example, IDs "3,8" for places X and Y give "X, Y".
                    uchAbfOrt.ValueID = strh
                    uchAbfOrt.Value = String.Join(", ", Dat.Rows.Cast(Of DataRow)().Select(Function(r) r("LAGER").ToString()))
                End If
                Dat = Nothing
            End If
        End If
        fAbfrOrt.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchEinkaufer_ValueDataSource() Handles uchEinkaufer.ValueDataSource
        ' Each party lookup builds its list from a numbered selection definition (here
        ' ADR_JALVEVIA_2_HELP) limited to the chosen ACL org; a WHERE clause is added only when
        ' the definition returns one.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_2_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchEinkaufer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchEinkaufer_ValuePressCtrl() Handles uchEinkaufer.ValuePressCtrl
        ' The search dialog starts from the current ID with the same selection key and org; when
        ' it succeeds, ValuePressCtrlOK is set to "ID".
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchEinkaufer.ValueID, "ADR_JALVEVIA_2_HELP", "0" & uchACLOrg.ValueID) Then
            uchEinkaufer.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        ' Same pattern for uchKunde with key ADR_JALVEVIA_1_HELP.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_1_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchKunde, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        ' Search uses the same key as the list above, so both offer the same addresses.
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchKunde.ValueID, "ADR_JALVEVIA_1_HELP", "0" & uchACLOrg.ValueID) Then
            uchKunde.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource
        ' uchLieferant uses key ADR_JALVEVIA_3_HELP.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_3_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchLieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchLieferant.ValueID, "ADR_JALVEVIA_3_HELP", "0" & uchACLOrg.ValueID) Then
            uchLieferant.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchSublieferant_ValueDataSource() Handles uchSublieferant.ValueDataSource
        ' uchSublieferant uses key ADR_JALVEVIA_4_HELP.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_4_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchSublieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchSublieferant_ValuePressCtrl() Handles uchSublieferant.ValuePressCtrl
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchSublieferant.ValueID, "ADR_JALVEVIA_4_HELP", "0" & uchACLOrg.ValueID) Then
            uchSublieferant.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLogistikoordinator_ValueDataSource() Handles uchLogistikoordinator.ValueDataSource
        ' uchLogistikoordinator uses key ADR_JALVEVIA_9_HELP.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_9_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchLogistikoordinator, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLogistikoordinator_ValuePressCtrl() Handles uchLogistikoordinator.ValuePressCtrl
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchLogistikoordinator.ValueID, "ADR_JALVEVIA_9_HELP", "0" & uchACLOrg.ValueID) Then
            uchLogistikoordinator.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLogistikansprechpartnerr_ValueDataSource() Handles uchLogistikansprechpartner.ValueDataSource
        ' uchLogistikansprechpartner uses key ADR_JALVEVIA_10_HELP.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_10_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchLogistikansprechpartner, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLogistikansprechpartner_ValuePressCtrl() Handles uchLogistikansprechpartner.ValuePressCtrl
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchLogistikansprechpartner.ValueID, "ADR_JALVEVIA_10_HELP", "0" & uchACLOrg.ValueID) Then
            uchLogistikansprechpartner.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchAbholadresse_ValueDataSource() Handles uchAbholadresse.ValueDataSource
        ' uchAbholadresse uses key ADR_JALVEVIA_8_HELP.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_8_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchAbholadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchAbholadresse_ValuePressCtrl() Handles uchAbholadresse.ValuePressCtrl
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchAbholadresse.ValueID, "ADR_JALVEVIA_8_HELP", "0" & uchACLOrg.ValueID) Then
            uchAbholadresse.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchVorschlagFrachter_ValueDataSource() Handles uchVorschlagFrachter.ValueDataSource
        ' uchVorschlagFrachter uses key ADR_JALVEVIA_6_HELP, matching type 6 in
        ' uchVertragKV_ValueChanged.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_6_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchVorschlagFrachter, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchTransporteur_ValuePressCtrl() Handles uchVorschlagFrachter.ValuePressCtrl
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchVorschlagFrachter.ValueID, "ADR_JALVEVIA_6_HELP", "0" & uchACLOrg.ValueID) Then
            uchVorschlagFrachter.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLieferadresse_ValueDataSource() Handles uchVorschlagZieladresse.ValueDataSource
        ' uchVorschlagZieladresse uses key ADR_JALVEVIA_12_HELP, matching type 12 in
        ' uchVertragKV_ValueChanged.
        Dim data_from As String = ""
        Dim data_where As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_12_HELP", data_from, data_where, "0" & uchACLOrg.ValueID)
        LanviVo.C_Comm.uchSQL(uchVorschlagZieladresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & data_from & _
                    IIf(data_where = "", "", " WHERE " & data_where))
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchLieferadresse_ValuePressCtrl() Handles uchVorschlagZieladresse.ValuePressCtrl
        Dim f As F_Adresse_Suchen = New F_Adresse_Suchen
        If f.Run(uchVorschlagZieladresse.ValueID, "ADR_JALVEVIA_12_HELP", "0" & uchACLOrg.ValueID) Then
            uchVorschlagZieladresse.ValuePressCtrlOK = "ID"
        End If
        f.Dispose()
    End Sub
    '---------------------------------------------------------------------
    Private Sub UchKunde_ValueChanged() Handles uchKunde.ValueChanged
        ' Copies the customer into the delivery-address suggestion only while that field is empty,
        ' so a chosen address is never overwritten; ValueCheck then checks the copy.
        If uchKunde.ValueID <> "" AndAlso uchVorschlagZieladresse.ValueID = "" Then
            With uchVorschlagZieladresse
                .ValueID = uchKunde.ValueID
                .Value = uchKunde.Value
                .ValueLong = uchKunde.ValueLong
                .ValueCheck()
            End With
        End If
    End Sub
    '---------------------------------------------------------------------
    Private Sub UchLieferant_ValueChanged() Handles uchLieferant.ValueChanged
        ' With pickup type 3, a chosen uchLieferant becomes the pickup address when none is set
        ' yet; type 4 is handled in UchSublieferant_ValueChanged, so only one of the two applies.
        If uchLieferant.ValueID <> "" AndAlso uchAbholadresse.ValueID = "" AndAlso
            C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 3 Then 'lieferant
            With uchAbholadresse
                .ValueID = uchLieferant.ValueID
                .Value = uchLieferant.Value
                .ValueLong = uchLieferant.ValueLong
                .ValueCheck()
            End With
        End If

    End Sub
    '---------------------------------------------------------------------
    Private Sub UchSublieferant_ValueChanged() Handles uchSublieferant.ValueChanged
        ' With pickup type 4, a chosen uchSublieferant fills an empty pickup address in the same
        ' way.
        If uchSublieferant.ValueID <> "" AndAlso uchAbholadresse.ValueID = "" AndAlso
            C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4 Then 'sublieferant
            With uchAbholadresse
                .ValueID = uchSublieferant.ValueID
                .Value = uchSublieferant.Value
                .ValueLong = uchSublieferant.ValueLong
                .ValueCheck()
            End With
        End If

    End Sub
    '---------------------------------------------------------------------
    Private Sub ucdDatumVon_ValueChanged() Handles ucdDatumVon.ValueChanged
        ' Clearing the date also clears its time, so no old time stays on screen; SaveData writes
        ' NULL for an empty date in any case.
        If ucdDatumVon.Value = "" Then
            teDatumVon.EditValue = Nothing
        End If
    End Sub
    '---------------------------------------------------------------------
    Private Sub ucdDatumBis_ValueChanged() Handles ucdDatumBis.ValueChanged
        ' Same rule for the end date and its time.
        If ucdDatumBis.Value = "" Then
            teDatumBis.EditValue = Nothing
        End If
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchVertragKV_ValueDataSource() Handles uchVertragKV.ValueDataSource
        ' The contract list comes from the shared helper for the current org; no org becomes 0.
        Dim sql = C_LogistikJALVEVIA_Comm.SQL_DataSource_VertragKV("0" & uchACLOrg.ValueID)
        C_Comm.uchSQL(uchVertragKV, sql)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchVertragKV_ValuePressCtrl() Handles uchVertragKV.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKV(uchVertragKV, "0" & uchACLOrg.ValueID)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchVertragKunde_ValueDataSource() Handles uchVertragKunde.ValueDataSource
        ' The customer contract list uses the same org filter.
        Dim sql = C_LogistikJALVEVIA_Comm.SQL_DataSource_Vertrag_Kunde("0" & uchACLOrg.ValueID)
        C_Comm.uchSQL(uchVertragKunde, sql)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchVertragKunde_ValuePressCtrl() Handles uchVertragKunde.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKunde(uchVertragKunde, "0" & uchACLOrg.ValueID)
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchACLOrg_ValueChanged() Handles uchACLOrg.ValueChanged
        ' Both contract lists depend on the org, so both chosen contracts are checked again after
        ' it changes.
        uchVertragKV.ValueCheck()
        uchVertragKunde.ValueCheck()
    End Sub
    '---------------------------------------------------------------------
    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged
        ' These three lists filter on Holzsorte, so their current values are checked again when it
        ' changes.
        uchHolzart.ValueCheck()
        uchGKL.ValueCheck()
        uchSTKL.ValueCheck()
    End Sub
End Class
