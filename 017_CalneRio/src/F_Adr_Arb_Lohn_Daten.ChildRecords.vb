' The form part loads the child grids of a wage record and mirrors the focused grid row into the
' matching edit controls. Each RefreshGrid method binds its grid to a stored-procedure table
' filtered by the form field ID_ADR (the free-value grids also by TYP). It takes each shown
' column's caption from the editor that edits that field, hides every other column, and refocuses
' the row whose ID equals pSelID. Each FocusedRowChanged handler reads the new focused DataRow and
' clears its editors when the handle is negative. Otherwise it fills them from the row unless
' bbiNeu.Tag is "NEW", and it then calls EnableButtons(True).
Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Load Task Data Records Children"

#Region "Allgemeine Daten"
#Region "Daten Taetigkeit Ferien"
    ' Muss in die laden Routine
    Private Sub RefreshGridVonDatumFrei2(ByVal pSelID As Integer)

        ' The table comes from the procedure called with the form's ID_ADR and TYP 2, so this grid
        ' shows only rows of that address that the procedure returns for type 2; a different
        ' ID_ADR must be set before calling to show another record.
        gcVonDatumFrei2.DataSource = DorlaVex.C_Data.Table(
             "wfp_ADR_ARB_LOHN_FREI_GUTHABEN_SEL",
             DorlaVex.C_Data.ParBindInt32("ID_ADR", ID_ADR), DorlaVex.C_Data.ParBindInt32("TYP", 2))

        With gvVonDatumFrei2
            ' The loop runs over every column the grid currently has; any field not named in the
            ' Select Case, such as ID or BEMERKUNG, is hidden rather than removed, so it stays
            ' reachable through Columns("ID") further down.
            For MyCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(MyCol).FieldName
                    Case "DATUM_FREI_GUTHABEN"
                        ' Taking the caption from the editor's ValueCaption keeps the grid header
                        ' and the input label showing the same text, so renaming the label also
                        ' renames the column.
                        .Columns(MyCol).Caption = ucdDatumFreiGut2.ValueCaption
                    Case "GUTHABEN"
                        .Columns(MyCol).Caption = ucnGuthabenFreiGut2.ValueCaption
                    Case "MANUELLE_BUCHUNG"
                        .Columns(MyCol).Caption = uccManuelleBuchungGuthabenFrei2.ValueCaption
                    Case Else
                        .Columns(MyCol).Visible = False
                End Select
            Next
        End With

        ' Removing grouping shows the data rows ungrouped, so the located handle below refers to a
        ' plain data row.
        Me.gvVonDatumFrei2.ClearGrouping() ' Gruppe löschen

        ' Define Grid
        '-----------------------------------------
        gcVonDatumFrei2.ForceInitialize()
        ' With focused-cell appearance off, only the row highlight marks the selection, not a
        ' single highlighted cell.
        gvVonDatumFrei2.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Set focus on the selected row
        ' -----------------------------
        If pSelID = 0 Then Exit Sub ' Dann wurde das Grid noch nicht aktiviert
        ' LocateByDisplayText searches from row 0 for the first row whose hidden ID column
        ' displays pSelID; for pSelID 17 it returns the handle of the row showing "17", and with
        ' pSelID 0 this point is never reached.
        Dim lRowIndex As Integer = gvVonDatumFrei2.LocateByDisplayText(0, gvVonDatumFrei2.Columns("ID"), pSelID)
        ' Integer.MinValue is the no-match result, so an ID that is no longer in the reloaded
        ' table leaves the focus where the grid put it.
        If Not lRowIndex = Integer.MinValue Then
            gvVonDatumFrei2.FocusedRowHandle = lRowIndex
        End If

    End Sub
