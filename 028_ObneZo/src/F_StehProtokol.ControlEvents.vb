' Event handlers for the standing-timber record form keep its lookup fields consistent with each
' other, fill their pick lists from SQL and open help dialogs for them. Diameter (BHD), diameter
' class, piece count, growth region and wood type all feed calcKubatur, and every handler that
' changes one of these recomputes ucnKubatur. Fields whose choices depend on another field are
' re-checked or reloaded when that field changes: forest owner, order, Gemarkung and org. Most
' queries put "0" in front of a ValueID, so an empty selection becomes the literal 0 and a filled
' one such as "42" becomes 042, which SQL reads as 42.
Imports ObneZo.LanviVo

Imports MidetorAI

Imports DevExpress.XtraBars
Imports DevExpress.AIIntegration

Imports MidetorNGgen
Imports ValvaLia
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports ObraBex

Imports CalneRio
Imports GalleZa
Imports GMap.NET
Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_SharedData


Partial Public Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "UserControl Interaktecungen"

    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchWaldbesitzer_ValuePressCtrl() Handles uchWaldbesitzer.ValuePressCtrl

        ' Comma-separated IDs of the forest owners linked to the chosen Gemarkung, for example
        ' "12,15,40"; it stays empty when no Gemarkung is selected.
        Dim sWhereIDsAdr As String = ""

        '--- bei ausgewählte Gemarkung
        If uchGemarkung.ValueID <> "" Then
            '--- lesen all WBs aus der Gemarkung
            Dim dt As DataTable = C_Data.Table("SELECT  ADR_GEMARKUNGEN.ID_ADR_WB FROM ADR_GEMARKUNGEN " _
                                               & " WHERE ADR_GEMARKUNGEN.ID_T_GEMARKUNG=0" & uchGemarkung.ValueID)
            ' Appends each owner ID and puts a comma only between entries, so the list has no
            ' leading or trailing separator.
            For i As Integer = 0 To dt.Rows.Count - 1
                sWhereIDsAdr = sWhereIDsAdr & If(sWhereIDsAdr = "", "", ",") & dt.Rows(i)("ID_ADR_WB").ToString
            Next
            dt = Nothing
        End If
        '--- OpenHelp
        Using mHelp As New CalneRio.F_Adresse_Suchen With {.WhereIDsAdr = sWhereIDsAdr}
            ' Opens the address search with the current owner and the org (empty org gives
            ' CInt("0") = 0). On a confirmed pick, ValuePressCtrlOK = "ID" tells the field to take
            ' the chosen ID.
            If mHelp.Run(uchWaldbesitzer.ValueID, "ADR_WALDB_HELP", CInt(0 & uchACLorg.ValueID)) Then uchWaldbesitzer.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ucnBHD_ValuePressCtrl() Handles ucnBHD.ValuePressCtrl
        ' Starts from the current class ID so the grid help can show it as the current choice; the
        ' chosen class is read back through ID below.
        Dim ID As String = uchStufe.ValueID
        ' Lists only permitted diameter classes in their LDNR order, with column headers taken
        ' from the two fields' captions.
        Dim SQL As String = "SELECT ID, BHD AS '" + ucnBHD.ValueCaption + "', STUFE AS '" + uchStufe.ValueCaption + "' FROM T_STEH_BHD_STUFEN WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR"

        If C_Position.GridHelp(Me, ucnBHD.ValueCaption, ID, SQL) Then
            ' Re-reads BHD and class name for the chosen ID so that both fields are set from one
            ' row and cannot disagree.
            SQL = "SELECT BHD, STUFE FROM T_STEH_BHD_STUFEN WHERE ID = 0" + ID
            Dim dt As DataTable = C_Data.Table(SQL)
            If dt.Rows.Count > 0 Then
                ucnBHD.Value = CStr(dt.Rows(0)("BHD"))
                uchStufe.ValueID = ID
                uchStufe.Value = CStr(dt.Rows(0)("STUFE"))
            End If
            dt = Nothing
            ' Volume depends on the class, so it is recomputed before focus moves on to the piece
            ' count.
            ucnKubatur.Value = calcKubatur(ucnStk.Value, ucnKorr_Faktor.Value, uchWuchsRegion.ValueID, uchHolzart.ValueID, uchStufe.ValueID)
            ucnStk.Focus()
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLong.ValueChanged, uctGeoPositionLat.ValueChanged
        '--- Umrechnungen anzeigen
        Dim oCoord As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
        ' Each time either decimal coordinate changes, the lat/long pair is converted again to
        ' degrees-minutes-seconds for the read-only display fields.
        uctGeoLat.Value = oCoord.Latitude_DMS
        uctGeoLong.Value = oCoord.Longitude_DMS
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uctGeoPosition_ValuePressCtrl() Handles uctGeoPositionLong.ValuePressCtrl, uctGeoPositionLat.ValuePressCtrl
        ' Current values go into the converter dialog, which can change them; they are written
        ' back only when it returns True.
        Dim strLat As String = uctGeoPositionLat.Value
        Dim strLong As String = uctGeoPositionLong.Value

        ' Me.bolReadOnly is passed through so the dialog can follow the form's read-only state.
        If New F_CoordConvert().Run(Me.bolReadOnly, strLat, strLong) Then
            '--- Update Geo-Koordinaten
            uctGeoPositionLat.Value = strLat
            uctGeoPositionLong.Value = strLong
            ' Called directly so the DMS display matches the new values at once.
            uctGeoPosition_ValueChanged()
            '--- ausgewählte Datensatz speichern
            Dim idNow As String = ""
            ' Markers are tagged with the record ID. A new record or one with no focused grid row
            ' uses the empty ID, so its marker is the one tagged "".
            If Not bbiNeu.Tag = "NEW" AndAlso gvStamm.FocusedRowHandle >= 0 Then idNow = gvStamm.GetDataRow(gvStamm.FocusedRowHandle)("ID").ToString
            '--- POI-Marker entfernen
            For i As Integer = goPOI.Markers.Count - 1 To 0 Step -1
                If goPOI.Markers(i).Tag = idNow Then
                    goPOI.Markers.Remove(goPOI.Markers(i))
                    Exit For
                End If
            Next
            '--- POI-Marker anzeigen
            AddPOIMarker(New PointLatLng(strLat, strLong), "", idNow)
            ' Centers the map on the new marker.
            MapControl.Position = New PointLatLng(strLat, strLong)
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ucnBHD_ValueChanged() Handles ucnBHD.ValueChanged
        ' An empty diameter clears the class; otherwise the entered value is snapped to the
        ' nearest class.
        If ucnBHD.Value <> "" Then
            '-- BHD Durchmesser abrunden
            Dim dBHD As Decimal
            ' Accepts either comma or dot as the decimal separator by turning commas into dots and
            ' parsing with the invariant culture. Text that cannot be parsed leaves the class
            ' unchanged.
            If Decimal.TryParse(Replace(ucnBHD.Value, ",", "."), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, dBHD) Then
                ' Chooses the lowest class whose upper bound is at least the entered value. The
                ' upper bound is the midpoint to the next higher class, or 999 for the top class.
                ' With classes 20, 25 and 30: 22 gives 20, since 22 ≤ 22.5. 23 gives 25, since 23
                ' ≤ 27.5. 40 gives 30, through the 999 bound.
                Dim dt As DataTable = C_Data.Table("SELECT TOP 1 ID,BHD,STUFE FROM T_STEH_BHD_STUFEN WHERE " & dBHD.ToString(System.Globalization.CultureInfo.InvariantCulture) & " <=" _
                                                   & " ISNULL((BHD+(SELECT TOP 1 B.BHD FROM T_STEH_BHD_STUFEN B WHERE B.BHD > T_STEH_BHD_STUFEN.BHD ORDER BY B.BHD))/2,999)" _
                                                   & " ORDER BY BHD")
                If dt.Rows.Count > 0 Then
                    ' Overwrites the typed diameter with the class diameter. If this raises
                    ' ValueChanged again, the second pass finds the same class, because each
                    ' class's BHD lies below its own midpoint.
                    ucnBHD.Value = CStr(dt.Rows(0)("BHD"))
                    uchStufe.ValueID = CStr(dt.Rows(0)("ID"))
                    uchStufe.Value = CStr(dt.Rows(0)("STUFE"))
                End If
                dt = Nothing
            End If
        Else
            uchStufe.Value = ""
            uchStufe.ValueID = ""
        End If
        ' Runs in both branches, so clearing the diameter recomputes the volume with an empty
        ' class ID; that finds no tariff row and gives 0.
        ucnKubatur.Value = calcKubatur(ucnStk.Value, ucnKorr_Faktor.Value, uchWuchsRegion.ValueID, uchHolzart.ValueID, uchStufe.ValueID)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchStufe_ValueChanged() Handles uchStufe.ValueChanged
        ' Reverse of the diameter handler: choosing a class sets the diameter to that class's BHD,
        ' and clearing the class clears the diameter.
        If uchStufe.ValueID <> "" Then
            Dim dt As DataTable = C_Data.Table("SELECT BHD  FROM T_STEH_BHD_STUFEN WHERE ID = 0" & uchStufe.ValueID)
            If dt.Rows.Count > 0 Then
                ucnBHD.Value = CStr(dt.Rows(0)("BHD"))
            End If
            dt = Nothing
        Else
            ucnBHD.Value = ""
        End If
        ucnKubatur.Value = calcKubatur(ucnStk.Value, ucnKorr_Faktor.Value, uchWuchsRegion.ValueID, uchHolzart.ValueID, uchStufe.ValueID)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ucnStk_ValuePressEnter() Handles ucnStk.ValuePressEnter

        ' Enter in the piece-count field jumps straight to the save button.
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uctParzelle_ValuePressTab(ByVal forward As Boolean) Handles uctParzelle.ValuePressTab
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uctParzelle_ValuePressEnter() Handles uctParzelle.ValuePressEnter

        ' Enter in the parcel field jumps straight to the save button.
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uctGeoPositionLong_ValuePressEnter() Handles uctGeoPositionLong.ValuePressEnter

        C_Focus.SetFocus(Me, bbiSpeichern)

    End Sub
    ''' <summary>
    ''' Tab in either direction (forward is ignored) leaves the longitude field for the save button,
    ''' as Enter does.
    ''' </summary>
    Private Sub uctGeoPositionLong_ValuePressTab(ByVal forward As Boolean) Handles uctGeoPositionLong.ValuePressTab

        C_Focus.SetFocus(Me, bbiSpeichern)

    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Function calcKubatur(ByVal Stk As String, ByVal Korr_Faktor As String, ByVal WuchsRegionID As String, ByVal HolzartID As String, ByVal BHDID As String) As Decimal
        ' A piece count or factor that fails IsNumeric counts as 0, which makes the volume 0.
        ' Commas become dots so the number is valid as an SQL decimal literal. An empty ID becomes
        ' 0 and matches no tariff.
        Dim dt As DataTable = C_Data.Table("SELECT ROUND(TSP_STEH_TARIFTABELLE.KUBATUR*" _
                                           & IIf(IsNumeric(Stk), Replace(Stk, ",", "."), 0) & "*" _
                                           & IIf(IsNumeric(Korr_Faktor), Replace(Korr_Faktor, ",", "."), 0) & ",2) AS KUBATUR" _
                                           & " FROM TSP_STEH_TARIFTABELLE" _
                                           & " INNER JOIN TSP_STEH_WR_HA_TARIFNR ON TSP_STEH_TARIFTABELLE.TARIF_NR = TSP_STEH_WR_HA_TARIFNR.TARIF_NR" _
                                           & " AND TSP_STEH_WR_HA_TARIFNR.ID_T_STEH_WUCHSREGION = 0" & WuchsRegionID _
                                           & " AND TSP_STEH_WR_HA_TARIFNR.ID_T_HOLZART = 0" & HolzartID _
                                           & " AND TSP_STEH_TARIFTABELLE.ID_T_STEH_BHD_STUFEN = 0" & BHDID)
        ' Gives 0 when no tariff matches or the value is NULL, so the callers always get a number
        ' to show.
        If dt.Rows.Count < 1 OrElse IsDBNull(dt.Rows(0)(0)) Then
            calcKubatur = 0
        Else
            calcKubatur = CDec(dt.Rows(0)("KUBATUR").ToString)
        End If
        dt = Nothing
    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ucnStk_ValueChanged() Handles ucnStk.ValueChanged
        ' A change to the piece count changes the volume at once.
        ucnKubatur.Value = calcKubatur(ucnStk.Value, ucnKorr_Faktor.Value, uchWuchsRegion.ValueID, uchHolzart.ValueID, uchStufe.ValueID)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchHolzart_ValueChanged() Handles uchHolzart.ValueChanged
        ' A new wood type can select a different tariff number, so the volume is recomputed.
        ucnKubatur.Value = calcKubatur(ucnStk.Value, ucnKorr_Faktor.Value, uchWuchsRegion.ValueID, uchHolzart.ValueID, uchStufe.ValueID)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ucnBHD_ValuePressEnter() Handles ucnBHD.ValuePressEnter
        ' Enter in the diameter field moves to the piece count, the next input the volume needs.
        ucnStk.Focus()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Function GetNewNummer() As String
        ' Stays empty when no previous header exists; the empty value is then what C_GenNr gets to
        ' work from.
        GetNewNummer = ""
        '*** Nummer neu bestimmen
        Dim bolUniq As Boolean = False
        ' With setting 1, numbering is per org: only headers of the current org, or with no org,
        ' count as the previous number.
        If C_Steh.UniqNameChecking = 1 Then
            'Filtern auf Mandant
            bolUniq = True
        End If

        ' Takes the NUMMER of the header with the highest ID, which is the most recently inserted
        ' one and not necessarily the largest number.
        Dim dt As DataTable = C_Data.Table("SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID IN ( SELECT MAX(ID) FROM STEH_PROTOKOLL_KOPF " + If(bolUniq, "WHERE ( ID_ACL_ORG " + " is null OR ID_ACL_ORG=0" + uchACLorg.ValueID + " ) ", "") + " ) ")
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then GetNewNummer = CStr(dt.Rows(0)(0))
        dt = Nothing

        ' letzte Nummer bestimmen + 1
        Dim oGenNr As New C_GenNr("STEH_PROTOKOLL_KOPF")
        ' C_GenNr for table STEH_PROTOKOLL_KOPF derives the next number from the previous one.
        GetNewNummer = oGenNr.GenerateNextNumber(GetNewNummer)

        Return GetNewNummer
    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uctNummer_ValueChanged() Handles uctNummer.ValueChanged
        ' Checks the number for uniqueness with the org and the current header ID. On failure it
        ' shows message FE-SH-01 and returns focus so the user can correct it.
        If Not C_Steh.CheckUqnNummer(uctNummer.Value, uchACLorg.ValueID, IdStehProtokolKopf) Then
            C_MssgBox.Meldung("FE-SH-01", ucMssgBoxTyp.ERRMSG, "", "")
            uctNummer.Focus()
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchProjekt_ValuePressEnter() Handles uchProjekt.ValuePressEnter

        ' Enter in the project field jumps straight to the save button.
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchProjekt_ValuePressTab(ByVal forward As Boolean) Handles uchProjekt.ValuePressTab

        ' Tab in either direction leaves the project field for the save button.
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        ' The allowed entries depend on the forest owner, so this list follows uchWaldbesitzer.
        uchSQL(uchQuasator, c_hab.GetQuasatorDatasource(uchWaldbesitzer.ValueID))
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Using mHelp As New F_A_T_QUASATOR
            '--- OpenHelp
            If mHelp.RunHelp(uchQuasator.ValueID, uchWaldbesitzer.ValueID, If(uchACLorg.ValueID = "", ID_ACL, uchACLorg.ValueID)) Then uchQuasator.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource
        ' Lists permitted Gemarkungen in LDNR order, limited by the org ACL; "0" & ValueID turns
        ' an empty org into 0.
        Dim SQL As String = ""

        SQL = " SELECT T_GEMARKUNG.ID, T_GEMARKUNG.GEM_KURZ  AS GEMARKUNG_KURZ, " _
            & " T_GEMARKUNG.GEM_LANG AS GEMARKUNG_LANG" _
            & " FROM T_GEMARKUNG " _
            & " LEFT JOIN ADR_GEMARKUNGEN REL_AG ON REL_AG.ID_T_GEMARKUNG = T_GEMARKUNG.ID " _
            & " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG, 0) = 0 " _
            & C_Selection.ACL("T_GEMARKUNG", "0" & uchACLorg.ValueID) _
            & " ORDER BY T_GEMARKUNG.LDNR"
        uchSQL(uchGemarkung, SQL)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        Dim bolOK As Boolean
        ' bolOK records a confirmed pick so the owner lookup below runs only after one, and only
        ' once the dialog has been disposed.
        Using mHelp As New F_A_T_GEMARKUNG
            '--- OpenHelp
            If mHelp.RunHelp(uchGemarkung.ValueID, uchWaldbesitzer.ValueID, "STEH", CInt("0" & uchACLorg.ValueID)) Then
                uchGemarkung.ValuePressCtrlOK = "ID"
                bolOK = True
            End If
        End Using
        '--- kein WB ? dann diese Adresse
        If bolOK AndAlso uchWaldbesitzer.ValueID = "" Then
            Dim dt As DataTable = C_Data.Table("SELECT  ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM ADR_GEMARKUNGEN " _
                                               & " INNER JOIN ADR ON ADR.ID = ADR_GEMARKUNGEN.ID_ADR_WB " _
                                               & " WHERE ADR_GEMARKUNGEN.ID_T_GEMARKUNG=0" & uchGemarkung.ValueID)
            If dt.Rows.Count = 1 Then
                uchWaldbesitzer.ValueID = dt.Rows(0)("ID").ToString
                uchWaldbesitzer.Value = dt.Rows(0)("NUMMER").ToString
                uchWaldbesitzer.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
            ElseIf dt.Rows.Count > 1 Then
                uchWaldbesitzer.Focus()
            End If
            dt = Nothing
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchBetriebsNr_ValueDataSource() Handles uchBetriebsNr.ValueDataSource
        Dim SQL As String = ""

        ' Entries with ID_ACL NULL are open to every org; otherwise the ACL fragment for the org
        ' (or ID_ACL when empty) decides.
        SQL = "SELECT T_KLR_BETRIEBSNR.ID, T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG" _
            & " FROM T_KLR_BETRIEBSNR" _
            & " WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 AND (T_KLR_BETRIEBSNR.ID_ACL IS NULL OR " _
            & Mid(C_Selection.ACL("T_KLR_BETRIEBSNR", If(uchACLorg.ValueID = "", ID_ACL, uchACLorg.ValueID)), 6) & ")" _
            & " ORDER BY T_KLR_BETRIEBSNR.LDNR"

        uchSQL(uchBetriebsNr, SQL)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchObrinoMassnahme_ValueDataSource() Handles uchObrinoMassnahme.ValueDataSource
        Dim SQL As String = ""
        ' Without an order, every released measure (DATUM_FREIGABE set) within the org ACL is
        ' offered. With an order, only the measures linked to that order are offered.
        If uchAuftragKopf.ValueID = "" Then
            SQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " _
                & " FROM OBRINO_KOPF " _
                & " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" _
                & " WHERE OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & C_Selection.ACL("OBRINO_KOPF", If(uchACLorg.ValueID = "", ID_ACL, uchACLorg.ValueID)) _
                & " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        Else
            SQL = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " _
                & " FROM OBRINO_KOPF" _
                & " LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " _
                & "INNER JOIN AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF" _
                & " AND AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID " _
                & "WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & uchAuftragKopf.ValueID & " ORDER BY OBRINO_KOPF.NAME"
        End If
        uchSQL(uchObrinoMassnahme, SQL)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchWaldbesitzer_ValueChanged() Handles uchWaldbesitzer.ValueChanged

        ' The lists for Quasator and Gemarkung depend on the owner, so both are re-validated when
        ' an owner is set. Clearing the owner triggers no check.
        If uchWaldbesitzer.ValueID <> "" Then
            '--- Quasator und Gemarkung prüfen
            uchQuasator.ValueCheck()
            uchGemarkung.ValueCheck()
        End If

    End Sub

    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchBetriebsNr_ValueChanged() Handles uchBetriebsNr.ValueChanged
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchProjekt_ValueDataSource() Handles uchProjekt.ValueDataSource
        Dim SQL As String = ""
        ' Without an order, projects come through the org ACL the same way as operating numbers.
        ' With an order, only the permitted projects linked to it appear; that branch runs only
        ' when ValueID is non-empty, so it needs no "0" prefix.
        If uchAuftragKopf.ValueID = "" Then
            SQL = "SELECT T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG" _
                & " FROM T_KLR_PROJEKT" _
                & " WHERE T_KLR_PROJEKT.UNZULASSIG = 0 AND (T_KLR_PROJEKT.ID_ACL IS NULL OR " _
                & Mid(C_Selection.ACL("T_KLR_PROJEKT", If(uchACLorg.ValueID = "", ID_ACL, uchACLorg.ValueID)), 6) & ")" _
                & " ORDER BY T_KLR_PROJEKT.LDNR"
        Else
            SQL = "Select T_KLR_PROJEKT.ID, " _
                & " T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " _
                & "FROM T_KLR_PROJEKT " & "INNER JOIN AUFTRAG_T_KLR_PROJEKT " _
                & "On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID " _
                & "WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & uchAuftragKopf.ValueID _
                & " And T_KLR_PROJEKT.UNZULASSIG = 0 ORDER BY T_KLR_PROJEKT.LDNR"
        End If
        uchSQL(uchProjekt, SQL)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchProjekt_ValueChanged() Handles uchProjekt.ValueChanged
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchWuchsRegion_ValueChanged() Handles uchWuchsRegion.ValueChanged

    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub UchAuftragKopf_ValueChanged() Handles uchAuftragKopf.ValueChanged

        ' Clearing the order changes nothing else.
        If uchAuftragKopf.ValueID = "" Then Exit Sub

        ' Finds the order's client, but only when that address is in a category flagged as forest
        ' owner. The inner join drops clients without such a category.
        Dim dt As DataTable = C_Data.Table("SELECT DISTINCT AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER, " _
                                           & " ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM AUFTRAG_KOPF " _
                                           & " LEFT JOIN ADR ON ADR.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER  " _
                                           & " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID " _
                                           & "INNER JOIN T_KAT_ADRESS ON  " _
                                           & " T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS " _
                                           & " AND T_KAT_ADRESS.IST_WALDBESITZER = 1 " _
                                           & " WHERE AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER IS NOT NULL AND AUFTRAG_KOPF.ID= 0" + uchAuftragKopf.ValueID)
        'nicht alle Waldbesitzer sind Klienten..-> use dt.Rows...deprecated((Vergleich mit Klient))
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("ID_ADR_AUFTRAGGEBER").ToString <> uchWaldbesitzer.ValueID Then
            Dim idAuftraggeber As Integer = CInt(dt.Rows(0)("ID_ADR_AUFTRAGGEBER"))
            ' The client must also be in the owner pick list. An empty list or a missing client
            ' ends the handler here, which also skips the reloads and auto-selection further down.
            Dim mdt2 As DataTable = C_Data.Table(Waldbesitzer_DatasourceSQL)
            If mdt2.Rows.Count = 0 Then Exit Sub
            Dim rows = mdt2.AsEnumerable().Select(Function(r) r).Where(Function(r) r("ID").ToString = idAuftraggeber.ToString)
            'if result
            If Not rows.Any Then Exit Sub
            ' The owner is replaced only after the user answers Yes to SI-SH-02. ValueCheck then
            ' lets the owner field validate the new value.
            If C_MssgBox.Meldung("SI-SH-02", ucMssgBoxTyp.YESNO, "", "") = Global.Microsoft.VisualBasic.MsgBoxResult.Yes Then
                uchWaldbesitzer.ValueID = dt.Rows(0)("ID_ADR_AUFTRAGGEBER").ToString
                uchWaldbesitzer.Value = dt.Rows(0)("NUMMER").ToString
                uchWaldbesitzer.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
                uchWaldbesitzer.ValueCheck()
            End If
        End If

        dt = Nothing

        ' Project and measure lists depend on the order, so existing values are re-validated
        ' before the lists are rebuilt.
        uchProjekt.ValueCheck()
        uchObrinoMassnahme.ValueCheck()

        ' These reloads must run before the single-entry checks below, which read each field's
        ' ValueDataTable.
        uchObrinoMassnahme_ValueDataSource()
        uchProjekt_ValueDataSource()
        uchBetriebsNr_ValueDataSource()

        '--- ein Projekt ? dann nehmen
        If uchObrinoMassnahme.ValueDataTable.Rows.Count = 1 AndAlso uchObrinoMassnahme.ValueLock = False Then
            uchObrinoMassnahme.ValueID = uchObrinoMassnahme.ValueDataTable.Rows(0)(0).ToString
            uchObrinoMassnahme.Value = uchObrinoMassnahme.ValueDataTable.Rows(0)(1).ToString
            uchObrinoMassnahme.ValueLong = uchObrinoMassnahme.ValueDataTable.Rows(0)(2).ToString
        End If

        '--- ein Projekt ? dann nehmen
        If uchProjekt.ValueDataTable.Rows.Count = 1 AndAlso uchProjekt.ValueLock = False Then
            uchProjekt.ValueID = uchProjekt.ValueDataTable.Rows(0)(0).ToString
            uchProjekt.Value = uchProjekt.ValueDataTable.Rows(0)(1).ToString
            uchProjekt.ValueLong = uchProjekt.ValueDataTable.Rows(0)(2).ToString
        End If

        '--- ein BetriebsNr ? dann nehmen
        If uchBetriebsNr.ValueDataTable.Rows.Count = 1 AndAlso uchBetriebsNr.ValueLock = False Then
            uchBetriebsNr.ValueID = uchBetriebsNr.ValueDataTable.Rows(0)("ID").ToString
            uchBetriebsNr.Value = uchBetriebsNr.ValueDataTable.Rows(0)("NUMMER").ToString
            uchBetriebsNr.ValueLong = uchBetriebsNr.ValueDataTable.Rows(0)("LANG").ToString
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchWuchsRegion_ValueDataSource() Handles uchWuchsRegion.ValueDataSource

        ' Permitted regions that have no ACL or whose ACL equals the org; an empty org compares
        ' against 0.
        Dim SQL As String = "SELECT ID, KURZ, LANG FROM T_STEH_WUCHSREGION" _
                            & " WHERE ISNULL(T_STEH_WUCHSREGION.UNZULASSIG,0) = 0" _
                            & " AND (T_STEH_WUCHSREGION.ID_ACL IS NULL Or T_STEH_WUCHSREGION.ID_ACL =0" & uchACLorg.ValueID & " )" _
                            & " ORDER BY T_STEH_WUCHSREGION.LDNR"

        uchSQL(uchWuchsRegion, SQL)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Function uchRelTable_Help(ByVal uch As MidetorHelpEdit, posID As Integer) As Boolean
        Dim Modul As String = "STEH_KOPF"
        uchRelTable_Help = False
        Using mHelp As New F_A_T_RELTABLE
            '--- OpenHelp
            If mHelp.RunHelp(uch.ValueID, uch.ValueCaption, Modul, posID, If(uchACLorg.ValueID = "", ID_ACL, uchACLorg.ValueID)) Then
                uch.ValuePressCtrlOK = "ID"
                uchRelTable_Help = True
            Else
                uch.ValueCheck()
            End If
        End Using
    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchRelTable1_ValuePressCtrl() Handles uchRelTable1.ValuePressCtrl
        ' Position 1 matches the POS = 1 filter in the data source below.
        uchRelTable_Help(uchRelTable1, 1)
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        ' Offers only entries whose type is configured for STEH_KOPF position 1. _STANDART turns
        ' NULL into 0.
        uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" _
                             & " FROM T_RELTABLE" _
                             & " WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0" _
                             & " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 1) " _
                             & C_Selection.ACL("T_RELTABLE", CInt("0" & uchACLorg.ValueID)) _
                             & " ORDER BY T_RELTABLE.LDNR")
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub uchRelTable2_ValuePressCtrl() Handles uchRelTable2.ValuePressCtrl
        ' Position 2 uses the same help with its own configured types.
        uchRelTable_Help(uchRelTable2, 2)
    End Sub
#End Region

End Class
