' Handles the field events of the ucHabHDS entry control, where a change in one input fills in or
' recomputes the inputs that depend on it. Choosing the IdKlstFstuck value on a new record copies
' descriptive and cost fields from the previous record. Entering a lot number pulls defaults from
' LOS_VORGABE. Typing in the diameter field can split a combined length-and-diameter entry, then
' recalculates bark, volume and stem class. Lookup fields share one pattern (ID in ValueID or Tag,
' short text in Value, long text in ValueLong), and the Ctrl-key handlers write each dialog's
' result back into that same pattern.
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports ObraBex.C_GlobalEnums
Imports ObraBex.C_GlobalStructures
Imports ObneZo.MidetorNGcHAB.C_Calculation

Imports CalbeTra.c_format
Imports CalbeTra.C_GlobalFunctions
Imports CalbeTra.C_GlobalTextLib

Imports LanviVo.C_GlobalFunctions
Imports LanviVo.C_Position

Imports DorlaVex.C_Data

Imports ValvaLia.C_Position

Imports ObneZo.MidetorNGcHAB.C_data

Imports CalneRio

Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl

    '


    ' Variablen


    Private Sub uchKlst_ValueChanged() Handles uchKlst.ValueChanged
        '
        ' Erst mal die Eingabepflicht richten
        ' --------------------------------------------------------------------------------
        ' Kleinstückzahl und ein Prev ist vorhanden
        If uchKlst.ValueID = clItemHDS.IdKlstFstuck AndAlso IsEditModeNew() AndAlso getRowDataValue(Of Boolean)(clItemHDS.ID_HDS_Prev, "IST_FSTUCK") = True Then
            '
            Dim rowStamm As DataRow = getRowData(clItemHDS.ID_HDS_Prev)
            '
            ' Kopieren von holzart etc.
            uchHabart.ValueID = rowStamm.Item("ID_T_HABART").ToString
            ' Every copied value passes through ToString, so a DBNull column in the previous row
            ' arrives as an empty string instead of raising an error.
            uchHabart.Value = rowStamm.Item("T_HABART_KURZ").ToString
            uchHabart.ValueLong = rowStamm.Item("T_HABART_LANG").ToString
            uchErfassungsart.ValueID = rowStamm.Item("ID_T_ERFASSUNGSART").ToString
            uchErfassungsart.Value = rowStamm.Item("T_ERFASUNG_KURZ").ToString
            uchErfassungsart.ValueLong = rowStamm.Item("T_ERFASUNG_LANG").ToString
            uctErfassungsgruppe.Value = rowStamm.Item("ERFASSUNGSART_GR").ToString
            ' Lot and pile keep their database ID in Tag and the visible number in Value, the same
            ' split that uctLosKopf_ValueChanged and uctPolter_ValuePressCtrl work with.
            uctLosKopf.Tag = rowStamm.Item("ID_LOS_KOPF").ToString
            uctLosKopf.Value = rowStamm.Item("HAB_LK_LOSNR").ToString
            uctPolter.Tag = rowStamm.Item("ID_POLTER").ToString
            uctPolter.Value = rowStamm.Item("POLTER_NUMMER").ToString
            ucnStammNr.Value = rowStamm.Item("NUMMER").ToString
            '
            uchHolzart.ValueID = rowStamm.Item("ID_T_HOLZART").ToString
            uchHolzart.Value = rowStamm.Item("T_HOLZART_KURZ").ToString
            uchHolzart.ValueLong = rowStamm.Item("T_HOLZART_LANG").ToString
            uchHolzsorte.ValueID = rowStamm.Item("ID_T_HOLZSORTE").ToString
            uchHolzsorte.Value = rowStamm.Item("T_HOLZSORTE_KURZ").ToString
            uchHolzsorte.ValueLong = rowStamm.Item("T_HOLZSORTE_LANG").ToString
            uchQuasator.ValueID = rowStamm.Item("ID_T_QUASATOR").ToString
            uchQuasator.Value = rowStamm.Item("WO_KURZ").ToString
            uchQuasator.ValueLong = rowStamm.Item("WO_LANG").ToString
            uchGemarkung.ValueID = rowStamm.Item("ID_T_GEMARKUNG").ToString
            uchGemarkung.Value = rowStamm.Item("GEMARKUNG_KURZ").ToString
            uchGemarkung.ValueLong = rowStamm.Item("GEMARKUNG_LANG").ToString
            uctAbfOrtNameHAB.Value = rowStamm.Item("ABFRACHTUNGS_ORT").ToString
            ucnStk.Value = rowStamm.Item("STK").ToString
            ' A stem number becomes required only when the copied piece count is exactly the text
            ' "1"; a count of "2" or an empty count leaves it optional.
            ucnStammNr.ValueRequired = ucnStk.Value = "1"
            uchFarbe.ValueID = rowStamm.Item("ID_T_FARBE").ToString
            uchFarbe.Value = rowStamm.Item("T_FARBE_KURZ").ToString
            uchFarbe.ValueLong = rowStamm.Item("T_FARBE_LANG").ToString

            ' Weitere
            uchKostentragerHab.ValueID = rowStamm.Item("ID_T_KLR_KOSTENTRAEGER").ToString
            uchKostentragerHab.Value = rowStamm.Item("T_KLR_KOSTENTRAEGER_NUMMER").ToString
            uchKostentragerHab.ValueLong = rowStamm.Item("T_KLR_KOSTENTRAEGER_LANG").ToString
            uchErlossGruppeHab.ValueID = rowStamm.Item("ID_T_KLR_ERLOESGRUPPE").ToString
            uchErlossGruppeHab.Value = rowStamm.Item("T_KLR_ERLOESGRUPPE_NUMMER").ToString
            uchErlossGruppeHab.ValueLong = rowStamm.Item("T_KLR_ERLOESGRUPPE_LANG").ToString
            uchProjektHab.ValueID = rowStamm.Item("ID_T_KLR_PROJEKT").ToString
            uchProjektHab.Value = rowStamm.Item("T_KLR_PROJEKT_NR").ToString
            uchProjektHab.ValueLong = rowStamm.Item("T_KLR_PROJEKT_LANG").ToString
            uchBetriebsNrHab.ValueID = rowStamm.Item("ID_T_KLR_BETRIEBSNR").ToString
            uchBetriebsNrHab.Value = rowStamm.Item("T_KLR_BETRIEBSNR_NR").ToString
            uchBetriebsNrHab.ValueLong = rowStamm.Item("T_KLR_BETRIEBSNR_LANG").ToString
            uchObrinoMassnahme.ValueID = rowStamm.Item("ID_OBRINO_KOPF").ToString
            uchObrinoMassnahme.Value = rowStamm.Item("OBRINO_KOPF_KURZ").ToString
            uchObrinoMassnahme.ValueLong = rowStamm.Item("OBRINO_KOPF_LANG").ToString
            uchAuftrag_Kopf.ValueID = rowStamm.Item("ID_AUFTRAG_KOPF").ToString
            uchAuftrag_Kopf.Value = rowStamm.Item("AUFTRAG_NUMMER").ToString
            uchAuftrag_Kopf.ValueLong = rowStamm.Item("AUFTRAG_NAME").ToString
            ' A DBNull flag is read as False, so the per-stem bark and volume calculation in
            ' ucnDm_ValueChanged stays off unless the previous row turns it on.
            clItemHDS.Erfassungsart_EINZELSTAMM_CALC = IIf(IsDBNull(rowStamm.Item("EINZELSTAMM_CALC")), False, rowStamm.Item("EINZELSTAMM_CALC"))
            clItemHDS.Erfassungsart_TYP = rowStamm.Item("TYP").ToString
            rowStamm = Nothing
            '
            RefreshEingabePlicht()
        Else
            '
            RefreshEingabePlicht()

            ' Neue Stammnummer erzeugen ------------
            GenNewStamNr()
        End If

    End Sub

    ''' <summary>
    ''' Applies lot defaults, but only to a new record whose lot passes CheckLos(True). Tag holds
    ''' the lot ID prefixed with "-"; when Tag carries no "-", the ID is first resolved from the
    ''' typed lot number.
    ''' </summary>
    Private Sub uctLosKopf_ValueChanged() Handles uctLosKopf.ValueChanged
        Dim lngL_Los_V As String = uctLosKopf.Tag

        ' Prüfen ob losnummer gültig
        If CheckLos(True) AndAlso IsEditModeNew() Then
            ' Los gefunden und gultig --> Daten einsetzen
            ' -----------------------------------------
            '
            ' Wenn wir nur die Losnummer eingeben muss zuerst die ID_Losvorgabe ermittelt werden
            '
            If InStr(lngL_Los_V, "-") = 0 AndAlso uctLosKopf.Value <> "" Then

                'Identifikation der Los-ID
                Dim FromWhere As String = ""
                ' The condition that MainFromWhere writes into FromWhere is appended with AND to
                ' the lot lookup below.
                Call MidetorNGgen.C_Selection.MainFromWhere("LOSVORGABE", "", FromWhere, AclID)

                ' A lot matches only if its Holzsorte is not flagged UNZULASSIG and is linked to
                ' the current Erfassungsart through TSP_ERFASSART_HS. The "0" put before ValueID
                ' turns an empty ID into 0 and leaves a real one unchanged, e.g. "12" becomes 012.
                ' Quotes in the typed lot number are doubled so it fits the string literal.
                Dim lngLos As DataTable = table("SELECT LOS_VORGABE.ID FROM LOS_VORGABE WHERE LOS_VORGABE.LOSNR = '" & Replace(uctLosKopf.Value, "'", "''") & "' AND " & FromWhere & " AND LOS_VORGABE.ID_T_HOLZSORTE IN (" & _
                                                                                                      "SELECT T_HOLZSORTE.ID FROM T_HOLZSORTE INNER JOIN TSP_ERFASSART_HS ON TSP_ERFASSART_HS.ID_T_HOLZSORTE = T_HOLZSORTE.ID WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And TSP_ERFASSART_HS.ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID & _
                                                                                                ") ORDER BY LOS_VORGABE.ORDNUNG,LOS_VORGABE.ID")
                ' With several matches, the first by ORDNUNG, then ID, is taken. With none,
                ' lngL_Los_V keeps the Tag value and nothing is filled in. The resolved ID is kept
                ' only in the local variable; Tag is not changed.
                If lngLos.Rows.Count > 0 Then
                    lngL_Los_V = "-" & lngLos.Rows(0).Item(0).ToString
                End If
                lngLos = Nothing

            End If

            If InStr(lngL_Los_V, "-") <> 0 Then

                ' lngL_Los_V * -1 turns the text "-57" into the number 57. The LEFT JOINs keep the
                ' lot row even where a lookup table has no entry, leaving those columns empty.
                ' Rows(0) expects the lot to exist.
                Dim row = table("SELECT LOS_VORGABE.ID,LOS_VORGABE.LOSNR,LOS_VORGABE.ID_T_HOLZSORTE,T_HOLZSORTE.KURZ AS T_HOLZSORTEKURZ, T_HOLZSORTE.LANG AS T_HOLZSORTELANG," & _
                    "LOS_VORGABE.ID_T_HOLZART,T_HOLZART.KURZ AS T_HOLZARTKURZ, T_HOLZART.LANG AS T_HOLZARTLANG,LOS_VORGABE.ID_T_GKL,T_GKL.KURZ AS T_GKLKURZ, T_GKL.LANG AS T_GKLLANG,LOS_VORGABE.ID_T_STKL_VON," & _
                    "T_STKLVON.KURZ AS T_STKLVONKURZ,LOS_VORGABE.ID_T_STKL_BIS,T_STKLBIS.KURZ AS T_STKLBISKURZ,LOS_VORGABE.LAENGE_VON, LOS_VORGABE.LAENGE_BIS," & _
                    "LOS_VORGABE.ID_T_NA, T_NA.KURZ As T_NA_KURZ, T_NA.LANG As T_NA_LANG," & _
                    "LOS_VORGABE.ID_T_KALAMITAET, T_KALAMITAET.KURZ As T_KALAMITAET_KURZ, T_KALAMITAET.LANG As T_KALAMITAET_LANG," & _
                    "LOS_VORGABE.ID_T_RINDENKENNZ,T_RINDENKENNZ.KURZ AS T_RINDENKENNZKURZ,T_RINDENKENNZ.LANG AS T_RINDENKENNZLANG," & _
                    "LOS_VORGABE.ID_ADR FROM LOS_VORGABE " & _
                    "LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE " & _
                    "LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART " & _
                    "LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL " & _
                    "LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON " & _
                    "LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS " & _
                    "LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ " & _
                    "LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET " & _
                    "LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA " & _
                    "WHERE LOS_VORGABE.ID = " & lngL_Los_V * -1).Rows(0)

                ' Each default is applied only when the lot defines it, so fields the lot leaves
                ' empty keep their current content. Holzsorte is set and its handler run before
                ' Holzart, and ValueCheck follows each assignment.
                If row.Item("ID_T_HOLZSORTE").ToString <> "" Then
                    uchHolzsorte.ValueID = row.Item("ID_T_HOLZSORTE").ToString
                    uchHolzsorte.Value = row.Item("T_HOLZSORTEKURZ").ToString
                    uchHolzsorte.ValueLong = row.Item("T_HOLZSORTELANG").ToString
                    uchHolzsorte.ValueCheck()
                    Call uchHolzsorte_ValueChanged()
                End If

                If row.Item("ID_T_HOLZART").ToString <> "" Then
                    uchHolzart.ValueID = row.Item("ID_T_HOLZART").ToString
                    uchHolzart.Value = row.Item("T_HOLZARTKURZ").ToString
                    uchHolzart.ValueLong = row.Item("T_HOLZARTLANG").ToString
                    uchHolzart.ValueCheck()
                    Call uchHolzart_ValueChanged()
                End If

                ' Gkl and Stkl are set without calling a change handler; of the lot's stem class
                ' range only ID_T_STKL_VON is used.
                If row.Item("ID_T_GKL").ToString <> "" Then
                    uchGkl.ValueID = row.Item("ID_T_GKL").ToString
                    uchGkl.Value = row.Item("T_GKLKURZ").ToString
                    uchGkl.ValueLong = row.Item("T_GKLLANG").ToString
                    uchGkl.ValueCheck()
                End If

                If row.Item("ID_T_STKL_VON").ToString <> "" Then
                    uchStkl.ValueID = row.Item("ID_T_STKL_VON").ToString
                    uchStkl.Value = row.Item("T_STKLVONKURZ").ToString
                    uchStkl.ValueCheck()
                End If

                ' The lot's minimum length becomes the length, and ucnLaenge_ValueChanged is
                ' called directly so its dependent updates run as well.
                If row.Item("LAENGE_VON").ToString <> "" Then
                    ucnLaenge.Value = row.Item("LAENGE_VON").ToString
                    ucnLaenge_ValueChanged()
                End If

                'Zuständiges Forstamt
                If row.Item("ID_T_NA").ToString <> "" Then
                    uchNA.ValueID = row.Item("ID_T_NA").ToString
                    uchNA.Value = row.Item("T_NA_KURZ").ToString
                    uchNA.ValueLong = row.Item("T_NA_LANG").ToString
                    uchNA.ValueCheck()
                End If

                'Kalamität
                If row.Item("ID_T_KALAMITAET").ToString <> "" Then
                    uchKalamitat.ValueID = row.Item("ID_T_KALAMITAET").ToString
                    uchKalamitat.Value = row.Item("T_KALAMITAET_KURZ").ToString
                    uchKalamitat.ValueLong = row.Item("T_KALAMITAET_LANG").ToString
                    uchKalamitat.ValueCheck()
                End If

                'Rindenkennzeichen
                If row.Item("ID_T_RINDENKENNZ").ToString <> "" Then
                    uchRindenkennz.ValueID = row.Item("ID_T_RINDENKENNZ").ToString
                    uchRindenkennz.Value = row.Item("T_RINDENKENNZKURZ").ToString
                    uchRindenkennz.ValueLong = row.Item("T_RINDENKENNZLANG").ToString
                    uchRindenkennz.ValueCheck()
                    ' The Rindenkennz handler runs last, after Holzsorte and Holzart from the same
                    ' lot are already in place.
                    Call uchRindenkennz_ValueChanged()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs CheckPolter(True) whenever the pile field is validated; e is not used, so the check
    ''' does not hold focus in the field.
    ''' </summary>
    Private Sub uctPolter_Validating(sender As Object, e As CancelEventArgs) Handles uctPolter.Validating
        CheckPolter(True)

    End Sub

#Region "Spezialfeld Dm"

    ''' <summary>
    ''' Lets the diameter field take length and diameter in one entry. With a decimal separator
    ''' followed by exactly three digits, the whole part plus one further digit as tenths becomes
    ''' the length and the rest the diameter. Without a separator, a number above 200 splits into
    ''' hundreds as length and the last two digits as diameter. Afterwards bark and volume may be
    ''' recalculated, and the stem class always is.
    ''' </summary>
    Private Sub ucnDm_ValueChanged() Handles ucnDm.ValueChanged

        Dim tmpDm As String = ucnDm.Value
        'Rundungszeichen alt Hundertstel Zeichen neu dritte Stelle als Zehntel wegwerfen  1,16 --> 1,1
        Dim alteRundoptionStelle = Mid(to_string(0, "0.0"), 2, 1)   ' Trennzeichen für Dezimalstellen
        Dim tmpRindeWert As String = ucnRindeWert.Value

        Dim intZehntel = ucnLaenge.ValueSize - ucnLaenge.ValueDecimal

        ' korrekturZehntel is the first length with too many whole digits: for intZehntel 2, "99"
        ' + 1 gives 100, so a split is accepted only while the resulting length stays below 100.
        Dim korrekturZehntel As Double = StrDup(intZehntel, "9") + 1

        Dim StarCount As Integer = Microsoft.VisualBasic.InStr(1, ucnDm.Value, alteRundoptionStelle)
        Dim trennzeichen_gefunden As Boolean

        If StarCount > 0 Then
            ' With a separator, only exactly three digits after it count as a combined entry:
            ' "12,345" qualifies, while "12,34" and "12,3456" do not.
            trennzeichen_gefunden = Len(Mid(ucnDm.Value, StarCount + 1, Len(ucnDm.Value) - StarCount)) = 3

        Else
            ' Without a separator, any text of three or more characters goes on to the > 200 test
            ' below, which decides whether it is split.
            trennzeichen_gefunden = Len(ucnDm.Value) >= 3

        End If

        If trennzeichen_gefunden Then
            ' Non-numeric text is reset to 0 before it is read as a number.
            If Not IsNumeric(ucnDm.Value) Then
                ucnDm.Value = 0
            End If

            Dim tmpDmwert As Double = ucnDm.Value
            '
            '
            If StarCount > 0 Then
                ' Ganze Zahl berechnen
                Dim Stellen As Integer
                Dim strWert As String
                Dim neuerDm As Double = 0
                Dim neueDmVorkomma As Double = 0
                Dim start As Integer
                ' Most counts the characters after the separator, so "12,345" gives Stellen 12 and
                ' strWert "345".
                Dim Most As Integer = Len(ucnDm.Value) - StarCount
                Stellen = Fix(ucnDm.Value)
                strWert = Mid(ucnDm.Value, StarCount + 1, Most)

                ' strWert > 9 holds for any three digits except "000" to "009".
                If strWert > 9 Then
                    ' ersten nachkommas hinter der eigentlichen Laenge entfernen
                    For start = 1 To Len(strWert) - 1
                        ' Each pass with a remainder below 200 overwrites the result, so the last
                        ' one wins. For "345", start 1 gives diameter 5 and tenths 0.34, then
                        ' start 2 gives diameter 45 and tenths 0.3, which is kept.
                        If strWert Mod 10 ^ start < 200 Then

                            neuerDm = strWert Mod 10 ^ start
                            neueDmVorkomma = Fix(strWert / 10 ^ start)
                            neueDmVorkomma = neueDmVorkomma / 10 ^ (Len(strWert) - start)
                        End If
                    Next


                    ' With a limit of 100, "12,345" becomes length 12.3 and diameter 45; a length
                    ' at or above the limit leaves both fields untouched.
                    If korrekturZehntel > Stellen + neueDmVorkomma Then
                        ucnLaenge.Value = (Stellen) + neueDmVorkomma
                        ucnDm.Value = neuerDm
                    End If
                Else

                    ' For "12,007", strWert is 7, giving length 12.7 and diameter 0.
                    If korrekturZehntel > Stellen + (strWert / 10) Then
                        ucnLaenge.Value = (Stellen) + (strWert / 10)
                        ucnDm.Value = "0"
                    End If

                End If

                If ucnLaenge.Value = 0 Then
                    ucnLaenge.Value = 0
                End If

                If ucnDm.Value = 0 Then
                    ucnDm.Value = 0
                End If

            Else

                ' Values up to 200 stay a plain diameter, e.g. 150. 1245 splits by integer
                ' division and Mod 100 into length 12 and diameter 45, again only while the length
                ' is below korrekturZehntel.
                If tmpDmwert > 200 Then   'muss größer sein als eine Zahl mit Laenge
                    If korrekturZehntel > (tmpDmwert \ 100) Then
                        ucnDm.Value = tmpDmwert Mod 100
                        ucnLaenge.Value = tmpDmwert \ 100
                    End If
                End If
            End If

            ' The diameter is then written back as a whole-number string, with empty text becoming
            ' 0.
            ucnDm.Value = to_string(CDbl(IIf(Trim(ucnDm.Value) = "", "0", ucnDm.Value)), "#0")
        End If
        '
        ' Bei  einzelstammerfassung Rinde neu berechnen
        ' --------------------------------------------------------------------------------

        If clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
            ' Runs only when the Erfassungsart enables per-stem calculation. Bark is computed
            ' first from Rindenkennz, Holzart, diameter and date, because the volume on the next
            ' line reads ucnRindeWert.
            Call cl_HabDll.CalculateRinde(uchRindenkennz.ValueID, ucnRindeWert.Value, uchHolzart.ValueID, tsRindeProzent.IsOn, ucnDm.Value, clItemHDS.HabDatum)
            ' The piece count is 1 for the IdKlstFstuck class and ucnStk otherwise.
            ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = clItemHDS.IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, clItemHDS.MengeRundungEinzel)
            ' Called directly so the follow-up updates of the new volume run.
            ucnMenge_ValueChanged()

        End If
        '
        ' Dann Stammklasse berechnen
        Call CalculateStkl()

    End Sub

    ''' <summary>
    ''' Filters keys to fit the combined format parsed in ucnDm_ValueChanged. Enter and control
    ''' characters pass, "." and "," both become the culture's separator, digits pass within length
    ''' limits, and anything else is dropped by setting e.Handled.
    ''' </summary>
    Private Sub ucnDm_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles ucnDm.ValueKeyPress
        '
        Select Case e.KeyChar
            Case vbCr
                ' Nix tun er soll button Ok machen
            Case ChrW(0) To " "c
                ' Steuerzeichen sind o.k.
            Case "."c, ","c
                e.KeyChar = Mid(to_string(0, "0.0"), 2, 1)
                ' A second separator is refused.
                If InStr(ucnDm.Value, e.KeyChar) <> 0 Then
                    e.Handled = True
                    Exit Sub
                End If
                '
            Case "0"c To "9"c
                '
                ' Dazwischen ein GanzeZahl Punkt, Komma
                '
                ' Prüfen das nicht mehr als 3 Stellen nach dem Dezimaltrennzeichen stehen können
                Dim ganz_Dec_trennzeichen = InStr(ucnDm.Value, Mid(to_string(0, "0.0"), 2, 1))
                ' The cursor counts as left of the separator when there is none, or when
                ' SelectionStart lies before the separator's 1-based position.
                Dim positionCursor_left_trennzeichen As Boolean = (ganz_Dec_trennzeichen = 0) Or CType(ucnDm.Editor, DevExpress.XtraEditors.TextEdit).SelectionStart < ganz_Dec_trennzeichen
                Dim left_text_trennzeichen As String
                If positionCursor_left_trennzeichen Then
                    If ganz_Dec_trennzeichen = 0 Then
                        left_text_trennzeichen = ucnDm.Value
                    Else
                        left_text_trennzeichen = Microsoft.VisualBasic.Left(ucnDm.Value, ganz_Dec_trennzeichen)

                    End If
                    ' Digits on the left are refused once that part reaches ten characters; when a
                    ' separator exists, Left includes it in the count.
                    If Len(left_text_trennzeichen) >= 10 Then
                        e.Handled = True
                    End If
                Else
                    ' Mid from the separator includes it, hence the -1. With "12,345", three
                    ' decimals already exist and a fourth digit is refused, matching the
                    ' three-digit form the change handler splits.
                    If Len(Mid(ucnDm.Value, ganz_Dec_trennzeichen)) - 1 >= 3 Then
                        e.Handled = True
                    End If
                End If
            Case Else
                ' Any other key is not acceptable.
                e.Handled = True
        End Select
    End Sub


#End Region

    ''' <summary>
    ''' Ctrl in the volume field hands over to OnActionMengenClick.
    ''' </summary>
    Private Sub ucnMenge_ValuePressCtrl() Handles ucnMenge.ValuePressCtrl
        OnActionMengenClick()

    End Sub

