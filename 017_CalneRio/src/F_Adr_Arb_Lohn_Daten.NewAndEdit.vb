' Handles the new and edit modes of the wage-data form, using bbiNeu.Tag as shared state: "NEW"
' marks insert mode, and an empty tag marks edit mode. The new-button handler sets the tag, passes
' False to EnableButtons and fills the editors of the selected tab page with defaults. The edit
' handler first refuses to edit non-manual bookings on the credit tabs. The focus handlers of two
' date-range grids copy the focused row into the editors, except in insert mode, and then pass
' True to EnableButtons.
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars
Imports ObraBex
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports LanviVo

Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gvVonBisDatumFrei2_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvVonBisDatumFrei2.FocusedRowChanged
        ' The row is fetched before the handle is checked, but dr is only read in the Else branch,
        ' so a negative handle never dereferences it.
        Dim dr As DataRow = gvVonBisDatumFrei2.GetDataRow(gvVonBisDatumFrei2.FocusedRowHandle)


        ' Negative handles cover an empty grid and group rows; in those cases all four editors are
        ' blanked.
        If gvVonBisDatumFrei2.FocusedRowHandle < 0 Then
            ucdDatumVonFreiWert2.Value = ""
            ucdDatumBisFreiWert2.Value = ""
            ucnWertFreiWert2.Value = ""
            ucrBemerkung_VonBisDatumFrei2.Value = ""
        Else
            ' In insert mode the row values are not copied, so the defaults set by
            ' bbiNeu_ItemClick survive a focus change caused by the grid.
            If bbiNeu.Tag <> "NEW" Then
                ' The dates are assigned as raw column values, while WERT and BEMERKUNG go through
                ' ToString, which turns a DBNull into an empty string.
                ucdDatumVonFreiWert2.Value = dr("DATUM_VON")
                ucdDatumBisFreiWert2.Value = dr("DATUM_BIS")
                ucnWertFreiWert2.Value = dr("WERT").ToString
                ucrBemerkung_VonBisDatumFrei2.Value = dr("BEMERKUNG").ToString
            End If
        End If

        dr = Nothing
        ' This runs on every focus change, including in insert mode and when no row is focused.
        EnableButtons(True)

    End Sub
    ''' <summary>
    ''' Same logic as the handler for the second date-range grid, applied to the third grid and its
    ''' editors.
    ''' </summary>
    Private Sub gvVonBisDatumFrei3_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvVonBisDatumFrei3.FocusedRowChanged
        Dim dr As DataRow = gvVonBisDatumFrei3.GetDataRow(gvVonBisDatumFrei3.FocusedRowHandle)


        If gvVonBisDatumFrei3.FocusedRowHandle < 0 Then
            ucdDatumVonFreiWert3.Value = ""
            ucdDatumBisFreiWert3.Value = ""
            ucnWertFreiWert3.Value = ""
            ucrBemerkung_VonBisDatumFrei3.Value = ""
        Else
            If bbiNeu.Tag <> "NEW" Then
                ucdDatumVonFreiWert3.Value = dr("DATUM_VON")
                ucdDatumBisFreiWert3.Value = dr("DATUM_BIS")
                ucnWertFreiWert3.Value = dr("WERT").ToString
                ucrBemerkung_VonBisDatumFrei3.Value = dr("BEMERKUNG").ToString
            End If
        End If

        dr = Nothing
        EnableButtons(True)

    End Sub
    ''' <summary>
    ''' The tag is set before the tab-specific defaults so that focus handlers fired in the meantime
    ''' skip loading row values.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        bbiNeu.Tag = "NEW"
        EnableButtons(False)

        ' The tab pages are matched by Name. For example, on xtpUberzeit the date becomes now, the
        ' balance is blanked, the manual-booking box is checked, and focus moves to the balance.
        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                ucdDatumFerien.Value = Date.Now
                ucnGuthabenFerien.Value = ""
                uccManuelleBuchungFerien.ValueChecked = True
                ucrBemerkung_Ferienguthaben.Value = ""
                ucnGuthabenFerien.Focus()
            Case xtpUberzeit.Name
                ucdDatumUberzeit.Value = Date.Now
                ucnGuthabenUberzeit.Value = ""
                uccManuelleBuchungUberzeit.ValueChecked = True
                ucrBemerkung_Uberzeit.Value = ""
                ucnGuthabenUberzeit.Focus()
            Case xtpDienstaltersgeschenk.Name
                ucdDatumDienstal.Value = Date.Now
                ucnGuthabenDienstal.Value = ""
                uccManuelleBuchungDienstal.ValueChecked = True
                ' Only the long-service tab also unchecks uccAktuellesDAG for the new entry.
                uccAktuellesDAG.ValueChecked = False
                ucrBemerkung_Dienstaltersgeschenk.Value = ""
                ucnGuthabenDienstal.Focus()
            Case xtpVonDatumFrei1.Name
                ucdDatumFreiGut1.Value = Date.Now
                ucnGuthabenFreiGut1.Value = ""
                ucrBemerkung_VonDatumFrei1.Value = ""
                uccManuelleBuchungGuthabenFrei1.ValueChecked = True
                ucnGuthabenFreiGut1.Focus()
            Case xtpVonDatumFrei2.Name
                ucdDatumFreiGut2.Value = Date.Now
                ucnGuthabenFreiGut2.Value = ""
                ucrBemerkung_VonDatumFrei2.Value = ""
                uccManuelleBuchungGuthabenFrei2.ValueChecked = True
                ucnGuthabenFreiGut2.Focus()
            ' On the date-range tabs the start date defaults to now and focus goes to the end
            ' date, which starts empty.
            Case xtpSollstundenfaktor.Name
                ucdDatumVonSollSt.Value = Date.Now
                ucdDatumBisSollSt.Value = ""
                ucnFaktorSollSt.Value = ""
                ucrBemerkung_Sollstundenfaktor.Value = ""
                ucdDatumBisSollSt.Focus()
            Case xtpLohngruppe.Name
                ucdDatumVonLohnGr.Value = Date.Now
                ucdDatumBisLohnGr.Value = ""
                ' Each lookup is cleared in all three of ValueID, Value and ValueLong, so no stale
                ' ID or text is left behind.
                uchMitarbeitFunktLohnGr.ValueID = ""
                uchMitarbeitFunktLohnGr.Value = ""
                uchMitarbeitFunktLohnGr.ValueLong = ""
                ucnKostenSatz.Value = ""
                uchArtikel.ValueID = ""
                uchArtikel.Value = ""
                uchArtikel.ValueLong = ""
                ucrBemerkung_Lohngruppe.Value = ""
                ucdDatumBisLohnGr.Focus()
            Case xtpVonBisDatumFrei1.Name
                ucdDatumVonFreiWert1.Value = Date.Now
                ucdDatumBisFreiWert1.Value = ""
                ucnWertFreiWert1.Value = ""
                ucrBemerkung_VonBisDatumFrei1.Value = ""
                ucdDatumBisFreiWert1.Focus()
            Case xtpVonBisDatumFrei2.Name
                ucdDatumVonFreiWert2.Value = Date.Now
                ucdDatumBisFreiWert2.Value = ""
                ucnWertFreiWert2.Value = ""
                ucrBemerkung_VonBisDatumFrei2.Value = ""
                ucdDatumBisFreiWert2.Focus()
            Case xtpVonBisDatumFrei3.Name
                ucdDatumVonFreiWert3.Value = Date.Now
                ucdDatumBisFreiWert3.Value = ""
                ucnWertFreiWert3.Value = ""
                ucrBemerkung_VonBisDatumFrei3.Value = ""
                ucdDatumBisFreiWert3.Focus()

        End Select
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        'Nur manuelle Buchungen sind veränderbar
        Select Case xtcLohnDaten.SelectedTabPage.Name
            ' Only the five credit tabs check the manual-booking flag; the other tabs enter edit
            ' mode directly. For example, on the holiday tab with the box unchecked, message
            ' FE-AD-25 is shown as Critical and the sub exits before the buttons change.
            Case xtpFerienguthaben.Name
                If Not uccManuelleBuchungFerien.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
            Case xtpUberzeit.Name
                If Not uccManuelleBuchungUberzeit.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
            Case xtpDienstaltersgeschenk.Name
                If Not uccManuelleBuchungDienstal.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
            Case xtpVonDatumFrei1.Name
                If Not uccManuelleBuchungGuthabenFrei1.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
            Case xtpVonDatumFrei2.Name
                If Not uccManuelleBuchungGuthabenFrei2.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If

        End Select

        EnableButtons(False)
        ' Clearing the tag makes the grid focus handlers load row values again.
        bbiNeu.Tag = ""
    End Sub

End Class