#End Region
#Region "Daten Taetigkeit Sollstundenfaktor"
    ' Muss in die laden Routine
    Private Sub RefreshGridSollstundenfaktor(ByVal pSelID As Integer)

        ' Only ID_ADR is passed here, so every Sollstundenfaktor row of the address is listed; the
        ' DATUM_VON, DATUM_BIS and FAKTOR captions follow the three editors used in the focus
        ' handler.
        gcSollstundenfaktor.DataSource = DorlaVex.C_Data.Table(
             "wfp_ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_SEL",
             DorlaVex.C_Data.ParBindInt32("ID_ADR", ID_ADR))

        With gvSollstundenfaktor
            ' Same column rule as the other grids: only the three named fields stay visible, all
            ' others including ID are hidden but kept for the lookup.
            For MyCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(MyCol).FieldName
                    Case "DATUM_VON"
                        .Columns(MyCol).Caption = ucdDatumVonSollSt.ValueCaption
                    Case "DATUM_BIS"
                        .Columns(MyCol).Caption = ucdDatumBisSollSt.ValueCaption
                    Case "FAKTOR"
                        .Columns(MyCol).Caption = ucnFaktorSollSt.ValueCaption
                    Case Else
                        .Columns(MyCol).Visible = False
                End Select
            Next
        End With

        ' Grouping is cleared before locating the row, so the located handle is a plain data row.
        Me.gvSollstundenfaktor.ClearGrouping() ' Gruppe löschen

        ' Define Grid
        '-----------------------------------------
        gcSollstundenfaktor.ForceInitialize()
        gvSollstundenfaktor.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Set focus on the selected row
        ' -----------------------------
        If pSelID = 0 Then Exit Sub ' Dann wurde das Grid noch nicht aktiviert
        ' The search uses the ID column by name; if the procedure ever stops returning ID,
        ' Columns("ID") finds nothing and the lookup cannot work.
        Dim lRowIndex As Integer = gvSollstundenfaktor.LocateByDisplayText(0, gvSollstundenfaktor.Columns("ID"), pSelID)
        If Not lRowIndex = Integer.MinValue Then
            gvSollstundenfaktor.FocusedRowHandle = lRowIndex
        End If

    End Sub
#End Region
#End Region
#Region "Lohndaten"
#Region "Daten Taetigkeit Lohngruppe"
    ' Muss in die laden Routine
    Private Sub RefreshGridLohngruppe(ByVal pSelID As Integer)

        ' Lohngruppe rows are loaded by ID_ADR alone; the table also carries the ID and NUMMER
        ' fields that the focus handler reads even though the grid hides them.
        gcLohngruppe.DataSource = DorlaVex.C_Data.Table(
             "wfp_ADR_ARB_LOHN_LOHNGRUPPE_SEL",
             DorlaVex.C_Data.ParBindInt32("ID_ADR", ID_ADR))

        With gvLohngruppe
            For MyCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(MyCol).FieldName
                    Case "DATUM_VON"
                        .Columns(MyCol).Caption = ucdDatumVonLohnGr.ValueCaption
                    Case "DATUM_BIS"
                        .Columns(MyCol).Caption = ucdDatumBisLohnGr.ValueCaption
                    ' Only the long texts of the function and the catalog item are shown; their
                    ' IDs and numbers remain in the DataRow for the lookup editors.
                    Case "T_KLR_MITARBEIT_FUNKT_LANG"
                        .Columns(MyCol).Caption = uchMitarbeitFunktLohnGr.ValueCaption
                    Case "KOSTENSATZ"
                        .Columns(MyCol).Caption = ucnKostenSatz.ValueCaption
                    Case "WARENKATALOG_LANG"
                        .Columns(MyCol).Caption = uchArtikel.ValueCaption
                    Case Else
                        .Columns(MyCol).Visible = False
                End Select
            Next
        End With

        ' Grouping is cleared here too, so a previously grouped view does not carry over into the
        ' refreshed grid.
        Me.gvLohngruppe.ClearGrouping() ' Gruppe löschen

        ' Define Grid
        '-----------------------------------------
        gcLohngruppe.ForceInitialize()
        gvLohngruppe.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Set focus on the selected row
        ' -----------------------------
        If pSelID = 0 Then Exit Sub ' Dann wurde das Grid noch nicht aktiviert
        ' Focus returns to the row with ID pSelID, which is what keeps a just-saved row selected
        ' after reload when the caller passes its ID.
        Dim lRowIndex As Integer = gvLohngruppe.LocateByDisplayText(0, gvLohngruppe.Columns("ID"), pSelID)
        If Not lRowIndex = Integer.MinValue Then
            gvLohngruppe.FocusedRowHandle = lRowIndex
        End If

    End Sub
