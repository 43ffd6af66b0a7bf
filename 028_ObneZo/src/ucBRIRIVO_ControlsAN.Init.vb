' Loads one header record, chosen by ID_Kopf, into the edit fields and child controls of this user
' control, supplies lookup queries, switches edit mode and validates input before a save. Init
' must run first, because it stores ID_Kopf and IsVorlage and passes them to ucBemDoc and
' ucLogistikWaren. RefreshData reads a stored procedure row into dozens of fields, fills the links
' to other documents only for non-templates, and presets customer and organisation from the
' current ACL when the ID is 0. ValueData sets the SQL behind the lookup fields, and CheckData
' blocks a save until all of its checks pass. The document actions are handed on to ucBemDoc.
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class ucBRIRIVO_ControlsAN
    Inherits DevExpress.XtraEditors.XtraUserControl

        ' The kind of text "2864" is read as (the short texts, as in the sibling controls).
        Private Const CONST_NSpache_D As Integer = C_LocColString.Kurz

        ''' <summary>
        ''' Stores the header ID and template flag for RefreshData and CheckData, loads the
        ''' localized texts and hands the same ID and table name to both child controls. For a
        ''' template, the number field caption is replaced by text 2864 from the short-text
        ''' collection.
        ''' </summary>
        Public Sub Init(_ID_Kopf As Integer, _IsVorlage As Boolean)



            ID_Kopf = _ID_Kopf
            IsVorlage = _IsVorlage

            ' ColString has to be loaded before the template branch below, which reads key 2864
            ' from it.
            ColString = C_Loc.LoadColString(CONST_NSpache_D, "2864")
            C_Loc.LoadFormStrings(Me, Me.GetType.Name)
            If IsVorlage Then
                Me.uctANNr.ValueCaption = ColString("2864")
            End If

            ucLogistikWaren.Id_Kopf = ID_Kopf

            ucLogistikWaren.TableName = SoltaRo.JalveviaType.Annahmeschein.Table
            ' Both children work against the same table name, and only ucBemDoc also receives the
            ' template flag.
            ucBemDoc.Init(ID_Kopf, SoltaRo.JalveviaType.Annahmeschein.Table, IsVorlage)

        End Sub


        ''' <summary>
        ''' Value True means view mode: bolEditMode becomes False and both group boxes are disabled.
        ''' The children get Value unchanged and apply it themselves.
        ''' </summary>
        Public Sub EnableButtons(Value As Boolean)
            bolEditMode = Not Value
            Call JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControls1)
            Call JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcControls2)
            ucBemDoc.EnableButtons(Value)
            ucLogistikWaren.EnableButtons(Value)

        End Sub

        ''' <summary>
        ''' Fills every field from the header row and returns that row so the caller can read
        ''' further columns. When no row is found, every field is cleared.
        ''' </summary>
        Public Function RefreshData() As DataRow
            Dim strSQL As String = "midetor_BRIRIVO_ANNAHMESCHEIN_SEL"


            Dim rowData As DataRow
            Dim tbl As DataTable

            Dim arPar(0) As SqlParameter
            ' The stored procedure takes exactly one parameter, the header ID.
            arPar(0) = C_Data.ParBindInt32("pID_ANNAHMESCHEIN", ID_Kopf)

            tbl = C_Data.Table(strSQL, arPar)

            ' With no matching row, NewRow gives a detached row whose columns are all DBNull.
            ' Every ToString below then yields "", so a new record (ID 0) starts with empty
            ' fields, and the row is never added to the table.
            If tbl.Rows.Count = 0 Then
                rowData = tbl.NewRow
            Else
                rowData = tbl.Rows(0)
            End If
            ' Only the local reference is dropped, and rowData keeps its own link to the table, so
            ' its values stay readable.
            tbl = Nothing
            uctANNr.Value = rowData("NUMMER").ToString
            uctANNrExt.Value = rowData("NUMMER_EXTERN").ToString
            ' The date is passed as the raw value, not as text, so DBNull reaches the date control
            ' unchanged.
            ucDatumAN.Value = rowData("DATUM_ANNAHMESCHEIN")

            ' In template mode the links to other documents are not touched and keep whatever they
            ' showed before.
            If Not IsVorlage Then
                uchBereitsmeldungNr.ValueID = rowData("ID_BEREITSMELDUNG").ToString
                uchBereitsmeldungNr.Value = rowData("BM_NUMMER").ToString
                uctJALVEVIABereitsmeldungNr.Value = rowData("JALVEVIA_BM_NR").ToString
                uchAnlieferungNr.ValueID = rowData("ID_ANLIEFERBESTAETIGUNG").ToString
                uchAnlieferungNr.Value = rowData("AB_NUMMER").ToString
                uctJALVEVIAAnlieferungNr.Value = rowData("JALVEVIA_AB_NR").ToString
                uchTA.ValueID = rowData("ID_TRANSPORTAUFTRAG").ToString
                uchTA.Value = rowData("TA_NUMMER").ToString
                uctFHPTA.Value = rowData("JALVEVIA_TA_NR").ToString
                uchLieferscheinNr.ValueID = rowData("ID_LIEFERSCHEIN").ToString
                uchLieferscheinNr.Value = rowData("LI_NUMMER").ToString
                uctJALVEVIALieferscheinNr.Value = rowData("JALVEVIA_LI_NR").ToString
            End If


            'Belade -, Versand- und Produktionsstelle
            uchACLOrg.ValueID = rowData("ID_ACL_ORG").ToString
            ' Each lookup below gets its ID, short value and long text from three matching
            ' columns, and the JALVEVIA text field next to it gets the external value.
            uchACLOrg.Value = rowData("ACL_ORGKURZ").ToString
            uchACLOrg.ValueLong = rowData("ACL_ORGLANG").ToString

            'Lieferindaten
            uchVertragKV.ValueID = rowData("ID_VERTRAG_KOPF").ToString
            uchVertragKV.Value = rowData("VERTRAG_KOPF_NUMMER").ToString


            'Beteiligte
            uchKunde.ValueID = rowData("ID_ADR_KUNDE").ToString
            uchKunde.Value = rowData("ADR_KUNDE_NUMMER").ToString
            uchKunde.ValueLong = rowData("ADR_KUNDE_KURZBEZEICHNUNG").ToString
            uctJALVEVIAKunde.Value = rowData("JALVEVIA_ADR_KUNDE").ToString


            uchEinkaufer.ValueID = rowData("ID_ADR_EINKAUFER").ToString
            uchEinkaufer.Value = rowData("ADR_EINKAUFER_NUMMER").ToString
            uchEinkaufer.ValueLong = rowData("ADR_EINKAUFER_KURZBEZEICHNUNG").ToString
            uctJALVEVIAEinkaufer.Value = rowData("JALVEVIA_ADR_EINKAUFER").ToString

            uchLieferant.ValueID = rowData("ID_ADR_LIEFERANT").ToString
            uchLieferant.Value = rowData("ADR_LIEFERANT_NUMMER").ToString
            uchLieferant.ValueLong = rowData("ADR_LIEFERANT_KURZBEZEICHNUNG").ToString
            uctJALVEVIALieferant.Value = rowData("JALVEVIA_ADR_LIEFERANT").ToString

            uchSublieferant.ValueID = rowData("ID_ADR_SUBLIEFERANT").ToString
            uchSublieferant.Value = rowData("ADR_SUBLIEFERANT_NUMMER").ToString
            uchSublieferant.ValueLong = rowData("ADR_SUBLIEFERANT_KURZBEZEICHNUNG").ToString
            uctJALVEVIASublieferant.Value = rowData("JALVEVIA_ADR_SUBLIEFERANT").ToString


            uchLogistikoordinator.ValueID = rowData("ID_ADR_LOGISTIKKOORDINATOR").ToString
            uchLogistikoordinator.Value = rowData("ADR_LOGISTIKKOORDINATOR_NUMMER").ToString
            uchLogistikoordinator.ValueLong = rowData("ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG").ToString
            uctJALVEVIALogistikoordinator.Value = rowData("JALVEVIA_ADR_LOGISTIKKOORDINATOR").ToString

            uchLogistikansprechpartner.ValueID = rowData("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString
            uchLogistikansprechpartner.Value = rowData("ADR_LOGISTIKANSPRECHPARTNER_NUMMER").ToString
            uchLogistikansprechpartner.ValueLong = rowData("ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG").ToString
            uctJALVEVIALogistikansprechpartner.Value = rowData("JALVEVIA_ADR_ANSPRECHPARTNER").ToString

            uchTransporteur.ValueID = rowData("ID_ADR_TRANSPORTER").ToString
            uchTransporteur.Value = rowData("ADR_TRANSPORTER_NUMMER").ToString
            uchTransporteur.ValueLong = rowData("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString
            uctJALVEVIATransporteur.Value = rowData("JALVEVIA_ADR_TRANSPORTER").ToString


            'Verfolgung
            uchAdrErsteller.ValueID = rowData("ID_ADR_ERSTELLER").ToString
            uchAdrErsteller.Value = rowData("ADR_ERSTELLER_NUMMER").ToString
            uchAdrErsteller.ValueLong = rowData("ADR_ERSTELLER_KURZBEZEICHNUNG").ToString
            uctJALVEVIAErsteller.Value = rowData("JALVEVIA_ADR_ERSTELLER").ToString


            'weitere Adressen
            uchLieferadresse.ValueID = rowData("ID_ADR_LIEFERUNG").ToString
            uchLieferadresse.Value = rowData("ADR_LIEFERUNG_NUMMER").ToString
            uchLieferadresse.ValueLong = rowData("ADR_LIEFERUNG_KURZBEZEICHNUNG").ToString
            uctJALVEVIALieferadresse.Value = rowData("JALVEVIA_ADR_LIEFERUNG").ToString

            uchFahrer.ValueID = rowData("ID_ADR_FAHRER").ToString
            uchFahrer.Value = rowData("ADR_FAHRER_NUMMER").ToString
            uchFahrer.ValueLong = rowData("ADR_FAHRER_KURZBEZEICHNUNG").ToString
            uctJALVEVIAFahrer.Value = rowData("JALVEVIA_ADR_FAHRER").ToString


            uchFrachtZahler.ValueID = rowData("ID_ADR_FRACHTZAHLER").ToString
            uchFrachtZahler.Value = rowData("ADR_FRACHTZAHLER_NUMMER").ToString
            uchFrachtZahler.ValueLong = rowData("ADR_FRACHTZAHLER_KURZBEZEICHNUNG").ToString
            uctJALVEVIAFrachtZahler.Value = rowData("JALVEVIA_ADR_FRACHTZAHLER").ToString


            uchAbholadresse.ValueID = rowData("ID_ADR_ABHOLADRESSE").ToString
            uchAbholadresse.Value = rowData("ADR_ABHOLADRESSE_NUMMER").ToString
            uchAbholadresse.ValueLong = rowData("ADR_ABHOLADRESSE_KURZBEZEICHNUNG").ToString
            uctJALVEVIAAbholadresse.Value = rowData("JALVEVIA_ADR_ABHOLADRESSE").ToString

            uctLieferantVNr.Value = rowData("LIEFERANT_VERTRAG_NR").ToString
            uctKundeVNr.Value = rowData("KUNDE_VERTRAG_NR").ToString

            uctLieferantBNr.Value = rowData("LIEFERANT_BEDARFS_NR").ToString


            uchAbfOrt.ValueID = rowData("ID_ADR_LAGERPLATZ").ToString
            uchAbfOrt.Value = rowData("ADR_LAGERPLATZ_LAGERNAME").ToString
            'GeoPosition
            If rowData("LATITUDE").ToString = "0" Or rowData("LONGITUDE").ToString = "0" Then
                ' A stored coordinate whose text is exactly "0" counts as no position. For
                ' example, LATITUDE 0 with LONGITUDE 12.5 clears both fields.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                ' Both fields are cleared first, so they stay empty if a coordinate is missing or
                ' the conversion returns an empty point.
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                If rowData("LATITUDE").ToString <> "" AndAlso rowData("LONGITUDE").ToString <> "" Then
                    ' Converts from the row's SRID to WGS84, using the STANDART_SRID app setting
                    ' to build the converter.
                    Dim p As GalleZa.GeoPoint = New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(rowData("LATITUDE"), rowData("LONGITUDE")), rowData("SRID").ToString)
                    If Not p.IsEmpty Then
                        uctGeoPositionLat.Value = p.Wgs84_Latit
                        uctGeoPositionLong.Value = p.Wgs84_Longit
                    End If
                End If
            End If
            ' Runs on every path, including the cleared one, so the handler always sees the final
            ' coordinate values.
            Call uctGeoPosition_ValueChanged()

            uctRevier.Value = rowData("REVIER").ToString
            uctHerkunft.Value = rowData("HERKUNFT").ToString
            uctBeladepunkte.Value = rowData("BELADEPUNKTE").ToString
            ' A DBNull flag is shown as unchecked, and any other value is converted implicitly to
            ' Boolean.
            uccSchneeketten.ValueChecked = If(IsDBNull(rowData("IST_SNOWCHAINS")), False, rowData("IST_SNOWCHAINS"))
            uccWarennahme.ValueChecked = If(IsDBNull(rowData("IST_WARENANNAHME")), False, rowData("IST_WARENANNAHME"))
            uccVorfracht.ValueChecked = If(IsDBNull(rowData("IST_VORFRACHT")), False, rowData("IST_VORFRACHT"))

            ucnMenge.Value = rowData("MENGE").ToString
            uchME.ValueID = rowData("ID_T_ME").ToString
            uchME.Value = rowData("T_ME_KURZ").ToString
            uchME.ValueLong = rowData("T_ME_LANG").ToString

            uchVerrechnungsmenge.ValueID = rowData("ID_T_ME_VM").ToString
            uchVerrechnungsmenge.Value = rowData("T_ME_VM_KURZ").ToString
            uchVerrechnungsmenge.ValueLong = rowData("T_ME_VM_LANG").ToString

            'NG_22_63
            uctUA_ID.Value = rowData("UA_ID").ToString
            uctFUHR_ID.Value = rowData("FUHR_ID").ToString
            uctKU_UEBRNR_ID.Value = rowData("KU_UEBRNR_ID").ToString
            uctEH_GES_MENGE.Value = rowData("EH_GES_MENGE").ToString
            ' Passed raw like the receipt date, so a missing measurement date stays DBNull.
            ucdMESS_DATUM.Value = rowData("MESS_DATUM")
            uctMESS_TIME_IN.Value = rowData("MESS_TIME_IN").ToString
            uctMESS_TIME_OUT.Value = rowData("MESS_TIME_OUT").ToString
            ucnFUHR_BRUTTO.Value = rowData("FUHR_BRUTTO").ToString
            ucnFUHR_TARA.Value = rowData("FUHR_TARA").ToString
            ucnFUHR_NETTO.Value = rowData("FUHR_NETTO").ToString
            ucnEINGABE_BRUTTO.Value = rowData("EINGABE_BRUTTO").ToString
            ucnEINGABE_TARA.Value = rowData("EINGABE_TARA").ToString

            ' A new record presets customer and organisation from the current user's ACL,
            ' overriding the empty values set above.
            If ID_Kopf = 0 Then
                Dim dt As DataTable
                ' The customer is the address linked through ACL.ID_ADR, and the ACL ID is written
                ' straight into the SQL text.
                dt = C_Data.Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM ADR LEFT JOIN ACL ON ACL.ID_ADR = ADR.ID WHERE ACL.ID = " & C_SharedData.ID_ACL)
                If dt.Rows.Count > 0 Then
                    uchKunde.ValueID = dt.Rows(0).Item("ID").ToString
                    uchKunde.Value = dt.Rows(0).Item("NUMMER").ToString
                    uchKunde.ValueLong = dt.Rows(0).Item("KURZBEZEICHNUNG").ToString
                    ' Only the customer lookup is checked again after the preset, and the
                    ' organisation lookup is not.
                    uchKunde.ValueCheck()
                End If
                dt = Nothing
                Dim dt1 As DataTable
                dt1 = C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID = " & C_SharedData.ID_ACL)
                If dt1.Rows.Count > 0 Then
                    uchACLOrg.ValueID = dt1.Rows(0).Item("ID").ToString
                    uchACLOrg.Value = dt1.Rows(0).Item("KURZ").ToString
                    uchACLOrg.ValueLong = dt1.Rows(0).Item("LANG").ToString
                Else
                    ' With no ACL row only Value is cleared, and ValueID and ValueLong keep what
                    ' the empty new row gave them.
                    uchACLOrg.Value = ""
                End If
                dt1 = Nothing
            End If
            'Dokumente
            ucBemDoc.RefreshData(0)

            'Waren
            ucLogistikWaren.RefreshGrid()

            ' For a missing record this is the detached empty row, not Nothing.
            Return rowData
        End Function
        ''' <summary>
        ''' Passes the call to ucBemDoc and returns whatever it returns. With no declared type, the
        ''' result is an Object.
        ''' </summary>
        Function OnDocAdd()
            Return ucBemDoc.OnActionDocNew

        End Function
        Function OnDocOpen()
            Return ucBemDoc.OnActionDocOpen()

        End Function
        Function OnDocDel()
            Return ucBemDoc.OnActionDocDelete()
        End Function

        ''' <summary>
        ''' Sets the query behind each lookup field, and it should run before the user opens those
        ''' lookups.
        ''' </summary>
        Sub ValueData()


            ' The organisation list comes from a shared query, with False passed through to it.
            C_Comm.uchSQL(uchACLOrg, CalneRio.C_Uni.SQL_ACL_USER_ALL(False))

            Dim strSQL As String = ""

            ' Only units that are allowed and flagged HOLZ=1 are offered, ordered by LDNR.
            strSQL = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " &
                     " FROM T_ME " &
                     " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1 " &
                     " ORDER BY T_ME.LDNR "
            C_Comm.uchSQL(uchME, strSQL)
            ' Quantity unit and billing unit share the same query, so both offer the same units.
            C_Comm.uchSQL(uchVerrechnungsmenge, strSQL)
            ' Only delivery notes that are not templates and not cancelled can be linked, and each
            ' is shown with its date.
            strSQL = "SELECT LIEFERSCHEIN.ID, LIEFERSCHEIN.NUMMER , LIEFERSCHEIN.DATUM_LIEFERSCHEIN AS 'Datum' FROM LIEFERSCHEIN " &
            "WHERE LIEFERSCHEIN.IST_VORLAGE = 0 AND LIEFERSCHEIN.DATUM_STORNO IS NULL "
            C_Comm.uchSQL(uchLieferscheinNr, strSQL)

            ' The same filter applies to the delivery confirmations.
            strSQL = "SELECT ANLIEFERBESTAETIGUNG.ID, ANLIEFERBESTAETIGUNG.NUMMER , ANLIEFERBESTAETIGUNG.DATUM_VON AS 'Datum' FROM ANLIEFERBESTAETIGUNG " &
            "WHERE ANLIEFERBESTAETIGUNG.IST_VORLAGE = 0 AND ANLIEFERBESTAETIGUNG.DATUM_STORNO IS NULL "
            C_Comm.uchSQL(uchAnlieferungNr, strSQL)

        End Sub
        ''' <summary>
        ''' Returns False at the first failed check. The order is required fields in both group
        ''' boxes, then the goods grid, then the number.
        ''' </summary>
        Function CheckData() As Boolean
            CheckData = False

            If Not LanviVo.C_Layout.RequiredCheckDX("", gcControls1) Then Exit Function
            If Not LanviVo.C_Layout.RequiredCheckDX("", gcControls2) Then Exit Function
            If Not ucLogistikWaren.ValidGrid() Then
                ' The message key carries the goods group title inside the braces, so the message
                ' can name the grid that failed.
                C_MssgBox.Meldung("FE-G1-39{" & gcWarenGrid.Text & vbNewLine & "}", ucMssgBoxTyp.Achtung, "", "")
                Exit Function
            End If
            ' A True result from UniqueNummer blocks the save with FE-GL-02 and moves the focus to
            ' the number field.
            If UniqueNummer() Then
                C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Achtung, "", "")
                uctANNr.Focus()
                Exit Function
            End If

            ' Reached only when every check has passed.
            CheckData = True
        End Function




End Class
