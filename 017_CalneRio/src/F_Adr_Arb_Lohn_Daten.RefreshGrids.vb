' Switches the pay-data form between browse and edit mode and reloads the per-address grids on its
' tabs. EnableButtons(True) is browse mode: ribbon commands and other tab pages are available and
' the edit group boxes are locked. EnableButtons(False) is edit mode: the group boxes unlock, only
' Save and Cancel stay active, and every tab but the current one is disabled. Each RefreshGrid
' method loads rows for the form's ID_ADR through Table, captions the visible columns from the
' matching edit controls, hides the rest, and refocuses the row whose ID equals the passed value.
' The row-dependent buttons are computed from each grid's FocusedRowHandle only when EnableButtons
' runs, so they reflect the focus at that moment.
Option Explicit On
Option Strict On
Imports System.Data.Common
Imports DorlaVex.C_Data
Imports LanviVo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit
Imports JalviVia

Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode; each group box gets the opposite,
    ''' so its fields can be edited only while editing.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcFerienguthabenMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcUberzeitMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcDienstaltersgeschenkMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcVonDatumFrei1Main)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcVonDatumFrei2Main)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcSollstundenfaktorMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcLohngruppeMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcVonBisDatumFrei1Main)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcVonBisDatumFrei2Main)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcVonBisDatumFrei3Main)

        ' New needs only browse mode and a writable form (bolReadOnly False); it does not depend
        ' on a focused row.
        bbiNeu.Enabled = (Not bolReadOnly) And pValue
        ' Edit is allowed only when the grid on the selected tab has a data row focused (handle 0
        ' or more; negative handles are not data rows). If the selected tab is none of these ten,
        ' the button stays disabled. VB's And and Or do not short-circuit, so every grid's handle
        ' is read each time.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And ((xtcLohnDaten.SelectedTabPage.Name = xtpFerienguthaben.Name And gvFerienguthaben.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpUberzeit.Name And gvUberzeit.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpDienstaltersgeschenk.Name And gvDienstaltersgeschenk.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei1.Name And gvVonDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei2.Name And gvVonDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpSollstundenfaktor.Name And gvSollstundenfaktor.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpLohngruppe.Name And gvLohngruppe.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei1.Name And gvVonBisDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei2.Name And gvVonBisDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei3.Name And gvVonBisDatumFrei3.FocusedRowHandle >= 0))

        ' Save and Cancel follow the inverse of pValue, so they are active only in edit mode.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        ' Delete uses the same read-only, mode and focused-row test as Edit.
        bbiLoschen.Enabled = Not bolReadOnly And pValue And ((xtcLohnDaten.SelectedTabPage.Name = xtpFerienguthaben.Name And gvFerienguthaben.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpUberzeit.Name And gvUberzeit.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpDienstaltersgeschenk.Name And gvDienstaltersgeschenk.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei1.Name And gvVonDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei2.Name And gvVonDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpSollstundenfaktor.Name And gvSollstundenfaktor.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpLohngruppe.Name And gvLohngruppe.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei1.Name And gvVonBisDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei2.Name And gvVonBisDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei3.Name And gvVonBisDatumFrei3.FocusedRowHandle >= 0))

        ' Info leaves out the read-only check, so on a read-only form it is still enabled whenever
        ' a row is focused in browse mode.
        bbiInfo.Enabled = pValue And ((xtcLohnDaten.SelectedTabPage.Name = xtpFerienguthaben.Name And gvFerienguthaben.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpUberzeit.Name And gvUberzeit.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpDienstaltersgeschenk.Name And gvDienstaltersgeschenk.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei1.Name And gvVonDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei2.Name And gvVonDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpSollstundenfaktor.Name And gvSollstundenfaktor.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpLohngruppe.Name And gvLohngruppe.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei1.Name And gvVonBisDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei2.Name And gvVonBisDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei3.Name And gvVonBisDatumFrei3.FocusedRowHandle >= 0))

        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And ((xtcLohnDaten.SelectedTabPage.Name = xtpFerienguthaben.Name And gvFerienguthaben.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpUberzeit.Name And gvUberzeit.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpDienstaltersgeschenk.Name And gvDienstaltersgeschenk.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei1.Name And gvVonDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonDatumFrei2.Name And gvVonDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpSollstundenfaktor.Name And gvSollstundenfaktor.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpLohngruppe.Name And gvLohngruppe.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei1.Name And gvVonBisDatumFrei1.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei2.Name And gvVonBisDatumFrei2.FocusedRowHandle >= 0) Or (xtcLohnDaten.SelectedTabPage.Name = xtpVonBisDatumFrei3.Name And gvVonBisDatumFrei3.FocusedRowHandle >= 0))

        ' Close, export and print preview are available only in browse mode.
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        '--- Tabs
        For intTP As Integer = 0 To xtcLohnDaten.TabPages.Count - 1
            ' The selected page is skipped so it stays enabled; in edit mode every other page is
            ' disabled, which keeps the user on the current tab until EnableButtons(True) runs
            ' again.
            If xtcLohnDaten.SelectedTabPageIndex <> intTP Then
                xtcLohnDaten.TabPages(intTP).PageEnabled = pValue
            End If
        Next
        ' Focus moves to rcLohnDaten only on the switch back to browse mode.
        If pValue = True Then
            rcLohnDaten.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handles a click on the tab control. A disabled Save means browse mode, so
    ''' EnableButtons(True) re-evaluates the row-dependent buttons for the now-selected tab; during
    ''' editing the click changes nothing here.
    ''' </summary>
    Public Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcLohnDaten.Click

        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If

    End Sub

    Private Sub ValueData()
        ' Fills uchMitarbeitFunktLohnGr with ID, NUMMER and LANG of the T_KLR_MITARBEIT_FUNKT rows
        ' whose UNZULASSIG is 0, ordered by LDNR.
        C_Comm.uchSQL(uchMitarbeitFunktLohnGr, "SELECT T_KLR_MITARBEIT_FUNKT.ID,T_KLR_MITARBEIT_FUNKT.NUMMER,T_KLR_MITARBEIT_FUNKT.LANG FROM T_KLR_MITARBEIT_FUNKT WHERE T_KLR_MITARBEIT_FUNKT.UNZULASSIG=0 ORDER BY T_KLR_MITARBEIT_FUNKT.LDNR")
    End Sub

    ''' <summary>
    ''' pSelID is the ID of the row to focus after loading; 0 means no row is sought.
    ''' </summary>
    Private Sub RefreshGridFerienguthaben(pSelID As Integer)
        Dim intID As Integer

        ' Rebinding replaces the previous data source, so any earlier focus is not kept and is
        ' restored from pSelID below.
        gcFerienguthaben.DataSource = Table("midetor_ADR_ARB_LOHN_FERIENGUT_SEL", {ParBindInt32(NameOf(ID_ADR), ID_ADR)})

        With gvFerienguthaben
            ' Only the three known fields stay visible, each captioned with the ValueCaption of
            ' its edit control so grid headers match the form labels; every other column, ID
            ' included, is hidden but still usable for the lookup below.
            For intColumn As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intColumn).FieldName
                    Case "DATUM_FERIEN"
                        .Columns(intColumn).Caption = ucdDatumFerien.ValueCaption
                    Case "GUTHABEN"
                        .Columns(intColumn).Caption = ucnGuthabenFerien.ValueCaption
                    Case "MANUELLE_BUCHUNG"
                        .Columns(intColumn).Caption = uccManuelleBuchungFerien.ValueCaption
                    Case Else
                        .Columns(intColumn).Visible = False
                End Select
            Next
        End With

        ' Removing grouping keeps every row a plain data row, and ForceInitialize makes the grid
        ' finish initializing against the new source before focus is set.
        gvFerienguthaben.ClearGrouping()
        gcFerienguthaben.ForceInitialize()
        ' Without the separate focused-cell highlight, focus shows only as a highlighted row.
        gvFerienguthaben.OptionsSelection.EnableAppearanceFocusedCell = False

        ' For an Integer, Nothing equals 0, so this test skips the search when pSelID is 0.
        If pSelID <> Nothing Then
            ' intID is still 0, so the search starts at row handle 0 and compares the ID column's
            ' display text with CStr(pSelID); for example pSelID 42 is matched against "42".
            ' Integer.MinValue comes back when no row matches.
            intID = gvFerienguthaben.LocateByDisplayText(intID, gvFerienguthaben.Columns("ID"), CStr(pSelID))
            ' When the ID is not found, focus stays wherever the rebind left it.
            If intID <> Integer.MinValue Then
                gvFerienguthaben.FocusedRowHandle = intID
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same steps as RefreshGridFerienguthaben for the Uberzeit grid, with DATUM_UEBERZEIT as its
    ''' date column.
    ''' </summary>
    Private Sub RefreshGridUberzeit(pSelID As Integer)
        Dim intID As Integer

        ' Loaded for the same ID_ADR as the other grids, so all tabs show one address.
        gcUberzeit.DataSource = Table("midetor_ADR_ARB_LOHN_UEBERZEIT_SEL", {ParBindInt32(NameOf(ID_ADR), ID_ADR)})

        With gvUberzeit
            For intColumn As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intColumn).FieldName
                    Case "DATUM_UEBERZEIT"
                        .Columns(intColumn).Caption = ucdDatumUberzeit.ValueCaption
                    Case "GUTHABEN"
                        .Columns(intColumn).Caption = ucnGuthabenUberzeit.ValueCaption
                    Case "MANUELLE_BUCHUNG"
                        .Columns(intColumn).Caption = uccManuelleBuchungUberzeit.ValueCaption
                    Case Else
                        .Columns(intColumn).Visible = False
                End Select
            Next
        End With

        gvUberzeit.ClearGrouping()
        gcUberzeit.ForceInitialize()
        gvUberzeit.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 leaves the grid's default focus in place.
        If pSelID <> Nothing Then
            ' Searches from handle 0 for the ID text; Integer.MinValue means not found.
            intID = gvUberzeit.LocateByDisplayText(intID, gvUberzeit.Columns("ID"), CStr(pSelID))
            If intID <> Integer.MinValue Then
                gvUberzeit.FocusedRowHandle = intID
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same pattern as the other grids, but with a fourth visible column, IST_AKTUELLES_DAG.
    ''' </summary>
    Private Sub RefreshGridDienstaltersgeschenk(pSelID As Integer)
        Dim intID As Integer

        gcDienstaltersgeschenk.DataSource = Table("midetor_ADR_ARB_LOHN_DIENSTALTGESCHENK_SEL", {ParBindInt32(NameOf(ID_ADR), ID_ADR)})

        With gvDienstaltersgeschenk
            For intColumn As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intColumn).FieldName
                    Case "DATUM_DIENSTALTGESCHENK"
                        .Columns(intColumn).Caption = ucdDatumDienstal.ValueCaption
                    Case "GUTHABEN"
                        .Columns(intColumn).Caption = ucnGuthabenDienstal.ValueCaption
                    Case "MANUELLE_BUCHUNG"
                        .Columns(intColumn).Caption = uccManuelleBuchungDienstal.ValueCaption
                    ' Captioned from uccAktuellesDAG, so this flag column has the same label as
                    ' its edit control.
                    Case "IST_AKTUELLES_DAG"
                        .Columns(intColumn).Caption = uccAktuellesDAG.ValueCaption
                    Case Else
                        ' Hidden columns still hold their values, so ID stays searchable.
                        .Columns(intColumn).Visible = False
                End Select
            Next
        End With

        gvDienstaltersgeschenk.ClearGrouping()
        gcDienstaltersgeschenk.ForceInitialize()
        gvDienstaltersgeschenk.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 skips refocusing.
        If pSelID <> Nothing Then
            ' Text comparison on the ID column from handle 0, as in the other grids.
            intID = gvDienstaltersgeschenk.LocateByDisplayText(intID, gvDienstaltersgeschenk.Columns("ID"), CStr(pSelID))
            If intID <> Integer.MinValue Then
                gvDienstaltersgeschenk.FocusedRowHandle = intID
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same pattern, but the query also receives TYP = 1 besides ID_ADR, so this grid shows the
    ''' rows returned for that type value.
    ''' </summary>
    Private Sub RefreshGridVonDatumFrei1(pSelID As Integer)
        Dim intID As Integer

        ' The parameter array now has two entries; only ID_ADR comes from the form.
        gcVonDatumFrei1.DataSource = Table("midetor_ADR_ARB_LOHN_FREI_GUTHABEN_SEL", {ParBindInt32(NameOf(ID_ADR), ID_ADR),
            ParBindInt32("TYP", 1)})

        With gvVonDatumFrei1
            For intColumn As Integer = 0 To .Columns.Count - 1
                ' DATUM_FREI_GUTHABEN, GUTHABEN and MANUELLE_BUCHUNG get captions from the
                ' *FreiGut1 and *GuthabenFrei1 controls; all other columns are hidden.
                Select Case .Columns(intColumn).FieldName
                    Case "DATUM_FREI_GUTHABEN"
                        .Columns(intColumn).Caption = ucdDatumFreiGut1.ValueCaption
                    Case "GUTHABEN"
                        .Columns(intColumn).Caption = ucnGuthabenFreiGut1.ValueCaption
                    Case "MANUELLE_BUCHUNG"
                        .Columns(intColumn).Caption = uccManuelleBuchungGuthabenFrei1.ValueCaption
                    Case Else
                        .Columns(intColumn).Visible = False
                End Select
            Next
        End With

        gvVonDatumFrei1.ClearGrouping()
        gcVonDatumFrei1.ForceInitialize()
        gvVonDatumFrei1.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Refocus runs only for a nonzero pSelID, matching the ID display text as in the other
        ' grids.
        If pSelID <> Nothing Then
            intID = gvVonDatumFrei1.LocateByDisplayText(intID, gvVonDatumFrei1.Columns("ID"), CStr(pSelID))
            If intID <> Integer.MinValue Then
                gvVonDatumFrei1.FocusedRowHandle = intID
            End If
        End If


    End Sub


End Class
