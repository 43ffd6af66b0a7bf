' Keeps a transport order editing form in step with the database columns it edits and with the
' contract the user picks. FillFields appends one entry to arlFields for each input control whose
' ValueLock is False, pairing the control with a table and column path and an integer. Locked
' controls are left out of arlFields. When the uchVertragKV contract picker changes, one SQL query
' loads that contract with its addresses, storage place, coordinates, unit and certificate, and
' every unlocked control is filled from it. Order matters there: the supplier is written before
' the logistics coordinator, which may copy it.
Imports DorlaVex
Imports GalleZa
Imports CalneRio

Partial Public Class F_BRIRIVO_TA_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Properties"

#End Region
#Region "Methoden"

    ''' <summary>
    ''' Appends to arlFields and never clears it, so entries from an earlier call stay in the list.
    ''' Each entry is an Object array of the control, an empty string, a column path and an integer.
    ''' Only the two coordinate entries are added whatever their lock.
    ''' </summary>
    Private Sub FillFields()


        ' Every block below uses the same test: a control with ValueLock True gets no entry, so
        ' nothing in arlFields refers to it.
        If uctTANrExt.ValueLock = False Then
            arlFields.Add(New Object() {uctTANrExt, "", "TRANSPORTAUFTRAG.NUMMER_EXTERN", 3})
        End If
        ' Contract id and its number go to separate columns, and the three contract pairs below
        ' follow the same split. UchVertragKV_ValueChanged fills uctVertragKVNr from the selected
        ' contract.
        If uchVertragKV.ValueLock = False Then
            arlFields.Add(New Object() {uchVertragKV, "", "TRANSPORTAUFTRAG.ID_VERTRAG_KOPF", 19})
        End If
        If uctVertragKVNr.ValueLock = False Then
            arlFields.Add(New Object() {uctVertragKVNr, "", "TRANSPORTAUFTRAG.LIEFERANT_VERTRAG_NR", 78})
        End If
        If uchVertragKunde.ValueLock = False Then
            arlFields.Add(New Object() {uchVertragKunde, "", "TRANSPORTAUFTRAG.ID_VERTRAG_KOPF_KUNDE", 90})
        End If
        If uctVertragKundeNr.ValueLock = False Then
            arlFields.Add(New Object() {uctVertragKundeNr, "", "TRANSPORTAUFTRAG.KUNDE_VERTRAG_NR", 85})
        End If
        If uchVertragTransport.ValueLock = False Then
            arlFields.Add(New Object() {uchVertragTransport, "", "TRANSPORTAUFTRAG.ID_VERTRAG_KOPF_TRANSPORT", 91})
        End If
        If uctVertragTranspNr.ValueLock = False Then
            arlFields.Add(New Object() {uctVertragTranspNr, "", "TRANSPORTAUFTRAG.TRANSPORT_VERTRAG_NR", 79})
        End If
        ' Order id pair; uctAuftragNr is stored in the DIENSTLEISTER_VERTRAG_NR column, not an
        ' order number column.
        If uchAuftrag.ValueLock = False Then
            arlFields.Add(New Object() {uchAuftrag, "", "TRANSPORTAUFTRAG.ID_AUFTRAG_KOPF", 92})
        End If
        If uctAuftragNr.ValueLock = False Then
            arlFields.Add(New Object() {uctAuftragNr, "", "TRANSPORTAUFTRAG.DIENSTLEISTER_VERTRAG_NR", 86})
        End If
        If uctBeschrankungen.ValueLock = False Then
            arlFields.Add(New Object() {uctBeschrankungen, "", "TRANSPORTAUFTRAG.BESCHRAENKUNGEN", 87})
        End If
        If uctTransportbedarf.ValueLock = False Then
            arlFields.Add(New Object() {uctTransportbedarf, "", "TRANSPORTAUFTRAG.TRANSPORT_BEDARF_NR", 88})
        End If
        If uctLieferantenProjekt.ValueLock = False Then
            arlFields.Add(New Object() {uctLieferantenProjekt, "", "TRANSPORTAUFTRAG.LIEFERANT_PROJEKT_NR", 89})
        End If
        If uchBereitsmeldungNr.ValueLock = False Then
            arlFields.Add(New Object() {uchBereitsmeldungNr, "", "TRANSPORTAUFTRAG.ID_BEREITSMELDUNG", 52})
        End If
        If uchACLOrg.ValueLock = False Then
            arlFields.Add(New Object() {uchACLOrg, "", "TRANSPORTAUFTRAG.ID_ACL_ORG", 77})
        End If
        If uchJALVEVIAKonfig.ValueLock = False Then
            arlFields.Add(New Object() {uchJALVEVIAKonfig, "", "TRANSPORTAUFTRAG.ID_JALVEVIA_APP_KONFIG_KOPF", 95})
        End If
        ' Address pickers from here on each map to one ID_ADR_ column of TRANSPORTAUFTRAG.
        If uchKunde.ValueLock = False Then
            arlFields.Add(New Object() {uchKunde, "", "TRANSPORTAUFTRAG.ID_ADR_KUNDE", 71})
        End If
        If uchEinkaufer.ValueLock = False Then
            arlFields.Add(New Object() {uchEinkaufer, "", "TRANSPORTAUFTRAG.ID_ADR_EINKAUFER", 8})
        End If
        If uchLieferant.ValueLock = False Then
            arlFields.Add(New Object() {uchLieferant, "", "TRANSPORTAUFTRAG.ID_ADR_LIEFERANT", 6})
        End If
        If uchSublieferant.ValueLock = False Then
            arlFields.Add(New Object() {uchSublieferant, "", "TRANSPORTAUFTRAG.ID_ADR_SUBLIEFERANT", 26})
        End If
        If uchAdrErsteller.ValueLock = False Then
            arlFields.Add(New Object() {uchAdrErsteller, "", "TRANSPORTAUFTRAG.ID_ADR_ERSTELLER", 65})
        End If
        If uchTransporteur.ValueLock = False Then
            arlFields.Add(New Object() {uchTransporteur, "", "TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER", 9})
        End If
        If uchFahrer.ValueLock = False Then
            arlFields.Add(New Object() {uchFahrer, "", "TRANSPORTAUFTRAG.ID_ADR_FAHRER", 67})
        End If
        If uchAbholadresse.ValueLock = False Then
            arlFields.Add(New Object() {uchAbholadresse, "", "TRANSPORTAUFTRAG.ID_ADR_ABHOLADRESSE", 75})
        End If
        If uchLogistikoordinator.ValueLock = False Then
            arlFields.Add(New Object() {uchLogistikoordinator, "", "TRANSPORTAUFTRAG.ID_ADR_LOGISTIKKOORDINATOR", 28})
        End If
        If uchLogistikansprechpartner.ValueLock = False Then
            arlFields.Add(New Object() {uchLogistikansprechpartner, "", "TRANSPORTAUFTRAG.ID_ADR_LOGISTIKANSPRECHPARTNER", 30})
        End If
        If uchFrachtZahler.ValueLock = False Then
            arlFields.Add(New Object() {uchFrachtZahler, "", "TRANSPORTAUFTRAG.ID_ADR_FRACHTZAHLER", 69})
        End If
        If uchLieferadresse.ValueLock = False Then
            arlFields.Add(New Object() {uchLieferadresse, "", "TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG", 11})
        End If
        ' uchAbfOrt stores an id in ID_ADR_LAGERPLATZ. The contract handler sets it from
        ' ADR_LAGERPLATZ.ID.
        If uchAbfOrt.ValueLock = False Then
            arlFields.Add(New Object() {uchAbfOrt, "", "TRANSPORTAUFTRAG.ID_ADR_LAGERPLATZ", 31})
        End If


        ' Added with no ValueLock test and under GEO_POSITION rather than TRANSPORTAUFTRAG. STY is
        ' the latitude column and STX the longitude column, the same pairing the contract query
        ' uses for its LATITUDE and LONGITUDE aliases.
        arlFields.Add(New Object() {uctGeoPositionLat, "", "GEO_POSITION.GEO.STY", 60})
        arlFields.Add(New Object() {uctGeoPositionLong, "", "GEO_POSITION.GEO.STX", 61})

        ' The date range has entries only for unlocked ends. The time editors below are enabled by
        ' the same flags even though they get no entry of their own.
        If ucdAbfuhrVon.ValueLock = False Then
            arlFields.Add(New Object() {ucdAbfuhrVon, "", "TRANSPORTAUFTRAG.DATUM_VON", 4})
        End If
        If ucdAbfuhrBis.ValueLock = False Then
            arlFields.Add(New Object() {ucdAbfuhrBis, "", "TRANSPORTAUFTRAG.DATUM_BIS", 5})
        End If

        ' Each time editor follows the lock of its own date control.
        teDatumVon.Enabled = (Not ucdAbfuhrVon.ValueLock)
        teDatumBis.Enabled = (Not ucdAbfuhrBis.ValueLock)

        ' Checkbox for whether the site is always passable, grouped with the pickup data.
        If uccImmerBefahrbar.ValueLock = False Then
            arlFields.Add(New Object() {uccImmerBefahrbar, "", "TRANSPORTAUFTRAG.IST_IMMER_BEFAHRBAR", 36})
        End If ' Abfuhr

        ' Transport means is stored both as a picked id and as a free-text number.
        If uchTransportmittel.ValueLock = False Then
            arlFields.Add(New Object() {uchTransportmittel, "", "TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL", 22})
        End If
        If uctTransportmittelNr.ValueLock = False Then
            arlFields.Add(New Object() {uctTransportmittelNr, "", "TRANSPORTAUFTRAG.TRANSPORTMITTEL_NR", 51}) '1.2.0.1 51
        End If
        If uchGKL.ValueLock = False Then
            arlFields.Add(New Object() {uchGKL, "", "TRANSPORTAUFTRAG.ID_T_GKL", 15})
        End If
        If uchHolzsorte.ValueLock = False Then
            arlFields.Add(New Object() {uchHolzsorte, "", "TRANSPORTAUFTRAG.ID_T_HOLZSORTE", 16})
        End If
        If uchHolzart.ValueLock = False Then
            arlFields.Add(New Object() {uchHolzart, "", "TRANSPORTAUFTRAG.ID_T_HOLZART", 17})
        End If
        ' Load data follows: the two checkbox, quantity and unit entries are each added on their
        ' own lock, so a quantity can be stored without its unit.
        If uccVorfracht.ValueLock = False Then
            arlFields.Add(New Object() {uccVorfracht, "", "TRANSPORTAUFTRAG.IST_VORFRACHT", 73})
        End If
        If ucnMenge.ValueLock = False Then
            arlFields.Add(New Object() {ucnMenge, "", "TRANSPORTAUFTRAG.MENGE", 13})
        End If
        If uchME.ValueLock = False Then
            arlFields.Add(New Object() {uchME, "", "TRANSPORTAUFTRAG.ID_T_ME", 14})
        End If

        '1.2.1.1 Restmenge
        If ucnRestmenge.ValueLock = False Then
            ' The remaining quantity has its own unit column, ID_T_ME_RM, separate from the unit
            ' of MENGE.
            arlFields.Add(New Object() {ucnRestmenge, "", "TRANSPORTAUFTRAG.RESTMENGE", 209})
        End If
        If uchRestMengeEinheit.ValueLock = False Then
            arlFields.Add(New Object() {uchRestMengeEinheit, "", "TRANSPORTAUFTRAG.ID_T_ME_RM", 210})
        End If

        ' The remark is the last entry added, so it ends arlFields after any earlier contents.
        If ucrBemerkung.ValueLock = False Then
            arlFields.Add(New Object() {ucrBemerkung, "", "TRANSPORTAUFTRAG.BEMERKUNG", 35})
        End If

    End Sub
#End Region

#Region "EventsFormularItems"
    ''' <summary>
    ''' Closes the form directly. No check for unsaved changes is made here.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes no arguments and runs on every ValueChanged. If Value is empty, nothing is touched and
    ''' every control keeps what it held before.
    ''' </summary>
    Private Sub UchVertragKV_ValueChanged() Handles uchVertragKV.ValueChanged
        If uchVertragKV.Value <> "" Then
            Dim lVertragKV As Long
            ' ValueID must parse as a whole number under invariant culture. NumberStyles.Integer
            ' accepts surrounding spaces and a sign, so " 42 " gives 42, while "" or "abc" leaves
            ' at once with no control changed.
            If Long.TryParse(CStr(uchVertragKV.ValueID), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, lVertragKV) = False Then
                Exit Sub
            End If
            ' The id is rebuilt from the parsed Long, so the text spliced into the SQL below holds
            ' only digits and an optional minus sign. For example, " 42 " becomes "42".
            Dim sVertragKV As String = lVertragKV.ToString(Globalization.CultureInfo.InvariantCulture)
            Dim tbl As DataTable
            ' The base is one row per contract. The joins to VERTRAG_KOPF_KV and
            ' TSP_T_KAT_ADRESS_JALVEVIA_ADRESS can multiply it. VERTRAG_MENGEN and the certificate
            ' subquery are each cut to TOP 1, so they add no rows. Columns from VERTRAG_KOPF and
            ' its one-to-one joins are equal on every row, which is why the code below reads them
            ' from row 0 only. Coordinates fall back from the contract point to the storage place,
            ' then to the ES address, and SRID follows the same chain. The id is spliced in as
            ' text. In the certificate filter the leading 0 turns 42 into the literal 042, which
            ' SQL Server reads as 42. Only certificates not marked UNZULASSIG, and with no DAT_BIS
            ' or one not yet past, are joined.
            Dim sSql As String = "SELECT " & _
                            "VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER, " & _
                            "VERTRAG_KOPF.ID_T_LIEFERART," & _
                            "T_LIEFERART.KURZ AS T_LIEFERART_KURZ," & _
                            "T_LIEFERART.LANG AS T_LIEFERART_LANG, " & _
                            " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP, " & _
                            "ADR.ID," & _
                            "ADR.NUMMER," & _
                            "ADR.KURZBEZEICHNUNG, " & _
                            "VERTRAG_KOPF.VERTRAG_NR_EXTERN, " & _
                            "ADR_LAGERPLATZ.ID as ID_ADR_LAGERPLATZ, ADR_LAGERPLATZ.LAGERNAME as ADR_LAGERPLATZ_LAGERNAME, " & _
                            "ZERT.ID AS ZERT_ID,ZERT.KURZ AS ZERT_KURZ, ZERT.LANG AS ZERT_LANG,ZERT.PROZENT,ZERT.IST_PROZENT, " & _
                            "ISNULL(GP.GEO.STY,ISNULL(GP_LAGER.GEO.STY,GP_ADR_ES.GEO.STY)) as LATITUDE, " & _
                            "ISNULL(GP.GEO.STX,ISNULL(GP_LAGER.GEO.STX,GP_ADR_ES.GEO.STX)) AS LONGITUDE, " & _
                            "ISNULL(GP.GEO.STSrid,ISNULL(GP_LAGER.GEO.STSrid,GP_ADR_ES.GEO.STSrid)) as SRID , " & _
                            "ROW_NUMBER()OVER( " & _
                            "PARTITION BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID " & _
                            "ORDER BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID) " & _
                            " AS RANK, " & _
                            "ADR_USERS.ID AS ADR_USERS_ID, ADR_USERS.NUMMER AS ADR_USERS_NUMMER,ADR_USERS.KURZBEZEICHNUNG AS ADR_USERS_KURZBEZEICHNUNG, " & _
                            "ADR_KU.ID AS ADR_KU_ID, ADR_KU.NUMMER AS ADR_KU_NUMMER,ADR_KU.KURZBEZEICHNUNG AS ADR_KU_KURZBEZEICHNUNG, " & _
                            "ISNULL(ADR.IST_LOGISTIKKOORDINATOR,0) IST_LOGISTIKKOORDINATOR " & _
                            " , " & _
                            "VERTRAG_MENGEN.ID_T_ME,T_ME.KURZ AS T_ME_KURZ,T_ME.LANG AS T_ME_LANG" & _
                            ", VERTRAG_MENGEN.SELEKTION_NG " & _
                            "FROM VERTRAG_KOPF  LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART " & _
                            "LEFT JOIN VERTRAG_KOPF_KV ON " & _
                            "VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = VERTRAG_KOPF.ID " & _
                            "LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON " & _
                            "VERTRAG_KOPF_ZU.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF " & _
                            "LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON " & _
                            "TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS " & _
                            "LEFT JOIN ADR ON " & _
                            "ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU " & _
                            "LEFT JOIN GEO_POSITION GP ON " & _
                            "GP.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES " & _
                            "LEFT JOIN ADR_LAGERPLATZ ON " & _
                            "ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES " & _
                            "LEFT JOIN GEO_POSITION GP_LAGER ON " & _
                            "GP_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION " & _
                            "LEFT JOIN ADR ADR_ES " & _
                            "ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES  " & _
                            "LEFT JOIN GEO_POSITION GP_ADR_ES " & _
                            "ON GP_ADR_ES.ID = ADR_ES.ID_GEO_POSITION " & _
                            "LEFT JOIN USERS " & _
                            "ON USERS.ID = VERTRAG_KOPF.ID_USERS " & _
                            "LEFT JOIN ADR ADR_USERS " & _
                            "ON ADR_USERS.ID = USERS.ID_ADR_ANSPRECH " & _
                            "LEFT JOIN ADR ADR_KU " & _
                            "ON ADR_KU.ID = VERTRAG_KOPF.ID_ADR_KU " & _
                            "LEFT JOIN VERTRAG_MENGEN " & _
                            "ON VERTRAG_MENGEN.ID = " & _
                            "(SELECT TOP 1 ID FROM VERTRAG_MENGEN" & _
                            " WHERE VERTRAG_MENGEN.ID_VERTRAG = " & sVertragKV & ") " & _
                            "LEFT JOIN T_ME ON T_ME.ID = VERTRAG_MENGEN.ID_T_ME " & _
                            "LEFT JOIN " & _
                            "( " & _
                            "SELECT TOP 1 T_ZERT_ART.ID,T_ZERT_ART.KURZ,T_ZERT_ART.LANG,T_ZERT_ART.IST_PROZENT,VERTRAG_ZERT.ID_VERTRAG_KOPF,VERTRAG_ZERT.PROZENT " & _
                            " FROM VERTRAG_ZERT " & _
                            " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT " & _
                            " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " & _
                            " WHERE VERTRAG_ZERT.ID_VERTRAG_KOPF= 0" & sVertragKV & " " & _
                            "AND ISNULL(ADR_ZERT.UNZULASSIG,0) = 0 AND ISNULL(ADR_ZERT.DAT_BIS,GETDATE()) >= GETDATE() " & _
                            ") ZERT ON ZERT.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " & _
                            "WHERE VERTRAG_KOPF.ID = " & sVertragKV
            ' The query ends in WHERE VERTRAG_KOPF.ID = sVertragKV, so every returned row belongs
            ' to the one selected contract.
            tbl = C_Data.Table(sSql)
            ' A contract id with no row leaves every control unchanged. Each assignment below
            ' first checks its own target's lock, so a locked control keeps the user's value.
            If tbl.Rows.Count > 0 Then
                If uctVertragKVNr.ValueLock = False Then
                    uctVertragKVNr.Value = tbl.Rows(0)("VERTRAG_KOPF_NUMMER").ToString
                End If
                If uchAbfOrt.ValueLock = False Then
                    ' On a DBNull column, ToString gives an empty string. A contract without a
                    ' storage place therefore blanks both the id and the name of uchAbfOrt.
                    uchAbfOrt.ValueID = tbl.Rows(0)("ID_ADR_LAGERPLATZ").ToString
                    uchAbfOrt.Value = tbl.Rows(0)("ADR_LAGERPLATZ_LAGERNAME").ToString
                End If

                ' The unit comes from the single VERTRAG_MENGEN row the TOP 1 subquery picked.
                ' With no such row, all three unit values become empty.
                If uchME.ValueLock = False Then
                    uchME.ValueID = tbl.Rows(0)("ID_T_ME").ToString
                    uchME.Value = tbl.Rows(0)("T_ME_KURZ").ToString
                    uchME.ValueLong = tbl.Rows(0)("T_ME_LANG").ToString
                End If

                ' SELEKTION_NG is a semicolon-separated selection string, and a NULL gives an
                ' empty string before the split. The ten strings start empty and are handed to
                ' c_vertrag.IsQuickSelection with the array.
                Dim sSelArray As String() = Split(tbl.Rows(0)("SELEKTION_NG").ToString, ";")
                Dim sHax As String = ""
                Dim sHsax As String = ""
                Dim sGKL As String = ""
                Dim sSPE As String = ""
                Dim sRot As String = ""
                Dim sEtikett As String = ""
                Dim sAufmachung As String = ""
                Dim sRundholzlieferant As String = ""
                Dim sSortiment As String = ""
                Dim sAbfuhrort As String = ""
                ' Only sHax, sHsax and sGKL are read after this call. The other seven strings are
                ' not used in this handler.
                c_vertrag.IsQuickSelection(sSelArray, sHax, sHsax, sGKL, sRot, sEtikett, sAufmachung, sSPE, sRundholzlieferant, sSortiment, sAbfuhrort)
                If uchHolzart.ValueLock = False Then
                    ' The wood type is looked up by its short code, with single quotes doubled so
                    ' that O'K is sent as 'O''K'. Only rows with UNZULASSIG = 0 match. With no
                    ' match, the control keeps its old value instead of being cleared.
                    Dim tblHa As DataTable = C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZART WHERE KURZ = '" & Replace(sHax, "'", "''") & "' AND UNZULASSIG = 0")
                    If tblHa.Rows.Count > 0 Then
                        uchHolzart.ValueID = tblHa.Rows(0)("ID").ToString
                        uchHolzart.Value = tblHa.Rows(0)("KURZ").ToString
                        uchHolzart.ValueLong = tblHa.Rows(0)("LANG").ToString
                    End If
                    tblHa = Nothing
                End If
                If uchGKL.ValueLock = False Then
                    ' The same lookup pattern for the quality class, using sGKL. Its own tblR is
                    ' scoped to this If block, so the Holzsorte block below can reuse the name.
                    Dim tblR As DataTable = C_Data.Table("SELECT ID,KURZ,LANG FROM T_GKL WHERE KURZ = '" & Replace(sGKL, "'", "''") & "' AND UNZULASSIG = 0")
                    If tblR.Rows.Count > 0 Then
                        uchGKL.ValueID = tblR.Rows(0)("ID").ToString
                        uchGKL.Value = tblR.Rows(0)("KURZ").ToString
                        uchGKL.ValueLong = tblR.Rows(0)("LANG").ToString
                    End If
                    tblR = Nothing
                End If
                If uchHolzsorte.ValueLock = False Then
                    ' The same lookup for the wood grade, using sHsax. With no match against an
                    ' allowed row, uchHolzsorte is left as it was.
                    Dim tblR As DataTable = C_Data.Table("SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE KURZ = '" & Replace(sHsax, "'", "''") & "' AND UNZULASSIG = 0")
                    If tblR.Rows.Count > 0 Then
                        uchHolzsorte.ValueID = tblR.Rows(0)("ID").ToString
                        uchHolzsorte.Value = tblR.Rows(0)("KURZ").ToString
                        uchHolzsorte.ValueLong = tblR.Rows(0)("LANG").ToString
                    End If
                    tblR = Nothing
                End If

                ' The supplier is set from the contract's ADR_KU address only when that id is not
                ' NULL. Otherwise the previous supplier stays, which matters because the
                ' coordinator below may copy it.
                If uchLieferant.ValueLock = False AndAlso IsDBNull(tbl.Rows(0)("ADR_KU_ID")) = False Then
                    uchLieferant.ValueID = tbl.Rows(0)("ADR_KU_ID").ToString
                    uchLieferant.Value = tbl.Rows(0)("ADR_KU_NUMMER").ToString
                    uchLieferant.ValueLong = tbl.Rows(0)("ADR_KU_KURZBEZEICHNUNG").ToString
                End If

                If uchLogistikoordinator.ValueLock = False Then
                    ' IST_LOGISTIKKOORDINATOR comes from the ADR joined through VERTRAG_KOPF_ZU,
                    ' and ISNULL in the query turns a missing address into 0. When it is true, the
                    ' coordinator copies the current uchKunde values, which this handler never
                    ' sets. Otherwise it copies uchLieferant as just set or kept above.
                    If IsDBNull(tbl.Rows(0)("IST_LOGISTIKKOORDINATOR")) = False AndAlso CBool(tbl.Rows(0)("IST_LOGISTIKKOORDINATOR")) = True Then
                        uchLogistikoordinator.ValueID = uchKunde.ValueID
                        uchLogistikoordinator.Value = uchKunde.Value
                        uchLogistikoordinator.ValueLong = uchKunde.ValueLong
                    Else
                        uchLogistikoordinator.ValueID = uchLieferant.ValueID
                        uchLogistikoordinator.Value = uchLieferant.Value
                        uchLogistikoordinator.ValueLong = uchLieferant.ValueLong
                        ' ValueCheck is called only in the supplier branch. The customer branch
                        ' copies the three values without it.
                        uchLogistikoordinator.ValueCheck()
                    End If
                End If
                ' The buyer is the contact address of the contract's USERS row, and it is skipped
                ' when that address id is NULL.
                If uchEinkaufer.ValueLock = False AndAlso IsDBNull(tbl.Rows(0)("ADR_USERS_ID")) = False Then
                    uchEinkaufer.ValueID = tbl.Rows(0)("ADR_USERS_ID").ToString
                    uchEinkaufer.Value = tbl.Rows(0)("ADR_USERS_NUMMER").ToString
                    uchEinkaufer.ValueLong = tbl.Rows(0)("ADR_USERS_KURZBEZEICHNUNG").ToString
                End If
                ' Only the latitude lock is tested, yet both latitude and longitude are written.
                ' The query's coordinates and SRID, each falling back through the same chain, are
                ' turned into WGS84 before use.
                If uctGeoPositionLat.ValueLock = False Then
                    Dim point_In As C_CoordWGS84 = C_Map.TransformCoordinateToWGS84(tbl.Rows(0)("LATITUDE").ToString, tbl.Rows(0)("LONGITUDE").ToString, tbl.Rows(0)("SRID").ToString)

                    uctGeoPositionLat.Value = point_In.Latitude_D
                    uctGeoPositionLong.Value = point_In.Longitude_D
                    ' Called by hand once both values are set, so the coordinate handler sees a
                    ' complete pair instead of running with half of a new point.
                    uctGeoPosition_ValueChanged()

                End If

                ' Every row is scanned because the KV and address-type joins can return several
                ' rows. A row counts only if RANK is 1, meaning the first row for its
                ' TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID, and its ADR id is not NULL. When several
                ' rows qualify, the last one written wins.
                For i As Integer = 0 To tbl.Rows.Count - 1
                    If IsDBNull(tbl.Rows(i)("ID_T_JALVEVIA_ADRESS_TYP")) = False Then
                        ' Type 6 fills the transporter and type 12 the delivery address. Rows of
                        ' any other type, or with a NULL type, are ignored.
                        Select Case tbl.Rows(i)("ID_T_JALVEVIA_ADRESS_TYP")
                            Case 6
                                If uchTransporteur.ValueLock = False AndAlso tbl.Rows(i)("RANK") = 1 AndAlso IsDBNull(tbl.Rows(i)("ID")) = False Then
                                    uchTransporteur.ValueID = tbl.Rows(i)("ID").ToString
                                    uchTransporteur.Value = tbl.Rows(i)("NUMMER").ToString
                                    uchTransporteur.ValueLong = tbl.Rows(i)("KURZBEZEICHNUNG").ToString
                                End If
                            Case 12
                                If uchLieferadresse.ValueLock = False AndAlso tbl.Rows(i)("RANK") = 1 AndAlso IsDBNull(tbl.Rows(i)("ID")) = False Then
                                    uchLieferadresse.ValueID = tbl.Rows(i)("ID").ToString
                                    uchLieferadresse.Value = tbl.Rows(i)("NUMMER").ToString
                                    uchLieferadresse.ValueLong = tbl.Rows(i)("KURZBEZEICHNUNG").ToString
                                End If
                        End Select

                    End If
                Next
            End If
            ' Drops the reference to the contract table. The lookup tables were released the same
            ' way in their own blocks.
            tbl = Nothing
        End If

    End Sub

#End Region

End Class