#Region "control mit Editbutton"
    ''' <summary>
    ''' Opens the F_A_T_QUASATOR selection with the current ID and a default address. That address
    ''' is ID_ADR_WB of the lot in uctLosKopf.Tag, or the HAB_KOPF_DEF entry of the current HAB_KOPF
    ''' when the lot gives none. The "0" before Tag makes an empty Tag compare against ID 0.
    ''' </summary>
    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Dim bc_F As New F_A_T_QUASATOR

        ' Default forstamt des quasatores ermittlen aus einem Los oder Kopf
        Dim strF As String = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF " & _
                "LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " & _
                " LEFT JOIN HAB_LOS_KOPF ON " & _
                " HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag & _
                " WHERE HAB_KOPF.ID = " & Me.IdHabKopf

        Dim lngsource As Integer = 0
        Dim dtSource As DataTable = table(strF)
        If dtSource.Rows.Count > 0 Then
            ' A missing row or an empty value leaves 0 as the default address.
            lngsource = IIf(dtSource.Rows(0).Item(0).ToString = "", 0, dtSource.Rows(0).Item(0))
        End If
        dtSource = Nothing


        ' On confirmation, ValuePressCtrlOK is set to "ID"; the dialog is disposed in both cases.
        If bc_F.RunHelp(uchQuasator.ValueID, lngsource, AclID) Then
            uchQuasator.ValuePressCtrlOK = "ID"
        End If
        bc_F.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow for Gemarkung, except that RunHelp receives the fixed text "HAB" instead of AclID.
    ''' </summary>
    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        Dim bc_F As New F_A_T_GEMARKUNG

        ' Default forstamt des quasatores ermittlen aus einem Los oder Kopf
        Dim strF As String = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF " & _
                "LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " & _
                " LEFT JOIN HAB_LOS_KOPF ON " & _
                " HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag & _
                " WHERE HAB_KOPF.ID = " & Me.IdHabKopf

        ' This uses the same default-district lookup as the Quasator dialog.
        Dim lngsource As Integer = 0
        Dim dtSource As DataTable = table(strF)
        If dtSource.Rows.Count > 0 Then
            lngsource = IIf(dtSource.Rows(0).Item(0).ToString = "", 0, dtSource.Rows(0).Item(0))
        End If
        dtSource = Nothing


        If bc_F.RunHelp(uchGemarkung.ValueID, lngsource, "HAB") Then
            uchGemarkung.ValuePressCtrlOK = "ID"
        End If
        bc_F.Dispose()
    End Sub