#End Region
#End Region
#Region "Andere Daten"
#Region "Von Bis Datum frei XY"
    ' Muss in die laden Routine
    Private Sub RefreshGridVonBisDatumFrei1(ByVal pSelID As Integer)

        ' The three free-value grids share one procedure and differ only in TYP: this one passes
        ' 1, the next ones 2 and 3, so each grid holds one type's rows.
        gcVonBisDatumFrei1.DataSource = DorlaVex.C_Data.Table(
             "wfp_ADR_ARB_LOHN_FREI_WERT_SEL",
             DorlaVex.C_Data.ParBindInt32("ID_ADR", ID_ADR), DorlaVex.C_Data.ParBindInt32("TYP", 1))

        With gvVonBisDatumFrei1
            For MyCol As Integer = 0 To .Columns.Count - 1
                ' Columns DATUM_VON, DATUM_BIS and WERT are captioned from the type-1 editors;
                ' every other column is hidden.
                Select Case .Columns(MyCol).FieldName
                    Case "DATUM_VON"
                        .Columns(MyCol).Caption = ucdDatumVonFreiWert1.ValueCaption
                    Case "DATUM_BIS"
                        .Columns(MyCol).Caption = ucdDatumBisFreiWert1.ValueCaption
                    Case "WERT"
                        .Columns(MyCol).Caption = ucnWertFreiWert1.ValueCaption
                    Case Else
                        .Columns(MyCol).Visible = False
                End Select
            Next
        End With

        Me.gvVonBisDatumFrei1.ClearGrouping() ' Gruppe löschen

        ' Define Grid
        '-----------------------------------------
        gcVonBisDatumFrei1.ForceInitialize()
        gvVonBisDatumFrei1.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Set focus on the selected row
        ' -----------------------------
        If pSelID = 0 Then Exit Sub ' Dann wurde das Grid noch nicht aktiviert
        ' A pSelID of 0 stops before this lookup, so callers that only reload pass 0 and callers
        ' that want a row kept pass its ID.
        Dim lRowIndex As Integer = gvVonBisDatumFrei1.LocateByDisplayText(0, gvVonBisDatumFrei1.Columns("ID"), pSelID)
        If Not lRowIndex = Integer.MinValue Then
            gvVonBisDatumFrei1.FocusedRowHandle = lRowIndex
        End If

    End Sub
    Private Sub RefreshGridVonBisDatumFrei2(ByVal pSelID As Integer)

        ' Same procedure with TYP 2; the captions come from the editors numbered 2, so each
        ' numbered grid pairs with its own editor set.
        gcVonBisDatumFrei2.DataSource = DorlaVex.C_Data.Table(
             "wfp_ADR_ARB_LOHN_FREI_WERT_SEL",
             DorlaVex.C_Data.ParBindInt32("ID_ADR", ID_ADR), DorlaVex.C_Data.ParBindInt32("TYP", 2))

        With gvVonBisDatumFrei2
            For MyCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(MyCol).FieldName
                    Case "DATUM_VON"
                        .Columns(MyCol).Caption = ucdDatumVonFreiWert2.ValueCaption
                    Case "DATUM_BIS"
                        .Columns(MyCol).Caption = ucdDatumBisFreiWert2.ValueCaption
                    Case "WERT"
                        .Columns(MyCol).Caption = ucnWertFreiWert2.ValueCaption
                    Case Else
                        .Columns(MyCol).Visible = False
                End Select
            Next
        End With

        Me.gvVonBisDatumFrei2.ClearGrouping() ' Gruppe löschen

        ' Define Grid
        '-----------------------------------------
        gcVonBisDatumFrei2.ForceInitialize()
        gvVonBisDatumFrei2.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Set focus on the selected row
        ' -----------------------------
        If pSelID = 0 Then Exit Sub ' Dann wurde das Grid noch nicht aktiviert
        Dim lRowIndex As Integer = gvVonBisDatumFrei2.LocateByDisplayText(0, gvVonBisDatumFrei2.Columns("ID"), pSelID)
        If Not lRowIndex = Integer.MinValue Then
            gvVonBisDatumFrei2.FocusedRowHandle = lRowIndex
        End If

    End Sub
    ' Muss in die laden Routine
    Private Sub RefreshGridVonBisDatumFrei3(ByVal pSelID As Integer)

        ' TYP 3 fills the third free-value grid; the rest of the refresh matches the type-1 and
        ' type-2 variants step for step.
        gcVonBisDatumFrei3.DataSource = DorlaVex.C_Data.Table(
             "wfp_ADR_ARB_LOHN_FREI_WERT_SEL",
             DorlaVex.C_Data.ParBindInt32("ID_ADR", ID_ADR), DorlaVex.C_Data.ParBindInt32("TYP", 3))

        With gvVonBisDatumFrei3
            For MyCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(MyCol).FieldName
                    Case "DATUM_VON"
                        .Columns(MyCol).Caption = ucdDatumVonFreiWert3.ValueCaption
                    Case "DATUM_BIS"
                        .Columns(MyCol).Caption = ucdDatumBisFreiWert3.ValueCaption
                    Case "WERT"
                        .Columns(MyCol).Caption = ucnWertFreiWert3.ValueCaption
                    Case Else
                        .Columns(MyCol).Visible = False
                End Select
            Next
        End With

        Me.gvVonBisDatumFrei3.ClearGrouping() ' Gruppe löschen

        ' Define Grid
        '-----------------------------------------
        gcVonBisDatumFrei3.ForceInitialize()
        gvVonBisDatumFrei3.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Set focus on the selected row
        ' -----------------------------
        If pSelID = 0 Then Exit Sub ' Dann wurde das Grid noch nicht aktiviert
        ' As in the sibling methods, the ID column is hidden but still present, so
        ' LocateByDisplayText can match against its display text.
        Dim lRowIndex As Integer = gvVonBisDatumFrei3.LocateByDisplayText(0, gvVonBisDatumFrei3.Columns("ID"), pSelID)
        If Not lRowIndex = Integer.MinValue Then
            gvVonBisDatumFrei3.FocusedRowHandle = lRowIndex
        End If

    End Sub
