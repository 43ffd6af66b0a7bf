' Switches the order form between a viewing state and an editing state, and fits the ribbon to
' whichever tab page is selected. EnableButtons takes one flag. True enables the edit, new, delete
' and close commands and disables the data group boxes. False does the opposite and locks every
' tab page except the current one. Most settings compare the selected page's name with the page
' fields and also depend on bolReadOnly and on the stored ids of the order header and its four
' document stages. Visibility is written as 0 (shown) or 1 (hidden), matching DevExpress
' BarItemVisibility.Always and Never.
Imports C_Layout = JalviVia.C_Layout
Imports System.ComponentModel
Imports DevExpress.Pdf.Native.BouncyCastle.Asn1
Imports DevExpress.Pdf.Native.BouncyCastle.Crypto.Macs
Imports DevExpress.Utils.Internal
Imports DevExpress.Utils.Win
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports MidetorAI.Controllers
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports ValvaLia.C_Anmerkung

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "HelperMeth"

    ''' <summary>
    ''' Called with the new mode. bolReadOnly further restricts the new, edit, delete and EUDR
    ''' commands, while save, save-and-close and cancel follow pValue alone.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        ' This compares rather than assigns: it is True when the save item's current state equals
        ' pValue. Save is later set to Not pValue, so this is True exactly when the mode is
        ' flipping, e.g. save enabled (editing) and pValue True. It must be read before the save
        ' item is reassigned further down.
        Dim l_OldEnabled = bbiSpeichern.Enabled = pValue

        ' The data group boxes are editable only in the editing state, the opposite of the ribbon
        ' commands.
        C_Layout.EnabledGroupBoxDX(Not pValue, gcAnfrage)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcAdr)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcBemerkung)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcDatum)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcObjekte)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcWGS)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcJournals)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcAuftragFrei)

        ' The EUDR user control receives the same flag, so its buttons follow the form's mode.
        ucEudrData.EnableButtons(pValue)

        ' New is enabled only on xtpAbrechnung, xtpDokumente, xtpJournale and xtpAngegote, and
        ' there only when viewing and not read-only. On every other page it is forced off.
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpAbrechnung.Name, xtpDokumente.Name, xtpJournale.Name, xtpAngegote.Name
                bbiNeu.Enabled = pValue And Not bolReadOnly
            Case Else
                bbiNeu.Enabled = False
        End Select

        ' bbiAdd appears only on xtpAngegote.
        bbiAdd.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAngegote.Name, 0, 1)

        ' bbiNeu is hidden on xtpDokumente, xtpHab and xtpAngegote and shown on all other pages,
        ' independent of its enabled state above.
        bbiNeu.Visibility = IIf(
                                                         xtcAuftrag.SelectedTabPage.Name = xtpDokumente.Name Or
                         xtcAuftrag.SelectedTabPage.Name = xtpHab.Name Or
                          xtcAuftrag.SelectedTabPage.Name = xtpAngegote.Name, 1, 0)

        bbiLoschen.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpHab.Name, 1, 0)

        ' Edit needs viewing and not read-only, while save, save-and-close and cancel are usable
        ' only while editing.
        bbiBearbeiten.Enabled = pValue And Not bolReadOnly
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        ' The two siblings copy the save item's visibility, so this assignment must come first.
        ' All three are hidden only on xtpAngegote.
        bbiSpeichern.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAngegote.Name, 1, 0)
        bbiSpeichernClose.Visibility = bbiSpeichern.Visibility
        bbiAbbrechen.Visibility = bbiSpeichern.Visibility

        ' Delete and bbiDocNeu are tied to xtpDokumente and xtpJournale. Elsewhere delete is
        ' disabled and bbiDocNeu hidden, and its enabled state is set separately near the end.
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpDokumente.Name, xtpJournale.Name

                bbiLoschen.Enabled = pValue And Not bolReadOnly
                bbiDocNeu.Visibility = 0

            Case Else

                bbiLoschen.Enabled = False
                bbiDocNeu.Visibility = 1

        End Select

        'visibility FreigabeGroup
        rpgFreigabe.Visible = xtcAuftrag.SelectedTabPage.Name = xtpAnfrage.Name

        ' These three toggles depend only on bolReadOnly, so they stay usable while editing.
        btsAbgeschlossen.Enabled = Not bolReadOnly
        btsZeiterfassung.Enabled = Not bolReadOnly
        btsiGeoPflicht.Enabled = Not bolReadOnly

        rpKarte.Visible = xtcAuftrag.SelectedTabPage.Name = xtpAnfrage.Name

        ' The drawing items reuse bbiBearbeiten.Enabled computed above, so they also need viewing
        ' and not read-only, plus a positive IdAuftragKopf. For example, pValue True, bolReadOnly
        ' False and IdAuftragKopf 0 leaves all six disabled.
        bbiAddPOI.Enabled = bbiBearbeiten.Enabled AndAlso IdAuftragKopf > 0
        bbiAddLine.Enabled = bbiBearbeiten.Enabled AndAlso IdAuftragKopf > 0
        bbiAddPolygon.Enabled = bbiBearbeiten.Enabled AndAlso IdAuftragKopf > 0
        bbiAddText.Enabled = bbiBearbeiten.Enabled AndAlso IdAuftragKopf > 0
        bbiAddPicture.Enabled = bbiBearbeiten.Enabled AndAlso IdAuftragKopf > 0
        bbiAddSymbol.Enabled = bbiBearbeiten.Enabled AndAlso IdAuftragKopf > 0

        ' The group shows only on xtpAbwicklung. Its toggle is enabled when option
        ' AUFTRAG_STAMM_FILTER equals 1, and it is left unchanged on other pages, where the group
        ' is hidden anyway.
        If xtcAuftrag.SelectedTabPage.Name = xtpAbwicklung.Name Then
            rpgStammdatenFilter.Visible = True
            btsiStammdaten.Enabled = C_Optionen.GetNumber("AUFTRAG_STAMM_FILTER") = 1
        Else
            rpgStammdatenFilter.Visible = False
        End If

        btsiGeoPflicht.Visibility = If(xtcAuftrag.SelectedTabPage.Name = xtpAbwicklung.Name, 0, 1)


        ' The four document pages form a chain. Each page's new item needs the previous stage's id
        ' to be nonzero, while its article, column and model items and its user control need its
        ' own id. For example, on xtpAngebot with IdAuftrag_Kalkul 7 and IdAuftragAngebot 0,
        ' bbiNewAngebot is enabled but bbiArtPos and ucAngebot are not.
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name, xtpAngebot.Name, xtpBestatigung.Name, xtpAbnahme.Name

                rpgAktionen.Visible = False
                rpgExport.Visible = True
                rpgAuswahlen.Visible = True

                bbiHIZ.Visibility = 1
                bbiArtSpalten.Visibility = 0
                bbiArtPos.Visibility = 0
                bbiModelle.Visibility = 0

                Select Case xtcAuftrag.SelectedTabPage.Name
                    Case xtpKalkulation.Name
                        ' Kalkulation is the first stage, so its new item has no prerequisite.
                        bbiNewKalkulation.Enabled = True
                        bbiArtPos.Enabled = IdAuftrag_Kalkul <> 0
                        bbiArtSpalten.Enabled = IdAuftrag_Kalkul <> 0
                        bbiModelle.Enabled = IdAuftrag_Kalkul <> 0

                        bbiModel_Spalten_KALKUL.Enabled = IdAuftrag_Kalkul <> 0

                        rpgArtikel.Enabled = IdAuftrag_Kalkul <> 0
                        rpgInfo.Enabled = IdAuftrag_Kalkul <> 0

                        ucKalkul.Enabled = IdAuftrag_Kalkul <> 0

                    Case xtpAngebot.Name
                        bbiNewAngebot.Enabled = IdAuftrag_Kalkul <> 0
                        bbiArtPos.Enabled = IdAuftragAngebot <> 0
                        bbiArtSpalten.Enabled = IdAuftragAngebot <> 0
                        bbiModelle.Enabled = IdAuftragAngebot <> 0

                        bbiModel_Spalten_ANGEBOT.Enabled = IdAuftragAngebot <> 0

                        rpgArtikel.Enabled = IdAuftragAngebot <> 0
                        rpgInfo.Enabled = IdAuftragAngebot <> 0

                        ucAngebot.Enabled = IdAuftragAngebot <> 0

                    Case xtpBestatigung.Name

                        bbiNewBestatigung.Enabled = IdAuftragAngebot <> 0
                        bbiArtPos.Enabled = IdAuftragBestat <> 0
                        bbiArtSpalten.Enabled = IdAuftragBestat <> 0
                        bbiModelle.Enabled = IdAuftragBestat <> 0

                        bbiModel_Spalten_BESTAT.Enabled = IdAuftragBestat <> 0

                        rpgArtikel.Enabled = IdAuftragBestat <> 0
                        rpgInfo.Enabled = IdAuftragBestat <> 0

                        ucBestat.Enabled = IdAuftragBestat <> 0

                    Case xtpAbnahme.Name
                        bbiNewAbnahme.Enabled = IdAuftragBestat <> 0
                        bbiArtPos.Enabled = IdAuftragAbnahme <> 0
                        bbiArtSpalten.Enabled = IdAuftragAbnahme <> 0
                        bbiModelle.Enabled = IdAuftragAbnahme <> 0

                        bbiModel_Spalten_ABNAHME.Enabled = IdAuftragAbnahme <> 0

                        rpgArtikel.Enabled = IdAuftragAbnahme <> 0
                        rpgInfo.Enabled = IdAuftragAbnahme <> 0

                        ucAbnahme.Enabled = IdAuftragAbnahme <> 0
                End Select
                bbiArtSpalten.Visibility = 0

                rpgArtikel.Visible = True
                rpgSpecialAktionen.Visible = False

            ' On xtpEUDR only these four groups change; bbiHIZ, the article items and rpgInfo keep
            ' what the previous page left.
            Case xtpEUDR.Name
                rpgSpecialAktionen.Visible = False
                rpgExport.Visible = False
                rpgAktionen.Visible = False
                rpgAuswahlen.Visible = False

            ' On the remaining pages rpgInfo is re-enabled, since a document page may have
            ' disabled it, and rpgAuswahlen shows only on xtpHab.
            Case Else
                rpgExport.Visible = False
                rpgAktionen.Visible = True
                rpgAuswahlen.Visible = xtcAuftrag.SelectedTabPage.Name = xtpHab.Name

                bbiHIZ.Visibility = 0
                bbiArtSpalten.Visibility = 1
                bbiArtPos.Visibility = 1
                bbiModelle.Visibility = 1

                rpgArtikel.Visible = False
                rpgSpecialAktionen.Visible = True
                rpgInfo.Enabled = True
        End Select

        'rpgVersandmodul
        rpgVersandmodul.Visible = (xtcAuftrag.SelectedTabPage.Name = xtpKalkulation.Name Or
                                                 xtcAuftrag.SelectedTabPage.Name = xtpAngebot.Name Or
                                                 xtcAuftrag.SelectedTabPage.Name = xtpBestatigung.Name) AndAlso C_VersandMail.IsModuleVisible()

        ' The versand group above needs xtpKalkulation, xtpAngebot or xtpBestatigung, and thanks
        ' to AndAlso, C_VersandMail.IsModuleVisible runs only on those pages. The mail print items
        ' need viewing mode and a positive IdAuftragKopf.
        bbiVersandMailDruck.Enabled = IdAuftragKopf > 0 And pValue
        bbiVersandMailDruckBckg.Enabled = IdAuftragKopf > 0 And pValue


        bbiArbeitsplatz.Visibility = If(f IsNot Nothing, 0, 1)


        'Visibility EUDR - Group
        rpgEUDR.Visible = xtcAuftrag.SelectedTabPage.Name = xtpEUDR.Name
        ' The EUDR edit items need viewing, not read-only and a nonzero IdAuftragKopf.
        bbiEUDR_New.Enabled = pValue And Not bolReadOnly And IdAuftragKopf <> 0
        bbiEUDR_Add.Enabled = pValue And Not bolReadOnly And IdAuftragKopf <> 0
        bbiEUDR_Del.Enabled = pValue And Not bolReadOnly And IdAuftragKopf <> 0

        ' Each stage's column, bciNicht_Notig and new items are shown only on that stage's page.
        ' Their enabled states are set only while that page is selected, so hidden items keep
        ' their last value.
        bbiModel_Spalten_KALKUL.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpKalkulation.Name, 0, 1)
        bbiModel_Spalten_ANGEBOT.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAngebot.Name, 0, 1)
        bbiModel_Spalten_BESTAT.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpBestatigung.Name, 0, 1)
        bbiModel_Spalten_ABNAHME.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAbnahme.Name, 0, 1)

        bciNicht_Notig_Kalkulation.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpKalkulation.Name, 0, 1)
        bciNicht_Notig_Angebot.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAngebot.Name, 0, 1)
        bciNicht_Notig_Bestatigung.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpBestatigung.Name, 0, 1)
        bciNicht_Notig_Abnahme.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAbnahme.Name, 0, 1)

        bbiNewKalkulation.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpKalkulation.Name, 0, 1)
        bbiNewAngebot.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAngebot.Name, 0, 1)
        bbiNewBestatigung.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpBestatigung.Name, 0, 1)
        bbiNewAbnahme.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpAbnahme.Name, 0, 1)

        bbiDruck.Visibility = If(xtcAuftrag.SelectedTabPage.Name = xtpKalkulation.Name Or
                                              xtcAuftrag.SelectedTabPage.Name = xtpAngebot.Name Or
                                              xtcAuftrag.SelectedTabPage.Name = xtpAbnahme.Name Or
                                              xtcAuftrag.SelectedTabPage.Name = xtpBestatigung.Name, 0, 1)

        ' This reads the bbiDruck visibility just set, so the ribbon page shows on the four
        ' document pages plus xtpInfo.
        rpExport.Visible = bbiDruck.Visibility = 0 Or xtcAuftrag.SelectedTabPage.Name = xtpInfo.Name

        ' On xtpInfo only report preview is offered; elsewhere print preview and export replace
        ' it.
        bbiReportPreview.Visibility = If(xtcAuftrag.SelectedTabPage.Name = xtpInfo.Name, 1, 0)
        bbiPrintPreview.Visibility = If(xtcAuftrag.SelectedTabPage.Name = xtpInfo.Name, 0, 1)
        bbiExport.Visibility = If(xtcAuftrag.SelectedTabPage.Name = xtpInfo.Name, 0, 1)

        ricbKatPreise.ReadOnly = bolReadOnly


        bbiDocNeu.Enabled = pValue


        ' bbiErinnTermin works only while editing, bbiInfo is blocked on xtpAbrechnung, and
        ' bbiClose works only while viewing, so an edit must be saved or cancelled before closing
        ' through it.
        bbiErinnTermin.Enabled = Not pValue
        bbiErinnTermin.Visibility = IIf(xtcAuftrag.SelectedTabPage.Name = xtpJournale.Name, 0, 1)
        bbiInfo.Enabled = pValue AndAlso xtcAuftrag.SelectedTabPage.Name <> xtpAbrechnung.Name
        bbiClose.Enabled = pValue

        ' Every page except the selected one follows pValue, so editing pins the user to the
        ' current page. For example, with five pages and index 2 selected, pValue False disables
        ' pages 0, 1, 3 and 4.
        For l_i = 0 To xtcAuftrag.TabPages.Count - 1
            If xtcAuftrag.SelectedTabPageIndex <> l_i Then
                xtcAuftrag.TabPages(l_i).PageEnabled = pValue
            End If
        Next

        ' alChange is replaced with an empty list on every call, whichever mode is entered.
        alChange = New ArrayList()

        ' The handler is invoked with Nothing for sender and arguments, so it must not rely on
        ' them. On xtpAbwicklung it runs whenever editing starts and when viewing follows a real
        ' mode change; a repeated viewing call skips it.
        If (Not pValue Or l_OldEnabled) And xtcAuftrag.SelectedTabPage.Name = xtpAbwicklung.Name Then
            'GoTo Cancel's First
            rgAbwicklung_SelectedIndexChanged(Nothing, Nothing)
        End If

        ' The grid accepts edits only in the editing state.
        gvDef_Stamm.OptionsBehavior.Editable = Not pValue
        ' Lock_tbc runs last, so anything it sets takes precedence over the states assigned above.
        Lock_tbc()

    End Sub

#End Region
End Class