#Region "Polter Nummer"
    ''' <summary>
    ''' Lists the piles of the current HAB_KOPF in a grid, ordered by number. A chosen ID goes into
    ''' Tag and its number into Value, the same layout uchKlst_ValueChanged copies. Cancelling runs
    ''' CheckPolter(True) on the current entry instead.
    ''' </summary>
    Private Sub uctPolter_ValuePressCtrl() Handles uctPolter.ValuePressCtrl
        Dim FromWhere As String = "Select POLTER.ID, POLTER.NUMMER  FROM POLTER " & _
                                  " WHERE ID_HAB_KOPF = 0" & Me.IdHabKopf & _
                                  " ORDER BY POLTER.NUMMER"

        Dim newID As String = ""
        If GridHelp(ParentForm, uctPolter.ValueCaption, newID, FromWhere) Then
            If newID <> "" Then
                ' The pile number is read again by the chosen ID; an empty newID skips the update.
                Dim rowPolter As DataTable = table("Select POLTER.NUMMER FROM POLTER WHERE ID =0" & newID)
                '
                uctPolter.Tag = newID
                uctPolter.Value() = rowPolter.Rows(0).Item(0)
                rowPolter = Nothing

            End If
        Else
            Call CheckPolter(True)
        End If

    End Sub
#End Region

#End Region

End Class