#End Region
#End Region
#End Region
    ''' <summary>
    ''' GetDataRow is read before the handle is checked; for a negative handle the row is not used,
    ''' because only the clearing branch runs.
    ''' </summary>
    Private Sub gvFerienguthaben_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvFerienguthaben.FocusedRowChanged
        ' Ersetzte Routine
        ' -------------------------

        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvFerienguthaben.GetDataRow(gvFerienguthaben.FocusedRowHandle)
        ' A negative focused handle means no data row is focused, for example an empty grid, so
        ' all editors including the checkbox are reset.
        If gvFerienguthaben.FocusedRowHandle < 0 Then
            ucdDatumFerien.Value = ""
            ucnGuthabenFerien.Value = ""
            uccManuelleBuchungFerien.ValueChecked = False
            ucrBemerkung_Ferienguthaben.Value = ""
        Else
            ' While bbiNeu.Tag holds "NEW", focus changes leave the editors alone, so values typed
            ' for a new entry are not replaced by the focused row.
            If bbiNeu.Tag <> "NEW" Then
                ' The date is passed as the raw field value, while the other fields go through
                ' ToString, which gives an empty string for DBNull.
                ucdDatumFerien.Value = dRow("DATUM_FERIEN")
                ucnGuthabenFerien.Value = dRow("GUTHABEN").ToString
                ' CBool expects MANUELLE_BUCHUNG to hold a value convertible to Boolean, such as a
                ' bit column value.
                uccManuelleBuchungFerien.ValueChecked = CBool(dRow("MANUELLE_BUCHUNG"))
                ucrBemerkung_Ferienguthaben.Value = dRow("BEMERKUNG").ToString
            End If
        End If

        dRow = Nothing
        ' EnableButtons(True) runs after either branch, so button state is refreshed on every
        ' focus change, also when nothing is focused.
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' The overtime grid follows the same pattern with DATUM_UEBERZEIT as its date field.
    ''' </summary>
    Private Sub gvUberzeit_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvUberzeit.FocusedRowChanged
        ' Ersetzte Routine
        ' -------------------------

        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvUberzeit.GetDataRow(gvUberzeit.FocusedRowHandle)
        ' With no focused data row, the date, credit, manual-booking flag and remark editors are
        ' all emptied.
        If gvUberzeit.FocusedRowHandle < 0 Then
            ucdDatumUberzeit.Value = ""
            ucnGuthabenUberzeit.Value = ""
            uccManuelleBuchungUberzeit.ValueChecked = False
            ucrBemerkung_Uberzeit.Value = ""
        Else
            ' The "NEW" check again protects an entry in progress from being overwritten by a
            ' focus change.
            If bbiNeu.Tag <> "NEW" Then
                ucdDatumUberzeit.Value = dRow("DATUM_UEBERZEIT")
                ucnGuthabenUberzeit.Value = dRow("GUTHABEN").ToString
                uccManuelleBuchungUberzeit.ValueChecked = CBool(dRow("MANUELLE_BUCHUNG"))
                ucrBemerkung_Uberzeit.Value = dRow("BEMERKUNG").ToString
            End If
        End If

        ' dRow is cleared before EnableButtons, so the row reference is not kept past the handler.
        dRow = Nothing
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' The long-service grid also carries IST_AKTUELLES_DAG, which drives a second checkbox beside
    ''' the manual-booking flag.
    ''' </summary>
    Private Sub gvDienstaltersgeschenk_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvDienstaltersgeschenk.FocusedRowChanged
        ' Ersetzte Routine
        ' -------------------------

        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvDienstaltersgeschenk.GetDataRow(gvDienstaltersgeschenk.FocusedRowHandle)
        ' Both checkboxes are reset to False when no row is focused, so a stale flag never shows
        ' for an empty selection.
        If gvDienstaltersgeschenk.FocusedRowHandle < 0 Then
            ucdDatumDienstal.Value = ""
            ucnGuthabenDienstal.Value = ""
            uccManuelleBuchungDienstal.ValueChecked = False
            uccAktuellesDAG.ValueChecked = False
            ucrBemerkung_Dienstaltersgeschenk.Value = ""
        Else
            If bbiNeu.Tag <> "NEW" Then
                ' DATUM_DIENSTALTGESCHENK is the date field of this grid, assigned unconverted
                ' like the other date fields.
                ucdDatumDienstal.Value = dRow("DATUM_DIENSTALTGESCHENK")
                ucnGuthabenDienstal.Value = dRow("GUTHABEN").ToString
                uccManuelleBuchungDienstal.ValueChecked = CBool(dRow("MANUELLE_BUCHUNG"))
                ' Like MANUELLE_BUCHUNG, IST_AKTUELLES_DAG must hold a Boolean-convertible value
                ' for CBool.
                uccAktuellesDAG.ValueChecked = CBool(dRow("IST_AKTUELLES_DAG"))
                ucrBemerkung_Dienstaltersgeschenk.Value = dRow("BEMERKUNG").ToString
            End If
        End If

        dRow = Nothing
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Handler for the first free-credit grid; field names match those of the type-2 grid refreshed
    ''' above.
    ''' </summary>
    Private Sub gvVonDatumFrei1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvVonDatumFrei1.FocusedRowChanged
        ' Ersetzte Routine
        ' -------------------------

        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvVonDatumFrei1.GetDataRow(gvVonDatumFrei1.FocusedRowHandle)
        ' Clearing covers date, credit, remark and the manual-booking checkbox of set 1.
        If gvVonDatumFrei1.FocusedRowHandle < 0 Then
            ucdDatumFreiGut1.Value = ""
            ucnGuthabenFreiGut1.Value = ""
            ucrBemerkung_VonDatumFrei1.Value = ""
            uccManuelleBuchungGuthabenFrei1.ValueChecked = False
        Else
            If bbiNeu.Tag <> "NEW" Then
                ' DATUM_FREI_GUTHABEN is the date column shown in the free-credit grids and is
                ' copied into the set-1 date editor.
                ucdDatumFreiGut1.Value = dRow("DATUM_FREI_GUTHABEN")
                ucnGuthabenFreiGut1.Value = dRow("GUTHABEN").ToString
                ucrBemerkung_VonDatumFrei1.Value = dRow("BEMERKUNG").ToString
                uccManuelleBuchungGuthabenFrei1.ValueChecked = CBool(dRow("MANUELLE_BUCHUNG"))
            End If
        End If

        ' The local row reference is released before EnableButtons(True) refreshes the buttons.
        dRow = Nothing
        EnableButtons(True)

    End Sub
    ''' <summary>
    ''' Fills the set-2 editors, whose captions also name the columns of gcVonDatumFrei2 in
    ''' RefreshGridVonDatumFrei2.
    ''' </summary>
    Private Sub gvVonDatumFrei2_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvVonDatumFrei2.FocusedRowChanged
        ' Ersetzte Routine
        ' -------------------------

        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvVonDatumFrei2.GetDataRow(gvVonDatumFrei2.FocusedRowHandle)
        ' No focused row empties the set-2 editors, for example after the refresh loads an empty
        ' table.
        If gvVonDatumFrei2.FocusedRowHandle < 0 Then
            ucdDatumFreiGut2.Value = ""
            ucnGuthabenFreiGut2.Value = ""
            ucrBemerkung_VonDatumFrei2.Value = ""
            uccManuelleBuchungGuthabenFrei2.ValueChecked = False
        Else
            If bbiNeu.Tag <> "NEW" Then
                ' Values come from the same field names as set 1, only the target editors differ.
                ucdDatumFreiGut2.Value = dRow("DATUM_FREI_GUTHABEN")
                ucnGuthabenFreiGut2.Value = dRow("GUTHABEN").ToString
                ucrBemerkung_VonDatumFrei2.Value = dRow("BEMERKUNG").ToString
                uccManuelleBuchungGuthabenFrei2.ValueChecked = CBool(dRow("MANUELLE_BUCHUNG"))
            End If
        End If

        dRow = Nothing
        EnableButtons(True)

    End Sub
    ''' <summary>
    ''' The Sollstundenfaktor handler feeds the same three editors whose captions label the grid
    ''' columns, plus the remark editor.
    ''' </summary>
    Private Sub gvSollstundenfaktor_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSollstundenfaktor.FocusedRowChanged
        ' Ersetzte Routine
        ' -------------------------

        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvSollstundenfaktor.GetDataRow(gvSollstundenfaktor.FocusedRowHandle)
        ' Both date editors and the factor are emptied together, so no partial period stays
        ' visible.
        If gvSollstundenfaktor.FocusedRowHandle < 0 Then
            ucdDatumVonSollSt.Value = ""
            ucdDatumBisSollSt.Value = ""
            ucnFaktorSollSt.Value = ""
            ucrBemerkung_Sollstundenfaktor.Value = ""
        Else
            If bbiNeu.Tag <> "NEW" Then
                ' Start and end dates are copied unconverted; FAKTOR and BEMERKUNG become strings.
                ucdDatumVonSollSt.Value = dRow("DATUM_VON")
                ucdDatumBisSollSt.Value = dRow("DATUM_BIS")
                ucnFaktorSollSt.Value = dRow("FAKTOR").ToString
                ucrBemerkung_Sollstundenfaktor.Value = dRow("BEMERKUNG").ToString
            End If
        End If

        dRow = Nothing
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' The Lohngruppe handler fills two lookup editors that each carry an ID, a number and a long
    ''' text.
    ''' </summary>
    Private Sub gvLohngruppe_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLohngruppe.FocusedRowChanged
        ' Ersetzte Routine
        ' -------------------------

        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvLohngruppe.GetDataRow(gvLohngruppe.FocusedRowHandle)
        ' ValueID, Value and ValueLong of each lookup editor are cleared together, so the editor
        ' holds no half-set selection.
        If gvLohngruppe.FocusedRowHandle < 0 Then
            ucdDatumVonLohnGr.Value = ""
            ucdDatumBisLohnGr.Value = ""
            uchMitarbeitFunktLohnGr.ValueID = ""
            uchMitarbeitFunktLohnGr.Value = ""
            uchMitarbeitFunktLohnGr.ValueLong = ""
            ucnKostenSatz.Value = ""
            uchArtikel.ValueID = ""
            uchArtikel.Value = ""
            uchArtikel.ValueLong = ""
            ucrBemerkung_Lohngruppe.Value = ""
        Else
            If bbiNeu.Tag <> "NEW" Then
                ucdDatumVonLohnGr.Value = dRow("DATUM_VON")
                ucdDatumBisLohnGr.Value = dRow("DATUM_BIS")
                ' The hidden ID and NUMMER fields feed the lookup editor, while the grid shows
                ' only the LANG text; all three come from the same row.
                uchMitarbeitFunktLohnGr.ValueID = dRow("ID_T_KLR_MITARBEIT_FUNKT").ToString
                uchMitarbeitFunktLohnGr.Value = dRow("T_KLR_MITARBEIT_FUNKT_NUMMER").ToString
                uchMitarbeitFunktLohnGr.ValueLong = dRow("T_KLR_MITARBEIT_FUNKT_LANG").ToString
                ucnKostenSatz.Value = dRow("KOSTENSATZ").ToString
                ' The catalog item is filled the same way from ID_WARENKATALOG,
                ' WARENKATALOG_NUMMER and WARENKATALOG_LANG.
                uchArtikel.ValueID = dRow("ID_WARENKATALOG").ToString
                uchArtikel.Value = dRow("WARENKATALOG_NUMMER").ToString
                uchArtikel.ValueLong = dRow("WARENKATALOG_LANG").ToString
                ucrBemerkung_Lohngruppe.Value = dRow("BEMERKUNG").ToString
            End If
        End If

        ' The row reference is dropped and the buttons refreshed, as in the other handlers.
        dRow = Nothing
        EnableButtons(True)
    End Sub
    ' Ersetzte Routine
    ' -------------------------
    Private Sub gvVonBisDatumFrei1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvVonBisDatumFrei1.FocusedRowChanged
        ' Alle Textfelder löschen
        Dim dRow As DataRow = gvVonBisDatumFrei1.GetDataRow(gvVonBisDatumFrei1.FocusedRowHandle)
        ' For the type-1 free-value grid, a negative handle empties its date range, value and
        ' remark editors.
        If gvVonBisDatumFrei1.FocusedRowHandle < 0 Then
            ucdDatumVonFreiWert1.Value = ""
            ucdDatumBisFreiWert1.Value = ""
            ucnWertFreiWert1.Value = ""
            ucrBemerkung_VonBisDatumFrei1.Value = ""
        Else
            ' Outside new-entry mode, DATUM_VON, DATUM_BIS, WERT and BEMERKUNG of the focused row
            ' fill the set-1 editors.
            If bbiNeu.Tag <> "NEW" Then
                ucdDatumVonFreiWert1.Value = dRow("DATUM_VON")
                ucdDatumBisFreiWert1.Value = dRow("DATUM_BIS")
                ucnWertFreiWert1.Value = dRow("WERT").ToString
                ucrBemerkung_VonBisDatumFrei1.Value = dRow("BEMERKUNG").ToString
            End If
        End If

        dRow = Nothing
        ' Buttons are enabled after each focus change, so whatever the refresh or the user focused
        ' decides the button state.
        EnableButtons(True)

    End Sub

End Class
