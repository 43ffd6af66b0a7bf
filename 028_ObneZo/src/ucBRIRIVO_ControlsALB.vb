' Edits one ANLIEFERBESTAETIGUNG record, or a template of it, through grouped lookup and text
' controls. Init configures the control, ValueData sets the fixed lookup lists, RefreshData fills
' every field from the database or applies defaults for a new record, CheckData validates, and
' SaveData writes everything back and returns the record ID. The field ID_Kopf is the shared key:
' 0 marks a record that is not stored yet, and SaveData replaces it with the new ID after the
' insert. Change handlers cascade values from a BEREITSMELDUNG to the VERTRAG_KOPF and parties,
' and from a VERTRAG_KOPF to terms, goods data and coordinates. Fields whose control reports
' ValueLock are skipped by most of these cascades, and coordinates are kept as WGS84 text and
' stored in GEO_POSITION.
Option Explicit On
Public Class ucBRIRIVO_ControlsALB
    ''' <summary>
    ''' Key of the edited ANLIEFERBESTAETIGUNG row, where 0 means new and unsaved. RefreshData
    ''' applies defaults for 0, CheckData runs the generator check for 0, and SaveData inserts for 0
    ''' and then stores the new ID here, so a second save updates instead of inserting again.
    ''' </summary>
    Dim ID_Kopf As Integer
    ''' <summary>
    ''' True when a template is edited. RefreshData then skips the BEREITSMELDUNG fields and number
    ''' generation, UniqueNummer compares only with other templates, and SaveData writes IST_VORLAGE
    ''' as 1.
    ''' </summary>
    Dim IsVorlage As Boolean
    ''' <summary>
    ''' Always the negation of the last EnableButtons argument. The map and coordinate dialogs
    ''' receive its negation again as their first argument.
    ''' </summary>
    Dim bolEditMode As Boolean
    ''' <summary>
    ''' Number generator created in Init. Init must therefore run before RefreshData, CheckData or
    ''' SaveData, which all call into it.
    ''' </summary>
    Private Cl_GenNr As C_GenNr
    ''' <summary>
    ''' Localized strings loaded in Init. Only key "2864" is read from them, as the number caption
    ''' in template mode.
    ''' </summary>
    Private ColString As Collection = Nothing


    ''' <summary>
    ''' Must be called once before the data methods. It loads the form texts first and then creates
    ''' the number generator. It also passes the same key and template flag to the document
    ''' sub-control ucBemDoc.
    ''' </summary>
    Public Sub Init(_ID_Kopf As Integer, Optional _IsVorlage As Boolean = False)
        ID_Kopf = _ID_Kopf
        IsVorlage = _IsVorlage
        ColString = MidetorLocCore.C_Loc.LoadColString(1, "2864", "")
        MidetorLocCore.C_Loc.LoadFormStrings(Me, Me.GetType.Name, True)
        ' In template mode the number field shows the caption loaded under key "2864" instead of
        ' its normal caption.
        If IsVorlage Then uctNummer.ValueCaption = ColString("2864")


        Cl_GenNr = New C_GenNr("ANLIEFERBESTAETIGUNG")
        ' A new record still has key 0 here, which is why SaveData hands ucBemDoc the real ID
        ' again after the insert.
        ucBemDoc.Init(ID_Kopf, SoltaRo.JalveviaType.Anlieferung.Table, IsVorlage)

        '=================================================================================================================
        ucnLange.ValueSize = 2 + LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLange.ValueDecimal = ucnLange.ValueSize - 2

    End Sub
    ''' <summary>
    ''' Value True locks both field groups and leaves the control out of edit mode. False unlocks
    ''' them and sets bolEditMode. The document sub-control receives Value unchanged, not inverted.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean)
        bolEditMode = Not (Value)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not (Value), gcControls1)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (Value), gcControls2)
        ucBemDoc.EnableButtons(Value)
    End Sub
    ''' <summary>
    ''' Loads the record through midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_SEL and copies each column
    ''' into its control; most lookups take an ID, a short Value and a long ValueLong text. For
    ''' ID_Kopf = 0 it then sets defaults. It returns the row so the caller can read further
    ''' columns.
    ''' </summary>
    Public Function RefreshData() As DataRow
        Dim Row As DataRow
        Dim Tab As DataTable
        Dim S As String

        S = "midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_SEL"
        ' The key is passed as a bound Int32 parameter, unlike the concatenated queries elsewhere
        ' in this control.
        Dim mySqlParameter() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_ANLIEFERBESTAETIGUNG", ID_Kopf)}
        Tab = DorlaVex.C_Data.Table(S, mySqlParameter)

        ' When no row matches, for example for ID_Kopf = 0, a new row with the same columns is
        ' used. All its items are DBNull, so each ToString below yields "" and the controls are
        ' cleared rather than failing.
        If Tab.Rows.Count = 0 Then Row = Tab.NewRow Else Row = Tab.Rows(0)
        Tab = Nothing

        ' For templates the uchBM and JALVEVIA Bereitsmeldung fields are not touched.
        If Not (IsVorlage) Then
            uchBM.ValueID = Row.Item("ID_BEREITSMELDUNG").ToString
            uchBM.Value = Row.Item("BER_NR").ToString
            uctJALVEVIABereitsmeldungNr.Value = Row.Item("JALVEVIA_BM_NR").ToString
        End If
        uctNummer.Value = Row.Item("NUMMER").ToString
        uctNummerExtern.Value = Row.Item("NUMMER_EXTERN").ToString
        ' Stored, non-template records get a read-only number unless the generator allows manual
        ' edits. New records and templates keep the number editable.
        If Not (IsVorlage) And ID_Kopf > 0 Then uctNummer.ValueLock = Not (Cl_GenNr.AllowManualEdit)

        '=====================================================================================================================
        ucdDatumVon.Value = Row.Item("DATUM_VON")
        ' A DBNull date converts to "", so an empty date also empties the time editor.
        If Row.Item("DATUM_VON").ToString = "" Then
            teDatumVon.EditValue = Nothing
        Else
            Dim S_ZeitVon As Date = CDate(Row.Item("DATUM_VON"))
            ' Each part is padded by prefixing "0" and keeping the right two characters: 7 gives
            ' "07", and 14 gives "014" and then "14". A stored 07:05:59 shows as "07:05", so
            ' seconds are dropped.
            teDatumVon.EditValue = Strings.Right("0" & S_ZeitVon.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & S_ZeitVon.TimeOfDay.Minutes, 2)
        End If
        '=====================================================================================================================
        ucdDatumBis.Value = Row.Item("DATUM_BIS")
        If Row.Item("DATUM_BIS").ToString = "" Then
            teDatumBis.EditValue = Nothing
        Else
            Dim S_ZeitBis As Date = CDate(Row.Item("DATUM_BIS"))
            teDatumBis.EditValue = Strings.Right("0" & S_ZeitBis.TimeOfDay.Hours, 2) & ":" & Strings.Right("0" & S_ZeitBis.TimeOfDay.Minutes, 2)
        End If
        '=====================================================================================================================
        uchACLOrg.ValueID = Row.Item("ID_ACL_ORG").ToString
        uchACLOrg.Value = Row.Item("ACL_ORGKURZ").ToString
        uchACLOrg.ValueLong = Row.Item("ACL_ORGLANG").ToString

        ' VERTRAG_KOPF of the record and the external number text taken from LIEFERANT_VERTRAG_NR.
        uchVertragKV.ValueID = Row.Item("ID_VERTRAG_KOPF").ToString
        uchVertragKV.Value = Row.Item("VERTRAG_KOPF_NUMMER").ToString
        uctVertragNrExtKV.Value = Row.Item("LIEFERANT_VERTRAG_NR").ToString
        '=====================================================================================================================
        uchIncoterm.ValueID = Row.Item("ID_T_LIEFERART").ToString
        uchIncoterm.Value = Row.Item("T_LIEFERART_KURZ").ToString
        uchIncoterm.ValueLong = Row.Item("T_LIEFERART_LANG").ToString
        '=====================================================================================================================
        uchVertragKunde.ValueID = Row.Item("ID_VERTRAG_KOPF_KUNDE").ToString
        uchVertragKunde.Value = Row.Item("VERTRAG_KOPF_KUNDE_NUMMER").ToString
        uchIncotermKunde.ValueID = Row.Item("ID_T_LIEFERART_KUNDE").ToString
        uchIncotermKunde.Value = Row.Item("T_LIEFERART_KUNDE_KURZ").ToString
        uchIncotermKunde.ValueLong = Row.Item("T_LIEFERART_KUNDE_LANG").ToString
        uctVertragNrExtKunde.Value = Row.Item("KUNDE_VERTRAG_NR").ToString
        'LOGISTIKANFORDERUNG === LOGISTIKANFORDERUNG === LOGISTIKANFORDERUNG
        uchKunde.ValueID = Row.Item("ID_ADR_KUNDE").ToString
        uchKunde.Value = Row.Item("ADR_KUNDE_NUMMER").ToString
        uchKunde.ValueLong = Row.Item("ADR_KUNDE_KURZBEZEICHNUNG").ToString
        uctJALVEVIAKunde.Value = Row.Item("JALVEVIA_ADR_KUNDE").ToString

        uchLieferadresse.ValueID = Row.Item("ID_ADR_LIEFERUNG").ToString
        uchLieferadresse.Value = Row.Item("ADR_LIEFERUNG_NUMMER").ToString
        uchLieferadresse.ValueLong = Row.Item("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString
        uctJALVEVIALieferadresse.Value = Row.Item("JALVEVIA_ADR_LIEFERUNG").ToString

        uchEinkaufer.ValueID = Row.Item("ID_ADR_EINKAUFER").ToString
        uchEinkaufer.Value = Row.Item("ADR_EINKAUFER_NUMMER").ToString
        uchEinkaufer.ValueLong = Row.Item("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
        uctJALVEVIAEinkaufer.Value = Row.Item("JALVEVIA_ADR_EINKAUFER").ToString

        uchLieferant.ValueID = Row.Item("ID_ADR_LIEFERANT").ToString
        uchLieferant.Value = Row.Item("ADR_LIEFERANT_NUMMER").ToString
        uchLieferant.ValueLong = Row.Item("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString
        uctJALVEVIALieferant.Value = Row.Item("JALVEVIA_ADR_LIEFERANT").ToString

        uchSublieferant.ValueID = Row.Item("ID_ADR_SUBLIEFERANT").ToString
        uchSublieferant.Value = Row.Item("ADR_SUBLIEFERANT_NUMMER").ToString
        uchSublieferant.ValueLong = Row.Item("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString
        uctJALVEVIASublieferant.Value = Row.Item("JALVEVIA_ADR_SUBLIEFERANT").ToString

        uchLogistikoordinator.ValueID = Row.Item("ID_ADR_LOGISTIKKOORDINATOR").ToString
        uchLogistikoordinator.Value = Row.Item("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
        uchLogistikoordinator.ValueLong = Row.Item("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString
        uctJALVEVIALogistikoordinator.Value = Row.Item("JALVEVIA_ADR_LOGISTIKKOORDINATOR").ToString

        uchLogistikansprechpartner.ValueID = Row.Item("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
        uchLogistikansprechpartner.Value = Row.Item("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
        uchLogistikansprechpartner.ValueLong = Row.Item("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString
        uctJALVEVIALogistikansprechpartner.Value = Row.Item("JALVEVIA_ADR_ANSPRECHPARTNER").ToString

        uchTransporteur.ValueID = Row.Item("ID_ADR_TRANSPORTER").ToString
        uchTransporteur.Value = Row.Item("ADR_TRANSPORTER_NUMMER").ToString
        uchTransporteur.ValueLong = Row.Item("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString
        uctJALVEVIATransporteur.Value = Row.Item("JALVEVIA_ADR_TRANSPORTER").ToString


        uchAbholadresse.ValueID = Row.Item("ID_ADR_ABHOLADRESSE").ToString
        uchAbholadresse.Value = Row.Item("ADR_ABHOLADRESSE_NUMMER").ToString
        uchAbholadresse.ValueLong = Row.Item("ADR_ABHOLADRESSE_KURZBEZEICHNUNG").ToString
        uctJALVEVIAAbholadresse.Value = Row.Item("JALVEVIA_ADR_ABHOLADRESSE").ToString

        ' uchAbfOrt can hold a comma-separated list of ADR_LAGERPLATZ IDs when it is chosen
        ' through its Ctrl dialog.
        uchAbfOrt.ValueID = Row.Item("ID_ADR_LAGERPLATZ").ToString
        uchAbfOrt.Value = Row.Item("ADR_LAGERPLATZ_LAGERNAME").ToString

        ' STKL, Holzart and GKL lists are all filtered by the chosen Holzsorte, see their data
        ' source handlers.
        uchSTKL.ValueID = Row.Item("ID_T_STKL").ToString
        uchSTKL.Value = Row.Item("T_STKL_KURZ").ToString
        uchSTKL.ValueLong = Row.Item("T_STKL_LANG").ToString


        ' LAENGE is shown with the decimal places configured in Init.
        ucnLange.Value = Row.Item("LAENGE").ToString


        '=====================================================================================================================
        If Row.Item("LATITUDE").ToString = "0" Or Row.Item("LONGITUDE").ToString = "0" Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        Else
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            If Row.Item("LATITUDE").ToString <> "" Or Row.Item("LONGITUDE").ToString <> "" Then
                ' The stored point is converted from the SRID in the row to WGS84, with the
                ' STANDART_SRID setting given to C_GeoData. The VERTRAG_KOPF, BEREITSMELDUNG and
                ' ADR_LAGERPLATZ handlers repeat this conversion.
                Dim ObjGeoPoint = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(CStr(Row.Item("LATITUDE")), CStr(Row.Item("LONGITUDE"))), CInt(Row.Item("SRID").ToString()))
                If Not ObjGeoPoint.IsEmpty Then
                    uctGeoPositionLat.Value = CStr(ObjGeoPoint.Wgs84_Latit)
                    uctGeoPositionLong.Value = CStr(ObjGeoPoint.Wgs84_Longit)
                End If
            End If
        End If

        '=====================================================================================================================
        uchTransportmittel.ValueID = Row.Item("ID_T_TRANSPORTMITTEL").ToString
        uchTransportmittel.Value = Row.Item("T_TRANSPORTMITTEL_KURZ").ToString
        uchTransportmittel.ValueLong = Row.Item("T_TRANSPORTMITTEL_LANG").ToString
        '=====================================================================================================================
        ucnMenge.Value = Row.Item("MENGE").ToString
        uchME.ValueID = Row.Item("ID_T_ME").ToString
        uchME.Value = Row.Item("T_ME_KURZ").ToString
        uchME.ValueLong = Row.Item("T_ME_LANG").ToString
        '=====================================================================================================================
        uchHolzart.ValueID = Row.Item("ID_T_HOLZART").ToString
        uchHolzart.Value = Row.Item("T_HOLZART_KURZ").ToString
        uchHolzart.ValueLong = Row.Item("T_HOLZART_LANG").ToString

        uchGKL.ValueID = Row.Item("ID_T_GKL").ToString
        uchGKL.Value = Row.Item("T_GKL_KURZ").ToString
        uchGKL.ValueLong = Row.Item("T_GKL_LANG").ToString

        uchHolzsorte.ValueID = Row.Item("ID_T_HOLZSORTE").ToString
        uchHolzsorte.Value = Row.Item("T_HOLZSORTE_KURZ").ToString
        uchHolzsorte.ValueLong = Row.Item("T_HOLZSORTE_LANG").ToString

        ' Defaults for a new record, applied after the empty row has cleared all fields. Customer
        ' and organisation come from the current user's ACL, followed by a generated number and
        ' default times.
        If ID_Kopf = 0 Then

            ' The default customer is the ADR linked to the current ACL entry. With no such row,
            ' uchKunde stays empty from the load above.
            Dim TabAdr_Kunde As DataTable = DorlaVex.C_Data.Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG " & _
                "FROM ADR LEFT JOIN ACL ON ACL.ID_ADR = ADR.ID " & _
                "WHERE ACL.ID = " & LanviVo.C_SharedData.ID_ACL)
            If TabAdr_Kunde.Rows.Count > 0 Then
                uchKunde.ValueID = TabAdr_Kunde.Rows(0).Item("ID").ToString
                uchKunde.Value = TabAdr_Kunde.Rows(0).Item("NUMMER").ToString
                uchKunde.ValueLong = TabAdr_Kunde.Rows(0).Item("KURZBEZEICHNUNG").ToString
                uchKunde.ValueCheck()
            End If
            TabAdr_Kunde = Nothing

            ' The organisation defaults to the current ACL entry and is set to empty text when
            ' that entry is missing.
            Dim TabACL_ORG As DataTable = DorlaVex.C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID = " & LanviVo.C_SharedData.ID_ACL)
            If TabACL_ORG.Rows.Count > 0 Then
                uchACLOrg.ValueID = TabACL_ORG.Rows(0).Item("ID").ToString
                uchACLOrg.Value = TabACL_ORG.Rows(0).Item("KURZ").ToString
                uchACLOrg.ValueLong = TabACL_ORG.Rows(0).Item("LANG").ToString
            Else uchACLOrg.Value = ""
            End If
            TabACL_ORG = Nothing

            ' A number is generated only for non-templates and only when the generator reports it
            ' possible. Otherwise uctNummer stays empty, and CheckData cannot return True until
            ' one is entered.
            If Not (IsVorlage) AndAlso Cl_GenNr.isPossibleGen Then Cl_GenNr.gen(uctNummer, 0)
            '=====================================================================================================================
            teDatumVon.EditValue = Date.Now.Date.AddDays(1)
            ucdDatumVon.Value = Date.Now.Date
            '=====================================================================================================================
            teDatumBis.EditValue = Date.Now.Date.AddDays(1).AddMinutes(-1)
        End If

        ' The document list is refreshed last, after all fields have been set.
        ucBemDoc.RefreshData(0)

        ' For a missing record this is the detached empty row, not a row of any table.
        Return Row
    End Function
    ''' <summary>
    ''' Sets the data sources of lookups that do not depend on other fields. These are the
    ''' organisations from the shared ACL query and the allowed Holzsorte, ME rows flagged HOLZ, and
    ''' Transportmittel, each sorted by LDNR.
    ''' </summary>
    Public Sub ValueData()
        LanviVo.C_Comm.uchSQL(uchACLOrg, CalneRio.C_Uni.SQL_ACL_USER_ALL(False))

        Dim S As String = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG   FROM T_HOLZSORTE " _
               & " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " _
               & " ORDER BY T_HOLZSORTE.LDNR "
        LanviVo.C_Comm.uchSQL(uchHolzsorte, S)

        S = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG  FROM T_ME " _
                   & " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1 " _
                   & " ORDER BY T_ME.LDNR "
        LanviVo.C_Comm.uchSQL(uchME, S)

        LanviVo.C_Comm.uchSQL(uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ," _
            & "T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL " _
            & "WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 ORDER BY T_TRANSPORTMITTEL.LDNR")
    End Sub

    ''' <summary>
    ''' Returns True only when the required fields of both groups are filled, the number is not used
    ''' by another record of the same kind, the generator check passes for new records, and a number
    ''' exists. A date conflict with the VERTRAG_KOPF only shows an information message and does not
    ''' block.
    ''' </summary>
    Public Function CheckData() As Boolean
        Dim tab As DataTable
        CheckData = False

        ' Each group box is checked in turn, and the first failing group ends the check with
        ' False.
        If Not (LanviVo.C_Layout.RequiredCheckDX("", gcControls1)) Then Exit Function
        If Not (LanviVo.C_Layout.RequiredCheckDX("", gcControls2)) Then Exit Function

        ' SqlId turns an empty VERTRAG_KOPF ID into 0 and a non-numeric one into NULL, so the
        ' statement stays valid SQL when nothing is chosen.
        tab = DorlaVex.C_Data.Table("SELECT  DATUM_LIEFER_VON,DATUM_LIEFER_BIS FROM VERTRAG_KOPF WHERE ID = " & SqlId(uchVertragKV.ValueID))
        If tab.Rows.Count > 0 Then
            ' Warns when the delivery window of the VERTRAG_KOPF starts after DATUM_VON or ends
            ' before DATUM_BIS, and skips NULL ends. For example, a window starting on the 10th
            ' with Von on the 5th shows the message.
            If (Not IsDBNull(tab.Rows(0).Item("DATUM_LIEFER_VON")) AndAlso tab.Rows(0).Item("DATUM_LIEFER_VON") > ucdDatumVon.ValueDate) OrElse (Not IsDBNull(tab.Rows(0).Item("DATUM_LIEFER_BIS")) AndAlso tab.Rows(0).Item("DATUM_LIEFER_BIS") < ucdDatumBis.ValueDate) Then
                LanviVo.C_MssgBox.Meldung("IN-LG-01", LanviVo.ucMssgBoxTyp.Information, "", "")
            End If
        End If
        tab = Nothing

        ' UniqueNummer returns True when a duplicate exists, so True here means the number is
        ' already taken.
        If UniqueNummer() Then
            LanviVo.C_MssgBox.Meldung("FE-GL-02", LanviVo.ucMssgBoxTyp.Error, "", "")
            ' Focus moves to the number so the user can change it at once.
            uctNummer.Focus()
        ElseIf Not (IsVorlage) AndAlso ID_Kopf = 0 AndAlso Not Cl_GenNr.Check() Then
        ElseIf uctNummer.Value = "" Then
            ' An empty number means nothing was generated or entered, and a fixed text message is
            ' shown.
            LanviVo.C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", LanviVo.ucMssgBoxTyp.Error, "", "")
        Else
            CheckData = True
        End If

    End Function
    ''' <summary>
    ''' A new record is first inserted through a stored procedure to obtain its ID and is then
    ''' locked. After that, all fields are written, the date-times are rewritten with their time
    ''' parts, the documents are saved, and the GEO_POSITION row is created, updated or deleted.
    ''' Returns the record ID.
    ''' </summary>
    Public Function SaveData() As Integer
        Dim LastNR_ As Integer
        Dim S As String
        Dim tmpID_GEO As String
        Dim ObjGeo As GalleZa.C_CoordWGS84

        If ID_Kopf = 0 Then
            ' The generator's LastNr is passed as pNUMBER_ along with the number text. The
            ' procedure's first cell of its first row is taken as the new ID.
            LastNR_ = Cl_GenNr.LastNr
            ID_Kopf = CInt(DorlaVex.C_Data.Table("midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_INS", New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindNVarCh("pNUMMER", 50, uctNummer.Value), DorlaVex.C_Data.ParBindInt32("pNUMBER_", LastNR_), _
                                                            DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL), _
                                                            DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User)}).Rows(0).Item(0))
            ' The lock is taken right after the insert under the new ID.
            LanviVo.C_Lock.LockOn("ID_ANLIEFERBESTAETIGUNG", ID_Kopf)
        End If

        ' Each pair maps a column either to a control or to a fixed value. The changing user and
        ' "GETDATE()" are written on every save. IST_VORLAGE is "1" for templates and "0"
        ' otherwise. DATUM_VON and DATUM_BIS are written from the date controls here and
        ' overwritten with date plus time just below.
        LanviVo.C_Layout.ExecuteFormatSQL("ANLIEFERBESTAETIGUNG", "ID", ID_Kopf, {{"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User}, {"ID_ACL_ORG ", uchACLOrg},
                                                       {"DATUM_ANDERUNG", "GETDATE()"},
                                                       {"NUMMER", uctNummer},
                                                       {"NUMMER_EXTERN", uctNummerExtern},
                                                       {"ID_BEREITSMELDUNG", uchBM},
                                                       {"DATUM_VON", ucdDatumVon},
                                                       {"DATUM_BIS", ucdDatumBis},
                                                       {"ID_VERTRAG_KOPF", uchVertragKV},
                                                       {"LIEFERANT_VERTRAG_NR", uctVertragNrExtKV},
                                                       {"ID_VERTRAG_KOPF_KUNDE", uchVertragKunde},
                                                       {"KUNDE_VERTRAG_NR", uctVertragNrExtKunde},
                                                       {"ID_ADR_KUNDE", uchKunde},
                                                       {"ID_ADR_EINKAUFER", uchEinkaufer},
                                                       {"ID_ADR_LIEFERUNG", uchLieferadresse},
                                                       {"ID_ADR_LIEFERANT", uchLieferant},
                                                       {"ID_ADR_SUBLIEFERANT", uchSublieferant},
                                                       {"ID_ADR_LOGISTIKKOORDINATOR", uchLogistikoordinator},
                                                       {"ID_ADR_LOGISTIKANSPRECHPARTNER", uchLogistikansprechpartner},
                                                       {"ID_ADR_TRANSPORTER", uchTransporteur},
                                                       {"ID_ADR_ABHOLADRESSE", uchAbholadresse},
                                                       {"ID_T_TRANSPORTMITTEL", uchTransportmittel},
                                                       {"ID_ADR_LAGERPLATZ", uchAbfOrt},
                                                       {"MENGE", ucnMenge},
                                                       {"ID_T_ME", uchME},
                                                       {"ID_T_HOLZART", uchHolzart},
                                                       {"ID_T_GKL", uchGKL},
                                                       {"ID_T_HOLZSORTE", uchHolzsorte},
                                                       {"ID_T_STKL", uchSTKL},
                                                       {"LAENGE", ucnLange},
                                                       {"IST_VORLAGE", If(Not (IsVorlage), "0", "1")}})


        ' Each date is formatted as dd.MM.yyyy and joined with the time editor text before
        ' conversion, so a date with "08:30" becomes "dd.MM.yyyy 08:30". An empty date writes
        ' NULL. This statement runs after ExecuteFormatSQL, so the time of day survives.
        S = "UPDATE ANLIEFERBESTAETIGUNG" &
            " SET  DATUM_VON = " & If(ucdDatumVon.Value <> "", CalbeTra.c_format.TransDateTime_toSQL(CalbeTra.c_format.to_string(ucdDatumVon.Value, "dd.MM.yyyy") & " " & teDatumVon.Text), "NULL") &
            ", DATUM_BIS = " & If(ucdDatumBis.Value <> "", CalbeTra.c_format.TransDateTime_toSQL(CalbeTra.c_format.to_string(ucdDatumBis.Value, "dd.MM.yyyy") & " " & teDatumBis.Text), "NULL") &
            " WHERE ID =0" & ID_Kopf
        DorlaVex.C_Data.ExecuteSQL(S)

        ' The document control gets the ID again because Init gave it 0 for a new record.
        ucBemDoc.Id_Kopf = ID_Kopf
        ucBemDoc.SaveData()

        ' Reads the current GEO_POSITION link, where "" means no position row exists yet. The "0"
        ' prefix works as in the update above, and the row exists because of the insert or the
        ' loaded key.
        tmpID_GEO = DorlaVex.C_Data.Table("SELECT ID_GEO_POSITION FROM ANLIEFERBESTAETIGUNG WHERE ID=0" & ID_Kopf).Rows(0).Item(0).ToString
        ' Starts from an empty coordinate so that a blank Lat or Long field is not valid WGS84 and
        ' leads to deletion.
        ObjGeo = New GalleZa.C_CoordWGS84("", "")

        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            ObjGeo = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        End If
        ' For missing or invalid coordinates, the link is set to NULL before the GEO_POSITION row
        ' is deleted, in one batch, so the record never points at a deleted row.
        If Not (ObjGeo.IsValidWGS84) Then
            If tmpID_GEO <> "" Then
                DorlaVex.C_Data.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET ID_GEO_POSITION = NULL WHERE ID = " & ID_Kopf &
                                " DELETE FROM GEO_POSITION WHERE ID = " & tmpID_GEO)
            End If
        Else
            ' The WGS84 values are turned into an SQL geometry point using the STANDART_SRID
            ' setting.
            Dim GeoSqlPoint As String = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).GetSQL_Geometry_Point(New GalleZa.GeoPoint(CStr(ObjGeo.Latitude), CStr(ObjGeo.Longitude)))
            If tmpID_GEO = "" Then
                ' INSERT and UPDATE are sent in one batch so that SCOPE_IDENTITY() returns the ID
                ' of this insert and links it to the record.
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                        " VALUES (" & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & GeoSqlPoint & ") " &
                        "UPDATE ANLIEFERBESTAETIGUNG Set ID_GEO_POSITION = (Select SCOPE_IDENTITY()) WHERE ID = " & ID_Kopf)
            Else
                ' An existing position row is updated in place, keeping its ID and the record's
                ' link to it.
                DorlaVex.C_Data.ExecuteSQL("UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & " , " &
                           " DATUM_ANDERUNG = GETDATE() , " &
                           "  GEO = " & GeoSqlPoint &
                           " WHERE ID =" & tmpID_GEO)
            End If
        End If
        ' For a new record this is the ID returned by the insert procedure.
        Return ID_Kopf
    End Function
    ''' <summary>
    ''' Each of these three forwards a document action to ucBemDoc and returns its result unchanged.
    ''' </summary>
    Public Function OnDocAdd()
        Return ucBemDoc.OnActionDocNew
    End Function
    Public Function OnDocOpen()
        Return ucBemDoc.OnActionDocOpen
    End Function
    Public Function OnDocDel()
        Return ucBemDoc.OnActionDocDelete
    End Function
    ''' <summary>
    ''' Opens the map with a starting point chosen in this order: the default map position, then the
    ''' converted position of the ADR linked through ID_ADR_KU of the VERTRAG_KOPF, then the field's
    ''' own coordinates if they are valid WGS84. Returns True only when the dialog confirms and both
    ''' returned texts are non-empty.
    ''' </summary>
    Public Function ShowCoordinate() As Boolean
        Dim C_Pos As New ZenroRa.C_GmapPoint
        Dim DefLat As Decimal = 0D
        Dim DefLong As Decimal = 0D
        Dim DefPos = CalneRio.C_Map.GetDefaultPosition()
        DefLat = DefPos.Lat
        DefLong = DefPos.Lng
        ' The marker carries the record ID, which is 0 for an unsaved record.
        C_Pos.ID = ID_Kopf
        Dim TabCoord As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.PLZ_ES,VERTRAG_KOPF.ORT_ES, " _
            & "ADR_LAGERPLATZ.LAGERNAME, " _
            & " GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID " _
            & "FROM VERTRAG_KOPF " _
            & " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" _
            & " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" _
            & " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION" _
            & " WHERE VERTRAG_KOPF.ID = " & SqlId(uchVertragKV.ValueID))
        If TabCoord.Rows.Count > 0 Then
            ' A point that converts to empty leaves the default position in place.
            If TabCoord.Rows(0).Item("LATITUDE").ToString <> "" Or TabCoord.Rows(0).Item("LONGITUDE").ToString <> "" Then
                Dim ObjGeoPoint = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(CStr(TabCoord.Rows(0).Item("LATITUDE")), CStr(TabCoord.Rows(0).Item("LONGITUDE"))), CInt(TabCoord.Rows(0).Item("SRID").ToString()))
                If Not ObjGeoPoint.IsEmpty Then
                    DefLat = CDec(ObjGeoPoint.Wgs84_Latit)
                    DefLong = CDec(ObjGeoPoint.Wgs84_Longit)
                End If
            End If
            ' Name, PLZ and Ort of the marker come from the ES storage place and address of the
            ' VERTRAG_KOPF. The tooltip joins them as "PLZ;Ort;Name".
            C_Pos.Name = TabCoord.Rows(0).Item("LAGERNAME").ToString
            C_Pos.AdressPLZ = TabCoord.Rows(0).Item("PLZ_ES").ToString
            C_Pos.AdressOrt = TabCoord.Rows(0).Item("ORT_ES").ToString
            C_Pos.Tooltip = C_Pos.AdressPLZ & ";" & C_Pos.AdressOrt & ";" & C_Pos.Name
        End If
        TabCoord = Nothing

        Dim objCoord As New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        ' Valid field coordinates take priority over both the VERTRAG_KOPF point and the default.
        C_Pos.Latitude = If(objCoord.IsValidWGS84, objCoord.Latitude, DefLat)
        C_Pos.Longtitude = If(objCoord.IsValidWGS84, objCoord.Longitude, DefLong)
        Dim X_WGS As String = ""
        Dim Y_WGS As String = ""
        Dim F1 As New CalneRio.F_GMap
        ' The dialog receives Not bolEditMode, and X_WGS and Y_WGS come back as latitude and
        ' longitude text.
        If (F1.Run(Not (bolEditMode), C_Pos, X_WGS, Y_WGS) = True) Then
            If X_WGS <> "" And Y_WGS <> "" Then
                uctGeoPositionLat.Value = X_WGS
                uctGeoPositionLong.Value = Y_WGS
                ' Refreshes the DMS display from the new field values.
                uctGeoPosition_ValueChanged()
                F1.Dispose()
                Return True
            End If
        End If
        ' The dialog is disposed on both return paths.
        F1.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' Returns True when another ANLIEFERBESTAETIGUNG row, with a different ID and the same
    ''' template flag, already has this number. An empty number returns False. Quotes are doubled so
    ''' a number such as O'1 stays inside the string literal. The COUNT converts to Boolean, so any
    ''' count above 0 gives True.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        UniqueNummer = False
        If uctNummer.Value <> "" Then UniqueNummer = DorlaVex.C_Data.Table("SELECT COUNT(ANLIEFERBESTAETIGUNG.ID) AS POCET " _
                & " FROM ANLIEFERBESTAETIGUNG " _
                & " WHERE ANLIEFERBESTAETIGUNG.NUMMER ='" & Replace(uctNummer.Value, "'", "''") & "' AND IST_VORLAGE=" & If(IsVorlage, "1", "0") & " AND ANLIEFERBESTAETIGUNG.ID <> " & ID_Kopf).Rows(0).Item("POCET")
    End Function
    ''' <summary>
    ''' Turns ID text into an SQL number literal or NULL. The prefixed "0" makes empty or blank text
    ''' parse as 0, and NumberStyles.None rejects signs, inner spaces and separators. So "42" gives
    ''' "42", "" gives "0", and both "-5" and "4a" give "NULL".
    ''' </summary>
    Private Shared Function SqlId(Value As String) As String
        Dim N As Long
        If Long.TryParse("0" & Trim(Value), System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, N) Then Return N.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Return "NULL"
    End Function
    ''' <summary>
    ''' Applies SqlId to each comma-separated part after trimming. "3, 7,x" gives "3,7,NULL", and an
    ''' empty string gives "0".
    ''' </summary>
    Private Shared Function SqlIdList(Value As String) As String
        Dim Parts() As String = Split(Value, ",")
        For i As Integer = 0 To Parts.Length - 1
            Parts(i) = SqlId(Parts(i))
        Next
        Return String.Join(",", Parts)
    End Function
    ''' <summary>
    ''' Shows the two WGS84 decimal fields in degree-minute-second form. It runs when either field
    ''' changes and is also called directly after coordinates are set in code.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        Dim objCoord As New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        uctGeoLat.Value = objCoord.Latitude_DMS
        uctGeoLong.Value = objCoord.Longitude_DMS
    End Sub
    ''' <summary>
    ''' The Incoterm is cleared first, so removing the VERTRAG_KOPF leaves it empty. For a chosen
    ''' VERTRAG_KOPF, a single query loads T_LIEFERART, storage place, the first VERTRAG_MENGEN
    ''' unit, SELEKTION_NG, ADR_KU, the user's ADR and a position, and unlocked fields are
    ''' overwritten. The ValueChecks and pickup-address defaults at the end run even when the field
    ''' was cleared.
    ''' </summary>
    Private Sub uchVertragKV_ValueChanged() Handles uchVertragKV.ValueChanged
        uchIncoterm.ValueFill("", "", "")

        If uchVertragKV.ValueID <> "" Then
            ' The position falls back from the VERTRAG_KOPF's own ES position, to the storage
            ' place's, to the ES address's. VERTRAG_MENGEN and the certificate subquery each
            ' contribute at most one row.
            Dim TabVertrag_Kopf As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER, VERTRAG_KOPF.ID_T_LIEFERART,T_LIEFERART.KURZ AS T_LIEFERART_KURZ,T_LIEFERART.LANG AS T_LIEFERART_LANG, " _
                        & " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP, ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG, VERTRAG_KOPF.VERTRAG_NR_EXTERN, ADR_LAGERPLATZ.ID as ID_ADR_LAGERPLATZ, ADR_LAGERPLATZ.LAGERNAME as ADR_LAGERPLATZ_LAGERNAME," _
                        & " ZERT.ID AS ZERT_ID,ZERT.KURZ AS ZERT_KURZ, ZERT.LANG AS ZERT_LANG,ZERT.PROZENT,ZERT.IST_PROZENT," _
                        & " ISNULL(GP.GEO.STY,ISNULL(GP_LAGER.GEO.STY,GP_ADR_ES.GEO.STY)) as LATITUDE, ISNULL(GP.GEO.STX,ISNULL(GP_LAGER.GEO.STX,GP_ADR_ES.GEO.STX)) AS LONGITUDE, ISNULL(GP.GEO.STSrid,ISNULL(GP_LAGER.GEO.STSrid,GP_ADR_ES.GEO.STSrid)) as SRID , ROW_NUMBER()OVER( PARTITION BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID ORDER BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID) " _
                        & " AS RANK, ADR_USERS.ID AS ADR_USERS_ID, ADR_USERS.NUMMER AS ADR_USERS_NUMMER,ADR_USERS.KURZBEZEICHNUNG AS ADR_USERS_KURZBEZEICHNUNG, ADR_KU.ID AS ADR_KU_ID, ADR_KU.NUMMER AS ADR_KU_NUMMER,ADR_KU.KURZBEZEICHNUNG AS ADR_KU_KURZBEZEICHNUNG, ISNULL(ADR_KU.IST_LOGISTIKKOORDINATOR,0) IST_LOGISTIKKOORDINATOR , " _
                        & "  VERTRAG_MENGEN.ID_T_ME,T_ME.KURZ AS T_ME_KURZ,T_ME.LANG AS T_ME_LANG, VERTRAG_MENGEN.SELEKTION_NG" _
                        & " FROM VERTRAG_KOPF " _
                        & " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" _
                        & " LEFT JOIN VERTRAG_KOPF_KV ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = VERTRAG_KOPF.ID" _
                        & " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_ZU.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF" _
                        & " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS" _
                        & " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU" _
                        & " LEFT JOIN GEO_POSITION GP ON GP.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES" _
                        & " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" _
                        & " LEFT JOIN GEO_POSITION GP_LAGER ON GP_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" _
                        & " LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES " _
                        & " LEFT JOIN GEO_POSITION GP_ADR_ES ON GP_ADR_ES.ID = ADR_ES.ID_GEO_POSITION" _
                        & " LEFT JOIN USERS ON USERS.ID = VERTRAG_KOPF.ID_USERS" _
                        & " LEFT JOIN ADR ADR_USERS ON ADR_USERS.ID = USERS.ID_ADR_ANSPRECH" _
                        & " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = VERTRAG_KOPF.ID_ADR_KU" _
                        & " LEFT JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID = (SELECT TOP 1 ID FROM VERTRAG_MENGEN WHERE VERTRAG_MENGEN.ID_VERTRAG = " & SqlId(uchVertragKV.ValueID) & ")" _
                        & " LEFT JOIN T_ME ON T_ME.ID = VERTRAG_MENGEN.ID_T_ME" _
                        & " LEFT JOIN ( SELECT TOP 1 T_ZERT_ART.ID,T_ZERT_ART.KURZ,T_ZERT_ART.LANG,T_ZERT_ART.IST_PROZENT,VERTRAG_ZERT.ID_VERTRAG_KOPF,VERTRAG_ZERT.PROZENT " _
                        & " FROM VERTRAG_ZERT " _
                        & " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT " _
                        & " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " _
                        & " WHERE VERTRAG_ZERT.ID_VERTRAG_KOPF= " & SqlId(uchVertragKV.ValueID) _
                        & " AND ISNULL(ADR_ZERT.UNZULASSIG,0) = 0 AND ISNULL(ADR_ZERT.DAT_BIS,GETDATE()) >= GETDATE() ) ZERT ON ZERT.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID" _
                        & " WHERE VERTRAG_KOPF.ID = " & SqlId(uchVertragKV.ValueID))

            If TabVertrag_Kopf.Rows.Count > 0 Then
                ' The VERTRAG_KOPF number is cut to 50 characters before it goes into the external
                ' number field.
                uctVertragNrExtKV.Value = Strings.Left(TabVertrag_Kopf.Rows(0).Item("VERTRAG_KOPF_NUMMER").ToString, 50)

                uchIncoterm.ValueID = TabVertrag_Kopf.Rows(0).Item("ID_T_LIEFERART").ToString
                uchIncoterm.Value = TabVertrag_Kopf.Rows(0).Item("T_LIEFERART_KURZ").ToString
                uchIncoterm.ValueLong = TabVertrag_Kopf.Rows(0).Item("T_LIEFERART_LANG").ToString

                ' The storage place is overwritten without a ValueLock check, unlike the fields
                ' below.
                uchAbfOrt.ValueID = TabVertrag_Kopf.Rows(0).Item("ID_ADR_LAGERPLATZ").ToString
                uchAbfOrt.Value = TabVertrag_Kopf.Rows(0).Item("ADR_LAGERPLATZ_LAGERNAME").ToString

                If Not (uchME.ValueLock) Then
                    uchME.ValueID = TabVertrag_Kopf.Rows(0).Item("ID_T_ME").ToString
                    uchME.Value = TabVertrag_Kopf.Rows(0).Item("T_ME_KURZ").ToString
                    uchME.ValueLong = TabVertrag_Kopf.Rows(0).Item("T_ME_LANG").ToString
                End If

                ' SELEKTION_NG is split on ";" and passed to c_vertrag.IsQuickSelection with the
                ' CQ_ strings. Afterwards only CQ_Holzart, CQ_Holzsorte and CQ_GKL are used, each
                ' as a KURZ lookup.
                Dim S() As String = Split(TabVertrag_Kopf.Rows(0).Item("SELEKTION_NG").ToString, ";")
                Dim CQ_Holzart As String = ""
                Dim CQ_Holzsorte As String = ""
                Dim CQ_GKL As String = ""

                Dim CQ_Lieferant As String = ""
                Dim CQ_Geo As String = ""
                Dim CQ_Traegermaterial As String = ""
                Dim CQ_Steifheit As String = ""
                Dim CQ_Staerke As String = ""
                Dim CQ_Gewicht_m2 As String = ""
                Dim CQ_Gewicht_bm As String = ""

                c_vertrag.IsQuickSelection(S, CQ_Holzart, CQ_Holzsorte, CQ_GKL, CQ_Lieferant, CQ_Geo, CQ_Traegermaterial, CQ_Steifheit, CQ_Staerke, CQ_Gewicht_m2, CQ_Gewicht_bm)
                If Not (uchHolzart.ValueLock) Then
                    ' Finds the allowed T_HOLZART with this KURZ. When nothing matches, the field
                    ' keeps its value, and the two lookups below behave the same.
                    Dim TabT_HOLZART As DataTable = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZART WHERE KURZ = '" & Replace(CQ_Holzart, "'", "''") & "' AND UNZULASSIG = 0")
                    If TabT_HOLZART.Rows.Count > 0 Then
                        uchHolzart.ValueID = TabT_HOLZART.Rows(0).Item("ID").ToString
                        uchHolzart.Value = TabT_HOLZART.Rows(0).Item("KURZ").ToString
                        uchHolzart.ValueLong = TabT_HOLZART.Rows(0).Item("LANG").ToString
                    End If
                    TabT_HOLZART = Nothing
                End If

                If Not (uchGKL.ValueLock) Then
                    Dim TabT_GKL As DataTable = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_GKL WHERE KURZ = '" & Replace(CQ_GKL, "'", "''") & "' AND UNZULASSIG = 0")
                    If TabT_GKL.Rows.Count > 0 Then
                        uchGKL.ValueID = TabT_GKL.Rows(0).Item("ID").ToString
                        uchGKL.Value = TabT_GKL.Rows(0).Item("KURZ").ToString
                        uchGKL.ValueLong = TabT_GKL.Rows(0).Item("LANG").ToString
                    End If
                    TabT_GKL = Nothing
                End If

                If Not (uchHolzsorte.ValueLock) Then
                    Dim TabT_HOLZSORTE As DataTable = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE KURZ = '" & Replace(CQ_Holzsorte, "'", "''") & "' AND UNZULASSIG = 0")
                    If TabT_HOLZSORTE.Rows.Count > 0 Then
                        uchHolzsorte.ValueID = TabT_HOLZSORTE.Rows(0).Item("ID").ToString
                        uchHolzsorte.Value = TabT_HOLZSORTE.Rows(0).Item("KURZ").ToString
                        uchHolzsorte.ValueLong = TabT_HOLZSORTE.Rows(0).Item("LANG").ToString
                    End If
                    TabT_HOLZSORTE = Nothing
                End If
                ' ADR_KU of the VERTRAG_KOPF becomes uchLieferant when the field is unlocked and
                ' the value is not NULL.
                If Not (uchLieferant.ValueLock) AndAlso Not (IsDBNull(TabVertrag_Kopf.Rows(0).Item("ADR_KU_ID"))) Then
                    uchLieferant.ValueID = TabVertrag_Kopf.Rows(0).Item("ADR_KU_ID").ToString
                    uchLieferant.Value = TabVertrag_Kopf.Rows(0).Item("ADR_KU_NUMMER").ToString
                    uchLieferant.ValueLong = TabVertrag_Kopf.Rows(0).Item("ADR_KU_KURZBEZEICHNUNG").ToString
                End If
                ' Must run after uchLieferant is set, because the else branch copies uchLieferant.
                ' When ADR_KU has IST_LOGISTIKKOORDINATOR set, uchKunde is copied instead. ISNULL
                ' in the query turns a missing flag into 0, which takes the else branch.
                If Not (uchLogistikoordinator.ValueLock) Then
                    If Not (IsDBNull(TabVertrag_Kopf.Rows(0).Item("IST_LOGISTIKKOORDINATOR"))) AndAlso CBool(TabVertrag_Kopf.Rows(0).Item("IST_LOGISTIKKOORDINATOR")) Then
                        uchLogistikoordinator.ValueID = uchKunde.ValueID
                        uchLogistikoordinator.Value = uchKunde.Value
                        uchLogistikoordinator.ValueLong = uchKunde.ValueLong
                    Else
                        uchLogistikoordinator.ValueID = uchLieferant.ValueID
                        uchLogistikoordinator.Value = uchLieferant.Value
                        uchLogistikoordinator.ValueLong = uchLieferant.ValueLong
                        uchLogistikoordinator.ValueCheck()
                    End If
                End If

                ' ADR_USERS is the ADR behind USERS.ID_ADR_ANSPRECH of the user stored on the
                ' VERTRAG_KOPF.
                If Not (uchEinkaufer.ValueLock) AndAlso Not (IsDBNull(TabVertrag_Kopf.Rows(0).Item("ADR_USERS_ID"))) Then
                    uchEinkaufer.ValueID = TabVertrag_Kopf.Rows(0).Item("ADR_USERS_ID").ToString
                    uchEinkaufer.Value = TabVertrag_Kopf.Rows(0).Item("ADR_USERS_NUMMER").ToString
                    uchEinkaufer.ValueLong = TabVertrag_Kopf.Rows(0).Item("ADR_USERS_KURZBEZEICHNUNG").ToString
                End If

                ' The lock of the Lat field guards both coordinates. The zero and conversion rules
                ' are the same as in RefreshData, and the DMS display is refreshed afterwards.
                If Not (uctGeoPositionLat.ValueLock) Then
                    If TabVertrag_Kopf.Rows(0).Item("LATITUDE").ToString = "0" Or TabVertrag_Kopf.Rows(0).Item("LONGITUDE").ToString = "0" Then
                        uctGeoPositionLat.Value = ""
                        uctGeoPositionLong.Value = ""
                    Else
                        uctGeoPositionLat.Value = ""
                        uctGeoPositionLong.Value = ""
                        If TabVertrag_Kopf.Rows(0).Item("LATITUDE").ToString <> "" Or TabVertrag_Kopf.Rows(0).Item("LONGITUDE").ToString <> "" Then
                            Dim ObjGeoPoint = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(CStr(TabVertrag_Kopf.Rows(0).Item("LATITUDE")), CStr(TabVertrag_Kopf.Rows(0).Item("LONGITUDE"))), CInt(TabVertrag_Kopf.Rows(0).Item("SRID").ToString()))
                            If Not ObjGeoPoint.IsEmpty Then
                                uctGeoPositionLat.Value = CStr(ObjGeoPoint.Wgs84_Latit)
                                uctGeoPositionLong.Value = CStr(ObjGeoPoint.Wgs84_Longit)
                            End If
                        End If
                    End If
                    uctGeoPosition_ValueChanged()
                End If
            End If
            TabVertrag_Kopf = Nothing

        End If
        ' These run whether or not a VERTRAG_KOPF is chosen. The last two calls fill an empty
        ' uchAbholadresse from uchLieferant for type 3 or from uchSublieferant for type 4.
        uchEinkaufer.ValueCheck()
        uchLieferant.ValueCheck()
        uchTransporteur.ValueCheck()
        UchLieferant_ValueChanged()
        UchSublieferant_ValueChanged()
    End Sub
    ''' <summary>
    ''' Clearing the field clears only the Incoterm triple, and uctVertragNrExtKunde keeps its text.
    ''' A chosen VERTRAG_KOPF copies its number and T_LIEFERART.
    ''' </summary>
    Private Sub uchVertragKunde_ValueChanged() Handles uchVertragKunde.ValueChanged
        If uchVertragKunde.ValueID = "" Then uchIncotermKunde.ValueFill("", "", "") : Exit Sub

        Dim TabVertrag_Kopf As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER , VERTRAG_KOPF.ID_T_LIEFERART,T_LIEFERART.KURZ AS T_LIEFERART_KURZ,T_LIEFERART.LANG AS T_LIEFERART_LANG " _
            & " FROM VERTRAG_KOPF " _
            & " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" _
            & " WHERE VERTRAG_KOPF.ID = " & SqlId(uchVertragKunde.ValueID))

        If TabVertrag_Kopf.Rows.Count > 0 Then
            uctVertragNrExtKunde.Value = TabVertrag_Kopf.Rows(0).Item("VERTRAG_KOPF_NUMMER").ToString
            uchIncotermKunde.ValueID = TabVertrag_Kopf.Rows(0).Item("ID_T_LIEFERART").ToString
            uchIncotermKunde.Value = TabVertrag_Kopf.Rows(0).Item("T_LIEFERART_KURZ").ToString
            uchIncotermKunde.ValueLong = TabVertrag_Kopf.Rows(0).Item("T_LIEFERART_LANG").ToString
        End If

        TabVertrag_Kopf = Nothing
    End Sub
    ''' <summary>
    ''' Opens the coordinate converter with copies of the current values. They are written back only
    ''' when the dialog returns True, and the DMS display is refreshed in both cases. The dialog
    ''' receives Not bolEditMode, as in ShowCoordinate.
    ''' </summary>
    Private Sub uctGeoPosition_ValuePressCtrl() Handles uctGeoPositionLat.ValuePressCtrl, uctGeoPositionLong.ValuePressCtrl
        Dim S_CoordLat As String = uctGeoPositionLat.Value
        Dim S_CoordLong As String = uctGeoPositionLong.Value
        Dim F1 As New CalneRio.F_CoordConvert

        If F1.Run(Not (bolEditMode), S_CoordLat, S_CoordLong) Then
            uctGeoPositionLat.Value = S_CoordLat
            uctGeoPositionLong.Value = S_CoordLong
        End If
        F1.Dispose()
        uctGeoPosition_ValueChanged()
    End Sub
    ''' <summary>
    ''' Takes the coordinates from the GEO_POSITION of the chosen ADR_LAGERPLATZ and replaces the
    ''' current ones without any ValueLock check. With several IDs, such as "3,7", SqlId yields
    ''' NULL, so no row loads and the coordinates stay. An empty field is queried as ID 0.
    ''' </summary>
    Private Sub uchAbfOrt_ValueChanged() Handles uchAbfOrt.ValueChanged
        Dim TabAbschlussOrt As DataTable = DorlaVex.C_Data.Table("SELECT GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID " _
                & "  FROM ADR_LAGERPLATZ" _
                & " LEFT JOIN GEO_POSITION GP ON GP.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" _
                & " WHERE ADR_LAGERPLATZ.ID =" & SqlId(uchAbfOrt.ValueID))
        ' The same zero and conversion rules as in RefreshData apply, followed by a DMS refresh.
        If TabAbschlussOrt.Rows.Count > 0 Then
            If TabAbschlussOrt.Rows(0).Item("LATITUDE").ToString = "0" Or TabAbschlussOrt.Rows(0).Item("LONGITUDE").ToString = "0" Then
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If TabAbschlussOrt.Rows(0).Item("LATITUDE").ToString <> "" Or TabAbschlussOrt.Rows(0).Item("LONGITUDE").ToString <> "" Then
                    Dim ObjGeoPoint = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(CStr(TabAbschlussOrt.Rows(0).Item("LATITUDE")), CStr(TabAbschlussOrt.Rows(0).Item("LONGITUDE"))), CInt(TabAbschlussOrt.Rows(0).Item("SRID").ToString()))
                    If Not ObjGeoPoint.IsEmpty Then
                        uctGeoPositionLat.Value = CStr(ObjGeoPoint.Wgs84_Latit)
                        uctGeoPositionLong.Value = CStr(ObjGeoPoint.Wgs84_Longit)
                    End If
                End If
            End If
            uctGeoPosition_ValueChanged()
        End If
        TabAbschlussOrt = Nothing
    End Sub
    ''' <summary>
    ''' Opens a help form listing the allowed storage places, with an address name passed along.
    ''' That name is uchSublieferant's when Get_Abholadresse_Typ returns 4 and uchLieferant's
    ''' otherwise.
    ''' </summary>
    Private Sub uchAbfOrt_ValuePressCtrl() Handles uchAbfOrt.ValuePressCtrl
        Dim S As String = "SELECT ADR_LAGERPLATZ.ID,ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name', ADR_LAGERPLATZ.LAGERNAME AS 'Lagername'," _
                    & " ADR_LAGERPLATZ.PLZ AS 'PLZ', ADR_LAGERPLATZ.ORT AS 'Ort', ADR_LAGERPLATZ.TECH_EMAIL AS 'Techn. Email' " _
                    & " FROM ADR_LAGERPLATZ LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" _
                    & " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"
        Dim IDs As String = ""
        Dim Adresse As String = ""

        If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4 Then Adresse = uchSublieferant.ValueLong Else Adresse = uchLieferant.ValueLong

        Dim FAbfrOrt = New F_AbfrOrt_Help
        ' IDs comes back as a comma-separated list from the help form, and the form position and
        ' zoom are passed in.
        If (FAbfrOrt.Run(MidetorLocCore.C_Loc.Language, uchAbfOrt.ValueCaption, IDs, DorlaVex.C_Data.Table(S), Left, Top, Height, Width, 0, 0, LanviVo.C_SharedData.Zoom, Adresse) = True) Then
            If IDs <> "" Then
                Dim LangName As String = "LAGERNAME"

                ' The ID list is rebuilt through SqlIdList so that each part becomes a number or
                ' NULL before it goes into IN.
                S = "SELECT " & LangName & " AS LAGER FROM ADR_LAGERPLATZ WHERE ID IN ( " & SqlIdList(IDs) & ") "
                ' ValuePressCtrlOK is set to "ID" before the names are looked up.
                uchAbfOrt.ValuePressCtrlOK = "ID"

                Dim Tab As DataTable = DorlaVex.C_Data.Table(S)

                If Tab.Rows.Count > 0 Then
                    uchAbfOrt.ValueID = IDs
                    ' The field gets the raw ID list and the names joined with ", ", for example
                    ' two selected places give "LagerA, LagerB". The name order follows the query
                    ' result, not the order of selection.
                    uchAbfOrt.Value = String.Join(", ", Tab.Rows.Cast(Of DataRow)().Select(Function(r) r("LAGER").ToString()))
                End If
                Tab = Nothing
            End If
        End If
        FAbfrOrt.Dispose()
    End Sub
    ''' <summary>
    ''' Data source for typed input: all allowed storage places with their owner ADR number and
    ''' name.
    ''' </summary>
    Private Sub uchAbfOrt_ValueDataSource() Handles uchAbfOrt.ValueDataSource
        Dim S As String
        S = "SELECT ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME,ADR.NUMMER,ADR.KURZBEZEICHNUNG " _
            & " FROM ADR_LAGERPLATZ" _
            & " LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" _
            & " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"
        LanviVo.C_Comm.uchSQL(uchAbfOrt, S)
    End Sub
    ''' <summary>
    ''' Offers only released, not cancelled, non-template BEREITSMELDUNG rows with a positive Rest.
    ''' Rest is MENGE_FREIG_ABFRACHT, or MENGE_GESAMT when that is NULL, minus the summed MENGE of
    ''' non-cancelled TRANSPORTAUFTRAG rows. For example, 100 released with 60 ordered leaves 40 and
    ''' is listed, while 100 with 100 leaves 0 and is not.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValueDataSource() Handles uchBM.ValueDataSource
        Dim S As String = "SELECT BEREITSMELDUNG.ID, BEREITSMELDUNG.NUMMER AS 'Nummer', " _
            & "ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0)  AS 'Rest' ," _
            & " BEREITSMELDUNG.DATUM_VON AS 'Datum von', BEREITSMELDUNG.DATUM_BIS AS 'Datum bis', T_TRANSPORTMITTEL.KURZ AS 'Transportmittel'" _
            & " FROM BEREITSMELDUNG LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = BEREITSMELDUNG.ID_T_TRANSPORTMITTEL" _
            & " LEFT JOIN ( Select SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG " _
            & " WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL " _
            & " GROUP BY ID_BEREITSMELDUNG) TRANSPORTAUFTRAG_MENGE On TRANSPORTAUFTRAG_MENGE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID" _
            & " WHERE  BEREITSMELDUNG.IST_VORLAGE = 0 AND  ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0) >0 AND BEREITSMELDUNG.DATUM_STORNO IS NULL AND BEREITSMELDUNG.DATUM_FREIGABE IS NOT NULL"
        LanviVo.C_Comm.uchSQL(uchBM, S)
    End Sub
    ''' <summary>
    ''' Loads the chosen BEREITSMELDUNG through a stored procedure and fills each unlocked field,
    ''' though the Incoterm is always overwritten. An empty Value skips loading, but the cascade at
    ''' the end still runs when a VERTRAG_KOPF is set.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValueChanged() Handles uchBM.ValueChanged
        If uchBM.Value <> "" Then
            Dim Tab As DataTable = DorlaVex.C_Data.Table("midetor_BRIRIVO_BEREITSMELDUNG_SEL", New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("pID_BEREITSMELDUNG", uchBM.ValueID)})
            If Tab.Rows.Count > 0 Then

                ' Setting the VERTRAG_KOPF here can also bring in its own cascade through
                ' uchVertragKV_ValueChanged if the control raises that event.
                If Not (uchVertragKV.ValueLock) Then
                    uchVertragKV.ValueID = Tab.Rows(0).Item("ID_VERTRAG_KOPF").ToString
                    uchVertragKV.Value = Tab.Rows(0).Item("VERTRAG_KOPF_NUMMER").ToString
                End If
                If Not (ucdDatumVon.ValueLock) Then
                    ' DATUM_VON becomes today unless that field is locked.
                    ucdDatumVon.Value = Date.Today
                End If
                If Not (ucdDatumBis.ValueLock) Then
                    ' For any day of DATUM_VON, this step gives the second-to-last day of the
                    ' previous month moved on one month, which stays within DATUM_VON's month. The
                    ' next statement then takes the 1st of the following month, and the loop moves
                    ' a Saturday or Sunday forward to Monday. So a DATUM_VON anywhere in a month
                    ' yields the first weekday of the next month, and the loaded DATUM_BIS value
                    ' in the row is replaced.
                    Tab.Rows(0).Item("DATUM_BIS") = Date.Parse(ucdDatumVon.Value).AddDays(-Date.Parse(ucdDatumVon.Value).Day - 1).AddMonths(1)
                    If Not IsDBNull(Tab.Rows(0).Item("DATUM_BIS")) Then
                        Dim D_tmp As Date = CDate(Tab.Rows(0).Item("DATUM_BIS").Date.AddDays(-(Tab.Rows(0).Item("DATUM_BIS").Day - 1)).AddMonths(1))
                        While (D_tmp.DayOfWeek = DayOfWeek.Saturday Or D_tmp.DayOfWeek = DayOfWeek.Sunday)
                            D_tmp = D_tmp.AddDays(1)
                        End While
                        ucdDatumBis.Value = D_tmp

                    End If
                End If
                '=====================================================================================
                If Not ucnMenge.ValueLock Then
                    ' The quantity is the smaller of TRANSP_MENGE and REST, so 30 and 24 give 24.
                    ' A NULL TRANSP_MENGE clears the field.
                    If IsDBNull(Tab.Rows(0).Item("TRANSP_MENGE")) Then
                        ucnMenge.Value = ""
                    Else
                        ucnMenge.Value = If(Tab.Rows(0).Item("TRANSP_MENGE") < Tab.Rows(0).Item("REST"), Tab.Rows(0).Item("TRANSP_MENGE"), Tab.Rows(0).Item("REST"))
                    End If

                End If
                '=====================================================================================================================
                uchIncoterm.ValueID = Tab.Rows(0).Item("ID_T_LIEFERART").ToString
                uchIncoterm.Value = Tab.Rows(0).Item("T_LIEFERANT_KURZ").ToString
                uchIncoterm.ValueLong = Tab.Rows(0).Item("T_LIEFERANT_LANG").ToString
                'LOGISTIKANFORDERUNG === LOGISTIKANFORDERUNG === LOGISTIKANFORDERUNG
                If Not (uchKunde.ValueLock) Then
                    uchKunde.ValueID = Tab.Rows(0).Item("ID_ADR_KUNDE").ToString
                    uchKunde.Value = Tab.Rows(0).Item("ADR_KUNDE_NUMMER").ToString
                    uchKunde.ValueLong = Tab.Rows(0).Item("ADR_KUNDE_KURZBEZEICHNUNG").ToString
                End If
                If Not (uchEinkaufer.ValueLock) Then
                    uchEinkaufer.ValueID = Tab.Rows(0).Item("ID_ADR_EINKAUFER").ToString
                    uchEinkaufer.Value = Tab.Rows(0).Item("ADR_EINKAUFER_NUMMER").ToString
                    uchEinkaufer.ValueLong = Tab.Rows(0).Item("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
                End If
                If Not (uchLieferant.ValueLock) Then
                    uchLieferant.ValueID = Tab.Rows(0).Item("ID_ADR_LIEFERANT").ToString
                    uchLieferant.Value = Tab.Rows(0).Item("ADR_LIEFERANT_NUMMER").ToString
                    uchLieferant.ValueLong = Tab.Rows(0).Item("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString
                End If
                If Not (uchSublieferant.ValueLock) Then
                    uchSublieferant.ValueID = Tab.Rows(0).Item("ID_ADR_SUBLIEFERANT").ToString
                    uchSublieferant.Value = Tab.Rows(0).Item("ADR_SUBLIEFERANT_NUMMER").ToString
                    uchSublieferant.ValueLong = Tab.Rows(0).Item("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString
                End If
                If Not (uchLogistikoordinator.ValueLock) Then
                    uchLogistikoordinator.ValueID = Tab.Rows(0).Item("ID_ADR_LOGISTIKKOORDINATOR").ToString
                    uchLogistikoordinator.Value = Tab.Rows(0).Item("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
                    uchLogistikoordinator.ValueLong = Tab.Rows(0).Item("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString
                End If

                If Not (uchLogistikansprechpartner.ValueLock) Then
                    uchLogistikansprechpartner.ValueID = Tab.Rows(0).Item("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
                    uchLogistikansprechpartner.Value = Tab.Rows(0).Item("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
                    uchLogistikansprechpartner.ValueLong = Tab.Rows(0).Item("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString
                End If
                If Not (uchTransporteur.ValueLock) Then
                    uchTransporteur.ValueID = Tab.Rows(0).Item("ID_ADR_TRANSPORTER").ToString
                    uchTransporteur.Value = Tab.Rows(0).Item("ADR_TRANSPORTER_NUMMER").ToString
                    uchTransporteur.ValueLong = Tab.Rows(0).Item("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString
                End If
                If Not (uchAbholadresse.ValueLock) Then
                    uchAbholadresse.ValueID = Tab.Rows(0).Item("ID_ADR_ABHOLADRESSE").ToString
                    uchAbholadresse.Value = Tab.Rows(0).Item("ADR_ABHOLADRESSE_NUMMER").ToString
                    uchAbholadresse.ValueLong = Tab.Rows(0).Item("ADR_ABHOLADRESSE_KURZBEZEICHNUNG").ToString
                End If

                '=====================================================================================================================
                If Not (uctGeoPositionLat.ValueLock) Then
                    If Tab.Rows(0).Item("LATITUDE").ToString = "0" Or Tab.Rows(0).Item("LONGITUDE").ToString = "0" Then
                        uctGeoPositionLat.Value = ""
                        uctGeoPositionLong.Value = ""
                    Else
                        uctGeoPositionLat.Value = ""
                        uctGeoPositionLong.Value = ""
                        If Tab.Rows(0).Item("LATITUDE").ToString <> "" Or Tab.Rows(0).Item("LONGITUDE").ToString <> "" Then
                            Dim ObjGeoPoint = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(CStr(Tab.Rows(0).Item("LATITUDE")), CStr(Tab.Rows(0).Item("LONGITUDE"))), CInt(Tab.Rows(0).Item("SRID").ToString()))
                            If Not ObjGeoPoint.IsEmpty Then
                                uctGeoPositionLat.Value = CStr(ObjGeoPoint.Wgs84_Latit)
                                uctGeoPositionLong.Value = CStr(ObjGeoPoint.Wgs84_Longit)
                            End If
                        End If
                    End If
                    uctGeoPosition_ValueChanged()
                End If
                If Not (uchTransportmittel.ValueLock) Then
                    uchTransportmittel.ValueID = Tab.Rows(0).Item("ID_T_TRANSPORTMITTEL").ToString
                    uchTransportmittel.Value = Tab.Rows(0).Item("T_TRANSPORTMITTEL_KURZ").ToString
                    uchTransportmittel.ValueLong = Tab.Rows(0).Item("T_TRANSPORTMITTEL_LANG").ToString
                End If

                If Not (uchME.ValueLock) Then
                    uchME.ValueID = Tab.Rows(0).Item("ID_T_ME").ToString
                    uchME.Value = Tab.Rows(0).Item("T_ME_KURZ").ToString
                    uchME.ValueLong = Tab.Rows(0).Item("T_ME_LANG").ToString
                End If
                '=====================================================================================================================
                If Not (uchHolzart.ValueLock) Then
                    uchHolzart.ValueID = Tab.Rows(0).Item("ID_T_HOLZART").ToString
                    uchHolzart.Value = Tab.Rows(0).Item("T_HOLZART_KURZ").ToString
                    uchHolzart.ValueLong = Tab.Rows(0).Item("T_HOLZART_LANG").ToString
                End If
                If Not (uchGKL.ValueLock) Then
                    uchGKL.ValueID = Tab.Rows(0).Item("ID_T_GKL").ToString
                    uchGKL.Value = Tab.Rows(0).Item("T_GKL_KURZ").ToString
                    uchGKL.ValueLong = Tab.Rows(0).Item("T_GKL_LANG").ToString
                End If
                If Not (uchHolzsorte.ValueLock) Then
                    uchHolzsorte.ValueID = Tab.Rows(0).Item("ID_T_HOLZSORTE").ToString
                    uchHolzsorte.Value = Tab.Rows(0).Item("T_HOLZSORTE_KURZ").ToString
                    uchHolzsorte.ValueLong = Tab.Rows(0).Item("T_HOLZSORTE_LANG").ToString
                End If
            End If
            Tab = Nothing

        End If

        ' Only with a VERTRAG_KOPF set are the parties validated again and the pickup-address
        ' defaults applied.
        If uchVertragKV.ValueID <> "" Then
            uchEinkaufer.ValueCheck()
            uchLieferant.ValueCheck()
            uchTransporteur.ValueCheck()
            UchLieferant_ValueChanged()
            UchSublieferant_ValueChanged()
        End If


    End Sub
    ''' <summary>
    ''' Lists the allowed Holzart entries linked to the chosen Holzsorte through TSP_HS_HA. An empty
    ''' Holzsorte becomes ID 0 through SqlId.
    ''' </summary>
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        Dim S As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   FROM T_HOLZART " _
               & " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" _
               & " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & SqlId(uchHolzsorte.ValueID) _
               & " ORDER BY T_HOLZART.LDNR "
        LanviVo.C_Comm.uchSQL(uchHolzart, S)
    End Sub
    ''' <summary>
    ''' Same filter as for Holzart, using TSP_HS_GKL.
    ''' </summary>
    Private Sub uchGkl_ValueDataSource() Handles uchGKL.ValueDataSource
        Dim S As String = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG   FROM T_GKL " _
               & " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" _
               & " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & SqlId(uchHolzsorte.ValueID) _
               & " ORDER BY T_GKL.LDNR "
        LanviVo.C_Comm.uchSQL(uchGKL, S)
    End Sub
    ''' <summary>
    ''' Same filter again, using TSP_HS_STKL.
    ''' </summary>
    Private Sub uchSTKL_ValueDataSource() Handles uchSTKL.ValueDataSource
        Dim S As String = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG   FROM T_STKL " _
               & " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" _
               & " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " & SqlId(uchHolzsorte.ValueID) _
               & " ORDER BY T_STKL.LDNR "
        LanviVo.C_Comm.uchSQL(uchSTKL, S)
    End Sub
    ''' <summary>
    ''' Clearing the date also clears its time editor. A set date leaves the time untouched.
    ''' </summary>
    Private Sub ucdDatumVon_ValueChanged() Handles ucdDatumVon.ValueChanged
        If ucdDatumVon.Value = "" Then teDatumVon.EditValue = Nothing
    End Sub
    Private Sub ucdDatumBis_ValueChanged() Handles ucdDatumBis.ValueChanged
        If ucdDatumBis.Value = "" Then teDatumBis.EditValue = Nothing
    End Sub
    ''' <summary>
    ''' The VERTRAG_KOPF choices depend on the organisation. "0" &amp; ValueID turns an empty
    ''' organisation into 0 before CInt.
    ''' </summary>
    Private Sub uchVertragKV_ValueDataSource() Handles uchVertragKV.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchVertragKV, C_LogistikJALVEVIA_Comm.SQL_DataSource_VertragKV(CInt("0" & uchACLOrg.ValueID)))
    End Sub
    Private Sub uchVertragKV_ValuePressCtrl() Handles uchVertragKV.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKV(uchVertragKV, CInt("0" & uchACLOrg.ValueID))
    End Sub
    Private Sub uchVertragKunde_ValueDataSource() Handles uchVertragKunde.ValueDataSource
        LanviVo.C_Comm.uchSQL(uchVertragKunde, C_LogistikJALVEVIA_Comm.SQL_DataSource_Vertrag_Kunde(CInt("0" & uchACLOrg.ValueID)))
    End Sub
    Private Sub uchVertragKunde_ValuePressCtrl() Handles uchVertragKunde.ValuePressCtrl
        C_LogistikJALVEVIA_Comm.Auswahl_VertragKunde(uchVertragKunde, CInt("0" & uchACLOrg.ValueID))
    End Sub
    ''' <summary>
    ''' Both VERTRAG fields are validated again because their lists depend on the organisation.
    ''' </summary>
    Private Sub uchACLOrg_ValueChanged() Handles uchACLOrg.ValueChanged
        uchVertragKV.ValueCheck()
        uchVertragKunde.ValueCheck()
    End Sub
    ''' <summary>
    ''' Each ADR role uses its own help key ADR_JALVEVIA_n_HELP, together with the organisation ID,
    ''' for both typed lists and the search dialog. WHERE is appended only when MainFromWhere
    ''' returns a condition.
    ''' </summary>
    Private Sub uchEinkaufer_ValueDataSource() Handles uchEinkaufer.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_2_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchEinkaufer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    ''' <summary>
    ''' The search dialog sets ValuePressCtrlOK to "ID" only when Run returns True, and Using
    ''' disposes it in every case.
    ''' </summary>
    Private Sub uchEinkaufer_ValuePressCtrl() Handles uchEinkaufer.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchEinkaufer.ValueID, "ADR_JALVEVIA_2_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchEinkaufer.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern with key 1, also used for uchKunde's search dialog below.
    ''' </summary>
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_1_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchKunde, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchKunde.ValueID, "ADR_JALVEVIA_1_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchKunde.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern with key 3, for both typed input and the dialog.
    ''' </summary>
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_3_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchLieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchLieferant.ValueID, "ADR_JALVEVIA_3_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchLieferant.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern with key 4.
    ''' </summary>
    Private Sub uchSublieferant_ValueDataSource() Handles uchSublieferant.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_4_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchSublieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchSublieferant_ValuePressCtrl() Handles uchSublieferant.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchSublieferant.ValueID, "ADR_JALVEVIA_4_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchSublieferant.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern with key 9. VERTRAG_KOPF changes may also fill this field from uchKunde or
    ''' uchLieferant.
    ''' </summary>
    Private Sub uchLogistikoordinator_ValueDataSource() Handles uchLogistikoordinator.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_9_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchLogistikoordinator, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchLogistikoordinator_ValuePressCtrl() Handles uchLogistikoordinator.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchLogistikoordinator.ValueID, "ADR_JALVEVIA_9_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchLogistikoordinator.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    Private Sub uchLogistikansprechpartnerr_ValueDataSource() Handles uchLogistikansprechpartner.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_10_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchLogistikansprechpartner, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchLogistikansprechpartner_ValuePressCtrl() Handles uchLogistikansprechpartner.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchLogistikansprechpartner.ValueID, "ADR_JALVEVIA_10_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchLogistikansprechpartner.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern with key 6. The other roles below use keys 10, 8 and 12.
    ''' </summary>
    Private Sub uchTransporteur_ValueDataSource() Handles uchTransporteur.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_6_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchTransporteur, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchTransporteur_ValuePressCtrl() Handles uchTransporteur.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchTransporteur.ValueID, "ADR_JALVEVIA_6_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchTransporteur.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    Private Sub uchAbholadresse_ValueDataSource() Handles uchAbholadresse.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_8_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchAbholadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchAbholadresse_ValuePressCtrl() Handles uchAbholadresse.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchAbholadresse.ValueID, "ADR_JALVEVIA_8_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchAbholadresse.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    Private Sub uchLieferadresse_ValueDataSource() Handles uchLieferadresse.ValueDataSource
        Dim S_From As String = "" : Dim S_Where As String = "" : MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_12_HELP", S_From, S_Where, CInt("0" & uchACLOrg.ValueID))
        LanviVo.C_Comm.uchSQL(uchLieferadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & S_From & IIf(S_Where = "", "", " WHERE " & S_Where))
    End Sub
    Private Sub uchLieferadresse_ValuePressCtrl() Handles uchLieferadresse.ValuePressCtrl
        Using F1 As New CalneRio.F_Adresse_Suchen
            If F1.Run(uchLieferadresse.ValueID, "ADR_JALVEVIA_12_HELP", CInt("0" & uchACLOrg.ValueID)) Then uchLieferadresse.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    ''' <summary>
    ''' Copies uchKunde into uchLieferadresse only when that field is empty and unlocked, so an
    ''' existing uchLieferadresse is never replaced.
    ''' </summary>
    Private Sub UchKunde_ValueChanged() Handles uchKunde.ValueChanged
        If uchKunde.ValueID <> "" AndAlso Not (uchLieferadresse.ValueLock) And uchLieferadresse.ValueID = "" Then
            uchLieferadresse.ValueID = uchKunde.ValueID
            uchLieferadresse.Value = uchKunde.Value
            uchLieferadresse.ValueLong = uchKunde.ValueLong
            uchLieferadresse.ValueCheck()
        End If
    End Sub
    ''' <summary>
    ''' Fills uchAbholadresse from uchLieferant only when it is empty and unlocked and
    ''' Get_Abholadresse_Typ returns 3. Both the VERTRAG_KOPF and BEREITSMELDUNG handlers also call
    ''' it directly.
    ''' </summary>
    Private Sub UchLieferant_ValueChanged() Handles uchLieferant.ValueChanged
        If uchLieferant.ValueID <> "" AndAlso Not (uchAbholadresse.ValueLock) AndAlso uchAbholadresse.ValueID = "" AndAlso C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 3 Then
            uchAbholadresse.ValueID = uchLieferant.ValueID
            uchAbholadresse.Value = uchLieferant.Value
            uchAbholadresse.ValueLong = uchLieferant.ValueLong
            uchAbholadresse.ValueCheck()
        End If

    End Sub
    ''' <summary>
    ''' Counterpart for type 4, which takes uchSublieferant. Because an already filled
    ''' uchAbholadresse is skipped, the first of these two handlers to fill it wins.
    ''' </summary>
    Private Sub UchSublieferant_ValueChanged() Handles uchSublieferant.ValueChanged
        If uchSublieferant.ValueID <> "" AndAlso Not (uchAbholadresse.ValueLock) AndAlso uchAbholadresse.ValueID = "" AndAlso C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4 Then
            uchAbholadresse.ValueID = uchSublieferant.ValueID
            uchAbholadresse.Value = uchSublieferant.Value
            uchAbholadresse.ValueLong = uchSublieferant.ValueLong
            uchAbholadresse.ValueCheck()
        End If

    End Sub

    ''' <summary>
    ''' A new Holzsorte changes the lists of Holzart, GKL and STKL, so all three are validated again
    ''' against those lists.
    ''' </summary>
    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged
        uchHolzart.ValueCheck()
        uchGKL.ValueCheck()
        uchSTKL.ValueCheck()
    End Sub

End Class
