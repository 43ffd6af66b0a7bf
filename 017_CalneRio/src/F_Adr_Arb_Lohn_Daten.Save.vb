' Saves the record being edited on whichever tab of the wage-data form is selected, then stamps
' the address's parent wage row with the current user and time. The tab is found by comparing
' control names. Each tab branch runs its own checks, then either calls an insert stored procedure
' when the new button's Tag holds "NEW" or writes the focused grid row through
' LanviVo.C_Layout.ExecuteFormatSQL. Insert paths take the new ID from the first cell the
' procedure returns, and edit paths take it from the focused grid row's ID column. Every branch
' that completes re-enables the buttons, clears the Tag and hands the ID to that tab's grid
' refresh, while a failed check exits before any write.
Imports System.Data.Common
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex
Imports GalleZa

Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region " SUB - bbiSpeichern_ItemClick"

    ''' <summary>
    ''' Runs when the save ribbon button is clicked and reads two pieces of form state: the selected
    ''' tab page and bbiNeu.Tag. The Tag must be "NEW" only while a fresh record is being entered;
    ''' otherwise the focused grid row of that tab must be the row whose values sit in the editors,
    ''' because its ID is the one written to.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Holds the ID of the saved row. Grid ID text is implicitly converted into this Integer,
        ' and in the two date-range tabs with overlap checks the value 0 marks a new record.
        Dim result As Integer
        ' If this name matches no tab below, no branch runs, but the parent stamp at the end still
        ' executes.
        Dim sIstselektiert As String = CType(xtcLohnDaten.SelectedTabPage, Control).Name

        ' Vacation credit tab. Its sequence is required-field check, date uniqueness, insert or
        ' update, reset, then refresh, and the same sequence repeats for the overtime,
        ' long-service gift and both dated free credit tabs with only the controls, procedure and
        ' table changing.
        If sIstselektiert = CType(xtpFerienguthaben, Control).Name Then

            ' RequiredCheckDX returning False for the tab's main control ends the save with
            ' nothing written, including the final parent stamp.
            If LanviVo.C_Layout.RequiredCheckDX("", gcFerienguthabenMain) = False Then Exit Sub

            ' UniqueDatum is called by every dated credit tab; a False result shows the
            ' duplicate-date message and stops before any write.
            If UniqueDatum() = False Then
                C_MssgBox.ucMssgBox("Dieses Datum existiert bereits$", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                Exit Sub
            End If

            ' The Tag is the only signal for new versus existing and is compared as text, so any
            ' other value, including an empty one, takes the edit path.
            If bbiNeu.Tag = "NEW" Then

                ' Parameters are bound by column name. The manual-booking checkbox becomes 1 or 0,
                ' the remark is bound as NVARCHAR of length 150, and ParBindDec takes size and
                ' decimal places from the numeric control itself.
                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_FERIEN", ucdDatumFerien.ValueDate),
                        C_Data.ParBindDec("GUTHABEN", ucnGuthabenFerien.ValueSize, ucnGuthabenFerien.ValueDecimal, ucnGuthabenFerien.Value),
                        C_Data.ParBindInt32("MANUELLE_BUCHUNG", If(uccManuelleBuchungFerien.ValueChecked = True, 1, 0)),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_Ferienguthaben.Value.ToString())}

                ' The procedure name and parameters go to C_Data.Table, which returns the
                ' procedure's result as a table.
                Dim _sSql As String = "wfp_ADR_ARB_LOHN_FERIENGUT_INS"
                ' The first cell of the first returned row is taken as the new ID; a result with
                ' no rows would throw here, before the Tag is cleared.
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                ' Edit path: the ID comes from the focused row of this tab's grid, read as text
                ' and converted into the Integer result.
                result = gvFerienguthaben.GetDataRow(gvFerienguthaben.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Ferien
                Dim _sTable As String = "ADR_ARB_LOHN_FERIENGUT"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                ' Each pair is column name and source. The editor controls themselves are passed
                ' rather than their values, and the change-time pair passes the text GETDATE().
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_FERIEN", ucdDatumFerien},
                    {"GUTHABEN", ucnGuthabenFerien},
                    {"MANUELLE_BUCHUNG", uccManuelleBuchungFerien},
                    {"BEMERKUNG", ucrBemerkung_Ferienguthaben}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                ' result is reassigned from the key text so the refresh receives exactly the ID
                ' used as the update key.
                result = _sID

            End If

            ' Reached only after a successful write, so a failed check leaves the buttons as the
            ' edit left them.
            EnableButtons(True)

            ' Clearing the Tag ends new-record mode, so a second save without pressing new again
            ' goes to the edit path for the focused row.
            bbiNeu.Tag = ""

            ' The refresh receives the saved ID, either the one returned by the insert or the
            ' edited row's.
            RefreshGridFerienguthaben(result)

        ElseIf sIstselektiert = CType(xtpUberzeit, Control).Name Then

            ' Overtime tab, following the vacation tab's sequence with the overtime controls,
            ' procedure and table.
            If LanviVo.C_Layout.RequiredCheckDX("", gcUberzeitMain) = False Then Exit Sub

            If UniqueDatum() = False Then
                C_MssgBox.ucMssgBox("Dieses Datum existiert bereits$", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                Exit Sub
            End If

            If bbiNeu.Tag = "NEW" Then

                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_UEBERZEIT", ucdDatumUberzeit.ValueDate),
                        C_Data.ParBindDec("GUTHABEN", ucnGuthabenUberzeit.ValueSize, ucnGuthabenUberzeit.ValueDecimal, ucnGuthabenUberzeit.Value),
                        C_Data.ParBindInt32("MANUELLE_BUCHUNG", If(uccManuelleBuchungUberzeit.ValueChecked = True, 1, 0)),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_Uberzeit.Value.ToString())}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_UEBERZEIT_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                ' The overtime grid's focused row must be the edited record, as on the vacation
                ' tab.
                result = gvUberzeit.GetDataRow(gvUberzeit.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Überzeit
                Dim _sTable As String = "ADR_ARB_LOHN_UEBERZEIT"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_UEBERZEIT", ucdDatumUberzeit},
                    {"GUTHABEN", ucnGuthabenUberzeit},
                    {"MANUELLE_BUCHUNG", uccManuelleBuchungUberzeit},
                    {"BEMERKUNG", ucrBemerkung_Uberzeit}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridUberzeit(result)

        ElseIf sIstselektiert = CType(xtpDienstaltersgeschenk, Control).Name Then

            ' Long-service gift tab; unlike the other credit tabs it also stores whether this
            ' entry is the current gift, as IST_AKTUELLES_DAG.
            If LanviVo.C_Layout.RequiredCheckDX("", gcDienstaltersgeschenkMain) = False Then Exit Sub

            If UniqueDatum() = False Then
                C_MssgBox.ucMssgBox("Dieses Datum existiert bereits$", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                Exit Sub
            End If

            If bbiNeu.Tag = "NEW" Then

                ' The current-gift checkbox is turned into 1 or 0 the same way as the
                ' manual-booking flag.
                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_DIENSTALTGESCHENK", ucdDatumDienstal.ValueDate),
                        C_Data.ParBindDec("GUTHABEN", ucnGuthabenDienstal.ValueSize, ucnGuthabenDienstal.ValueDecimal, ucnGuthabenDienstal.Value),
                        C_Data.ParBindInt32("MANUELLE_BUCHUNG", If(uccManuelleBuchungDienstal.ValueChecked = True, 1, 0)),
                        C_Data.ParBindInt32("IST_AKTUELLES_DAG", If(uccAktuellesDAG.ValueChecked = True, 1, 0)),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_Dienstaltersgeschenk.Value.ToString())}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_DIENSTALTGESCHENK_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                ' Edit path reads the ID from the gift grid's focused row.
                result = gvDienstaltersgeschenk.GetDataRow(gvDienstaltersgeschenk.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Dienstaltersgeschenk
                Dim _sTable As String = "ADR_ARB_LOHN_DIENSTALTGESCHENK"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                ' The update list carries the current-gift flag as well, so an edit can change it.
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_DIENSTALTGESCHENK", ucdDatumDienstal},
                    {"GUTHABEN", ucnGuthabenDienstal},
                    {"MANUELLE_BUCHUNG", uccManuelleBuchungDienstal},
                    {"IST_AKTUELLES_DAG", uccAktuellesDAG},
                    {"BEMERKUNG", ucrBemerkung_Dienstaltersgeschenk}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridDienstaltersgeschenk(result)

        ElseIf sIstselektiert = CType(xtpVonDatumFrei1, Control).Name Then

            ' First dated free credit slot; it shares its table and insert procedure with the
            ' second slot and is told apart by TYP.
            If LanviVo.C_Layout.RequiredCheckDX("", gcVonDatumFrei1Main) = False Then Exit Sub

            If UniqueDatum() = False Then
                C_MssgBox.ucMssgBox("Dieses Datum existiert bereits$", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                Exit Sub
            End If

            If bbiNeu.Tag = "NEW" Then

                ' TYP 1 marks rows of this slot and the second slot passes 2; the update below
                ' leaves TYP unchanged, so a row stays in its slot.
                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_FREI_GUTHABEN", ucdDatumFreiGut1.ValueDate),
                        C_Data.ParBindDec("GUTHABEN", ucnGuthabenFreiGut1.ValueSize, ucnGuthabenFreiGut1.ValueDecimal, ucnGuthabenFreiGut1.Value),
                        C_Data.ParBindInt32("MANUELLE_BUCHUNG", If(uccManuelleBuchungGuthabenFrei1.ValueChecked = True, 1, 0)),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_VonDatumFrei1.Value.ToString()),
                        C_Data.ParBindInt32("TYP", 1)}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_FREI_GUTHABEN_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                result = gvVonDatumFrei1.GetDataRow(gvVonDatumFrei1.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Frei Guthaben
                Dim _sTable As String = "ADR_ARB_LOHN_FREI_GUTHABEN"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_FREI_GUTHABEN", ucdDatumFreiGut1},
                    {"GUTHABEN", ucnGuthabenFreiGut1},
                    {"MANUELLE_BUCHUNG", uccManuelleBuchungGuthabenFrei1},
                    {"BEMERKUNG", ucrBemerkung_VonDatumFrei1}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridVonDatumFrei1(result)

        ElseIf sIstselektiert = CType(xtpVonDatumFrei2, Control).Name Then

            ' Second dated free credit slot, the same as the first apart from its controls and TYP
            ' 2.
            If LanviVo.C_Layout.RequiredCheckDX("", gcVonDatumFrei2Main) = False Then Exit Sub

            If UniqueDatum() = False Then
                C_MssgBox.ucMssgBox("Dieses Datum existiert bereits$", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                Exit Sub
            End If

            If bbiNeu.Tag = "NEW" Then

                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_FREI_GUTHABEN", ucdDatumFreiGut2.ValueDate),
                        C_Data.ParBindDec("GUTHABEN", ucnGuthabenFreiGut2.ValueSize, ucnGuthabenFreiGut2.ValueDecimal, ucnGuthabenFreiGut2.Value),
                        C_Data.ParBindInt32("MANUELLE_BUCHUNG", If(uccManuelleBuchungGuthabenFrei2.ValueChecked = True, 1, 0)),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_VonDatumFrei2.Value.ToString()),
                        C_Data.ParBindInt32("TYP", 2)}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_FREI_GUTHABEN_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                result = gvVonDatumFrei2.GetDataRow(gvVonDatumFrei2.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Frei Guthaben
                Dim _sTable As String = "ADR_ARB_LOHN_FREI_GUTHABEN"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_FREI_GUTHABEN", ucdDatumFreiGut2},
                    {"GUTHABEN", ucnGuthabenFreiGut2},
                    {"MANUELLE_BUCHUNG", uccManuelleBuchungGuthabenFrei2},
                    {"BEMERKUNG", ucrBemerkung_VonDatumFrei2}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridVonDatumFrei2(result)

        ElseIf sIstselektiert = CType(xtpSollstundenfaktor, Control).Name Then

            ' Target hours factor tab. Instead of a date uniqueness check it validates the date
            ' range and rejects overlap with other ranges of the same address.
            If LanviVo.C_Layout.RequiredCheckDX("", gcSollstundenfaktorMain) = False Then Exit Sub

            ' When both dates are filled, the start must be strictly before the end, so equal
            ' dates are rejected as well. If either field is empty the order check is skipped and
            ' the range goes straight to the overlap query.
            If (ucdDatumVonSollSt.Value <> "" And
                ucdDatumBisSollSt.Value <> "") AndAlso
                (ucdDatumVonSollSt.ValueDate >= ucdDatumBisSollSt.ValueDate) Then

                ' FE-GL-43 is a message key whose braces carry the two field captions; focus
                ' returns to the start date for correction.
                C_MssgBox.Meldung("FE-GL-43{" & ucdDatumVonSollSt.ValueCaption & "}{" & ucdDatumBisSollSt.ValueCaption & "}", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                ucdDatumVonSollSt.Focus()
                Exit Sub

            End If

            ' Here new mode is expressed as result 0, which both the overlap query and the later
            ' choice between insert and update read.
            If bbiNeu.Tag = "NEW" Then
                result = 0
            Else
                ' When editing, the focused row's ID feeds both the self-exclusion in the overlap
                ' query and the update key.
                result = gvSollstundenfaktor.GetDataRow(gvSollstundenfaktor.FocusedRowHandle).Item("ID").ToString
            End If

            ' Two ranges overlap when the new start is on or before an existing end and the new
            ' end is on or after an existing start. With an existing range from day 10 to day 20,
            ' a new range from day 15 to day 30 gives 15 <= 20 and 30 >= 10 and is rejected, while
            ' day 21 to day 30 fails 21 <= 20 and passes. When editing, the row's own ID is
            ' excluded so the row cannot clash with itself.
            Dim _sSqlCheck = "SELECT ID " &
                        "FROM ADR_ARB_LOHN_SOLLSTUNDENFAKTOR " &
                        "WHERE ID_ADR = " & ID_ADR & IIf(result = 0, "", " AND ID <> " & CType(result, String)) & " AND " & c_format.TransDate_toSQL(ucdDatumVonSollSt.Value) & " <= DATUM_BIS AND " &
                                                               c_format.TransDate_toSQL(ucdDatumBisSollSt.Value) & " >= DATUM_VON"

            ' The row count is used as a condition, so any nonzero count counts as true and one
            ' overlapping range is enough to show FE-GL-36 and stop.
            If C_Data.Table(_sSqlCheck).Rows.Count Then
                C_MssgBox.Meldung("FE-GL-36", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                ucdDatumVonSollSt.Focus()
                Exit Sub
            End If

            ' Insert or update is chosen by result rather than the Tag, matching the value set
            ' above.
            If result = 0 Then

                ' This insert procedure takes parameters with a p prefix, unlike the other insert
                ' procedures in this handler.
                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("pIdAdr", ID_ADR),
                        C_Data.ParBindInt32("pIdUsers", C_SharedData.ID_User),
                        C_Data.ParBindDate("pDatumVon", ucdDatumVonSollSt.ValueDate),
                        C_Data.ParBindDate("pDatumBis", ucdDatumBisSollSt.ValueDate),
                        C_Data.ParBindDec("pFaktor", ucnFaktorSollSt.ValueSize, ucnFaktorSollSt.ValueDecimal, ucnFaktorSollSt.Value),
                        C_Data.ParBindNVarCh("pBemerkung", 150, ucrBemerkung_Sollstundenfaktor.Value.ToString())}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                '/// *** Ändern Arbeit/Lohn/Sollstundenfaktor
                Dim _sTable As String = "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_VON", ucdDatumVonSollSt},
                    {"DATUM_BIS", ucdDatumBisSollSt},
                    {"FAKTOR", ucnFaktorSollSt},
                    {"BEMERKUNG", ucrBemerkung_Sollstundenfaktor}
                    }
                ' The update writes both dates and the factor, and an edited range has already
                ' passed the same order and overlap checks as a new one.
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridSollstundenfaktor(result)

        ElseIf sIstselektiert = CType(xtpLohngruppe, Control).Name Then

            ' Wage group tab: same order and overlap checks as the target hours factor tab, run
            ' against the wage group table.
            If LanviVo.C_Layout.RequiredCheckDX("", gcLohngruppeMain) = False Then Exit Sub

            If (ucdDatumVonLohnGr.Value <> "" And
                ucdDatumBisLohnGr.Value <> "") AndAlso
                (ucdDatumVonLohnGr.ValueDate >= ucdDatumBisLohnGr.ValueDate) Then

                C_MssgBox.Meldung("FE-GL-43{" & ucdDatumVonLohnGr.ValueCaption & "}{" & ucdDatumBisLohnGr.ValueCaption & "}", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                ucdDatumVonLohnGr.Focus()
                Exit Sub

            End If

            If bbiNeu.Tag = "NEW" Then
                result = 0
            Else
                result = gvLohngruppe.GetDataRow(gvLohngruppe.FocusedRowHandle).Item("ID").ToString
            End If


            ' Same overlap rule as above, with the edited row excluded by ID and result 0 meaning
            ' no exclusion for a new row.
            Dim _sSqlCheck = "SELECT ID " &
                        "FROM ADR_ARB_LOHN_LOHNGRUPPE " &
                        "WHERE ID_ADR = " & ID_ADR & IIf(result = 0, "", " AND ID <> " & CType(result, String)) & " AND " & c_format.TransDate_toSQL(ucdDatumVonLohnGr.Value) & " <= DATUM_BIS AND " &
                                                               c_format.TransDate_toSQL(ucdDatumBisLohnGr.Value) & " >= DATUM_VON"

            If C_Data.Table(_sSqlCheck).Rows.Count Then
                C_MssgBox.Meldung("FE-GL-36", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                ucdDatumVonLohnGr.Focus()
                Exit Sub
            End If

            ' Only the insert is conditional here; the update below runs for new rows too.
            If result = 0 Then

                ' The insert passes dates, function and remark only; cost rate and article reach a
                ' new row through the update that follows.
                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_VON", ucdDatumVonLohnGr.ValueDate),
                        C_Data.ParBindDate("DATUM_BIS", ucdDatumBisLohnGr.ValueDate),
                        C_Data.ParBindInt32("ID_T_KLR_MITARBEIT_FUNKT", uchMitarbeitFunktLohnGr.ValueID),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_Lohngruppe.Value.ToString())}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_LOHNGRUPPE_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            End If
            '/// *** Ändern Arbeit/Lohn/Lohngruppe
            Dim _sTable As String = "ADR_ARB_LOHN_LOHNGRUPPE"
            Dim _sKey As String = "ID"
            ' _sID holds either the ID just returned by the insert or the focused grid row's ID,
            ' so both paths write to the same row.
            Dim _sID As String = result
            ' This is the only field list in the handler that writes KOSTENSATZ and
            ' ID_WARENKATALOG, and the lookup controls are passed as controls like the rest.
            Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_VON", ucdDatumVonLohnGr},
                    {"DATUM_BIS", ucdDatumBisLohnGr},
                    {"ID_T_KLR_MITARBEIT_FUNKT", uchMitarbeitFunktLohnGr},
                    {"KOSTENSATZ", ucnKostenSatz},
                    {"ID_WARENKATALOG", uchArtikel},
                    {"BEMERKUNG", ucrBemerkung_Lohngruppe}
                    }
            LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
            result = _sID


            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridLohngruppe(result)

        ElseIf sIstselektiert = CType(xtpVonBisDatumFrei1, Control).Name Then

            ' First free date-range value slot. The three value slots share the FREI_WERT table
            ' and insert procedure and differ only by TYP 1, 2 and 3, and these tabs check date
            ' order but run no overlap or uniqueness check.
            If LanviVo.C_Layout.RequiredCheckDX("", gcVonBisDatumFrei1Main) = False Then Exit Sub


            ' Same order rule as the factor tab: when both dates are filled, a start that is not
            ' before the end blocks the save.
            If (ucdDatumVonFreiWert1.Value <> "" And
               ucdDatumBisFreiWert1.Value <> "") AndAlso
               (ucdDatumVonFreiWert1.ValueDate >= ucdDatumBisFreiWert1.ValueDate) Then

                C_MssgBox.Meldung("FE-GL-43{" & ucdDatumVonFreiWert1.ValueCaption & "}{" & ucdDatumBisFreiWert1.ValueCaption & "}", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                ucdDatumVonFreiWert1.Focus()
                Exit Sub

            End If

            If bbiNeu.Tag = "NEW" Then

                ' TYP 1 ties the new row to this slot; the update below does not change TYP.
                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_VON", ucdDatumVonFreiWert1.ValueDate),
                        C_Data.ParBindDate("DATUM_BIS", ucdDatumBisFreiWert1.ValueDate),
                        C_Data.ParBindDec("WERT", ucnWertFreiWert1.ValueSize, ucnWertFreiWert1.ValueDecimal, ucnWertFreiWert1.Value),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_VonBisDatumFrei1.Value.ToString()),
                        C_Data.ParBindInt32("TYP", 1)}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_FREI_WERT_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                result = gvVonBisDatumFrei1.GetDataRow(gvVonBisDatumFrei1.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Frei Wert
                Dim _sTable As String = "ADR_ARB_LOHN_FREI_WERT"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_VON", ucdDatumVonFreiWert1},
                    {"DATUM_BIS", ucdDatumBisFreiWert1},
                    {"WERT", ucnWertFreiWert1},
                    {"BEMERKUNG", ucrBemerkung_VonBisDatumFrei1}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridVonBisDatumFrei1(result)

        ElseIf sIstselektiert = CType(xtpVonBisDatumFrei2, Control).Name Then

            ' Second value slot, the same as the first with its own controls and TYP 2.
            If LanviVo.C_Layout.RequiredCheckDX("", gcVonBisDatumFrei2Main) = False Then Exit Sub

            If (ucdDatumVonFreiWert2.Value <> "" And
               ucdDatumBisFreiWert2.Value <> "") AndAlso
               (ucdDatumVonFreiWert2.ValueDate >= ucdDatumBisFreiWert2.ValueDate) Then

                C_MssgBox.Meldung("FE-GL-43{" & ucdDatumVonFreiWert2.ValueCaption & "}{" & ucdDatumBisFreiWert2.ValueCaption & "}", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                ucdDatumVonFreiWert2.Focus()
                Exit Sub

            End If

            If bbiNeu.Tag = "NEW" Then

                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_VON", ucdDatumVonFreiWert2.ValueDate),
                        C_Data.ParBindDate("DATUM_BIS", ucdDatumBisFreiWert2.ValueDate),
                        C_Data.ParBindDec("WERT", ucnWertFreiWert2.ValueSize, ucnWertFreiWert2.ValueDecimal, ucnWertFreiWert2.Value),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_VonBisDatumFrei2.Value.ToString()),
                        C_Data.ParBindInt32("TYP", 2)}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_FREI_WERT_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                result = gvVonBisDatumFrei2.GetDataRow(gvVonBisDatumFrei2.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Frei Wert
                Dim _sTable As String = "ADR_ARB_LOHN_FREI_WERT"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_VON", ucdDatumVonFreiWert2},
                    {"DATUM_BIS", ucdDatumBisFreiWert2},
                    {"WERT", ucnWertFreiWert2},
                    {"BEMERKUNG", ucrBemerkung_VonBisDatumFrei2}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridVonBisDatumFrei2(result)

        ElseIf sIstselektiert = CType(xtpVonBisDatumFrei3, Control).Name Then

            ' Third value slot, the same as the first with its own controls and TYP 3.
            If LanviVo.C_Layout.RequiredCheckDX("", gcVonBisDatumFrei3Main) = False Then Exit Sub

            If (ucdDatumVonFreiWert3.Value <> "" And
               ucdDatumBisFreiWert3.Value <> "") AndAlso
               (ucdDatumVonFreiWert3.ValueDate >= ucdDatumBisFreiWert3.ValueDate) Then

                C_MssgBox.Meldung("FE-GL-43{" & ucdDatumVonFreiWert3.ValueCaption & "}{" & ucdDatumBisFreiWert3.ValueCaption & "}", ucMssgBoxTyp.Disk + ucMssgBoxTyp.Exclamation)
                ucdDatumVonFreiWert3.Focus()
                Exit Sub

            End If

            If bbiNeu.Tag = "NEW" Then

                Dim _pars As SqlParameter() =
                        New SqlParameter() {
                        C_Data.ParBindInt32("ID_ADR", ID_ADR),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_VON", ucdDatumVonFreiWert3.ValueDate),
                        C_Data.ParBindDate("DATUM_BIS", ucdDatumBisFreiWert3.ValueDate),
                        C_Data.ParBindDec("WERT", ucnWertFreiWert3.ValueSize, ucnWertFreiWert3.ValueDecimal, ucnWertFreiWert3.Value),
                        C_Data.ParBindNVarCh("BEMERKUNG", 150, ucrBemerkung_VonBisDatumFrei3.Value.ToString()),
                        C_Data.ParBindInt32("TYP", 3)}

                Dim _sSql As String = "wfp_ADR_ARB_LOHN_FREI_WERT_INS"
                result = C_Data.Table(_sSql, _pars).Rows(0).Item(0)

            Else

                result = gvVonBisDatumFrei3.GetDataRow(gvVonBisDatumFrei3.FocusedRowHandle).Item("ID").ToString

                '/// *** Ändern Arbeit/Lohn/Frei Wert
                Dim _sTable As String = "ADR_ARB_LOHN_FREI_WERT"
                Dim _sKey As String = "ID"
                Dim _sID As String = result
                Dim _arFields(,) As Object =
                    {
                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                    {"DATUM_VON", ucdDatumVonFreiWert3},
                    {"DATUM_BIS", ucdDatumBisFreiWert3},
                    {"WERT", ucnWertFreiWert3},
                    {"BEMERKUNG", ucrBemerkung_VonBisDatumFrei3}
                    }
                LanviVo.C_Layout.ExecuteFormatSQL(_sTable, _sKey, _sID, _arFields)
                result = _sID

            End If

            EnableButtons(True)

            bbiNeu.Tag = ""

            RefreshGridVonBisDatumFrei3(result)
        End If

        '/// *** Seite bearbeitet Änderer und Datum
        Dim _sTableLohn As String = "ADR_ARB_LOHN"
        ' Runs after any branch that did not exit early, and also when no tab name matched. It
        ' stamps the parent wage row keyed by ID_ADR with the current user and the change time.
        Dim _sKeyLohn As String = "ID_ADR"
        Dim _sIdLohn As String = ID_ADR
        Dim _arFieldsLohn(,) As Object =
            {
            {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}
            }
        LanviVo.C_Layout.ExecuteFormatSQL(_sTableLohn, _sKeyLohn, _sIdLohn, _arFieldsLohn)
        ' The key text is assigned back, which leaves ID_ADR with the same value it had.
        ID_ADR = _sIdLohn

        ' Set only when the save reached this point; every early exit above leaves bolChange
        ' unchanged.
        bolChange = True

    End Sub

#End Region

End Class
