' Switches the settings form between a browsing state and an editing state, and opens the same
' form as a licence-only dialog. EnableButtons(True) gives the browsing state: group boxes, grids
' and option groups are locked, Close is enabled, and New, Edit and Delete appear where the tab
' allows them. EnableButtons(False) gives the editing state: inputs unlock, Save and Cancel
' enable, and tab switching is restricted. The shared bolReadOnly field also blocks the edit, add,
' delete and export buttons. Most visibility and enabling decisions read the selected pages of
' xtcSetting and xtcBRIRIVO, so the result matches the tabs selected at the time of the call.
' Lizenz clears bolReadOnly, shows only the licence tab, refreshes it and enters the browsing
' state before opening the form modally.
Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region ""

    ''' <summary>
    ''' Enable Buttons
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <remarks></remarks>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        ' Group Box
        ' -> Datenbank
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcPath)

        ' -> Vermarktung Adr
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcAdrWPV)

        ' -> Vermarktung Beleg
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, grDruckExport)

        ' -> Lizenz Key
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcLizenz_Key)

        ' -> Mail Common
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMailCommon)

        ' -> Mail FehlerProtokol
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMailFehlerProtokol)

        ' -> Mail Versand
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMailVersand)

        ' -> QGis
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcQgis)

        ' -> MAP All
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMapAll)

        ' -> LSG-JALVEVIA
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcBRIRIVO_JALVEVIA)

        ' -> LSG-JALVEVIA -> Abholadresse
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcJalveviaAbholAdr)

        ' -> LSG-JALVEVIA -> Email
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcFHPemail)

        ' -> GMAP
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcGMap)

        ' -> Ausgabe - Allgemein - Haubarkeit
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHab)

        ' -> Ausgabe - Allgemein - Stehend 20.10.2021
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcStehend)

        ' -> Backup
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcBackUp)

        ' -> Auftrag 20.04.2017
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcAuftrag)

        ' -> Vertrag 01.03.2022
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcVertrag)

        ' -> Update 18.03.2024
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcUpdate)

        ' -> Berichte -> Templates -> Käuferliste  10.06.2025
        uchRepBMKauferTemplate.ValueEnabled = Not pValue

        ' -> Berichte -> Templates -> Abrechnung Auftraggeber 01.09.2025
        uchRepBMSpeditTemplate.ValueEnabled = Not pValue

        ' bereits verrechnetes Holz mit einbeziehen  02.09.2025
        uccBereitsVerrechnetesHolz.ValueEnabled = Not pValue

        ' -> MAP Overview
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMapOverview)

        ' -> MAP Single 11.10.2023
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMapSingle)

        ' -> SyncWPV
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcSyncWPV)

        ' -> Sync  04.10.2022
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcSync)

        ' -> LogistikBM  23.11.2022
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcLogistikBM)

        ' -> Anlieferung
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcAnlieferung)

        ' -> Lieferschein
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcLieferschein)

        ' -> Transport
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcTransport)

        ' -> Special  23.02.2023
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcSonstigeVermarktung)

        ' -> 18.06.2025
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcHabMengeRundungEinzel)
        ' The second rounding group follows the same rule as the one above: it is editable only
        ' while pValue is False.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcLaengeRundungEinzel)

        ' -> Special  25.06.2025
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcAllgemein)

        ' -> Appearance
        ucAppAussehen.EnableButtons(pValue)

        ' -> Versandprofil
        uchMailVersandProfile.ValueLock = Not pValue
        ' The mail profile chooser works the other way round from the inputs: it can be used only
        ' while browsing (pValue True), and ValueLock is set to the opposite of that.
        uchMailVersandProfile.ValueEnabled = pValue
        ' Add, change and delete of mail profiles need both the browsing state and a form that is
        ' not read-only.
        btnVersandProfileDel.Enabled = pValue AndAlso Not bolReadOnly
        btnVersandProfileAdd.Enabled = pValue AndAlso Not bolReadOnly
        btnVersandProfileChange.Enabled = pValue AndAlso Not bolReadOnly

        ' -> GMAP
        gvMapProvider.OptionsBehavior.Editable = Not pValue  ' einziges Control mit Edit-Möglichkeiten in Grid
        ' Setting the whole grid view editable above would also open the LANG column. Below, that
        ' column is kept read-only in both states. The column-count check skips a grid that has no
        ' columns yet.
        rgMapAccessMode.Properties.ReadOnly = pValue
        If gvMapProvider.Columns.Count > 0 Then
            gvMapProvider.Columns.Item("LANG").OptionsColumn.AllowEdit = False
        End If

        ' The four polygon colour edits are enabled only while editing.
        ceGeoPolygonBackground.Enabled = Not pValue
        ceGeoPolygonBorder.Enabled = Not pValue
        ceGeoPolygonActBackground.Enabled = Not pValue
        ceGeoPolygonActBorder.Enabled = Not pValue

        ' Option groups use ReadOnly = pValue, so they are locked while browsing and editable
        ' while editing.
        rgDeleteLog.ReadOnly = pValue

        ' -> Germap
        rgMapAccessMode.ReadOnly = pValue

        ' -> BM  07.10.2022
        rgSTKL_Rindenabzug.ReadOnly = pValue

        ' 18.06.2025
        rgHabMengeRundungEinzel.ReadOnly = pValue
        ' Same rule for the length rounding choice as for the quantity rounding choice above.
        rgLaengeRundungEinzel.ReadOnly = pValue

        ' 25.06.2025
        rgStehUnqName.ReadOnly = pValue
        ' Both unique-name option groups and rgSI_IE_01 are editable only in the editing state.
        rgHabUnqName.ReadOnly = pValue
        rgSI_IE_01.ReadOnly = pValue

        ' The tooltip list is enabled only while editing.
        listTooltipPolter.Enabled = Not pValue
        ' CSV export of the FTP addresses runs only while browsing and only when the form is not
        ' read-only.
        sbFTP_ADR_ExportCsv.Enabled = Not bolReadOnly And pValue

        ' QGIS - Excel Pfad
        sbQGISPath.Enabled = Not pValue

        ' -> Buttons Workspace
        bbiNeu.Visibility = IIf(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathAdr.Name Or CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathWPV.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' Delete is shown only on the two sync path tabs, like New above.
        bbiLoschen.Visibility = IIf(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathAdr.Name Or CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathWPV.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' Here New is enabled only while browsing, when the form is not read-only, and on one of
        ' the two sync path tabs.
        bbiNeu.Enabled = Not bolReadOnly And pValue And (CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathAdr.Name Or CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathWPV.Name)
        ' VB's And binds tighter than Or, so the condition is (Adr tab and Adr row focused) or
        ' (WPV tab and WPV row focused) or (any other tab). On the Adr tab with a negative
        ' FocusedRowHandle, for example when no data row is focused, Edit stays disabled. On the
        ' Map tab it depends only on pValue and bolReadOnly.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And (CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathAdr.Name And gvSyncPathAdr.FocusedRowHandle >= 0 _
                                                                Or CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathWPV.Name And gvSyncPathWPV.FocusedRowHandle >= 0 _
                                                                Or CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name <> xtpSyncPathAdr.Name And CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name <> xtpSyncPathWPV.Name)
        ' Save and Cancel are enabled only in the editing state. Close below is enabled only while
        ' browsing.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        ' Delete needs a focused data row on the current sync path tab. Unlike Edit, it has no
        ' fallback for other tabs.
        bbiLoschen.Enabled = Not bolReadOnly And pValue And (CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathAdr.Name And gvSyncPathAdr.FocusedRowHandle >= 0 Or CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpSyncPathWPV.Name And gvSyncPathWPV.FocusedRowHandle >= 0)
        bbiClose.Enabled = pValue
        ' Both buttons copy bbiBearbeiten's result, so they must follow the line that sets it.
        bbiCustomMap.Enabled = bbiBearbeiten.Enabled
        bbiRepTemplateUpload.Enabled = bbiBearbeiten.Enabled

        ' Licence control
        gvLicence.OptionsBehavior.Editable = Not pValue
        ' Focused-cell highlighting is shown only when the licence grid is editable.
        gvLicence.OptionsSelection.EnableAppearanceFocusedCell = Not pValue

        ' Custom menu gr_Paket  25.01.2023
        gvCustomSP.OptionsBehavior.Editable = Not pValue
        ' The custom menu grid follows the same editing rule as the licence grid.
        gvCustomSP.OptionsSelection.EnableAppearanceFocusedCell = Not pValue

        ' letzter Speicherdatum
        ucPathSyncExport.Enabled = bbiSpeichern.Enabled  '25.10.2022
        ' Both path sync controls copy bbiSpeichern and are usable only while editing. They depend
        ' on bbiSpeichern being set earlier in this method.
        ucPathSyncImport.Enabled = bbiSpeichern.Enabled

        ' Browsing enables every tab page. Editing restricts which pages the user can switch to.
        For intI As Integer = 0 To xtcSetting.TabPages.Count - 1

            If pValue Then
                xtcSetting.TabPages(intI).PageEnabled = True
            Else
                ' If the selected tab is in this list, editing locks the user to that one page.
                Select Case CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name
                    Case xtpSyncPathAdr.Name, xtpSyncPathWPV.Name, xtpLicence.Name, xtpVermarktung.Name, xtpVertrag.Name, xtpAngebot.Name, xtpAuftrag.Name, xtpBeleg.Name, xtpBM.Name, xtpLogistik.Name, xtpAppearance.Name, xtpMailGlobal.Name
                        ' Only the page whose index equals SelectedTabPageIndex stays enabled.
                        xtcSetting.TabPages(intI).PageEnabled = xtcSetting.SelectedTabPageIndex = intI

                    ' If the selected tab is not in the list, every listed page is disabled and
                    ' the others remain available. Editing on the Map tab, for example, still
                    ' allows a move to the GMap tab but not to the Licence tab.
                    Case Else
                        Select Case CType(xtcSetting.TabPages(intI), DevExpress.XtraTab.XtraTabPage).Name
                            Case xtpSyncPathAdr.Name, xtpSyncPathWPV.Name, xtpLicence.Name, xtpVermarktung.Name, xtpVertrag.Name, xtpAngebot.Name, xtpAuftrag.Name, xtpBeleg.Name, xtpBM.Name, xtpLogistik.Name, xtpAppearance.Name, xtpMailGlobal.Name
                                xtcSetting.TabPages(intI).PageEnabled = False
                            Case Else
                                xtcSetting.TabPages(intI).PageEnabled = True
                        End Select
                End Select

            End If

        Next

        ' On the logistics tab, the inner pages other than the selected one follow pValue. Editing
        ' therefore pins the current inner page, while the selected inner page itself is left as
        ' it is.
        If CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpLogistik.Name Then
            For intI As Integer = 0 To xtcBRIRIVO.TabPages.Count - 1
                If Not xtcBRIRIVO.SelectedTabPageIndex = intI Then xtcBRIRIVO.TabPages(intI).PageEnabled = pValue
            Next
        End If

        ' The special actions group shows on the licence, map, path and general tabs. It also
        ' shows on logistics, except on the JALVEVIA and mail sub-tabs. The first check leaves it
        ' hidden when no tab is selected.
        rpgSpecialAktionen.Visible = CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage) IsNot Nothing AndAlso (CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpLicence.Name Or
                                     CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpMap.Name Or
                                     CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpPath.Name Or
                                     CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpAllgemein.Name Or
                                     (CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpLogistik.Name AndAlso
                                      Not (CType(xtcBRIRIVO.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpBRIRIVO_JALVEVIA.Name Or CType(xtcBRIRIVO.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpBririvoMail.Name)))


        ' licence button
        bbiLizenz.Enabled = pValue
        ' The licence module button also needs lcFirma_KEY to show non-empty text.
        bbiLizenzModule.Enabled = pValue And lcFirma_KEY.Text <> ""

        ' Both licence buttons appear only on the licence tab.
        bbiLizenz.Visibility = If(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpLicence.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiLizenzModule.Visibility = If(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpLicence.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ' upload report template 03.11.2021
        bbiRepTemplateUpload.Visibility = If(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpPath.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' Custom map is shown only on the Map tab.
        bbiCustomMap.Visibility = If(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpMap.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' Email text uses the same logistics rule as the special actions group: it is shown on the
        ' logistics tab except on the JALVEVIA and mail inner pages.
        bbiEmailText.Visibility = If(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpLogistik.Name AndAlso
                                      Not (CType(xtcBRIRIVO.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpBRIRIVO_JALVEVIA.Name Or CType(xtcBRIRIVO.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpBririvoMail.Name), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ' 02.12.2020
        bciPasswordDPAPI.Enabled = If(bolReadOnly, False, pValue)
        ' The DPAPI password check item is visible only on the general tab. It is enabled only
        ' while browsing on a form that is not read-only.
        bciPasswordDPAPI.Visibility = If(CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name = xtpAllgemein.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ' Moves focus to the main group of the selected tab. The custom queries tab and all tabs
        ' not listed leave focus unchanged.
        Select Case CType(xtcSetting.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Name
            Case xtpGmap.Name
                gcGMap.Focus()
            Case xtpPath.Name
                gcPath.Focus()
            Case xtpMailGlobal.Name
                gcMailCommon.Focus()
            Case xtpBRIRIVO_JALVEVIA.Name
                gcBRIRIVO_JALVEVIA.Focus()
            Case xtpIMP_EXP.Name
                gcImpExp.Focus()
            Case xtpMap.Name
                gcMapAll.Focus()
            Case xtpDBSicherung.Name
                gcBackUp.Focus()
            Case xtpAngepassteAbfragen.Name
        End Select

        ' table FORMAT 12.02.2024
        gvFormatRech.OptionsBehavior.Editable = Not pValue
        ' All format grids are editable only in the editing state.
        gvFormatVertrag.OptionsBehavior.Editable = Not pValue
        gvFormatAngebot.OptionsBehavior.Editable = Not pValue
        gvFormatAuftrag.OptionsBehavior.Editable = Not pValue
        gvFormatBeleg.OptionsBehavior.Editable = Not pValue
        gvFormatBM.OptionsBehavior.Editable = Not pValue
        gvFormatLogistikBM.OptionsBehavior.Editable = Not pValue
        gvFormatTransport.OptionsBehavior.Editable = Not pValue
        gvFormatLieferschein.OptionsBehavior.Editable = Not pValue
        gvFormatAnlieferbestatigung.OptionsBehavior.Editable = Not pValue

        ' 29.05.2024
        tsDBBeendenSpeichern.Properties.ReadOnly = pValue
        ' While browsing, both toggle switches are read-only and are also skipped by the Tab key.
        ' While editing, they are editable and reachable.
        tsDBBeendenSpeichern.TabStop = Not pValue
        tsDBBeendenSpeichernFragen.Properties.ReadOnly = pValue
        tsDBBeendenSpeichernFragen.TabStop = Not pValue

        ' 29.09.2025
        sbDokumenteRechExportieren.Enabled = bbiBearbeiten.Enabled
        ' The three document export buttons copy bbiBearbeiten's result, so they share its tab,
        ' row and read-only rules.
        sbDokumenteBMExportieren.Enabled = bbiBearbeiten.Enabled
        sbDokumentePolterFotoExportieren.Enabled = bbiBearbeiten.Enabled

    End Sub


    ''' <summary>
    ''' Lizenz Verwaltung
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Lizenz()

        ' Clearing the flag lets EnableButtons enable the buttons that bolReadOnly would otherwise
        ' block.
        bolReadOnly = False

        ' Loads the form's strings before the menu and tab setup below.
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        ' 20.05.2018 
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        ' Hides every tab page except the licence page, compared by Name. The licence tab is then
        ' the selected tab that EnableButtons evaluates.
        For i As Integer = 0 To xtcSetting.TabPages.Count - 1
            xtcSetting.TabPages(i).PageVisible = CType(xtcSetting.TabPages(i), DevExpress.XtraTab.XtraTabPage).Name = xtpLicence.Name
        Next

        ' Runs before EnableButtons, which reads lcFirma_KEY's text to decide whether the module
        ' button is enabled.
        RefreshLizenz()

        ' Starts in the browsing state: inputs locked, Close and the licence buttons enabled.
        EnableButtons(True)

        ' Opens the form modally. Lizenz returns only after the dialog closes.
        ShowDialog()

    End Sub

#End Region

End Class
