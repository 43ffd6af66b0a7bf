Partial Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Einstellungen))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.ucPathDokBMInFilesystem.TabStop = False
        Me.ucPathDokBMInFilesystem.ValueCaption = "Dok. in Filesystem$"
        Me.ucPathDokBMInFilesystem.ValueFileDialogFilter = ""
        Me.ucPathDokBMInFilesystem.ValueLock = True
        Me.ucPathDokBMInFilesystem.ValueRequired = True
        Me.gcDokRechnung.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.gcDokRechnung.Controls.Add(Me.uccDokRechInFilesystem)
        Me.gcDokRechnung.Controls.Add(Me.sbDokumenteRechExportieren)
        Me.gcDokRechnung.Controls.Add(Me.ucPathDokRechInFilesystem)
        Me.gcDokRechnung.Location = New System.Drawing.Point(5, 260)
        Me.gcDokRechnung.Name = "gcDokRechnung"
        Me.gcDokRechnung.Size = New System.Drawing.Size(578, 75)
        Me.gcDokRechnung.TabIndex = 105
        Me.gcDokRechnung.Text = "Rechnungen$"
        Me.uccDokRechInFilesystem.Location = New System.Drawing.Point(110, 30)
        Me.uccDokRechInFilesystem.Margin = New System.Windows.Forms.Padding(0)
        Me.uccDokRechInFilesystem.Name = "uccDokRechInFilesystem"
        Me.uccDokRechInFilesystem.Size = New System.Drawing.Size(20, 20)
        Me.uccDokRechInFilesystem.TabIndex = 104
        Me.uccDokRechInFilesystem.ValueAlignRight = True
        Me.uccDokRechInFilesystem.ValueNoCaption = True
        Me.sbDokumenteRechExportieren.Location = New System.Drawing.Point(140, 50)
        Me.sbDokumenteRechExportieren.Name = "sbDokumenteRechExportieren"
        Me.sbDokumenteRechExportieren.Size = New System.Drawing.Size(230, 20)
        Me.sbDokumenteRechExportieren.TabIndex = 102
        Me.sbDokumenteRechExportieren.Text = "Dokumente exportieren$"
        Me.ucPathDokRechInFilesystem.Location = New System.Drawing.Point(10, 30)
        Me.ucPathDokRechInFilesystem.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathDokRechInFilesystem.Name = "ucPathDokRechInFilesystem"
        Me.ucPathDokRechInFilesystem.Size = New System.Drawing.Size(360, 20)
        Me.ucPathDokRechInFilesystem.TabIndex = 103
        Me.ucPathDokRechInFilesystem.TabStop = False
        Me.ucPathDokRechInFilesystem.ValueCaption = "Dok. in Filesystem$"
        Me.ucPathDokRechInFilesystem.ValueFileDialogFilter = ""
        Me.ucPathDokRechInFilesystem.ValueLock = True
        Me.ucPathDokRechInFilesystem.ValueRequired = True
        Me.uctFTP_ADR_ExportCsv.Location = New System.Drawing.Point(140, 210)
        Me.uctFTP_ADR_ExportCsv.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFTP_ADR_ExportCsv.Name = "uctFTP_ADR_ExportCsv"
        Me.uctFTP_ADR_ExportCsv.Size = New System.Drawing.Size(230, 20)
        Me.uctFTP_ADR_ExportCsv.TabIndex = 98
        Me.uctFTP_ADR_ExportCsv.TabStop = False
        Me.uctFTP_ADR_ExportCsv.ValueCaptionVisible = False
        Me.uctFTP_ADR_ExportCsv.ValueLock = True
        Me.uctFTP_ADR_ExportCsv.ValueLongVisible = False
        Me.uctFTP_ADR_ExportCsv.ValueMaxLenght = 0
        Me.uctFTP_ADR_ExportCsv.ValueWidth = 230
        Me.sbFTP_ADR_ExportCsv.Location = New System.Drawing.Point(375, 210)
        Me.sbFTP_ADR_ExportCsv.Name = "sbFTP_ADR_ExportCsv"
        Me.sbFTP_ADR_ExportCsv.Size = New System.Drawing.Size(75, 20)
        Me.sbFTP_ADR_ExportCsv.TabIndex = 99
        Me.sbFTP_ADR_ExportCsv.Text = "FTP$"
        Me.uccFTP_ADR_ExportCsv.Location = New System.Drawing.Point(10, 210)
        Me.uccFTP_ADR_ExportCsv.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFTP_ADR_ExportCsv.Name = "uccFTP_ADR_ExportCsv"
        Me.uccFTP_ADR_ExportCsv.Size = New System.Drawing.Size(170, 20)
        Me.uccFTP_ADR_ExportCsv.TabIndex = 97
        Me.uccFTP_ADR_ExportCsv.TabStop = False
        Me.uccFTP_ADR_ExportCsv.ValueCaption = "Aus FTP import$"
        Me.uccFTP_ADR_ExportCsv.ValueLock = True
        Me.uccFTP_ADR_ExportCsv.ValueLongVisible = False
        Me.ucPathADR_ExportCsv.Location = New System.Drawing.Point(10, 190)
        Me.ucPathADR_ExportCsv.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathADR_ExportCsv.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathADR_ExportCsv.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathADR_ExportCsv.Name = "ucPathADR_ExportCsv"
        Me.ucPathADR_ExportCsv.Size = New System.Drawing.Size(360, 20)
        Me.ucPathADR_ExportCsv.TabIndex = 11
        Me.ucPathADR_ExportCsv.ValueCaption = "Adr.Export - Csv$"
        Me.ucPathADR_ExportCsv.ValueFileDialogFilter = ""
        Me.ucPathGisImport.Location = New System.Drawing.Point(10, 150)
        Me.ucPathGisImport.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathGisImport.Name = "ucPathGisImport"
        Me.ucPathGisImport.Size = New System.Drawing.Size(360, 20)
        Me.ucPathGisImport.TabIndex = 10
        Me.ucPathGisImport.ValueCaption = "Sicherungspfad GIS Imp.$"
        Me.ucPathGisImport.ValueFileDialogFilter = ""
        Me.ucPathAuftragVorlagen.Location = New System.Drawing.Point(10, 130)
        Me.ucPathAuftragVorlagen.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathAuftragVorlagen.Name = "ucPathAuftragVorlagen"
        Me.ucPathAuftragVorlagen.Size = New System.Drawing.Size(360, 20)
        Me.ucPathAuftragVorlagen.TabIndex = 9
        Me.ucPathAuftragVorlagen.ValueCaption = "Auftrag Vorlagen$"
        Me.ucPathAuftragVorlagen.ValueFileDialogFilter = ""
        Me.ucPathSEPA.Location = New System.Drawing.Point(10, 110)
        Me.ucPathSEPA.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathSEPA.Name = "ucPathSEPA"
        Me.ucPathSEPA.Size = New System.Drawing.Size(360, 20)
        Me.ucPathSEPA.TabIndex = 8
        Me.ucPathSEPA.ValueCaption = "SEPA XML Exportpfad$"
        Me.ucPathSEPA.ValueFileDialogFilter = ""
        Me.ucPathNGgis.Location = New System.Drawing.Point(10, 90)
        Me.ucPathNGgis.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathNGgis.Name = "ucPathNGgis"
        Me.ucPathNGgis.Size = New System.Drawing.Size(360, 20)
        Me.ucPathNGgis.TabIndex = 7
        Me.ucPathNGgis.ValueCaption = "ObneZo QGIS$"
        Me.ucPathNGgis.ValueFileDialogFilter = ""
        Me.ucPathObneZoPortServices.Location = New System.Drawing.Point(10, 70)
        Me.ucPathObneZoPortServices.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathObneZoPortServices.Name = "ucPathObneZoPortServices"
        Me.ucPathObneZoPortServices.Size = New System.Drawing.Size(360, 20)
        Me.ucPathObneZoPortServices.TabIndex = 4
        Me.ucPathObneZoPortServices.ValueCaption = "ObneZoPortServices$"
        Me.ucPathObneZoPortServices.ValueFileDialogFilter = ""
        Me.ucPathObneZoPortServices.ValueRequired = True
        Me.ucPathTemplates.Location = New System.Drawing.Point(10, 50)
        Me.ucPathTemplates.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathTemplates.Name = "ucPathTemplates"
        Me.ucPathTemplates.Size = New System.Drawing.Size(360, 20)
        Me.ucPathTemplates.TabIndex = 3
        Me.ucPathTemplates.ValueCaption = "Templates$"
        Me.ucPathTemplates.ValueFileDialogFilter = ""
        Me.ucPathTemplates.ValueRequired = True
        Me.UcPathAdresseDokumenten.Location = New System.Drawing.Point(10, 30)
        Me.UcPathAdresseDokumenten.Margin = New System.Windows.Forms.Padding(0)
        Me.UcPathAdresseDokumenten.Name = "UcPathAdresseDokumenten"
        Me.UcPathAdresseDokumenten.Size = New System.Drawing.Size(360, 20)
        Me.UcPathAdresseDokumenten.TabIndex = 2
        Me.UcPathAdresseDokumenten.ValueCaption = "Adresse Dokumenten$"
        Me.UcPathAdresseDokumenten.ValueFileDialogFilter = ""
        Me.UcPathAdresseDokumenten.ValueRequired = True
        Me.ucPathAusdruckeTemp.Location = New System.Drawing.Point(10, 10)
        Me.ucPathAusdruckeTemp.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathAusdruckeTemp.Name = "ucPathAusdruckeTemp"
        Me.ucPathAusdruckeTemp.Size = New System.Drawing.Size(360, 20)
        Me.ucPathAusdruckeTemp.TabIndex = 1
        Me.ucPathAusdruckeTemp.ValueCaption = "Ausdrucke Temp$"
        Me.ucPathAusdruckeTemp.ValueFileDialogFilter = ""
        Me.ucPathAusdruckeTemp.ValueRequired = True
        Me.xtpMap.Controls.Add(Me.xtcMapsTab)
        Me.xtpMap.Name = "xtpMap"
        Me.xtpMap.Size = New System.Drawing.Size(590, 845)
        Me.xtpMap.Text = "&Karte$"
        Me.xtcMapsTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMapsTab.Location = New System.Drawing.Point(0, 0)
        Me.xtcMapsTab.Name = "xtcMapsTab"
        Me.xtcMapsTab.SelectedTabPage = Me.xtpKarteGlobal
        Me.xtcMapsTab.Size = New System.Drawing.Size(590, 845)
        Me.xtcMapsTab.TabIndex = 2
        Me.xtcMapsTab.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpKarteGlobal, Me.xtpQgis, Me.xtpGmap})
        Me.xtpKarteGlobal.Controls.Add(Me.gcMapAll)
        Me.xtpKarteGlobal.Name = "xtpKarteGlobal"
        Me.xtpKarteGlobal.Size = New System.Drawing.Size(588, 820)
        Me.xtpKarteGlobal.Text = "Karte$"
        Me.gcMapAll.Controls.Add(Me.gcGeoPoiActive)
        Me.gcMapAll.Controls.Add(Me.gcGeoPoi)
        Me.gcMapAll.Controls.Add(Me.uchWgs84Format)
        Me.gcMapAll.Controls.Add(Me.gcGeoPolygonActive)
        Me.gcMapAll.Controls.Add(Me.gcGeoPolygon)
        Me.gcMapAll.Controls.Add(Me.uchMapSrid)
        Me.gcMapAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMapAll.Location = New System.Drawing.Point(0, 0)
        Me.gcMapAll.Name = "gcMapAll"
        Me.gcMapAll.ShowCaption = False
        Me.gcMapAll.Size = New System.Drawing.Size(588, 820)
        Me.gcMapAll.TabIndex = 0
        Me.gcMapAll.Text = "GroupControl1"
        Me.gcGeoPoiActive.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.gcGeoPoiActive.Controls.Add(Me.uchGeoPOIActMarker)
        Me.gcGeoPoiActive.Controls.Add(Me.ucnGeoPOIActToolTipSize)
        Me.gcGeoPoiActive.Location = New System.Drawing.Point(5, 390)
        Me.gcGeoPoiActive.Name = "gcGeoPoiActive"
        Me.gcGeoPoiActive.Size = New System.Drawing.Size(578, 75)
        Me.gcGeoPoiActive.TabIndex = 3
        Me.gcGeoPoiActive.Text = "Punkt Active$"
        Me.uchGeoPOIActMarker.Location = New System.Drawing.Point(10, 30)
        Me.uchGeoPOIActMarker.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGeoPOIActMarker.Name = "uchGeoPOIActMarker"
        Me.uchGeoPOIActMarker.Size = New System.Drawing.Size(340, 20)
        Me.uchGeoPOIActMarker.TabIndex = 0
        Me.uchGeoPOIActMarker.ValueAsComboBox = True
        Me.uchGeoPOIActMarker.ValueCaption = "Punkttyp$"
        Me.uchGeoPOIActMarker.valueDataTableSQL = Nothing
        Me.uchGeoPOIActMarker.ValueModel = Nothing
        Me.uchGeoPOIActMarker.ValueRequired = True
        Me.ucnGeoPOIActToolTipSize.Location = New System.Drawing.Point(10, 50)
        Me.ucnGeoPOIActToolTipSize.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGeoPOIActToolTipSize.Name = "ucnGeoPOIActToolTipSize"
        Me.ucnGeoPOIActToolTipSize.Size = New System.Drawing.Size(340, 20)
        Me.ucnGeoPOIActToolTipSize.TabIndex = 1
        Me.ucnGeoPOIActToolTipSize.ValueCaption = "ToolTips Schritgrosse$"
        Me.ucnGeoPOIActToolTipSize.ValueRequired = True
        Me.ucnGeoPOIActToolTipSize.ValueSize = 2
        Me.gcGeoPoi.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.gcGeoPoi.Controls.Add(Me.uchGeoPOIMarker)
        Me.gcGeoPoi.Controls.Add(Me.ucnGeoPOIToolTipSize)
        Me.gcGeoPoi.Location = New System.Drawing.Point(5, 310)
        Me.gcGeoPoi.Name = "gcGeoPoi"
        Me.gcGeoPoi.Size = New System.Drawing.Size(578, 75)
        Me.gcGeoPoi.TabIndex = 2
        Me.gcGeoPoi.Text = "Punkt$"
        Me.uchGeoPOIMarker.Location = New System.Drawing.Point(10, 30)
        Me.uchGeoPOIMarker.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGeoPOIMarker.Name = "uchGeoPOIMarker"
        Me.uchGeoPOIMarker.Size = New System.Drawing.Size(340, 20)
        Me.uchGeoPOIMarker.TabIndex = 0
        Me.uchGeoPOIMarker.ValueAsComboBox = True
        Me.uchGeoPOIMarker.ValueCaption = "Punkttyp$"
        Me.uchGeoPOIMarker.valueDataTableSQL = Nothing
        Me.uchGeoPOIMarker.ValueModel = Nothing
        Me.uchGeoPOIMarker.ValueRequired = True
        Me.ucnGeoPOIToolTipSize.Location = New System.Drawing.Point(10, 50)
        Me.ucnGeoPOIToolTipSize.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGeoPOIToolTipSize.Name = "ucnGeoPOIToolTipSize"
        Me.ucnGeoPOIToolTipSize.Size = New System.Drawing.Size(340, 20)
        Me.ucnGeoPOIToolTipSize.TabIndex = 1
        Me.ucnGeoPOIToolTipSize.ValueCaption = "ToolTips Schritgrosse$"
        Me.ucnGeoPOIToolTipSize.ValueRequired = True
        Me.ucnGeoPOIToolTipSize.ValueSize = 2
        Me.uchWgs84Format.Location = New System.Drawing.Point(10, 30)
        Me.uchWgs84Format.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWgs84Format.Name = "uchWgs84Format"
        Me.uchWgs84Format.Size = New System.Drawing.Size(340, 20)
        Me.uchWgs84Format.TabIndex = 5
        Me.uchWgs84Format.ValueCaption = "WGS 84 Format$"
        Me.uchWgs84Format.valueDataTableSQL = Nothing
        Me.uchWgs84Format.ValueModel = Nothing
        Me.gcGeoPolygonActive.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.gcGeoPolygonActive.Controls.Add(Me.lclcGeoPolygonActBorder)
        Me.gcGeoPolygonActive.Controls.Add(Me.lcGeoPolygonActBackground)
        Me.gcGeoPolygonActive.Controls.Add(Me.ucnGeoPolygonActBorderWidth)
        Me.gcGeoPolygonActive.Controls.Add(Me.ucnGeoPolygonActBckgTransparent)
        Me.gcGeoPolygonActive.Controls.Add(Me.ceGeoPolygonActBorder)
        Me.gcGeoPolygonActive.Controls.Add(Me.ceGeoPolygonActBackground)
        Me.gcGeoPolygonActive.Location = New System.Drawing.Point(5, 190)
        Me.gcGeoPolygonActive.Name = "gcGeoPolygonActive"
        Me.gcGeoPolygonActive.Size = New System.Drawing.Size(578, 115)
        Me.gcGeoPolygonActive.TabIndex = 1
        Me.gcGeoPolygonActive.Text = "Polygon Active$"
        Me.lclcGeoPolygonActBorder.Location = New System.Drawing.Point(10, 75)
        Me.lclcGeoPolygonActBorder.Name = "lclcGeoPolygonActBorder"
        Me.lclcGeoPolygonActBorder.Size = New System.Drawing.Size(64, 13)
        Me.lclcGeoPolygonActBorder.TabIndex = 6
        Me.lclcGeoPolygonActBorder.Text = "Border color$"
        Me.lcGeoPolygonActBackground.Location = New System.Drawing.Point(10, 35)
        Me.lcGeoPolygonActBackground.Name = "lcGeoPolygonActBackground"
        Me.lcGeoPolygonActBackground.Size = New System.Drawing.Size(88, 13)
        Me.lcGeoPolygonActBackground.TabIndex = 5
        Me.lcGeoPolygonActBackground.Text = "Background color$"
        Me.ucnGeoPolygonActBorderWidth.Location = New System.Drawing.Point(10, 90)
        Me.ucnGeoPolygonActBorderWidth.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGeoPolygonActBorderWidth.Name = "ucnGeoPolygonActBorderWidth"
        Me.ucnGeoPolygonActBorderWidth.Size = New System.Drawing.Size(340, 20)
        Me.ucnGeoPolygonActBorderWidth.TabIndex = 3
        Me.ucnGeoPolygonActBorderWidth.ValueCaption = "Border width$"
        Me.ucnGeoPolygonActBorderWidth.ValueSize = 1
        Me.ucnGeoPolygonActBckgTransparent.Location = New System.Drawing.Point(10, 50)
        Me.ucnGeoPolygonActBckgTransparent.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGeoPolygonActBckgTransparent.Name = "ucnGeoPolygonActBckgTransparent"
        Me.ucnGeoPolygonActBckgTransparent.Size = New System.Drawing.Size(340, 20)
        Me.ucnGeoPolygonActBckgTransparent.TabIndex = 1
        Me.ucnGeoPolygonActBckgTransparent.ValueCaption = "Background transparent$"
        Me.ucnGeoPolygonActBckgTransparent.ValueSize = 2
        Me.ceGeoPolygonActBorder.EditValue = System.Drawing.Color.Empty
        Me.ceGeoPolygonActBorder.Location = New System.Drawing.Point(110, 70)
        Me.ceGeoPolygonActBorder.Name = "ceGeoPolygonActBorder"
        CType(Me.ceGeoPolygonActBorder.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        CType(Me.ceGeoPolygonActBorder.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceGeoPolygonActBorder.Properties.StoreColorAsInteger = True
        Me.ceGeoPolygonActBorder.Size = New System.Drawing.Size(235, 20)
        Me.ceGeoPolygonActBorder.TabIndex = 2
        Me.ceGeoPolygonActBackground.EditValue = System.Drawing.Color.Empty
        Me.ceGeoPolygonActBackground.Location = New System.Drawing.Point(110, 30)
        Me.ceGeoPolygonActBackground.Name = "ceGeoPolygonActBackground"
        CType(Me.ceGeoPolygonActBackground.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        CType(Me.ceGeoPolygonActBackground.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceGeoPolygonActBackground.Properties.StoreColorAsInteger = True
        Me.ceGeoPolygonActBackground.Size = New System.Drawing.Size(235, 20)
        Me.ceGeoPolygonActBackground.TabIndex = 0
        Me.gcGeoPolygon.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.gcGeoPolygon.Controls.Add(Me.lcGeoPolygonBorder)
        Me.gcGeoPolygon.Controls.Add(Me.lcGeoPolygonBackground)
        Me.gcGeoPolygon.Controls.Add(Me.ucnGeoPolygonBorderWidth)
        Me.gcGeoPolygon.Controls.Add(Me.ucnGeoPolygonBckgTransparent)
        Me.gcGeoPolygon.Controls.Add(Me.ceGeoPolygonBorder)
        Me.gcGeoPolygon.Controls.Add(Me.ceGeoPolygonBackground)
        Me.gcGeoPolygon.Location = New System.Drawing.Point(5, 70)
        Me.gcGeoPolygon.Name = "gcGeoPolygon"
        Me.gcGeoPolygon.Size = New System.Drawing.Size(578, 115)
        Me.gcGeoPolygon.TabIndex = 0
        Me.gcGeoPolygon.Text = "Polygon$"
        Me.lcGeoPolygonBorder.Location = New System.Drawing.Point(10, 75)
        Me.lcGeoPolygonBorder.Name = "lcGeoPolygonBorder"
        Me.lcGeoPolygonBorder.Size = New System.Drawing.Size(64, 13)
        Me.lcGeoPolygonBorder.TabIndex = 6
        Me.lcGeoPolygonBorder.Text = "Border color$"
        Me.lcGeoPolygonBackground.Location = New System.Drawing.Point(10, 35)
        Me.lcGeoPolygonBackground.Name = "lcGeoPolygonBackground"
        Me.lcGeoPolygonBackground.Size = New System.Drawing.Size(88, 13)
        Me.lcGeoPolygonBackground.TabIndex = 5
        Me.lcGeoPolygonBackground.Text = "Background color$"
        Me.ucnGeoPolygonBorderWidth.Location = New System.Drawing.Point(10, 90)
        Me.ucnGeoPolygonBorderWidth.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGeoPolygonBorderWidth.Name = "ucnGeoPolygonBorderWidth"
        Me.ucnGeoPolygonBorderWidth.Size = New System.Drawing.Size(340, 20)
        Me.ucnGeoPolygonBorderWidth.TabIndex = 3
        Me.ucnGeoPolygonBorderWidth.ValueCaption = "Border width$"
        Me.ucnGeoPolygonBorderWidth.ValueSize = 1
        Me.ucnGeoPolygonBckgTransparent.Location = New System.Drawing.Point(10, 50)
        Me.ucnGeoPolygonBckgTransparent.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnGeoPolygonBckgTransparent.Name = "ucnGeoPolygonBckgTransparent"
        Me.ucnGeoPolygonBckgTransparent.Size = New System.Drawing.Size(340, 20)
        Me.ucnGeoPolygonBckgTransparent.TabIndex = 1
        Me.ucnGeoPolygonBckgTransparent.ValueCaption = "Background transparent$"
        Me.ucnGeoPolygonBckgTransparent.ValueSize = 2
        Me.ceGeoPolygonBorder.EditValue = System.Drawing.Color.Empty
        Me.ceGeoPolygonBorder.Location = New System.Drawing.Point(110, 70)
        Me.ceGeoPolygonBorder.Name = "ceGeoPolygonBorder"
        CType(Me.ceGeoPolygonBorder.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        CType(Me.ceGeoPolygonBorder.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceGeoPolygonBorder.Properties.StoreColorAsInteger = True
        Me.ceGeoPolygonBorder.Size = New System.Drawing.Size(235, 20)
        Me.ceGeoPolygonBorder.TabIndex = 2
        Me.ceGeoPolygonBackground.EditValue = System.Drawing.Color.Empty
        Me.ceGeoPolygonBackground.Location = New System.Drawing.Point(110, 30)
        Me.ceGeoPolygonBackground.Name = "ceGeoPolygonBackground"
        CType(Me.ceGeoPolygonBackground.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        CType(Me.ceGeoPolygonBackground.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceGeoPolygonBackground.Properties.StoreColorAsInteger = True
        Me.ceGeoPolygonBackground.Size = New System.Drawing.Size(235, 20)
        Me.ceGeoPolygonBackground.TabIndex = 0
        Me.uchMapSrid.Location = New System.Drawing.Point(10, 10)
        Me.uchMapSrid.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMapSrid.Name = "uchMapSrid"
        Me.uchMapSrid.Size = New System.Drawing.Size(340, 20)
        Me.uchMapSrid.TabIndex = 4
        Me.uchMapSrid.ValueCaption = "Standard SRID$"
        Me.uchMapSrid.valueDataTableSQL = Nothing
        Me.uchMapSrid.ValueModel = Nothing
        Me.xtpQgis.Controls.Add(Me.gcQgis)
        Me.xtpQgis.Name = "xtpQgis"
        Me.xtpQgis.Size = New System.Drawing.Size(588, 820)
        Me.xtpQgis.Text = "Q-Gis$"
        Me.gcQgis.Controls.Add(Me.sbQGISPath)
        Me.gcQgis.Controls.Add(Me.uctGISPath)
        Me.gcQgis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcQgis.Location = New System.Drawing.Point(0, 0)
        Me.gcQgis.Name = "gcQgis"
        Me.gcQgis.ShowCaption = False
        Me.gcQgis.Size = New System.Drawing.Size(588, 820)
        Me.gcQgis.TabIndex = 1
        Me.gcQgis.Text = "GroupControl2"
        Me.sbQGISPath.Location = New System.Drawing.Point(355, 10)
        Me.sbQGISPath.Name = "sbQGISPath"
        Me.sbQGISPath.Size = New System.Drawing.Size(30, 20)
        Me.sbQGISPath.TabIndex = 1
        Me.sbQGISPath.Text = "..."
        Me.uctGISPath.Location = New System.Drawing.Point(10, 10)
        Me.uctGISPath.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGISPath.Name = "uctGISPath"
        Me.uctGISPath.Size = New System.Drawing.Size(340, 20)
        Me.uctGISPath.TabIndex = 0
        Me.uctGISPath.TabStop = False
        Me.uctGISPath.ValueCaption = "QGIS Template$"
        Me.uctGISPath.ValueLock = True
        Me.uctGISPath.ValueMaxLenght = 0
        Me.uctGISPath.ValueSizeLong = True
        Me.xtpGmap.Controls.Add(Me.lcMapLicence)
        Me.xtpGmap.Controls.Add(Me.gcGMap)
        Me.xtpGmap.Controls.Add(Me.gcMapProvider)
        Me.xtpGmap.Name = "xtpGmap"
        Me.xtpGmap.Size = New System.Drawing.Size(588, 820)
        Me.xtpGmap.Text = "Gmap$"
        Me.lcMapLicence.AllowHtmlString = True
        Me.lcMapLicence.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcMapLicence.Appearance.Options.UseTextOptions = True
        Me.lcMapLicence.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcMapLicence.Location = New System.Drawing.Point(5, 330)
        Me.lcMapLicence.Name = "lcMapLicence"
        Me.lcMapLicence.Size = New System.Drawing.Size(407, 169)
        Me.lcMapLicence.TabIndex = 8
        Me.lcMapLicence.Text = resources.GetString("lcMapLicence.Text")
        Me.gcGMap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcGMap.Controls.Add(Me.uccNavLogDemo)
        Me.gcGMap.Controls.Add(Me.lcMapAccessMode)
        Me.gcGMap.Controls.Add(Me.rgMapAccessMode)
        Me.gcGMap.Controls.Add(Me.uctNavLog_User)
        Me.gcGMap.Location = New System.Drawing.Point(5, 250)
        Me.gcGMap.Name = "gcGMap"
        Me.gcGMap.ShowCaption = False
        Me.gcGMap.Size = New System.Drawing.Size(437, 75)
        Me.gcGMap.TabIndex = 6
        Me.gcGMap.Text = "GroupControl1"
        Me.uccNavLogDemo.Location = New System.Drawing.Point(10, 50)
        Me.uccNavLogDemo.Margin = New System.Windows.Forms.Padding(0)
        Me.uccNavLogDemo.Name = "uccNavLogDemo"
        Me.uccNavLogDemo.Size = New System.Drawing.Size(340, 20)
        Me.uccNavLogDemo.TabIndex = 1
        Me.uccNavLogDemo.ValueCaption = "Navlog Latschbacher$"
        Me.uccNavLogDemo.ValueCaptionToolTip = "Navlog Demo Latschbacher$"
        Me.lcMapAccessMode.Location = New System.Drawing.Point(10, 15)
        Me.lcMapAccessMode.Name = "lcMapAccessMode"
        Me.lcMapAccessMode.Size = New System.Drawing.Size(97, 13)
        Me.lcMapAccessMode.TabIndex = 2
        Me.lcMapAccessMode.Text = "Karte Access Mode$"
        Me.rgMapAccessMode.Location = New System.Drawing.Point(110, 10)
        Me.rgMapAccessMode.MenuManager = Me.rcEinstell
        Me.rgMapAccessMode.Name = "rgMapAccessMode"
        Me.rgMapAccessMode.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Server&&Cache$", True, "SERVER_CACHE"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Server$", True, "SERVER"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Cache$", True, "CACHE")})
        Me.rgMapAccessMode.Size = New System.Drawing.Size(290, 20)
        Me.rgMapAccessMode.TabIndex = 1
        Me.uctNavLog_User.Location = New System.Drawing.Point(10, 30)
        Me.uctNavLog_User.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNavLog_User.Name = "uctNavLog_User"
        Me.uctNavLog_User.Size = New System.Drawing.Size(340, 20)
        Me.uctNavLog_User.TabIndex = 0
        Me.uctNavLog_User.ValueCaption = "NavLog Benutzer$"
        Me.uctNavLog_User.ValueMaxLenght = 50
        Me.uctNavLog_User.ValueSizeLong = True
        Me.gcMapProvider.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMapProvider.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcMapProvider.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcMapProvider.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcMapProvider.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcMapProvider.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.gcMapProvider.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcMapProvider.Location = New System.Drawing.Point(5, 5)
        Me.gcMapProvider.MainView = Me.gvMapProvider
        Me.gcMapProvider.Name = "gcMapProvider"
        Me.gcMapProvider.Size = New System.Drawing.Size(437, 240)
        Me.gcMapProvider.TabIndex = 7
        Me.gcMapProvider.UseEmbeddedNavigator = True
        Me.gcMapProvider.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMapProvider})
        Me.gvMapProvider.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvMapProvider.GridControl = Me.gcMapProvider
        Me.gvMapProvider.Name = "gvMapProvider"
        Me.gvMapProvider.OptionsCustomization.AllowColumnMoving = False
        Me.gvMapProvider.OptionsCustomization.AllowFilter = False
        Me.gvMapProvider.OptionsCustomization.AllowGroup = False
        Me.gvMapProvider.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvMapProvider.OptionsCustomization.AllowRowSizing = True
        Me.gvMapProvider.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvMapProvider.OptionsView.ShowGroupPanel = False
        Me.xtpLicence.Controls.Add(Me.gcLizenz_Key)
        Me.xtpLicence.Name = "xtpLicence"
        Me.xtpLicence.Size = New System.Drawing.Size(590, 845)
        Me.xtpLicence.Text = "Licence$"
        Me.gcLizenz_Key.Controls.Add(Me.lcFirma_KEY)
        Me.gcLizenz_Key.Controls.Add(Me.lcLIZENZ_KEY)
        Me.gcLizenz_Key.Controls.Add(Me.lcLizenzFur)
        Me.gcLizenz_Key.Controls.Add(Me.lcFirma_PLZORT)
        Me.gcLizenz_Key.Controls.Add(Me.lcFirma_Strasse)
        Me.gcLizenz_Key.Controls.Add(Me.lcFirma_Name)
        Me.gcLizenz_Key.Controls.Add(Me.gcLicence)
        Me.gcLizenz_Key.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLizenz_Key.Location = New System.Drawing.Point(0, 0)
        Me.gcLizenz_Key.Name = "gcLizenz_Key"
        Me.gcLizenz_Key.ShowCaption = False
        Me.gcLizenz_Key.Size = New System.Drawing.Size(590, 845)
        Me.gcLizenz_Key.TabIndex = 22
        Me.lcFirma_KEY.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_KEY.Appearance.Options.UseFont = True
        Me.lcFirma_KEY.Location = New System.Drawing.Point(100, 5)
        Me.lcFirma_KEY.Name = "lcFirma_KEY"
        Me.lcFirma_KEY.Size = New System.Drawing.Size(170, 16)
        Me.lcFirma_KEY.TabIndex = 1016
        Me.lcFirma_KEY.Text = "45454-5656-654544-4554"
        Me.lcLIZENZ_KEY.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lcLIZENZ_KEY.Appearance.Options.UseFont = True
        Me.lcLIZENZ_KEY.Location = New System.Drawing.Point(10, 5)
        Me.lcLIZENZ_KEY.Name = "lcLIZENZ_KEY"
        Me.lcLIZENZ_KEY.Size = New System.Drawing.Size(67, 16)
        Me.lcLIZENZ_KEY.TabIndex = 1015
        Me.lcLIZENZ_KEY.Text = "Lizenz-Key$"
        Me.lcLizenzFur.Location = New System.Drawing.Point(10, 30)
        Me.lcLizenzFur.Name = "lcLizenzFur"
        Me.lcLizenzFur.Size = New System.Drawing.Size(157, 13)
        Me.lcLizenzFur.TabIndex = 1014
        Me.lcLizenzFur.Text = "Dieses Produkt ist lizenziert für:$"
        Me.lcFirma_PLZORT.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_PLZORT.Appearance.Options.UseFont = True
        Me.lcFirma_PLZORT.Location = New System.Drawing.Point(100, 90)
        Me.lcFirma_PLZORT.Name = "lcFirma_PLZORT"
        Me.lcFirma_PLZORT.Size = New System.Drawing.Size(90, 16)
        Me.lcFirma_PLZORT.TabIndex = 1013
        Me.lcFirma_PLZORT.Text = "Firma_PLZORT"
        Me.lcFirma_Strasse.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_Strasse.Appearance.Options.UseFont = True
        Me.lcFirma_Strasse.Location = New System.Drawing.Point(100, 70)
        Me.lcFirma_Strasse.Name = "lcFirma_Strasse"
        Me.lcFirma_Strasse.Size = New System.Drawing.Size(92, 16)
        Me.lcFirma_Strasse.TabIndex = 1012
        Me.lcFirma_Strasse.Text = "Firma_Strasse"
        Me.lcFirma_Name.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lcFirma_Name.Appearance.Options.UseFont = True
        Me.lcFirma_Name.Location = New System.Drawing.Point(100, 50)
        Me.lcFirma_Name.Name = "lcFirma_Name"
        Me.lcFirma_Name.Size = New System.Drawing.Size(77, 16)
        Me.lcFirma_Name.TabIndex = 1011
        Me.lcFirma_Name.Text = "Firma_Name"
        Me.gcLicence.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLicence.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
        Me.gcLicence.Location = New System.Drawing.Point(5, 110)
        Me.gcLicence.MainView = Me.gvLicence
        Me.gcLicence.Name = "gcLicence"
        Me.gcLicence.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1})
        Me.gcLicence.Size = New System.Drawing.Size(580, 730)
        Me.gcLicence.TabIndex = 1009
        Me.gcLicence.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLicence})
        Me.gvLicence.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.gvLicence.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.gvLicence.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCAP, Me.colANZAHL, Me.colMODULE_KEY, Me.colMODULE})
        Me.gvLicence.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLicence.FooterPanelHeight = 100
        Me.gvLicence.GridControl = Me.gcLicence
        Me.gvLicence.Name = "gvLicence"
        Me.gvLicence.OptionsBehavior.FocusLeaveOnTab = True
        Me.gvLicence.OptionsCustomization.AllowColumnMoving = False
        Me.gvLicence.OptionsCustomization.AllowFilter = False
        Me.gvLicence.OptionsCustomization.AllowGroup = False
        Me.gvLicence.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvLicence.OptionsCustomization.AllowSort = False
        Me.gvLicence.OptionsFind.AllowFindPanel = False
        Me.gvLicence.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvLicence.OptionsMenu.ShowAutoFilterRowItem = False
        Me.gvLicence.OptionsMenu.ShowSplitItem = False
        Me.gvLicence.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvLicence.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gvLicence.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.gvLicence.OptionsView.ShowGroupPanel = False
        Me.colCAP.Caption = "Module$"
        Me.colCAP.FieldName = "CAP"
        Me.colCAP.Name = "colCAP"
        Me.colCAP.OptionsColumn.AllowFocus = False
        Me.colCAP.OptionsColumn.ReadOnly = True
        Me.colCAP.Visible = True
        Me.colCAP.VisibleIndex = 0
        Me.colANZAHL.Caption = "Anzahl$"
        Me.colANZAHL.ColumnEdit = Me.RepositoryItemSpinEdit1
        Me.colANZAHL.FieldName = "ANZAHL"
        Me.colANZAHL.Name = "colANZAHL"
        Me.colANZAHL.Visible = True
        Me.colANZAHL.VisibleIndex = 1
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.IsFloatValue = False
        CType(Me.RepositoryItemSpinEdit1, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "N00"
        CType(Me.RepositoryItemSpinEdit1, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 2
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        Me.colMODULE_KEY.AppearanceCell.Options.UseTextOptions = True
        Me.colMODULE_KEY.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colMODULE_KEY.Caption = "Key$"
        Me.colMODULE_KEY.FieldName = "MODULE_KEY"
        Me.colMODULE_KEY.Name = "colMODULE_KEY"
        Me.colMODULE_KEY.OptionsColumn.AllowFocus = False
        Me.colMODULE_KEY.OptionsColumn.ReadOnly = True
        Me.colMODULE_KEY.Visible = True
        Me.colMODULE_KEY.VisibleIndex = 2
        Me.colMODULE.Caption = "MODULE"
        Me.colMODULE.FieldName = "MODULE"
        Me.colMODULE.Name = "colMODULE"
        Me.xtpAngebot.Controls.Add(Me.gcAngebot)
        Me.xtpAngebot.Name = "xtpAngebot"
        Me.xtpAngebot.Size = New System.Drawing.Size(590, 845)
        Me.xtpAngebot.Text = "Angebot$"
        Me.gcAngebot.Controls.Add(Me.tlpAngebot)
        Me.gcAngebot.Controls.Add(Me.gcFormatAngebot)
        Me.gcAngebot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAngebot.Location = New System.Drawing.Point(0, 0)
        Me.gcAngebot.Name = "gcAngebot"
        Me.gcAngebot.ShowCaption = False
        Me.gcAngebot.Size = New System.Drawing.Size(590, 845)
        Me.gcAngebot.TabIndex = 1
        Me.tlpAngebot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpAngebot.ColumnCount = 1
        Me.tlpAngebot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAngebot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAngebot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAngebot.Location = New System.Drawing.Point(5, 576)
        Me.tlpAngebot.Name = "tlpAngebot"
        Me.tlpAngebot.RowCount = 1
        Me.tlpAngebot.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAngebot.Size = New System.Drawing.Size(578, 260)
        Me.tlpAngebot.TabIndex = 20
        Me.gcFormatAngebot.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode1.RelationName = "Level1"
        Me.gcFormatAngebot.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcFormatAngebot.Location = New System.Drawing.Point(5, 5)
        Me.gcFormatAngebot.MainView = Me.gvFormatAngebot
        Me.gcFormatAngebot.Name = "gcFormatAngebot"
        Me.gcFormatAngebot.Size = New System.Drawing.Size(578, 564)
        Me.gcFormatAngebot.TabIndex = 13
        Me.gcFormatAngebot.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFormatAngebot})
        Me.gvFormatAngebot.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvFormatAngebot.GridControl = Me.gcFormatAngebot
        Me.gvFormatAngebot.Name = "gvFormatAngebot"
        Me.gvFormatAngebot.OptionsCustomization.AllowColumnMoving = False
        Me.gvFormatAngebot.OptionsCustomization.AllowFilter = False
        Me.gvFormatAngebot.OptionsCustomization.AllowSort = False
        Me.gvFormatAngebot.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvFormatAngebot.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.gvFormatAngebot.OptionsView.ColumnAutoWidth = False
        Me.gvFormatAngebot.OptionsView.ShowGroupPanel = False
        Me.xtpVermarktung.Controls.Add(Me.gcSonstigeVermarktung)
        Me.xtpVermarktung.Name = "xtpVermarktung"
        Me.xtpVermarktung.Size = New System.Drawing.Size(590, 845)
        Me.xtpVermarktung.Text = "Vermarktung$"
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcVermittlungPreise)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccVermittlungPreise)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcRechPreisVertrag)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccRechPreisVertrag)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcStSkontoArtikelDeakt)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccStSkontoArtikelDeakt)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcStSkontoHolzDeakt)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccStSkontoHolzDeakt)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcStornoMinus)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccStornoMinus)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcBelegFurStorno)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccBelegFurStorno)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcZuschlageMitElosrel)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccZuschlageMitElosrel)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcGutschriftenLoschen)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccGutschriftenLoschen)
        Me.gcSonstigeVermarktung.Controls.Add(Me.lcAktiv_SI_RE_03)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccAktiv_SI_RE_03)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccRechnungDruckGesspert)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccIncotermMatrix)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccRechAbschlagUnbegrenzt)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uctXSDSepaAbrechnung)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uctXSDSepaRechnung)
        Me.gcSonstigeVermarktung.Controls.Add(Me.uccRechnungStorno)
    End Sub

End Class
