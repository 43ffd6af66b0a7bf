' Loads the app configuration for one model into the form. It looks up the configuration header ID
' for the model, then fetches that header's data row. If no row exists, it builds one with default
' values in memory. Every checkbox, text, number, colour and language control is then set from
' that single row, with null flags shown as unchecked and null texts as empty. Last, the grids are
' reloaded with the configuration ID and the texts with the model ID, all while the wait cursor is
' shown.
Imports System.IO

Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar


Imports ValvaLia

Partial Public Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pIdModel is a model ID given as text. It is turned into a number before it goes into the
    ''' SQL, and it is passed unchanged to RefreshTexte at the end. Each call overwrites whatever
    ''' the controls currently show with values from the database or the defaults.
    ''' </summary>
    Private Sub RefreshData(pIdModel As String)
        ' The wait cursor is closed at the end, after all controls and grids are filled or when filling fails.
        WaitCursor.Show(Me)
        Try
        ' Stays 0 when the model has no configuration header, and that 0 is then passed to
        ' getConfigKopfData as the lookup key.
        Dim idKopf As Integer = 0
        ' Val reads the leading number of pIdModel and CLng makes it a whole number, so only a
        ' number is appended after the literal 0. For example, "42" gives WHERE ID_MODELS=042,
        ' which compares as 42, and non-numeric text gives 00, which is 0.
        With DorlaVex.C_Data.Table(" SELECT K.ID " &
                                     " FROM JALVEVIA_APP_KONFIG_KOPF K " &
                                     "WHERE ID_MODELS=0" & CLng(Val(pIdModel)).ToString)

            ' If several headers match the model, only the first row is used. Its ID is converted
            ' implicitly to Integer.
            If .Rows.Count > 0 Then idKopf = .Rows(0).Item("ID")
        End With

        ' All controls below read only Rows(0) of this table.
        Dim dtKonfig As DataTable = SoltaRo.C_LogistikAppConfig.getConfigKopfData(idKopf)
        ' With no stored configuration, a default row is appended in memory so that the code below
        ' can always read Rows(0). This method does not write that row back to the database.
        If dtKonfig.Rows.Count = 0 Then
            With dtKonfig
                Dim drNew = .NewRow
                ' The default export target is CONFIG.xml inside the shared print temp folder.
                ' Path.Combine inserts the separator, so a folder C:\Temp gives
                ' C:\Temp\CONFIG.xml.
                drNew("EXPORTPFAD") = Path.Combine(LanviVo.C_SharedData.PathPrintTemp, "CONFIG.xml")
                drNew("TO_GALERIE") = True
                drNew("SIN_GALERIE") = True
                drNew("TDN_GALERIE") = True
                ' KARTE_GEO is the one default flag set to False, so it shows unchecked, just like
                ' any flag left DBNull.
                drNew("KARTE_GEO") = False
                drNew("LFS_PROJECT_ADD_DELETE") = True
                drNew("TA_PROJECT_ADD_DELETE") = True
                drNew("TO_AUFTRAGSENDE_AUTO") = True
                drNew("TO_ZULADEN_FILTER") = True
                ' The default language text is DE, so in the language list below the entry whose
                ' Name is DE starts checked.
                drNew("LANGUAGE") = "DE"

                ' Columns not set above keep their column default, which is DBNull unless the
                ' table defines one. The flag code below maps DBNull to unchecked and the text
                ' code maps it to an empty string.
                .Rows.Add(drNew)
            End With
        End If
        ' The "0" prefix keeps the text numeric even when ID is DBNull. An existing ID of 17 gives
        ' "017", which becomes 17. The default row has no ID, so it gives "0", which becomes 0,
        ' and the grids are then refreshed for configuration 0.
        Dim idCtrlKonfig As Integer = "0" & dtKonfig.Rows(0).Item("ID").ToString

        ' Every flag uses the same pattern: DBNull becomes False, and any other value is converted
        ' implicitly to Boolean for ValueChecked. A column name the table lacks makes Item throw
        ' an ArgumentException, so every name here must exist in what getConfigKopfData returns.
        uccToNew.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_NEU")), False, dtKonfig.Rows(0).Item("TO_NEU"))
        uccToEdit.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_EDIT")), False, dtKonfig.Rows(0).Item("TO_EDIT"))
        uccLagerort.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_LAGERORT")), False, dtKonfig.Rows(0).Item("TO_LAGERORT"))
        uccSinNew.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_NEU")), False, dtKonfig.Rows(0).Item("SIN_NEU"))
        uccSinEdit.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_EDIT")), False, dtKonfig.Rows(0).Item("SIN_EDIT"))
        uccSinAssistent.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_ASSISTENT")), False, dtKonfig.Rows(0).Item("SIN_ASSISTENT"))
        uccSINGalerie.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_GALERIE")), False, dtKonfig.Rows(0).Item("SIN_GALERIE"))
        uccTOGalerie.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_GALERIE")), False, dtKonfig.Rows(0).Item("TO_GALERIE"))
        uccTDNGalerie.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_GALERIE")), False, dtKonfig.Rows(0).Item("TDN_GALERIE"))
        uccKarteGeo.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("KARTE_GEO")), False, dtKonfig.Rows(0).Item("KARTE_GEO"))
        ' The control names and column names differ here: the LFS project column drives
        ' uccTDNProjekt, and the TA column drives uccTAProjekt.
        uccTDNProjekt.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("LFS_PROJECT_ADD_DELETE")), False, dtKonfig.Rows(0).Item("LFS_PROJECT_ADD_DELETE"))
        uccTAProjekt.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TA_PROJECT_ADD_DELETE")), False, dtKonfig.Rows(0).Item("TA_PROJECT_ADD_DELETE"))
        uccTDNKoordManuel.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_GPS_MANUAL")), False, dtKonfig.Rows(0).Item("TDN_GPS_MANUAL"))
        uccTDNCalcRest.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_REST_CALC")), False, dtKonfig.Rows(0).Item("TDN_REST_CALC"))
        uccTOAuftragEnde.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_AUFTRAGSENDE_AUTO")), False, dtKonfig.Rows(0).Item("TO_AUFTRAGSENDE_AUTO"))
        uccTOZuladenFilter.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_ZULADEN_FILTER")), False, dtKonfig.Rows(0).Item("TO_ZULADEN_FILTER"))

        uccTDNBlanko.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_BLANKO_DECLINE")), False, dtKonfig.Rows(0).Item("TDN_BLANKO_DECLINE"))
        uccTDNStorno.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_STORNO_DECLINE")), False, dtKonfig.Rows(0).Item("TDN_STORNO_DECLINE"))

        uccSINSave.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_SPEICHERN_BTN")), False, dtKonfig.Rows(0).Item("SIN_SPEICHERN_BTN"))
        uccSINDelete.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_LOESCHEN_BTN")), False, dtKonfig.Rows(0).Item("SIN_LOESCHEN_BTN"))

        uccTOSave.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_SPEICHERN_BTN")), False, dtKonfig.Rows(0).Item("TO_SPEICHERN_BTN"))
        uccTOdelete.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_LOESCHEN_BTN")), False, dtKonfig.Rows(0).Item("TO_LOESCHEN_BTN"))

        uccTDNKoordForce.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_GPS_FORCE")), False, dtKonfig.Rows(0).Item("TDN_GPS_FORCE"))
        uccTOValid.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_VALID")), False, dtKonfig.Rows(0).Item("TO_VALID"))
        uccStapel.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("STAPEL_EDIT")), False, dtKonfig.Rows(0).Item("STAPEL_EDIT"))

        uccSINZertEdit.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_CERT_EDIT")), False, dtKonfig.Rows(0).Item("SIN_CERT_EDIT"))
        uccSINZertAdd.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("SIN_CERT_ADD_DELETE")), False, dtKonfig.Rows(0).Item("SIN_CERT_ADD_DELETE"))
        uccTOZertEdit.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_CERT_EDIT")), False, dtKonfig.Rows(0).Item("TO_CERT_EDIT"))
        uccTOZertAdd.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_CERT_ADD_DELETE")), False, dtKonfig.Rows(0).Item("TO_CERT_ADD_DELETE"))
        uccTDNZertEdit.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_CERT_EDIT")), False, dtKonfig.Rows(0).Item("TDN_CERT_EDIT"))
        uccTDNZertAdd.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_CERT_ADD_DELETE")), False, dtKonfig.Rows(0).Item("TDN_CERT_ADD_DELETE"))

        uccTOSingleTDN.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_SINGLE_TDN")), False, dtKonfig.Rows(0).Item("TO_SINGLE_TDN"))
        uccTDNCENTRAL.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_NUMBER_CENTRAL")), False, dtKonfig.Rows(0).Item("TDN_NUMBER_CENTRAL"))
        uccTDNInherit.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_INHERIT")), False, dtKonfig.Rows(0).Item("TDN_INHERIT"))

        uccTOArtikel.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TO_ARTICLE_EDIT")), False, dtKonfig.Rows(0).Item("TO_ARTICLE_EDIT"))
        uccTDNArtikel.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_ARTICLE_EDIT")), False, dtKonfig.Rows(0).Item("TDN_ARTICLE_EDIT"))
        uccTDNZuladen.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_ZULADEN_DECLINE")), False, dtKonfig.Rows(0).Item("TDN_ZULADEN_DECLINE"))

        uccShowInfo.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("INFO_ANZEIGEN")), False, dtKonfig.Rows(0).Item("INFO_ANZEIGEN"))
        uccShowNews.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("NEWS_ANZEIGEN")), False, dtKonfig.Rows(0).Item("NEWS_ANZEIGEN"))

        uccTOVorfracht.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("PRETRANSP_TO_MENGE_IN_TDN")), False, dtKonfig.Rows(0).Item("PRETRANSP_TO_MENGE_IN_TDN"))

        uccTDNSlider.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TDN_KENNZEICHEN_SLIDER")), False, dtKonfig.Rows(0).Item("TDN_KENNZEICHEN_SLIDER"))
        uccCNTView.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("CNT_VIEW")), False, dtKonfig.Rows(0).Item("CNT_VIEW"))
        uccCNTEdit.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("CNT_EDIT")), False, dtKonfig.Rows(0).Item("CNT_EDIT"))
        uccCNTCopy.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("CNT_COPY")), False, dtKonfig.Rows(0).Item("CNT_COPY"))
        ' From here on, each status comes as a triple: the base flag plus its _MANUELL and _ONLINE
        ' variants. Each one is bound to the control with the matching Manuell or Online suffix.
        uccStorniert.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("STORNIERT")), False, dtKonfig.Rows(0).Item("STORNIERT"))
        uccStorniertManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("STORNIERT_MANUELL")), False, dtKonfig.Rows(0).Item("STORNIERT_MANUELL"))
        uccStorniertOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("STORNIERT_ONLINE")), False, dtKonfig.Rows(0).Item("STORNIERT_ONLINE"))
        uccAngenommen.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ANGENOMMEN")), False, dtKonfig.Rows(0).Item("ANGENOMMEN"))
        uccAngenommenManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ANGENOMMEN_MANUELL")), False, dtKonfig.Rows(0).Item("ANGENOMMEN_MANUELL"))
        uccAngenommenOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ANGENOMMEN_ONLINE")), False, dtKonfig.Rows(0).Item("ANGENOMMEN_ONLINE"))
        uccAbgelehnt.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ABGELEHNT")), False, dtKonfig.Rows(0).Item("ABGELEHNT"))
        uccAbgelehntManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ABGELEHNT_MANUELL")), False, dtKonfig.Rows(0).Item("ABGELEHNT_MANUELL"))
        uccAbgelehntOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ABGELEHNT_ONLINE")), False, dtKonfig.Rows(0).Item("ABGELEHNT_ONLINE"))
        uccUnterbrochen.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("UNTERBROCHEN")), False, dtKonfig.Rows(0).Item("UNTERBROCHEN"))
        uccUnterbrochenManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("UNTERBROCHEN_MANUELL")), False, dtKonfig.Rows(0).Item("UNTERBROCHEN_MANUELL"))
        uccUnterbrochenOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("UNTERBROCHEN_ONLINE")), False, dtKonfig.Rows(0).Item("UNTERBROCHEN_ONLINE"))
        uccAbgebrochen.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ABGEBROCHEN")), False, dtKonfig.Rows(0).Item("ABGEBROCHEN"))
        uccAbgebrochenManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ABGEBROCHEN_MANUELL")), False, dtKonfig.Rows(0).Item("ABGEBROCHEN_MANUELL"))
        uccAbgebrochenOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("ABGEBROCHEN_ONLINE")), False, dtKonfig.Rows(0).Item("ABGEBROCHEN_ONLINE"))

        uccAuftragsbeginn.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AUFTRAGSBEGINN")), False, dtKonfig.Rows(0).Item("AUFTRAGSBEGINN"))
        uccAuftragsbeginnManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AUFTRAGSBEGINN_MANUELL")), False, dtKonfig.Rows(0).Item("AUFTRAGSBEGINN_MANUELL"))
        uccAuftragsbeginnOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AUFTRAGSBEGINN_ONLINE")), False, dtKonfig.Rows(0).Item("AUFTRAGSBEGINN_ONLINE"))
        uccAuftragsende.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AUFTRAGSENDE")), False, dtKonfig.Rows(0).Item("AUFTRAGSENDE"))
        uccAuftragsendeManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AUFTRAGSENDE_MANUELL")), False, dtKonfig.Rows(0).Item("AUFTRAGSENDE_MANUELL"))
        uccAuftragsendeOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AUFTRAGSENDE_ONLINE")), False, dtKonfig.Rows(0).Item("AUFTRAGSENDE_ONLINE"))
        uccFahreInsRevier.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("FAHREINSREVIER")), False, dtKonfig.Rows(0).Item("FAHREINSREVIER"))
        uccFahreInsRevierManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("FAHREINSREVIER_MANUELL")), False, dtKonfig.Rows(0).Item("FAHREINSREVIER_MANUELL"))
        uccFahreInsRevierOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("FAHREINSREVIER_ONLINE")), False, dtKonfig.Rows(0).Item("FAHREINSREVIER_ONLINE"))
        uccLfsErstellen.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("LFSERSTELLEN")), False, dtKonfig.Rows(0).Item("LFSERSTELLEN"))
        uccLfsErstellenManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("LFSERSTELLEN_MANUELL")), False, dtKonfig.Rows(0).Item("LFSERSTELLEN_MANUELL"))
        uccLfsErstellenOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("LFSERSTELLEN_ONLINE")), False, dtKonfig.Rows(0).Item("LFSERSTELLEN_ONLINE"))

        uccAmLieferortAngekommen.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AMLIEFERORTANGEKOMMEN")), False, dtKonfig.Rows(0).Item("AMLIEFERORTANGEKOMMEN"))
        uccAmLieferortAngekommenManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AMLIEFERORTANGEKOMMEN_MANUELL")), False, dtKonfig.Rows(0).Item("AMLIEFERORTANGEKOMMEN_MANUELL"))
        uccAmLieferortAngekommenOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("AMLIEFERORTANGEKOMMEN_ONLINE")), False, dtKonfig.Rows(0).Item("AMLIEFERORTANGEKOMMEN_ONLINE"))
        uccUnterschrift.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("UNTERSCHRIFT")), False, dtKonfig.Rows(0).Item("UNTERSCHRIFT"))
        uccUnterschriftManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("UNTERSCHRIFT_MANUELL")), False, dtKonfig.Rows(0).Item("UNTERSCHRIFT_MANUELL"))
        uccUnterschriftOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("UNTERSCHRIFT_ONLINE")), False, dtKonfig.Rows(0).Item("UNTERSCHRIFT_ONLINE"))
        uccVerlasseRevier.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("VERLASSEREVIER")), False, dtKonfig.Rows(0).Item("VERLASSEREVIER"))
        uccVerlasseRevierManuell.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("VERLASSEREVIER_MANUELL")), False, dtKonfig.Rows(0).Item("VERLASSEREVIER_MANUELL"))
        uccVerlasseRevierOnline.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("VERLASSEREVIER_ONLINE")), False, dtKonfig.Rows(0).Item("VERLASSEREVIER_ONLINE"))

        ' Text fields skip the DBNull check because DBNull.ToString yields an empty string, so a
        ' null column clears the field.
        uctTOScanFeld.Value = dtKonfig.Rows(0).Item("TO_SCAN_FELD").ToString
        uctTDNPrufFeld.Value = dtKonfig.Rows(0).Item("TDN_FELD_GEPRUEFT").ToString

        ' Each transport medium pairs a text value with a mandatory flag. The flag uses the
        ' DBNull-to-False pattern.
        uctTransportmittel1.Value = dtKonfig.Rows(0).Item("TRANSPORTMITTEL_1").ToString
        uccTransportmittel1Req.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TRANSPORTMITTEL_1_MANDATORY")), False, dtKonfig.Rows(0).Item("TRANSPORTMITTEL_1_MANDATORY"))
        uctTransportmittel2.Value = dtKonfig.Rows(0).Item("TRANSPORTMITTEL_2").ToString
        uccTransportmittel2Req.ValueChecked = If(IsDBNull(dtKonfig.Rows(0).Item("TRANSPORTMITTEL_2_MANDATORY")), False, dtKonfig.Rows(0).Item("TRANSPORTMITTEL_2_MANDATORY"))

        uctFilePath.Value = dtKonfig.Rows(0).Item("EXPORTPFAD").ToString
        ' The photo count is assigned as text, so a DBNull count arrives as an empty string.
        ucnFotoCount.Value = dtKonfig.Rows(0).Item("ANZAHL_PHOTOS").ToString
        ' The stored article SQL is only shown in the memo here; this method does not run it.
        meSQLArtikel.Text = dtKonfig.Rows(0).Item("SQL_COMMAND_ARTIKEL").ToString

        uctLogoName.Value = dtKonfig.Rows(0).Item("LOGO_NAME").ToString
        ' Colours are stored as HTML colour text. Empty text clears the editor; otherwise
        ' ColorTranslator.FromHtml parses it, so "#FF0000" gives red and a name such as "Red" is
        ' accepted as well. Text it cannot parse throws, which leaves the language list and grids
        ' below unfilled.
        If dtKonfig.Rows(0).Item("FARBE_HAUPT").ToString = "" Then
            cpeFarbeHaupt.EditValue = Nothing
        Else
            cpeFarbeHaupt.EditValue = System.Drawing.ColorTranslator.FromHtml(dtKonfig.Rows(0).Item("FARBE_HAUPT").ToString)
        End If
        If dtKonfig.Rows(0).Item("FARBE_HAUPT_TEXT").ToString = "" Then
            cpeFarbeText.EditValue = Nothing
        Else
            cpeFarbeText.EditValue = System.Drawing.ColorTranslator.FromHtml(dtKonfig.Rows(0).Item("FARBE_HAUPT_TEXT").ToString)
        End If
        If dtKonfig.Rows(0).Item("FARBE_HINTERGRUND").ToString = "" Then
            cpeFarbeBackground.EditValue = Nothing
        Else
            cpeFarbeBackground.EditValue = System.Drawing.ColorTranslator.FromHtml(dtKonfig.Rows(0).Item("FARBE_HINTERGRUND").ToString)
        End If

        Dim languageList As String = dtKonfig.Rows(0).Item("LANGUAGE").ToString
        ' Clearing first keeps repeated refreshes from adding the same languages again.
        clbLanguage.Items.Clear()
        For Each ln In getLanguageList()
            ' Each language is added with its Name as the value and "Tag (Name)" as the caption,
            ' enabled. It is checked when the stored text contains its Name as a substring; with
            ' the default "DE", the entry named DE is checked.
            clbLanguage.Items.Add(ln.Name, $"{ln.Tag} ({ln.Name})", If(languageList.Contains(ln.Name), CheckState.Checked, CheckState.Unchecked), True)
        Next

        ' The grids take the configuration ID, not the model ID, so for a model without a stored
        ' configuration they load for configuration 0.
        ucTOgrid.RefreshGrid(idCtrlKonfig)
        ucTOgridFilter.RefreshGrid(idCtrlKonfig)
        ucTDNgrid.RefreshGrid(idCtrlKonfig)
        ucSINgrid.RefreshGrid(idCtrlKonfig)
        ucSINgridFilter.RefreshGrid(idCtrlKonfig)
        ucVertragGrid.RefreshGrid(idCtrlKonfig)
        ' The texts are keyed by the original model ID text, unlike the grids above.
        RefreshTexte(pIdModel)

        Finally
        ' Any exception from a column lookup, a colour parse or a grid refresh still reaches the
        ' caller after this line closes the cursor, because there is no Catch.
        WaitCursor.Close()
        End Try
    End Sub

End Class
