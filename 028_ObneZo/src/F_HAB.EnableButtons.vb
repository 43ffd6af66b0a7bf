' Switches the F_HAB ribbon form between a viewing state and an editing state from one Boolean. It
' sets enabled, read-only, tab-stop and visibility flags on ribbon items, group boxes, embedded
' user controls and grid views. Most visibility choices depend on which page of xtcHAB is
' selected. Several enabled states also read the focused rows of gvLosdaten and gvHabdaten, the
' focused Polter ID of ucTabPolter and the checked state of bciGesperrt, so the method has to run
' again after any of these change for the ribbon to match. bbiBearbeiten.Enabled is computed first
' and then copied to delete, map and certificate items, so its position matters.
Option Explicit On
Imports JaldeRio.C_Ereignis
Imports JaldeRio.C_TextDatei
Imports JaldeRio.C_Cobjekt_Comm
Imports JaldeRio.C_Artikel
Imports CalneRio.C_PROGRESS
Imports ObneZo.C_HabDaten
Imports DevExpress.Spreadsheet
Imports JalviVia.C_Layout
Imports DevExpress.XtraGrid.Views.Base
Imports JalviVia.C_Grid
Imports DevExpress.Utils
Imports JalviVia.Cprint
Imports JalviVia.C_Print
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports LanreTo.LanreToon
Imports JalviVia.C_Layout.C_PositionsModelle
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars

#Region "Frm-Level Methods - Partial Class für F_HAB"

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Aktiviert/Deaktiviert alle Buttons und TabStops basierend auf dem Bearbeitungsmodus
    ''' </summary>
    ''' <param name="pValue">True = Anzeigemodus, Buttons aktivieren; False = Editiermodus, Eingaben freigeben</param>
    Private Sub EnableButtons(pValue As Boolean)
        ' The child controls receive the flag unchanged and apply their own rules. The group boxes
        ' below get the inverse, because they are open for input exactly when the buttons are not.
        ucHabKopf.EnableButtons(pValue)
        ucHabKopfFree.EnableButtons(pValue)
        EnabledGroupBoxDX(Not pValue, gcHABLos)
        EnabledGroupBoxDX(Not pValue, gcLosRel)
        EnabledGroupBoxDX(Not pValue, gcLosFrei)

        ' gcHab opens for editing only when ImportRow is 0. Any other value keeps it locked even
        ' in editing mode.
        EnabledGroupBoxDX(Not pValue AndAlso ImportRow = 0, gcHab)
        EnabledGroupBoxDX(Not pValue, gcHabRel)
        EnabledGroupBoxDX(Not pValue, gcHabWerkseingang)
        EnabledGroupBoxDX(Not pValue, gcHabFrei)

        ucTabPolter.EnableButtons(pValue)
        ' ReadOnly follows pValue directly while TabStop is its inverse, so in viewing mode tab
        ' navigation skips these three fields.
        tsRindeProzent.Properties.ReadOnly = pValue
        tsRindeProzent.TabStop = Not pValue
        tsUFakt.Properties.ReadOnly = pValue
        tsUFakt.TabStop = Not pValue
        tsStammNr.Properties.ReadOnly = pValue
        tsStammNr.TabStop = Not pValue

        ' Example: in viewing mode on the Losdaten page with bciGesperrt checked, this gives True
        ' And (False Or False) = False. On any other page the first operand is True, so the check
        ' state does not matter. And/Or do not short-circuit, so every operand is evaluated.
        bbiNeu.Enabled = pValue And (xtcHAB.SelectedTabPage.Name <> xtpLosdaten.Name Or Not bciGesperrt.Checked)
        bbiInfo.Enabled = pValue
        ' Each page has its own condition. Kopfdaten needs bciGesperrt unchecked, Losdaten also
        ' needs a focused row (handle 0 or above), Habdaten needs only a focused row, and
        ' Polterdaten needs a focused Polter ID above 0. Any other page yields False. Example: on
        ' Habdaten with FocusedRowHandle -1 the result is False, which also disables every item
        ' copied from it later.
        bbiBearbeiten.Enabled = pValue AndAlso
                                ((xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name And Not bciGesperrt.Checked) Or
                                (xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name AndAlso Not bciGesperrt.Checked AndAlso Not gvLosdaten.FocusedRowHandle < 0) Or
                                (xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name AndAlso Not gvHabdaten.FocusedRowHandle < 0) Or
                                (xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name AndAlso ucTabPolter.FocusedPolterID > 0))
        bbiSpeichern.Enabled = Not pValue
        ' Save-and-close is offered only when strHabEditMode is empty. A non-empty mode leaves
        ' only plain save and cancel available in editing mode.
        bbiSpeichernClose.Enabled = Not pValue And strHabEditMode = ""
        bbiAbbrechen.Enabled = Not pValue
        ' Delete mirrors the edit condition, so it must be assigned after bbiBearbeiten.Enabled.
        bbiLoschen.Enabled = bbiBearbeiten.Enabled

        sbLosEdit.Enabled = Not pValue
        ' Visibility follows the page visibility and does not depend on pValue.
        sbLosEdit.Visible = xtpLosdaten.PageVisible

        sbPolterEdit.Enabled = Not pValue
        sbPolterEdit.Visible = xtpPolterdaten.PageVisible

        ' New and delete are hidden on the Kopfdaten page and shown on every other page.
        bbiNeu.Visibility = IIf(xtcHAB.SelectedTabPage.Name <> xtpKopfdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiLoschen.Visibility = IIf(xtcHAB.SelectedTabPage.Name <> xtpKopfdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bciFreigaben.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bciGesperrt.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bciAbgeschlossen.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' BolFreigabenLos decides which page the item works on. False enables it only on
        ' Kopfdaten, and True only on Losdaten with a focused row. The same pattern, with
        ' BolGesperrtLos, drives bciGesperrt below.
        bciFreigaben.Enabled = pValue And ((xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name And Not BolFreigabenLos) Or
                                            (xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name And gvLosdaten.FocusedRowHandle >= 0 And BolFreigabenLos))
        bciGesperrt.Enabled = pValue And ((xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name And Not BolGesperrtLos) Or
                                            (xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name And gvLosdaten.FocusedRowHandle >= 0 And BolGesperrtLos))

        bciAbgeschlossen.Enabled = pValue

        bbiAktualisieren.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAktualisieren.Enabled = pValue

        bbiFensterEinstellen.Enabled = pValue
        bbiRechDefault.Enabled = pValue
        bbiPreiskalkulation.Enabled = pValue
        ' Enabled in both modes; its visibility is limited further down to the Habdaten and
        ' Polterdaten pages.
        bbiMengen.Enabled = True
        bbiVermDokument.Enabled = pValue

        bbiLosNeubildung.Enabled = pValue
        bbiLieferschein.Enabled = pValue
        bbiCIM.Enabled = pValue
        bbiAuftrag.Enabled = pValue
        bbiNatural.Enabled = pValue
        ' bolReadOnly True forces this item off in both modes.
        bbiNHholzBuchen.Enabled = If(bolReadOnly = True, False, pValue)
        bbiPrintPreview.Visibility = IIf(xtcHAB.SelectedTabPage.Name <> xtpKopfdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiExport.Visibility = IIf(xtcHAB.SelectedTabPage.Name <> xtpKopfdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' Every item in lHabArt is switched with the same flag.
        For i As Integer = 0 To lHabArt.Count - 1
            lHabArt(i).Enabled = pValue
        Next
        ' Because And binds tighter than Or, the condition reads: Losdaten with a focused row, or
        ' Kopfdaten, or Polterdaten with a focused Polter ID above 0.
        bbiAusfuhren.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name And gvLosdaten.FocusedRowHandle >= 0 Or xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Or
                                    (xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name And ucTabPolter.FocusedPolterID > 0), BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAusfuhren.Enabled = pValue
        ' The group's visibility comes from C_VersandMail.IsModuleVisible. The two send items also
        ' need IdHabKopf above 0 as well as viewing mode.
        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible()
        bbiVersandMailDruck.Enabled = IdHabKopf > 0 And pValue
        bbiVersandMailDruckBckg.Enabled = IdHabKopf > 0 And pValue
        ' rpgAuftrag is shown on the four listed pages and hidden on any other page.
        rpgAuftrag.Visible = xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name

        ' Polterdaten
        bbiPolterPosition.Visibility = BarItemVisibility.Never
        ' These visibilities depend only on the page. bbiAllePolter, bbiPolterPosition and
        ' bbiGmapRoute are recomputed below with bolMAP_ALLOW added, and those later assignments
        ' are the ones that take effect.
        bbiFensterEinstellen.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiGmapRoute.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiPolterPosition.Visibility = BarItemVisibility.Never
        bbiAllePolter.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiExportMap.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' The enabled states of the map items are set only when bolMAP_ALLOW is True. Otherwise
        ' they keep their previous values, and the following lines hide them.
        If bolMAP_ALLOW Then
            bbiAllePolter.Enabled = bbiBearbeiten.Enabled
            bbiPolterPosition.Enabled = Not pValue
            bbiGmapRoute.Enabled = True
        End If

        ' Example: with bolMAP_ALLOW False, all three items get Never even on the Polterdaten
        ' page.
        bbiAllePolter.Visibility = IIf(bolMAP_ALLOW And xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiPolterPosition.Visibility = IIf(bolMAP_ALLOW And xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiGmapRoute.Visibility = IIf(bolMAP_ALLOW And xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' Holzdaten
        bbiMengen.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name OrElse xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        ' The Mantel and Hoehen items need both the Habdaten page and an Erfassungsart_TYP equal
        ' to the exact uppercase text.
        bbiMantel.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name AndAlso Erfassungsart_TYP = "MANTEL", BarItemVisibility.Always, BarItemVisibility.Never)
        bbiHoehen.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name AndAlso Erfassungsart_TYP = "HOEHEN", BarItemVisibility.Always, BarItemVisibility.Never)
        bbiVermDokument.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiHDSUbernehmen.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiHDSUbernehmen.Enabled = pValue

        bbiEinzelstamm.Enabled = pValue
        bbiEinzelstamm.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiEmailHab.Enabled = pValue
        bbiAusdruckEinfachHolz.Enabled = pValue
        ' Export and print preview are hidden on Kopfdaten and shown on every other page, matching
        ' the earlier visibility assignments.
        If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
            bbiExport.Visibility = BarItemVisibility.Never
            bbiPrintPreview.Visibility = BarItemVisibility.Never
        Else
            bbiExport.Visibility = BarItemVisibility.Always
            bbiPrintPreview.Visibility = BarItemVisibility.Always
        End If

        bbiDocNeu.Enabled = pValue
        bbiDocOpen.Enabled = pValue
        bbiDocLoschen.Enabled = pValue
        ' rpgZertifizierung is visible only on these four pages.
        rpgZertifizierung.Visible = (xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name)

        ' Adding or deleting certificates requires both the outer Habdaten page and the inner
        ' xtpHabZert page of xtcHabdaten. Their enabled state copies the edit rule.
        bbiHabZertAdd.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name And xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiHabZertDelete.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name And xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiHabZertAdd.Enabled = bbiBearbeiten.Enabled
        bbiHabZertDelete.Enabled = bbiBearbeiten.Enabled

        ucEudrDataEK.EnableButtons(pValue)
        ' EnableButtonsEUDR takes no argument and runs after ucEudrDataEK has been updated with
        ' the flag.
        EnableButtonsEUDR()
        bbiClose.Enabled = pValue ' 20260115 PR-1477
        ' gvVermZuord is editable only in editing mode, and focused-cell highlighting follows the
        ' same rule.
        gvVermZuord.OptionsBehavior.Editable = Not pValue
        gvVermZuord.OptionsSelection.EnableAppearanceFocusedCell = Not pValue

        ' In editing mode every tab page except the selected one is disabled, so the user cannot
        ' switch pages. The selected page itself is never touched here. Example: with three pages
        ' and index 1 selected, pages 0 and 2 get pValue.
        For i As Integer = 0 To xtcHAB.TabPages.Count - 1
            If Not xtcHAB.SelectedTabPageIndex = i Then
                xtcHAB.TabPages(i).PageEnabled = pValue
            End If
        Next


        ' Modelle
        bbiModelleLos.Enabled = pValue
        bbiModellePolter.Enabled = pValue
        bbiModelleHabdaten.Enabled = pValue
        bsiModel_SpaltenLos.Enabled = pValue
        bsiModel_SpaltenPolter.Enabled = pValue
        bsiModel_SpaltenHabdaten.Enabled = pValue
        ' Each model item and column submenu is shown only on its own page.
        bbiModelleLos.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiModellePolter.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiModelleHabdaten.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bsiModel_SpaltenLos.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bsiModel_SpaltenPolter.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bsiModel_SpaltenHabdaten.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiCursorSteuerung.Enabled = pValue
        bbiFolgeFelder.Enabled = pValue
        bbiCursorSteuerung.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiFolgeFelder.Visibility = If(xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        gvHabZertEK.OptionsBehavior.Editable = Not pValue
        ' Only columns whose FieldName is exactly "PROZENT" are unlocked. Other columns keep their
        ' own settings, while the view-level Editable flag above still applies to them.
        For i As Integer = 0 To gvHabZertEK.Columns.Count - 1
            Select Case gvHabZertEK.Columns(i).FieldName
                Case "PROZENT"
                    gvHabZertEK.Columns(i).OptionsColumn.AllowEdit = Not pValue
                    gvHabZertEK.Columns(i).OptionsColumn.AllowFocus = Not pValue
                    gvHabZertEK.Columns(i).OptionsColumn.ReadOnly = pValue
            End Select
        Next
        ' FokusHandle
        Select Case pValue
            Case True
                Select Case xtcHAB.SelectedTabPage.Name
                    Case xtpKopfdaten.Name
                        xtpKopf.Focus()
                        bbiDocNeu.Visibility = IIf(xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocOpen.Visibility = IIf(xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocLoschen.Visibility = IIf(xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)

                    Case xtpLosdaten.Name
                        gvLosdaten.Focus()
                        bbiDocNeu.Visibility = IIf(xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocOpen.Visibility = IIf(xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocLoschen.Visibility = IIf(xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)

                    Case xtpHabdaten.Name
                        gvHabdaten.Focus()
                        bbiDocNeu.Visibility = IIf(xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocOpen.Visibility = IIf(xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocLoschen.Visibility = IIf(xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name, BarItemVisibility.Always, BarItemVisibility.Never)

                    ' The Polterdaten page moves no focus and asks ucTabPolter whether its
                    ' selected tab is a document tab.
                    Case xtpPolterdaten.Name
                        bbiDocNeu.Visibility = If(ucTabPolter.IsSelectedTabDocument, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocOpen.Visibility = If(ucTabPolter.IsSelectedTabDocument, BarItemVisibility.Always, BarItemVisibility.Never)
                        bbiDocLoschen.Visibility = If(ucTabPolter.IsSelectedTabDocument, BarItemVisibility.Always, BarItemVisibility.Never)

                End Select

            ' In editing mode the document items are hidden on every page.
            Case Else
                bbiDocNeu.Visibility = BarItemVisibility.Never
                bbiDocOpen.Visibility = BarItemVisibility.Never
                bbiDocLoschen.Visibility = BarItemVisibility.Never

        End Select

        ' Runs after all local settings, so whatever it sets on rcHAB is applied last.
        CalneRio.C_Menu.SetRibbonObjectVisibility(rcHAB)

    End Sub

End Class

#End Region
