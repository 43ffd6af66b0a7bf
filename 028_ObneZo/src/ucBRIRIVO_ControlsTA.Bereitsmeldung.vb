' When the KV contract lookup changes, the first handler copies data from that contract and its
' linked ZK contract into the notice controls, then revalidates them and recalculates. It loads
' the contract header with all its lookups in one query and reads the selection string into codes
' for wood type, size class, wood grade, stem class and pickup place. Each code is resolved
' through its own table. Two geo handlers keep the decimal latitude and longitude fields in step
' with their DMS display fields, and a Ctrl press opens a coordinate converter first. The notice
' number lookup has one SQL builder, used by both the Ctrl grid help and the data source event,
' that lists released, non-cancelled, non-template notices with quantity still open.
Imports DorlaVex
Imports GalleZa
Imports LanviVo
Imports DorlaVex.C_Data

Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs on every change of the KV contract, including when it is cleared. The incoterm is reset
    ''' and the checks and recalculations at the end always run. Only the filling in between depends
    ''' on a non-empty ID.
    ''' </summary>
    Private Sub uchVertragKV_ValueChanged() Handles uchVertragKV.ValueChanged

        ' *******************************************************************
        ' Daten für Vertrag KV von Vertrag ZK kopieren 
        ' *******************************************************************

        Dim TbVertrag As DataTable
        Dim X() As String
        Dim strHSelId, strHsID, strGklID, strStklID, strABFORT As String
        Dim geo As GalleZa.C_CoordWGS84
        Dim strTX, strTY, strTZ As String
        Dim strTSPRAD As String
        Dim strTSPRBR As String
        Dim TbAbfOrt As DataTable
        Dim strVertragID As String

        ' Clearing the incoterm first means it stays blank for an empty contract or one that
        ' returns no rows. The other controls keep whatever values they held before.
        uchIncoterm.ValueFill("", "", "")

        If uchVertragKV.ValueID <> "" Then

            ' Daten von Vertrag ZK übertragen

#Region "TbVertrag"

            ' Val then CLng reduces the ID to its leading number, so "123x" becomes "123" and a
            ' non-numeric ID becomes "0". That string is concatenated into the query below.
            strVertragID = CLng(Val(uchVertragKV.ValueID)).ToString

            ' One row comes back per address link of the ZK contract's address category, reached
            ' through VERTRAG_KOPF_KV. The header columns repeat on every row. ID, NUMMER and
            ' KURZBEZEICHNUNG come from the ADR joined on the ZK contract's ID_ADR_KU. The
            ' coordinates take the ES geo position first, then the storage place's, then the ES
            ' address's. RANK numbers the rows inside each address-link ID. In the certificate
            ' subquery the ID is prefixed with 0, so "0123" still compares as 123.
            TbVertrag = Table("SELECT VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER , VERTRAG_KOPF.ID_T_LIEFERART,T_LIEFERART.KURZ AS T_LIEFERART_KURZ,T_LIEFERART.LANG AS T_LIEFERART_LANG, " &
                              " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP," &
                              " ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG," &
                              " VERTRAG_KOPF.VERTRAG_NR_EXTERN," &
                              " ADR_LAGERPLATZ.ID as ID_ADR_LAGERPLATZ, ADR_LAGERPLATZ.LAGERNAME as ADR_LAGERPLATZ_LAGERNAME," &
                              " ZERT.ID AS ZERT_ID,ZERT.KURZ AS ZERT_KURZ, ZERT.LANG AS ZERT_LANG,ZERT.PROZENT,ZERT.IST_PROZENT," &
                              " ISNULL(GP.GEO.STY,ISNULL(GP_LAGER.GEO.STY,GP_ADR_ES.GEO.STY)) as LATITUDE, ISNULL(GP.GEO.STX,ISNULL(GP_LAGER.GEO.STX,GP_ADR_ES.GEO.STX)) AS LONGITUDE," &
                              " ISNULL(GP.GEO.STSrid,ISNULL(GP_LAGER.GEO.STSrid,GP_ADR_ES.GEO.STSrid)) as SRID ," &
                              " ROW_NUMBER()OVER( PARTITION BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID ORDER BY TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID)  AS RANK," &
                              " ADR_USERS.ID AS ADR_USERS_ID, ADR_USERS.NUMMER AS ADR_USERS_NUMMER,ADR_USERS.KURZBEZEICHNUNG AS ADR_USERS_KURZBEZEICHNUNG," &
                              " ADR_KU.ID AS ADR_KU_ID, ADR_KU.NUMMER AS ADR_KU_NUMMER,ADR_KU.KURZBEZEICHNUNG AS ADR_KU_KURZBEZEICHNUNG," &
                              " ISNULL(ADR.IST_LOGISTIKKOORDINATOR,0) IST_LOGISTIKKOORDINATOR  ," &
                              " VERTRAG_MENGEN.ID_T_ME,T_ME.KURZ AS T_ME_KURZ,T_ME.LANG AS T_ME_LANG," &
                              " VERTRAG_MENGEN.SELEKTION_NG FROM VERTRAG_KOPF " &
                              " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" &
                              " LEFT JOIN VERTRAG_KOPF_KV ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = VERTRAG_KOPF.ID" &
                              " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_ZU.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF" &
                              " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS" &
                              " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU" &
                              " LEFT JOIN GEO_POSITION GP ON GP.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES" &
                              " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" &
                              " LEFT JOIN GEO_POSITION GP_LAGER ON GP_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" &
                              " LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES " &
                              " LEFT JOIN GEO_POSITION GP_ADR_ES ON GP_ADR_ES.ID = ADR_ES.ID_GEO_POSITION" &
                              " LEFT JOIN USERS ON USERS.ID = VERTRAG_KOPF.ID_USERS" &
                              " LEFT JOIN ADR ADR_USERS ON ADR_USERS.ID = USERS.ID_ADR_ANSPRECH" &
                              " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = VERTRAG_KOPF.ID_ADR_KU" &
                              " LEFT JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID = (SELECT TOP 1 ID FROM VERTRAG_MENGEN WHERE VERTRAG_MENGEN.ID_VERTRAG = " & strVertragID & ")" &
                              " LEFT JOIN T_ME ON T_ME.ID = VERTRAG_MENGEN.ID_T_ME" &
                              " LEFT JOIN ( SELECT TOP 1 T_ZERT_ART.ID,T_ZERT_ART.KURZ,T_ZERT_ART.LANG,T_ZERT_ART.IST_PROZENT,VERTRAG_ZERT.ID_VERTRAG_KOPF,VERTRAG_ZERT.PROZENT " &
                              " FROM VERTRAG_ZERT " &
                              " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT " &
                              " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                              " WHERE VERTRAG_ZERT.ID_VERTRAG_KOPF= 0" & strVertragID &
                              " AND ISNULL(ADR_ZERT.UNZULASSIG,0) = 0" &
                              " AND ISNULL(ADR_ZERT.DAT_BIS,GETDATE()) >= GETDATE()" &
                              " ) ZERT ON ZERT.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID" &
                              " WHERE VERTRAG_KOPF.ID = " & strVertragID)

            ' Header fields are read from row 0 because every row carries the same header values.
            ' Only the address loop below looks at the other rows.
            If TbVertrag.Rows.Count > 0 Then

                uchIncoterm.ValueID = TbVertrag.Rows.Item(0).Item("ID_T_LIEFERART").ToString
                uchIncoterm.Value = TbVertrag.Rows.Item(0).Item("T_LIEFERART_KURZ").ToString
                uchIncoterm.ValueLong = TbVertrag.Rows.Item(0).Item("T_LIEFERART_LANG").ToString

                uctVertragKVNr.Value = TbVertrag.Rows.Item(0).Item("VERTRAG_KOPF_NUMMER").ToString

                ' The pickup place is prefilled from the contract's storage place. It is
                ' overwritten further down if the selection names a storage place of the supplier.
                uchAbfOrt.ValueID = TbVertrag.Rows.Item(0).Item("ID_ADR_LAGERPLATZ").ToString
                uchAbfOrt.Value = TbVertrag.Rows.Item(0).Item("ADR_LAGERPLATZ_LAGERNAME").ToString

                uchME.ValueID = TbVertrag.Rows.Item(0).Item("ID_T_ME").ToString
                uchME.Value = TbVertrag.Rows.Item(0).Item("T_ME_KURZ").ToString
                uchME.ValueLong = TbVertrag.Rows.Item(0).Item("T_ME_LANG").ToString

                ' Selektion
                X = Split(TbVertrag.Rows.Item(0).Item("SELEKTION_NG").ToString, ";")

                ' The out values are reset so that any code the selection does not supply stays an
                ' empty string. The lookups then search for KURZ = '' rather than for a value from
                ' an earlier run.
                strHSelId = ""
                strHsID = ""
                strGklID = ""
                strStklID = ""
                strABFORT = ""
                strTSPRAD = ""
                strTSPRBR = ""
                strTX = ""
                strTY = ""
                strTZ = ""

                ' The return value is discarded. Only the strings filled through the arguments are
                ' used afterwards.
                c_vertrag.IsQuickSelection(X, strHSelId, strHsID, strGklID, strStklID, strTSPRAD, strTSPRBR, strABFORT, strTX, strTY, strTZ)

                ' Definition des Holzartens aus der Selektion um das aus dem SuchFeld anzuzeigen
                Dim TbT_Holzart As DataTable
                ' Quotes are doubled before concatenation, so a code O'K becomes 'O''K'. Only
                ' entries with UNZULASSIG = 0 match. With no match the wood type control keeps its
                ' previous value rather than being cleared.
                TbT_Holzart = Table("SELECT ID,KURZ,LANG FROM T_HOLZART WHERE KURZ = '" & Replace(strHSelId, "'", "''") & "' AND UNZULASSIG = 0")
                If TbT_Holzart.Rows.Count > 0 Then
                    uchHolzart.ValueID = TbT_Holzart.Rows.Item(0).Item("ID").ToString
                    uchHolzart.Value = TbT_Holzart.Rows.Item(0).Item("KURZ").ToString
                    uchHolzart.ValueLong = TbT_Holzart.Rows.Item(0).Item("LANG").ToString
                End If
                TbT_Holzart = Nothing

                ' Definition Grüssklasse aus Selektion
                Dim TbT_GKL As DataTable
                ' The size class, wood grade and stem class lookups below work the same way. A
                ' miss on one leaves only that control unchanged, so the four controls can hold a
                ' mix of new and old values.
                TbT_GKL = Table("SELECT ID,KURZ,LANG FROM T_GKL WHERE KURZ = '" & Replace(strGklID, "'", "''") & "' AND UNZULASSIG = 0")
                If TbT_GKL.Rows.Count > 0 Then
                    uchGKL.ValueID = TbT_GKL.Rows.Item(0).Item("ID").ToString
                    uchGKL.Value = TbT_GKL.Rows.Item(0).Item("KURZ").ToString
                    uchGKL.ValueLong = TbT_GKL.Rows.Item(0).Item("LANG").ToString
                End If
                TbT_GKL = Nothing

                ' Holzsorte
                Dim TbT_Holzsorten As DataTable
                TbT_Holzsorten = Table("SELECT ID,KURZ,LANG FROM T_HOLZSORTE WHERE KURZ = '" & Replace(strHsID, "'", "''") & "' AND UNZULASSIG = 0")
                If TbT_Holzsorten.Rows.Count > 0 Then
                    uchHolzsorte.ValueID = TbT_Holzsorten.Rows.Item(0).Item("ID").ToString
                    uchHolzsorte.Value = TbT_Holzsorten.Rows.Item(0).Item("KURZ").ToString
                    uchHolzsorte.ValueLong = TbT_Holzsorten.Rows.Item(0).Item("LANG").ToString
                End If
                TbT_Holzsorten = Nothing

                ' Stammklasse
                Dim TbT_Stkl As DataTable
                TbT_Stkl = Table("SELECT ID,KURZ,LANG FROM T_STKL WHERE KURZ = '" & Replace(strStklID, "'", "''") & "' AND UNZULASSIG = 0")
                If TbT_Stkl.Rows.Count > 0 Then
                    uchSTKL.ValueID = TbT_Stkl.Rows.Item(0).Item("ID").ToString
                    uchSTKL.Value = TbT_Stkl.Rows.Item(0).Item("KURZ").ToString
                    uchSTKL.ValueLong = TbT_Stkl.Rows.Item(0).Item("LANG").ToString
                End If
                TbT_Stkl = Nothing


                ' Liefrant übernehmen
                If IsDBNull(TbVertrag.Rows.Item(0).Item("ADR_KU_ID")) = False Then
                    ' The supplier is taken from the KV contract's own customer address ADR_KU.
                    ' When that is DBNull the previous supplier stays, and the coordinator branch
                    ' below copies it.
                    uchLieferant.ValueID = TbVertrag.Rows.Item(0).Item("ADR_KU_ID").ToString
                    uchLieferant.Value = TbVertrag.Rows.Item(0).Item("ADR_KU_NUMMER").ToString
                    uchLieferant.ValueLong = TbVertrag.Rows.Item(0).Item("ADR_KU_KURZBEZEICHNUNG").ToString
                End If

                ' The flag belongs to the ZK contract's customer address and arrives as 0 through
                ' ISNULL when missing. If the flag is set, the coordinator copies the customer
                ' control. Otherwise it copies the supplier that was just set, and only that
                ' branch calls ValueCheck here.
                If IsDBNull(TbVertrag.Rows.Item(0).Item("IST_LOGISTIKKOORDINATOR")) = False AndAlso CBool(TbVertrag.Rows.Item(0).Item("IST_LOGISTIKKOORDINATOR")) Then
                    uchLogistikoordinator.ValueID = uchKunde.ValueID
                    uchLogistikoordinator.Value = uchKunde.Value
                    uchLogistikoordinator.ValueLong = uchKunde.ValueLong
                Else
                    uchLogistikoordinator.ValueID = uchLieferant.ValueID
                    uchLogistikoordinator.Value = uchLieferant.Value
                    uchLogistikoordinator.ValueLong = uchLieferant.ValueLong
                    uchLogistikoordinator.ValueCheck()
                End If

                ' The buyer is the contact address linked to the contract's user. It is skipped
                ' when the contract has no user or the user has no contact.
                If IsDBNull(TbVertrag.Rows.Item(0).Item("ADR_USERS_ID")) = False Then
                    uchEinkaufer.ValueID = TbVertrag.Rows.Item(0).Item("ADR_USERS_ID").ToString
                    uchEinkaufer.Value = TbVertrag.Rows.Item(0).Item("ADR_USERS_NUMMER").ToString
                    uchEinkaufer.ValueLong = TbVertrag.Rows.Item(0).Item("ADR_USERS_KURZBEZEICHNUNG").ToString
                End If

                ' The coalesced coordinates are stored in the SRID of whichever geo position
                ' matched. They are converted to WGS84 before being shown as decimal degrees.
                geo = CalneRio.C_Map.TransformCoordinateToWGS84(TbVertrag.Rows.Item(0).Item("LATITUDE").ToString, TbVertrag.Rows.Item(0).Item("LONGITUDE").ToString, TbVertrag.Rows.Item(0).Item("SRID").ToString)

                uctGeoPositionLat.Value = geo.Latitude_D
                uctGeoPositionLong.Value = geo.Longitude_D

                ' The handler is called directly so the DMS display fields are recomputed from the
                ' new decimal values right here.
                uctGeoPosition_ValueChanged()

                ' Every row is scanned for address types 6 and 12. A later row that matches the
                ' same type and has RANK 1 overwrites the earlier one. For example, if two address
                ' links of type 6 each have RANK 1, the transporter ends up with the second row's
                ' values.
                For i1 = 0 To TbVertrag.Rows.Count - 1

                    ' Adressliste füllen
                    If IsDBNull(TbVertrag.Rows.Item(i1).Item("ID_T_JALVEVIA_ADRESS_TYP")) = False Then
                        Select Case TbVertrag.Rows.Item(i1).Item("ID_T_JALVEVIA_ADRESS_TYP")

                            Case 6 ' Transporteur Standard
                                ' RANK is compared as a late-bound object against 1. Rows repeated
                                ' inside the same address-link partition get RANK 2 or higher and
                                ' are ignored.
                                If TbVertrag.Rows.Item(i1).Item("RANK") = 1 Then
                                    If IsDBNull(TbVertrag.Rows.Item(i1).Item("ID")) = False Then
                                        uchTransporteur.ValueID = TbVertrag.Rows.Item(i1).Item("ID").ToString
                                        uchTransporteur.Value = TbVertrag.Rows.Item(i1).Item("NUMMER").ToString
                                        uchTransporteur.ValueLong = TbVertrag.Rows.Item(i1).Item("KURZBEZEICHNUNG").ToString
                                    End If
                                End If

                            Case 12  ' Lieferadresse
                                If TbVertrag.Rows.Item(i1).Item("RANK") = 1 Then
                                    If IsDBNull(TbVertrag.Rows.Item(i1).Item("ID")) = False Then
                                        uchLieferadresse.ValueID = TbVertrag.Rows.Item(i1).Item("ID").ToString
                                        uchLieferadresse.Value = TbVertrag.Rows.Item(i1).Item("NUMMER").ToString
                                        uchLieferadresse.ValueLong = TbVertrag.Rows.Item(i1).Item("KURZBEZEICHNUNG").ToString
                                    End If
                                End If

                        End Select
                    End If

                Next

                ' Abfuhrort
                TbAbfOrt = Table("SELECT ID,LAGERNAME FROM ADR_LAGERPLATZ WHERE LAGERNAME = '" & Replace(strABFORT, "'", "''") & "' AND ID_ADR = 0" & CLng(Val(uchLieferant.ValueID)).ToString)
                ' The pickup place from the selection is looked up by name, limited to storage
                ' places of the current supplier. The supplier ID is prefixed with 0, so an empty
                ' supplier gives ID_ADR = 00, which is 0. On a match this overrides the contract's
                ' storage place set earlier.
                If TbAbfOrt.Rows.Count > 0 Then
                    uchAbfOrt.ValueID = TbAbfOrt.Rows.Item(0).Item("ID").ToString
                    uchAbfOrt.Value = TbAbfOrt.Rows.Item(0).Item("LAGERNAME").ToString
                End If
                TbAbfOrt = Nothing

            End If

            TbVertrag = Nothing

#End Region

        End If

        ' These validations run whether or not a contract was loaded, so clearing the contract
        ' also revalidates the buyer, delivery address, supplier and transporter.
        uchEinkaufer.ValueCheck()

        uchLieferadresse.ValueCheck()
        uchLieferant.ValueCheck()

        uchTransporteur.ValueCheck()

        ' The supplier and sub-supplier change handlers are called explicitly so that fields
        ' dependent on them follow the supplier set above. The maximum quantity and the field
        ' settings are computed last, after every value has been filled.
        UchLieferant_ValueChanged()
        UchSublieferant_ValueChanged()

        CalcMaxMenge()

        Settings_Fields()

    End Sub

    ''' <summary>
    ''' Handles a change in either decimal field. Both current values are combined into one WGS84
    ''' coordinate, whose DMS text is written to the display fields. The contract handler and the
    ''' Ctrl converter also call this directly.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLong.ValueChanged, uctGeoPositionLat.ValueChanged

        Dim geo As GalleZa.C_CoordWGS84

        geo = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

        uctGeoLat.Value = geo.Latitude_DMS
        uctGeoLong.Value = geo.Longitude_DMS

    End Sub

    ''' <summary>
    ''' Ctrl on either decimal field opens the converter dialog with the current values. The first
    ''' argument passes Not bolEditMode, the inverse of the edit flag. The fields are overwritten
    ''' only when Run returns True, but the DMS display is refreshed in both cases.
    ''' </summary>
    Private Sub uctGeoPosition_ValuePressCtrl() Handles uctGeoPositionLong.ValuePressCtrl, uctGeoPositionLat.ValuePressCtrl

        ' Koordinaten in Dezimalgraden ändern
        Dim ConvertGeo As CalneRio.F_CoordConvert
        Dim strTA, strTO As String
        Dim bolGeoConvert As Boolean

        Dim str As String

        strTA = uctGeoPositionLat.Value
        strTO = uctGeoPositionLong.Value

        ConvertGeo = New CalneRio.F_CoordConvert
        bolGeoConvert = ConvertGeo.Run(Not bolEditMode, strTA, strTO)
        If bolGeoConvert = True Then
            uctGeoPositionLat.Value = strTA
            uctGeoPositionLong.Value = strTO
        End If

        uctGeoPosition_ValueChanged()

    End Sub

    ''' <summary>
    ''' Builds the notice selection query. The column captions come from ColString by key, so the
    ''' grid headers follow its texts. Open quantity is the freight-release quantity, or the total
    ''' when that is NULL, minus the summed quantities of non-cancelled transport orders. For
    ''' example, total 100 with an active order of 60 leaves 40 and is listed. Active orders of 60
    ''' and 40 leave 0, and that notice is excluded. Templates, cancelled notices and notices not
    ''' yet released are also filtered out.
    ''' </summary>
    Private Function uchBereitsmeldungNr_Datasource() As String

        uchBereitsmeldungNr_Datasource =
                "SELECT BEREITSMELDUNG.ID  , BEREITSMELDUNG.NUMMER  ," & vbTab & " BEREITSMELDUNG.NUMMER_EXTERN [" & ColString.Item("2228") & "] , " &
                " BEREITSMELDUNG.DATUM_VON  [" & ColString.Item("2229") & "] ,BEREITSMELDUNG.DATUM_BIS [" & ColString.Item("2230") & "] , " &
                " VERTRAG_KOPF.NUMMER [" & ColString.Item("2194") & "] ,BEREITSMELDUNG.VERTRAG_NR_EXTERN [" & ColString.Item("2231") & "] , T_LIEFERART.KURZ  [" & ColString.Item("2195") & "] ," &
                " BEREITSMELDUNG.MENGE_FREIG_ABFRACHT [" & ColString.Item("2234") & "] ,BEREITSMELDUNG.MENGE_GESAMT [" & ColString.Item("2233") & "] ,BEREITSMELDUNG.MENGE_TAG [" & ColString.Item("2235") & "] , " &
                " T_ME.KURZ  [" & ColString.Item("511") & "] ,T_HOLZART.KURZ  [" & ColString.Item("487") & "] ,T_GKL.KURZ  [" & ColString.Item("495") & "] ,T_HOLZSORTE.KURZ  [" & ColString.Item("2211") & "] , " &
                " ADR_KUNDE.KURZBEZEICHNUNG  [" & ColString.Item("2198") & "] , " &
                " ADR_EINKAUFER.KURZBEZEICHNUNG  [" & ColString.Item("2200") & "] ,  " &
                " ADR_LIEFERANT.KURZBEZEICHNUNG  [" & ColString.Item("2201") & "] , " &
                " ADR_SUBLIEFERANT.KURZBEZEICHNUNG  [" & ColString.Item("2202") & "] ,  " &
                " ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG  [" & ColString.Item("2203") & "] ,  " &
                " ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG  [" & ColString.Item("2204") & "] ,  " &
                " ADR_TRANSPORTER.KURZBEZEICHNUNG  [" & ColString.Item("2232") & "] ,  " &
                " ADR_LIEFERUNG.KURZBEZEICHNUNG  [" & ColString.Item("2247") & "] ,  " &
                " ADR_LAGERPLATZ.LAGERNAME [" & ColString.Item("2142") & "] , " &
                " BEREITSMELDUNG.IST_IMMER_BEFAHRBAR [" & ColString.Item("2208") & "] , " &
                " T_TRANSPORTMITTEL.KURZ [" & ColString.Item("2209") & "] , " &
                " BEREITSMELDUNG.BEMERKUNG [" & ColString.Item("2214") & "] " &
                " FROM BEREITSMELDUNG " &
                " LEFT JOIN ( Select SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG  WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL  GROUP BY ID_BEREITSMELDUNG) TRANSPORTAUFTRAG_MENGE On TRANSPORTAUFTRAG_MENGE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID " &
                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF " &
                " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART " &
                " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = BEREITSMELDUNG.ID_ADR_KUNDE " &
                " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = BEREITSMELDUNG.ID_ADR_EINKAUFER " &
                " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = BEREITSMELDUNG.ID_ADR_LIEFERANT " &
                " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = BEREITSMELDUNG.ID_ADR_LAGERPLATZ " &
                " LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID = BEREITSMELDUNG.ID_ADR_SUBLIEFERANT " &
                " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKKOORDINATOR " &
                " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKANSPRECHPARTNER " &
                " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = BEREITSMELDUNG.ID_ADR_TRANSPORTER " &
                " LEFT JOIN ADR ADR_LIEFERUNG ON ADR_LIEFERUNG.ID = BEREITSMELDUNG.ID_ADR_LIEFERUNG " &
                " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = BEREITSMELDUNG.ID_T_TRANSPORTMITTEL " &
                " LEFT JOIN T_ME ON T_ME.ID = BEREITSMELDUNG.ID_T_ME " &
                " LEFT JOIN T_HOLZART ON T_HOLZART.ID = BEREITSMELDUNG.ID_T_HOLZART " &
                " LEFT JOIN T_GKL ON T_GKL.ID = BEREITSMELDUNG.ID_T_GKL " &
                " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = BEREITSMELDUNG.ID_T_HOLZSORTE " &
                " WHERE BEREITSMELDUNG.IST_VORLAGE = 0 AND ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0) >0" &
                " AND BEREITSMELDUNG.DATUM_STORNO IS NULL AND BEREITSMELDUNG.DATUM_FREIGABE IS NOT NULL"

    End Function

    ''' <summary>
    ''' The current ID goes into GridHelp through V, and the chosen ID comes back the same way. The
    ''' control is updated only when GridHelp returns True, so cancelling the grid leaves the notice
    ''' unchanged.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValuePressCtrl() Handles uchBereitsmeldungNr.ValuePressCtrl

        Dim strSQL As String
        Dim V As String
        Dim ControlClick As Boolean

        strSQL = uchBereitsmeldungNr_Datasource()
        V = uchBereitsmeldungNr.ValueID

        ControlClick = C_Position.GridHelp(Me.ParentForm, uchBereitsmeldungNr.ValueCaption, V, strSQL)
        If ControlClick = True Then
            uchBereitsmeldungNr.ValueID = V
            uchBereitsmeldungNr.ValuePressCtrlOK = "ID"
        End If

    End Sub

    ''' <summary>
    ''' Supplies the same SQL as the grid help through C_Comm.uchSQL. Typed lookups and the Ctrl
    ''' grid therefore offer the same set of notices.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValueDataSource() Handles uchBereitsmeldungNr.ValueDataSource

        Dim strSQL As String

        strSQL = uchBereitsmeldungNr_Datasource()

        C_Comm.uchSQL(uchBereitsmeldungNr, strSQL)

    End Sub
End Class
