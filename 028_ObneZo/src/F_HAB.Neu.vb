' Prepares the form for a new record on whichever main tab is active: header data, lot data,
' timber entries or log piles. The handler first refuses in read-only mode, then asks runCustProc
' for the matching table whether "NEU" may proceed, and only then switches the form into new-entry
' mode. For the lot tab it clears the fields and fills defaults from lookup tables. For the
' timber-entry tab it keeps the fields listed by Folgefelder, clears or defaults the rest, and
' renumbers through GenNewStamNr. The pile tab hands the action to ucTabPolter. All lookups go
' through DorlaVex.C_Data.Table, and results are narrowed by C_Selection.ACL with the head's
' AclID.
Imports DevExpress.XtraBars
Imports DevExpress.Pdf
Imports LanviVo
Imports DorlaVex
Imports WfpNGgen
Imports DevExpress.XtraEditors

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Runs when the "new" ribbon button is clicked. It has two passes over the selected tab page:
    ''' the first may cancel the action, the second resets that tab's inputs.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' In read-only mode it shows message FE-G1-25 and leaves before any field, button state or
        ' tag is changed.
        If bolReadOnly Then C_MssgBox.Meldung("FE-G1-25", 16, "", "") : Exit Sub

        ' Each tab maps to its own table name for runCustProc with action "NEU" and ID 0. A False
        ' result exits before ImportRow, the button states or the NEW tag are touched, so a
        ' refused action leaves the form as it was.
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                If Not runCustProc("HAB_KOPF", "NEU", 0) Then Exit Sub
            Case xtpLosdaten.Name
                If Not runCustProc("HAB_LOS_KOPF", "NEU", 0) Then Exit Sub
            Case xtpHabdaten.Name
                If Not runCustProc("HAB", "NEU", 0) Then Exit Sub
            Case xtpPolterdaten.Name
                If Not runCustProc("POLTER", "NEU", 0) Then Exit Sub
        End Select

        ' These run only after the custom procedure agreed. Setting bbiNeu.Tag to "NEW" marks the
        ' new-entry state, and the other buttons are switched off through EnableButtons(False).
        ' bbiMengen is the one button enabled.
        ImportRow = 0
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        bbiMengen.Enabled = True

        ' Second dispatch on the same tab page. The header tab has no reset of its own here, so
        ' for it only the state changes above apply.
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                'NEU ALS KOPIE VON
            Case xtpLosdaten.Name
                Dim row As DataRow = DorlaVex.C_Data.Table("SELECT USERS.KURZ AS USERSKURZ FROM USERS WHERE USERS.ID = " & C_SharedData.ID_User).Rows(0)

                ' A locked forest-owner field is cleared along with the contract. An unlocked one
                ' is prefilled when exactly one owner is visible to this head's ACL.
                If uchWaldbesitzerLos.ValueLock = True Then
                    uchWaldbesitzerLos.Value = ""
                    uchVertragLos.Value = ""
                Else

                    ' The two strings passed to MainFromWhere are then used as the FROM and WHERE
                    ' parts of the owner query. An empty WHERE part leaves out the WHERE keyword
                    ' entirely.
                    Dim strTableHAB As String = ""
                    Dim strWhereHAB As String = ""
                    Call C_Selection.MainFromWhere("ADR_WALDB_HELP", strTableHAB, strWhereHAB, ucHabKopf.AclID)
                    ' TOP 2 is enough to tell a single match from several. For example, 0 rows or
                    ' 2 rows both lead to the Else branch and clear the owner and contract, while
                    ' exactly 1 row fills the owner.
                    Dim table As DataTable = DorlaVex.C_Data.Table("SELECT TOP 2 ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strTableHAB & IIf(strWhereHAB = "", "", " WHERE " & strWhereHAB))

                    If table.Rows.Count = 1 Then
                        uchWaldbesitzerLos.ValueID = table.Rows(0).Item("ID").ToString()
                        uchWaldbesitzerLos.Value = table.Rows(0).Item("NUMMER").ToString()
                        uchWaldbesitzerLos.ValueLong = table.Rows(0).Item("KURZBEZEICHNUNG").ToString()

                        ' Looks for contracts of the chosen owner that are released but not closed
                        ' and whose address category type is WALDB, filtered by the VERTRAG_KOPF
                        ' ACL. The owner ID is appended unquoted, so it must be numeric.
                        Dim table2 As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER" _
                    & " FROM VERTRAG_KOPF " _
                    & " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" _
                    & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" _
                    & " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " _
                    & " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" _
                    & " AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", ucHabKopf.AclID) _
                    & " AND VERTRAG_KOPF.ID_ADR_KU = " & uchWaldbesitzerLos.ValueID) 'ADR_WALDB_HELP

                        ' A contract is filled only when exactly one matches. With zero or several
                        ' matches uchVertragLos is left as it was before the click.
                        If table2.Rows.Count = 1 Then
                            uchVertragLos.ValueID = table2.Rows(0).Item("ID").ToString()
                            uchVertragLos.Value = table2.Rows(0).Item("NUMMER").ToString()
                        End If
                        table2 = Nothing

                    Else
                        uchWaldbesitzerLos.Value = ""
                        uchVertragLos.Value = ""
                    End If
                    table = Nothing
                End If
                ' From here the lot fields are reset to empty so that nothing from the previously
                ' shown lot carries into the new one.
                ucrBemerkungLos.Value = ""

                uchZugangsartLos.ValueID = ""
                uchZugangsartLos.Value = ""
                uchZugangsartLos.ValueLong = ""

                uchLieferartVkLos.ValueID = ""
                uchLieferartVkLos.Value = ""
                uchLieferartVkLos.ValueLong = ""

                uchLieferartEkLos.ValueID = ""
                uchLieferartEkLos.Value = ""
                uchLieferartEkLos.ValueLong = ""

                uchEinschlagsartLos.ValueID = ""
                uchEinschlagsartLos.Value = ""
                uchEinschlagsartLos.ValueLong = ""

                uchRueckeartLos.ValueID = ""
                uchRueckeartLos.Value = ""
                uchRueckeartLos.ValueLong = ""

                ' An unlocked Abfuhr field gets the first allowed row marked STANDART = 1 from
                ' T_ABFUHR. When no such row exists, the field keeps its previous content. A
                ' locked field is cleared instead.
                If uchAbfuhrLos.ValueLock = False Then
                    Dim table3 As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ,LANG  FROM T_ABFUHR WHERE UNZULASSIG = 0 AND STANDART = 1")

                    If table3.Rows.Count > 0 Then
                        uchAbfuhrLos.ValueID = table3.Rows(0).Item("ID").ToString
                        uchAbfuhrLos.Value = table3.Rows(0).Item("KURZ").ToString
                        uchAbfuhrLos.ValueLong = table3.Rows(0).Item("LANG").ToString
                    End If
                    table3 = Nothing
                Else
                    uchAbfuhrLos.ValueID = ""
                    uchAbfuhrLos.Value = ""
                    uchAbfuhrLos.ValueLong = ""
                End If

                uctLagerortLos.Value = ""

                uchProjektLos.ValueID = ""
                uchProjektLos.Value = ""
                uchProjektLos.ValueLong = ""

                uctAbfOrtNameLos.Value = ""
                uchObjektLos.ValueID = ""
                uchObjektLos.Value = ""
                uchObjektLos.ValueLong = ""

                uctLosNr.Value = ""
                ' The new lot's date starts as the date of the head record shown in ucHabKopf,
                ' while the release and lock dates and names start empty.
                ucdLos.Value = ucHabKopf.ucdHab.Value
                ucdDatumFreigabeLos.Value = ""
                uctFreigabeNameLos.Value = ""
                ucdDatumGesperrtLos.Value = ""
                uctGesperrtNameLos.Value = ""

                'RelTable
                If uchRelTable1Los.ValueLock = False Then
                    ' RelTable defaults for position 1 of module HAB_KOPF. The allowed types come
                    ' from EINST_REL_POS, and the first allowed standard entry by LDNR is taken.
                    ' When none is found the field keeps its previous value. Positions 2 to 5
                    ' below repeat this pattern with their own POS number.
                    Dim table4 As DataTable = DorlaVex.C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND STANDART = 1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")

                    If table4.Rows.Count > 0 Then
                        uchRelTable1Los.ValueID = table4.Rows(0).Item("ID").ToString
                        uchRelTable1Los.Value = table4.Rows(0).Item("KURZ").ToString
                        uchRelTable1Los.ValueLong = table4.Rows(0).Item("LANG").ToString
                    End If
                    table4 = Nothing
                Else
                    ' As with Abfuhr, a locked RelTable field is emptied rather than defaulted.
                    uchRelTable1Los.ValueID = ""
                    uchRelTable1Los.Value = ""
                    uchRelTable1Los.ValueLong = ""
                End If

                If uchRelTable2Los.ValueLock = False Then
                    ' Same lookup for position 2.
                    Dim table4 As DataTable = DorlaVex.C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND STANDART = 1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & C_Selection.ACL("T_RELTABLE", "0" & ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")

                    If table4.Rows.Count > 0 Then
                        uchRelTable2Los.ValueID = table4.Rows(0).Item("ID").ToString
                        uchRelTable2Los.Value = table4.Rows(0).Item("KURZ").ToString
                        uchRelTable2Los.ValueLong = table4.Rows(0).Item("LANG").ToString
                    End If
                    table4 = Nothing
                Else
                    uchRelTable2Los.ValueID = ""
                    uchRelTable2Los.Value = ""
                    uchRelTable2Los.ValueLong = ""
                End If

                If uchRelTable3Los.ValueLock = False Then
                    ' Same lookup for position 3.
                    Dim table4 As DataTable = DorlaVex.C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND STANDART = 1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")

                    If table4.Rows.Count > 0 Then
                        uchRelTable3Los.ValueID = table4.Rows(0).Item("ID").ToString
                        uchRelTable3Los.Value = table4.Rows(0).Item("KURZ").ToString
                        uchRelTable3Los.ValueLong = table4.Rows(0).Item("LANG").ToString
                    End If
                    table4 = Nothing
                Else
                    uchRelTable3Los.ValueID = ""
                    uchRelTable3Los.Value = ""
                    uchRelTable3Los.ValueLong = ""
                End If

                If uchRelTable4Los.ValueLock = False Then
                    ' Same lookup for position 4.
                    Dim table4 As DataTable = DorlaVex.C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND STANDART = 1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")

                    If table4.Rows.Count > 0 Then
                        uchRelTable4Los.ValueID = table4.Rows(0).Item("ID").ToString
                        uchRelTable4Los.Value = table4.Rows(0).Item("KURZ").ToString
                        uchRelTable4Los.ValueLong = table4.Rows(0).Item("LANG").ToString
                    End If
                    table4 = Nothing
                Else
                    uchRelTable4Los.ValueID = ""
                    uchRelTable4Los.Value = ""
                    uchRelTable4Los.ValueLong = ""
                End If

                If uchRelTable5Los.ValueLock = False Then
                    ' Same lookup for position 5.
                    Dim table4 As DataTable = DorlaVex.C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND STANDART = 1 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & C_Selection.ACL("T_RELTABLE", ucHabKopf.AclID) & " ORDER BY T_RELTABLE.LDNR")

                    If table4.Rows.Count > 0 Then
                        uchRelTable5Los.ValueID = table4.Rows(0).Item("ID").ToString
                        uchRelTable5Los.Value = table4.Rows(0).Item("KURZ").ToString
                        uchRelTable5Los.ValueLong = table4.Rows(0).Item("LANG").ToString
                    End If
                    table4 = Nothing
                Else
                    uchRelTable5Los.ValueID = ""
                    uchRelTable5Los.Value = ""
                    uchRelTable5Los.ValueLong = ""
                End If
                'RelTable

                ucdFreiDatum1Los.Value = ""
                ' The free date, text and number fields are emptied and the free bit fields
                ' unchecked. For the lot tab this happens unconditionally, with no carry-over
                ' list.
                ucdFreiDatum2Los.Value = ""
                ucdFreiDatum3Los.Value = ""
                ucdFreiDatum4Los.Value = ""
                ucdFreiDatum5Los.Value = ""
                uctFreiText1Los.Value = ""
                uctFreiText2Los.Value = ""
                uctFreiText3Los.Value = ""
                uctFreiText4Los.Value = ""
                uctFreiText5Los.Value = ""
                ucnFreiNum1Los.Value = ""
                ucnFreiNum2Los.Value = ""
                ucnFreiNum3Los.Value = ""
                ucnFreiNum4Los.Value = ""
                ucnFreiNum5Los.Value = ""
                uccFreiBit1Los.ValueChecked = False
                uccFreiBit2Los.ValueChecked = False
                uccFreiBit3Los.ValueChecked = False
                uccFreiBit4Los.ValueChecked = False
                uccFreiBit5Los.ValueChecked = False

                ' Focus goes to the lot number on the lot page. From the lot document page the
                ' view first switches back to the lot page, because uctLosNr is on it. Any other
                ' sub-page focuses the first RelTable field.
                If xtcLosdaten.SelectedTabPage.Name = xtpLos.Name Then
                    uctLosNr.Focus()
                ElseIf xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name Then
                    xtcLosdaten.SelectedTabPage = xtpLos
                    uctLosNr.Focus()
                Else
                    uchRelTable1Los.Focus()
                End If

            Case xtpHabdaten.Name

                ' AndAlso short-circuits, so with no focused row (negative handle) the cell is
                ' never read. The empty-string check stops an empty cell from reaching the Boolean
                ' conversion. blnKstuct is True only when the focused entry is flagged IST_KSTUCK.
                Dim blnKstuct As Boolean = gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK").ToString <> "" AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK")
                Dim blnFstuct As Boolean = gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK").ToString <> "" AndAlso gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK")
                ' When the focused entry is flagged IST_FSTUCK, the class and trunk number are
                ' cleared and RefreshEingabePlicht runs again, because the class value has
                ' changed.
                If blnFstuct Then uchKlst.Value = "" : ucnStammNr.Value = "" : RefreshEingabePlicht()

                ' strfelder names the fields that carry their value into the next entry. Each
                ' later "Not strfelder.Contains(name)" test clears or defaults only the fields not
                ' in that list.
                strfelder = Folgefelder("")


                ' The piece count is always cleared after an IST_KSTUCK entry, even when ucnStk is
                ' in the carry-over list.
                If blnKstuct Or Not strfelder.Contains("ucnStk") Then ucnStk.Value = ""

                Dim blnErfAutoChanged As Boolean = False
                ' The capture-type defaulting and trunk-number reset are skipped after an
                ' IST_KSTUCK entry.
                If Not blnKstuct Then
                    ' An empty capture type is filled with the first allowed standard row of
                    ' T_ERFASSUNGSART. Its change handler is then called by hand, and
                    ' blnErfAutoChanged records this for the check before Polter_Erfassungsart
                    ' further down.
                    If uchErfassungsart.ValueID = "" Then
                        Dim table As DataTable = DorlaVex.C_Data.Table("SELECT T_ERFASSUNGSART.ID AS T_ERFASSUNGSART_ID, T_ERFASSUNGSART.KURZ AS T_ERFASSUNGSART_KURZ, T_ERFASSUNGSART.LANG AS T_ERFASSUNGSART_LANG FROM T_ERFASSUNGSART WHERE STANDART = 1 AND ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0")
                        If table.Rows.Count > 0 Then
                            Dim dataRow As DataRow = table.Rows(0)
                            uchErfassungsart.ValueID = dataRow.Item("T_ERFASSUNGSART_ID").ToString
                            uchErfassungsart.Value = dataRow.Item("T_ERFASSUNGSART_KURZ").ToString
                            uchErfassungsart.ValueLong = dataRow.Item("T_ERFASSUNGSART_LANG").ToString
                            uchErfassungsart_ValueChanged()
                            blnErfAutoChanged = True
                        End If
                        table = Nothing
                    End If

                    ucnStammNr.Value = ""
                    ' For the capture type EINZEL, a new entry starts with a piece count of 1.
                    If Erfassungsart_TYP = "EINZEL" Then
                        ucnStk.Value = 1
                    End If
                End If
                ' GenNewStamNr runs after ucnStammNr was possibly cleared above and after the
                ' capture type may have been set.
                GenNewStamNr()


                If Not strfelder.Contains("uctErfassungsgruppe") Then uctErfassungsgruppe.Value = ""

                ' The timber-entry type comes from the first checked item in lHabArt, whose Tag
                ' holds a T_HABART ID. For example, items tagged 3 and 7 with only 7 checked query
                ' "ID = 7". When nothing is checked, HAbTag stays 0 and the allowed STANDART row
                ' is used instead.
                If Not blnKstuct And Not strfelder.Contains("uchHabart") Then
                    Dim HAbTag As Integer = 0
                    For i As Integer = 0 To lHabArt.Count - 1
                        If lHabArt.Item(i).Checked Then
                            HAbTag = CInt(lHabArt.Item(i).Tag)
                            Exit For
                        End If

                    Next
                    Dim table1 As DataTable = DorlaVex.C_Data.Table("SELECT ID,NUMMER,KURZ,LANG FROM T_HABART WHERE " & IIf(HAbTag = 0, "STANDART = 1 AND ISNULL(UNZULASSIG,0)=0", "ID = " & HAbTag))
                    ' When no row comes back, only the visible value is blanked and ValueID and
                    ' ValueLong are left unchanged.
                    If table1.Rows.Count = 0 Then
                        uchHabart.Value = ""
                    Else
                        uchHabart.ValueID = table1.Rows(0).Item("ID").ToString
                        uchHabart.Value = table1.Rows(0).Item("KURZ").ToString
                        uchHabart.ValueLong = table1.Rows(0).Item("LANG").ToString
                    End If
                    table1 = Nothing
                End If

                ' After an IST_KSTUCK entry, the lot, pile, wood type, assortment and similar
                ' assignments are kept whether or not they are in the carry-over list, so the next
                ' piece stays on the same lot and pile. Grade, moisture and dimension fields are
                ' still reset unless carried over.
                If Not blnKstuct And Not strfelder.Contains("uctLosKopf") Then uctLosKopf.Tag = "" : uctLosKopf.Value = ""
                If Not blnKstuct And Not strfelder.Contains("uctPolter") Then uctPolter.Tag = "" : uctPolter.Value = ""
                If Not blnKstuct And Not strfelder.Contains("uchHolzart") Then uchHolzart.ValueID = "" : uchHolzart.Value = "" : uchHolzart.ValueLong = ""
                If Not blnKstuct And Not strfelder.Contains("uchHolzsorte") Then uchHolzsorte.ValueID = "" : uchHolzsorte.Value = "" : uchHolzsorte.ValueLong = ""
                If Not strfelder.Contains("uchGkl") Then uchGkl.ValueID = "" : uchGkl.Value = "" : uchGkl.ValueLong = ""
                ' Dryness and water content are tied to one carry-over name, so ucnWasserGehalt is
                ' kept or cleared together with ucnTrocken.
                If Not strfelder.Contains("ucnTrocken") Then ucnTrocken.Value = "" : ucnWasserGehalt.Value = ""
                If Not strfelder.Contains("ucnZopfdurchmesser") Then ucnZopfdurchmesser.Value = ""
                If Not strfelder.Contains("uchStkl") Then uchStkl.ValueID = "" : uchStkl.Value = "" : uchStkl.ValueLong = ""
                If Not strfelder.Contains("ucnRindeWert") Then ucnRindeWert.Value = ""
                If Not strfelder.Contains("ucbRindeProzent") Then tsRindeProzent.IsOn = False
                If Not strfelder.Contains("tsUFakt") Then tsUFakt.IsOn = False

                If Not strfelder.Contains("ucnLaenge") Then ucnLaenge.Value = ""
                If Not strfelder.Contains("ucnDm") Then ucnDm.Value = ""
                If Not strfelder.Contains("ucnUFakt") Then ucnUFakt.Value = ""
                If Not strfelder.Contains("uchNA") Then uchNA.ValueID = "" : uchNA.Value = "" : uchNA.ValueLong = ""
                If Not strfelder.Contains("uchKalamitat") Then uchKalamitat.ValueID = "" : uchKalamitat.Value = "" : uchKalamitat.ValueLong = ""
                If Not strfelder.Contains("ucnMenge") Then ucnMenge.Value = ""

                ' After an IST_KSTUCK entry, the class is preset to the first T_KLST row flagged
                ' IST_FSTUCK. This happens even when uchKlst is in the carry-over list.
                If blnKstuct Then
                    Dim table As DataTable = DorlaVex.C_Data.Table("SELECT ID,KURZ,LANG FROM T_KLST WHERE IST_FSTUCK = 1")
                    If table.Rows.Count > 0 Then
                        uchKlst.ValueID = table.Rows(0).Item("ID").ToString
                        uchKlst.Value = table.Rows(0).Item("KURZ").ToString
                        uchKlst.ValueLong = table.Rows(0).Item("LANG").ToString
                    End If
                    table = Nothing

                ElseIf Not strfelder.Contains("uchKlst") Then
                    uchKlst.ValueID = "" : uchKlst.Value = "" : uchKlst.ValueLong = ""
                End If


                If Not strfelder.Contains("ucnKubatur") Then ucnKubatur.Value = ""
                If Not blnKstuct And Not strfelder.Contains("uchFarbe") Then uchFarbe.ValueID = "" : uchFarbe.Value = "" : uchFarbe.ValueLong = ""

                ' When the unit is not carried over, it defaults to the standard unit of the
                ' current capture type, limited to allowed wood units. The "0" prefix keeps the
                ' SQL valid: an empty ValueID gives "ID = 0", and "12" gives "ID = 012", which
                ' compares as 12. The Tag marks whether the unit was defaulted ("") or carried
                ' over ("FOLGEND").
                If Not strfelder.Contains("uchMe") Then
                    uchMe.Tag = ""
                    Dim table3 As DataTable = DorlaVex.C_Data.Table("SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " _
                        & " FROM T_ME " _
                        & " LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID_T_ME_STANDARD =T_ME.ID " _
                        & " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1 " _
                        & "   AND T_ERFASSUNGSART.ID = 0" & uchErfassungsart.ValueID)

                    If table3.Rows.Count > 0 Then
                        uchMe.ValueID = table3.Rows(0).Item("ID").ToString
                        uchMe.Value = table3.Rows(0).Item("KURZ").ToString
                        uchMe.ValueLong = table3.Rows(0).Item("LANG").ToString
                    Else
                        uchMe.ValueID = ""
                        uchMe.Value = ""
                        uchMe.ValueLong = ""
                    End If
                    table3 = Nothing
                Else
                    uchMe.Tag = "FOLGEND"
                End If

                If Not strfelder.Contains("uchRindenkennz") Then uchRindenkennz.ValueID = "" : uchRindenkennz.Value = "" : uchRindenkennz.ValueLong = ""
                If Not blnKstuct And Not strfelder.Contains("uchProjektHab") Then uchProjektHab.ValueID = "" : uchProjektHab.Value = "" : uchProjektHab.ValueLong = ""
                If Not blnKstuct And Not strfelder.Contains("uchKostentragerHab") Then uchKostentragerHab.ValueID = "" : uchKostentragerHab.Value = "" : uchKostentragerHab.ValueLong = ""
                If Not blnKstuct And Not strfelder.Contains("uchErlossGruppeHab") Then uchErlossGruppeHab.ValueID = "" : uchErlossGruppeHab.Value = "" : uchErlossGruppeHab.ValueLong = ""
                If Not blnKstuct And Not strfelder.Contains("uchBetriebsNrHab") Then uchBetriebsNrHab.ValueID = "" : uchBetriebsNrHab.Value = "" : uchBetriebsNrHab.ValueLong = ""
                If Not blnKstuct And Not strfelder.Contains("uchObrinoMassnahme") Then uchObrinoMassnahme.ValueID = "" : uchObrinoMassnahme.Value = "" : uchObrinoMassnahme.ValueLong = ""
                If Not blnKstuct And Not strfelder.Contains("uchAuftrag") Then uchAuftrag_Kopf.ValueID = "" : uchAuftrag_Kopf.Value = "" : uchAuftrag_Kopf.ValueLong = ""
                ' The rich-text remark is always cleared and is never carried into the next entry.
                ucRTFBemerkungHab.Value = ""
                If Not blnKstuct And Not strfelder.Contains("uctAbfOrtName") Then uctAbfOrtNameHAB.Value = ""
                If Not strfelder.Contains("ucnLKW_Brutto") Then ucnLKW_Brutto.Value = ""
                If Not strfelder.Contains("ucnLKW_Tara") Then ucnLKW_Tara.Value = ""
                If Not strfelder.Contains("ucnSchale_Brutto") Then ucnSchale_Brutto.Value = ""
                If Not strfelder.Contains("ucnSchale_Netto") Then ucnSchale_Netto.Value = ""

                'RelTable
                If Not strfelder.Contains("uchRelTable1Hab") Then
                    ' Each RelTable field not carried over is emptied and then ValueFillDefault is
                    ' called. Clearing must come first, so that the control's default fill starts
                    ' from an empty value.
                    uchRelTable1Hab.ValueID = ""
                    uchRelTable1Hab.Value = ""
                    uchRelTable1Hab.ValueLong = ""
                    uchRelTable1Hab.ValueFillDefault()
                End If

                If Not strfelder.Contains("uchRelTable2Hab") Then
                    uchRelTable2Hab.ValueID = ""
                    uchRelTable2Hab.Value = ""
                    uchRelTable2Hab.ValueLong = ""
                    uchRelTable2Hab.ValueFillDefault()
                End If

                If Not strfelder.Contains("uchRelTable3Hab") Then
                    uchRelTable3Hab.ValueID = ""
                    uchRelTable3Hab.Value = ""
                    uchRelTable3Hab.ValueLong = ""
                    uchRelTable3Hab.ValueFillDefault()
                End If

                If Not strfelder.Contains("uchRelTable4Hab") Then
                    uchRelTable4Hab.ValueID = ""
                    uchRelTable4Hab.Value = ""
                    uchRelTable4Hab.ValueLong = ""
                    uchRelTable4Hab.ValueFillDefault()
                End If

                If Not strfelder.Contains("uchRelTable5Hab") Then
                    uchRelTable5Hab.ValueID = ""
                    uchRelTable5Hab.Value = ""
                    uchRelTable5Hab.ValueLong = ""
                    uchRelTable5Hab.ValueFillDefault()
                End If
                'ENDE RelTable

                If Not strfelder.Contains("ucdFreiDatum1Hab") Then
                    ' Free fields not named in the carry-over list are reset one by one. Unlike on
                    ' the lot tab, each field can be carried over on its own.
                    ucdFreiDatum1Hab.Value = ""
                End If
                If Not strfelder.Contains("ucdFreiDatum2Hab") Then
                    ucdFreiDatum2Hab.Value = ""
                End If
                If Not strfelder.Contains("ucdFreiDatum3Hab") Then
                    ucdFreiDatum3Hab.Value = ""
                End If
                If Not strfelder.Contains("ucdFreiDatum4Hab") Then
                    ucdFreiDatum4Hab.Value = ""
                End If
                If Not strfelder.Contains("ucdFreiDatum5Hab") Then
                    ucdFreiDatum5Hab.Value = ""
                End If
                If Not strfelder.Contains("uctFreiText1Hab") Then
                    uctFreiText1Hab.Value = ""
                End If
                If Not strfelder.Contains("uctFreiText2Hab") Then
                    uctFreiText2Hab.Value = ""
                End If
                If Not strfelder.Contains("uctFreiText3Hab") Then
                    uctFreiText3Hab.Value = ""
                End If
                If Not strfelder.Contains("uctFreiText4Hab") Then
                    uctFreiText4Hab.Value = ""
                End If
                If Not strfelder.Contains("uctFreiText5Hab") Then
                    uctFreiText5Hab.Value = ""
                End If
                If Not strfelder.Contains("ucnFreiNum1Hab") Then
                    ucnFreiNum1Hab.Value = ""
                End If
                If Not strfelder.Contains("ucnFreiNum2Hab") Then
                    ucnFreiNum2Hab.Value = ""
                End If
                If Not strfelder.Contains("ucnFreiNum3Hab") Then
                    ucnFreiNum3Hab.Value = ""
                End If
                If Not strfelder.Contains("ucnFreiNum4Hab") Then
                    ucnFreiNum4Hab.Value = ""
                End If
                If Not strfelder.Contains("ucnFreiNum5Hab") Then
                    ucnFreiNum5Hab.Value = ""
                End If
                If Not strfelder.Contains("uccFreiBit1Hab") Then
                    uccFreiBit1Hab.ValueChecked = False
                End If
                If Not strfelder.Contains("uccFreiBit2Hab") Then
                    uccFreiBit2Hab.ValueChecked = False
                End If
                If Not strfelder.Contains("uccFreiBit3Hab") Then
                    uccFreiBit3Hab.ValueChecked = False
                End If
                If Not strfelder.Contains("uccFreiBit4Hab") Then
                    uccFreiBit4Hab.ValueChecked = False
                End If
                If Not strfelder.Contains("uccFreiBit5Hab") Then
                    uccFreiBit5Hab.ValueChecked = False
                End If

                ' The operator field is recalculated for the first entry of an empty grid, or when
                ' it is neither carried over nor following an IST_KSTUCK entry. The forest owner
                ' is taken from the lot head when one is found, otherwise from the HAB_KOPF_DEF
                ' defaults.
                If gvHabdaten.RowCount = 0 Or (Not blnKstuct And Not strfelder.Contains("uchQuasator")) Then
                    Dim dtHabKopfIdWaldb As DataTable
                    ' With an empty grid the lot-head ID is not appended, so the join compares
                    ' against 0 and the ISNULL takes the head default's owner. With rows present,
                    ' a lot Tag of "15" becomes "HAB_LOS_KOPF.ID = 015", which compares as 15.
                    dtHabKopfIdWaldb = DorlaVex.C_Data.Table(" SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR" _
                                                               & " FROM HAB_KOPF" _
                                                               & " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " _
                                                               & " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & IIf(gvHabdaten.RowCount = 0, "", uctLosKopf.Tag) _
                                                               & " WHERE HAB_KOPF.ID = " & IdHabKopf)

                    Dim intHabKopfIdWaldb As Integer
                    ' A missing row and a NULL owner both end as 0, which then clears the
                    ' operator.
                    If dtHabKopfIdWaldb.Rows.Count = 0 Then intHabKopfIdWaldb = 0 Else intHabKopfIdWaldb = CInt(If(dtHabKopfIdWaldb.Rows(0).Item(0).ToString = "", 0, dtHabKopfIdWaldb.Rows(0).Item(0)))
                    dtHabKopfIdWaldb = Nothing
                    If intHabKopfIdWaldb = 0 Then
                        uchQuasator.ValueID = "" : uchQuasator.Value = "" : uchQuasator.ValueLong = ""
                    Else
                        Dim tabWoFiliale As DataTable
                        ' Takes the first allowed standard T_QUASATOR row for this owner by LDNR.
                        ' Mid from position 6 drops the first five characters of the ACL fragment,
                        ' because this query writes its own AND before it.
                        tabWoFiliale = DorlaVex.C_Data.Table(" SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ, T_QUASATOR.WO_LANG " _
                                                               & " FROM T_QUASATOR" _
                                                               & " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 AND STANDART=1" _
                                                               & " And ID_ADR_WB = 0" & intHabKopfIdWaldb _
                                                               & " AND " & Mid(C_Selection.ACL("T_QUASATOR", ucHabKopf.AclID), 6) _
                                                               & " ORDER BY T_QUASATOR.LDNR ")

                        If tabWoFiliale.Rows.Count = 0 Then
                            uchQuasator.ValueID = "" : uchQuasator.Value = "" : uchQuasator.ValueLong = ""
                        Else
                            uchQuasator.ValueID = tabWoFiliale.Rows(0).Item("ID").ToString
                            uchQuasator.Value = tabWoFiliale.Rows(0).Item("WO_KURZ").ToString
                            uchQuasator.ValueLong = tabWoFiliale.Rows(0).Item("WO_LANG").ToString
                        End If
                        tabWoFiliale = Nothing
                    End If
                End If
                ' Same owner lookup and conditions as for the operator, used here to default the
                ' district from the districts listed for that owner in ADR_GEMARKUNGEN.
                If gvHabdaten.RowCount = 0 Or (Not blnKstuct And Not strfelder.Contains("uchGemarkung")) Then
                    Dim dtHabKopfIdWaldb As DataTable
                    dtHabKopfIdWaldb = DorlaVex.C_Data.Table(" Select ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) As ID_ADR" _
                                                               & " FROM HAB_KOPF" _
                                                               & " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " _
                                                               & " LEFT JOIN HAB_LOS_KOPF On  HAB_LOS_KOPF.ID = 0" & IIf(gvHabdaten.RowCount = 0, "", uctLosKopf.Tag) _
                                                               & " WHERE HAB_KOPF.ID = " & IdHabKopf)
                    Dim intHabKopfIdWaldb As Integer
                    If dtHabKopfIdWaldb.Rows.Count = 0 Then intHabKopfIdWaldb = 0 Else intHabKopfIdWaldb = CInt(If(dtHabKopfIdWaldb.Rows(0).Item(0).ToString = "", 0, dtHabKopfIdWaldb.Rows(0).Item(0)))
                    dtHabKopfIdWaldb = Nothing
                    If intHabKopfIdWaldb = 0 Then
                        ' When no owner is found, only ValueID and Value of the district are reset
                        ' here. ValueLong is reset only in the no-district case below.
                        uchGemarkung.ValueID = "" : uchGemarkung.Value = ""
                    Else
                        Dim tabWoFiliale As DataTable
                        tabWoFiliale = DorlaVex.C_Data.Table(" Select T_GEMARKUNG.ID, T_GEMARKUNG.GEM_KURZ AS KURZ, T_GEMARKUNG.GEM_LANG  AS LANG" _
                                                               & " FROM T_GEMARKUNG" _
                                                               & " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG,0) = 0" _
                                                               & " And  ISNULL(T_GEMARKUNG.STANDART,0) =1  " _
                                                               & " and T_GEMARKUNG.ID IN (" _
                                                               & " SELECT ID_T_GEMARKUNG FROM ADR_GEMARKUNGEN WHERE ID_ADR_WB = 0" & intHabKopfIdWaldb & "   " _
                                                               & ") ORDER BY T_GEMARKUNG.LDNR ")

                        If tabWoFiliale.Rows.Count = 0 Then
                            uchGemarkung.ValueID = "" : uchGemarkung.Value = "" : uchGemarkung.ValueLong = ""
                        Else
                            uchGemarkung.ValueID = tabWoFiliale.Rows(0).Item("ID").ToString
                            uchGemarkung.Value = tabWoFiliale.Rows(0).Item("KURZ").ToString
                            uchGemarkung.ValueLong = tabWoFiliale.Rows(0).Item("LANG").ToString
                        End If
                        tabWoFiliale = Nothing
                    End If

                End If


                ' After an IST_KSTUCK entry the required-field markers are refreshed once more,
                ' because the class was preset above.
                If blnKstuct Then RefreshEingabePlicht()

                ' The per-entry helpers are reset: the quantity object, the variable heights row,
                ' and the Mantel ID and total piece count.
                cl_Menge.SetNull()

                drVarHoehen = Nothing

                ' calcUfakt is recalculated after ucnUFakt and tsUFakt may have been reset above.
                calcUfakt()
                ID_Mantel = ""
                Mantel_GesamntStk = 0

                ' Polter_Erfassungsart runs only when the capture type was not filled
                ' automatically in this call. In that case uchErfassungsart_ValueChanged had
                ' already been run by hand. The second argument tells it whether the pile field is
                ' carried over.
                If Not blnErfAutoChanged Then
                    Polter_Erfassungsart(Erfassungsart_TYP, strfelder.Contains("uctPolter"))
                End If


                ' Every branch ends in CursorSteuerung("FIRST"). From the wood document or
                ' certificate page the view first returns to the main entry page, so that the
                ' first input field there can take focus.
                If xtcHabdaten.SelectedTabPage.Name = xtpHab.Name Then
                    CursorSteuerung("FIRST")
                ElseIf xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name Or xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name Then
                    xtcHabdaten.SelectedTabPage = xtpHab
                    CursorSteuerung("FIRST")
                Else
                    CursorSteuerung("FIRST")
                End If

            Case xtpPolterdaten.Name
                ' New piles are created by the pile tab control itself, with an empty argument,
                ' and none of the field handling above applies to them.
                ucTabPolter.OnActionNew("")
        End Select
    End Sub


End Class
