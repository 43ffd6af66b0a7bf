Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.svgImageLarge.Add("travel_doorhanger", "MidetorSVGImageGallery.Icons.travel_doorhanger.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_map", "MidetorSVGImageGallery.Icons.travel_map.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_passport", "MidetorSVGImageGallery.Icons.travel_passport.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_train", "MidetorSVGImageGallery.Icons.travel_train.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("travel_walk", "MidetorSVGImageGallery.Icons.travel_walk.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("treemap", "MidetorSVGImageGallery.Icons.treemap.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("undo", "MidetorSVGImageGallery.Icons.undo.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("ungroup", "MidetorSVGImageGallery.Icons.ungroup.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("unpinbutton", "MidetorSVGImageGallery.Icons.unpinbutton.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("workinghours", "MidetorSVGImageGallery.Icons.workinghours.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("yaxissettings", "MidetorSVGImageGallery.Icons.yaxissettings.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Attach", "MidetorSVGImageGallery.Icons.Actions_Attach.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag-yellow", "MidetorSVGImageGallery.Icons.actions_flag-yellow.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_blue", "MidetorSVGImageGallery.Icons.actions_flag_blue.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_green", "MidetorSVGImageGallery.Icons.actions_flag_green.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("adddatasource", "MidetorSVGImageGallery.Icons.adddatasource.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("addquery", "MidetorSVGImageGallery.Icons.addquery.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("alignmentcentercenter", "MidetorSVGImageGallery.Icons.alignmentcentercenter.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Business_Target", "MidetorSVGImageGallery.Icons.Business_Target.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("CalcBool", "MidetorSVGImageGallery.Icons.CalcBool.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("charttype_polarline", "MidetorSVGImageGallery.Icons.charttype_polarline.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radararea", "MidetorSVGImageGallery.Icons.charttype_radararea.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radarline", "MidetorSVGImageGallery.Icons.charttype_radarline.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("deletedatasource", "MidetorSVGImageGallery.Icons.deletedatasource.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("enableclustering", "MidetorSVGImageGallery.Icons.enableclustering.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("ExportToXLSX", "MidetorSVGImageGallery.Icons.ExportToXLSX.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("first", "MidetorSVGImageGallery.Icons.first.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("last", "MidetorSVGImageGallery.Icons.last.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("mapit_blue", "MidetorSVGImageGallery.Icons.mapit_blue.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("mapit_green", "MidetorSVGImageGallery.Icons.mapit_green.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("mapit_yellow", "MidetorSVGImageGallery.Icons.mapit_yellow.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("multiplemasterfilter", "MidetorSVGImageGallery.Icons.multiplemasterfilter.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("next2", "MidetorSVGImageGallery.Icons.next2.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("prev", "MidetorSVGImageGallery.Icons.prev.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("sparklineline", "MidetorSVGImageGallery.Icons.sparklineline.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("zoomin", "MidetorSVGImageGallery.Icons.zoomin.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("zoomout", "MidetorSVGImageGallery.Icons.zoomout.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("insertcombobox", "MidetorSVGImageGallery.Icons.insertcombobox.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("task", "MidetorSVGImageGallery.Icons.task.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("PercentStyle", "MidetorSVGImageGallery.Icons.PercentStyle.svg", "MidetorSVGImageGallery")
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgView, Me.rpgZertifizierung, Me.rpgEUDR, Me.rpgDokumenten, Me.rpgHABArten, Me.rpgSpecialAktionen, Me.rpgRechDefault, Me.rpgAuftrag, Me.rpgInfo, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiNeu)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichernClose)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiLoschen)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAktualisieren)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgView
        '
        Me.rpgView.ItemLinks.Add(Me.bbiModelleLos, True)
        Me.rpgView.ItemLinks.Add(Me.bsiModel_SpaltenLos)
        Me.rpgView.ItemLinks.Add(Me.bbiModellePolter, True)
        Me.rpgView.ItemLinks.Add(Me.bsiModel_SpaltenPolter)
        Me.rpgView.ItemLinks.Add(Me.bbiModelleHabdaten, True)
        Me.rpgView.ItemLinks.Add(Me.bsiModel_SpaltenHabdaten)
        Me.rpgView.Name = "rpgView"
        Me.rpgView.Text = "Verzeichnismodelle$"
        '
        'rpgZertifizierung
        '
        Me.rpgZertifizierung.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgZertifizierung.ItemLinks.Add(Me.bbiHabZertAdd)
        Me.rpgZertifizierung.ItemLinks.Add(Me.bbiHabZertDelete)
        Me.rpgZertifizierung.ItemLinks.Add(Me.bbiHabZertFill)
        Me.rpgZertifizierung.Name = "rpgZertifizierung"
        Me.rpgZertifizierung.Text = "Zertifizierung$"
        '
        'rpgEUDR
        '
        Me.rpgEUDR.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_New)
        Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_Add)
        Me.rpgEUDR.ItemLinks.Add(Me.bbiEUDR_Del)
        Me.rpgEUDR.Name = "rpgEUDR"
        Me.rpgEUDR.Text = "EUDR$"
        '
        'rpgDokumenten
        '
        Me.rpgDokumenten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocNeu)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocOpen)
        Me.rpgDokumenten.ItemLinks.Add(Me.bbiDocLoschen)
        Me.rpgDokumenten.Name = "rpgDokumenten"
        Me.rpgDokumenten.Text = "Anhänge$"
        '
        'rpgHABArten
        '
        Me.rpgHABArten.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgHABArten.ItemLinks.Add(Me.bbiAusfuhren)
        Me.rpgHABArten.Name = "rpgHABArten"
        Me.rpgHABArten.Text = "HAB-Arten$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciFreigaben)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciGesperrt)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bciAbgeschlossen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiVermDokument)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiMengen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiMantel)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiHoehen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCursorSteuerung)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiFolgeFelder)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLosNeubildung)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiLieferschein)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiCIM)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAlert)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiFensterEinstellen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiNHholzBuchen)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Spezial Aktionen$"
        '
        'rpgRechDefault
        '
        Me.rpgRechDefault.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgRechDefault.ItemLinks.Add(Me.bbiRechDefault)
        Me.rpgRechDefault.ItemLinks.Add(Me.bbiPreiskalkulation)
        Me.rpgRechDefault.Name = "rpgRechDefault"
        Me.rpgRechDefault.Text = "Rechnungen$"
        '
        'rpgAuftrag
        '
        Me.rpgAuftrag.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAuftrag.ItemLinks.Add(Me.bbiAuftrag)
        Me.rpgAuftrag.ItemLinks.Add(Me.bbiNatural)
        Me.rpgAuftrag.Name = "rpgAuftrag"
        Me.rpgAuftrag.Text = "Auftrag KLR$"
        '
        'rpgInfo
        '
        Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
        Me.rpgInfo.Name = "rpgInfo"
        Me.rpgInfo.Text = "Info$"
        Me.rpgInfo.Visible = False
        '
        'rpgClose
        '
        Me.rpgClose.AllowTextClipping = False
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Beenden$"
        '
        'rpWeitereFunktionen
        '
        Me.rpWeitereFunktionen.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgKartenfunktionen, Me.rpgEinzelstammverfolgung})
        Me.rpWeitereFunktionen.Name = "rpWeitereFunktionen"
        Me.rpWeitereFunktionen.Text = "Weitere Funktionen$"
        '
        'rpgKartenfunktionen
        '
        Me.rpgKartenfunktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiGmapRoute)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiPolterPosition)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAllePolter)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiExportMap)
        Me.rpgKartenfunktionen.Name = "rpgKartenfunktionen"
        Me.rpgKartenfunktionen.Text = "Kartenfunktionen$"
        '
        'rpgEinzelstammverfolgung
        '
        Me.rpgEinzelstammverfolgung.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgEinzelstammverfolgung.ItemLinks.Add(Me.bbiHDSUbernehmen)
        Me.rpgEinzelstammverfolgung.ItemLinks.Add(Me.bbiEinzelstamm)
        Me.rpgEinzelstammverfolgung.Name = "rpgEinzelstammverfolgung"
        Me.rpgEinzelstammverfolgung.Text = "Einzelstammverfolgung$"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExport, Me.rpgVersandmodul})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgExport
        '
        Me.rpgExport.AllowTextClipping = False
        Me.rpgExport.ItemLinks.Add(Me.bbiPrintPreview)
        Me.rpgExport.ItemLinks.Add(Me.bbiExport)
        Me.rpgExport.ItemLinks.Add(Me.bsiRepTemplate)
        Me.rpgExport.ItemLinks.Add(Me.bbiAusdruckEinfachHolz)
        Me.rpgExport.ItemLinks.Add(Me.bbiEmailHab, False, "", "", True)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Druck und Export$"
        '
        'rpgVersandmodul
        '
        Me.rpgVersandmodul.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruck)
        Me.rpgVersandmodul.ItemLinks.Add(Me.bbiVersandMailDruckBckg)
        Me.rpgVersandmodul.Name = "rpgVersandmodul"
        Me.rpgVersandmodul.Text = "Versandmodul$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 786)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcHAB
        Me.RibbonStatusBar.Size = New System.Drawing.Size(860, 24)
        '
        'xtpHabdaten
        '
        Me.xtpHabdaten.Controls.Add(Me.xtcHabdaten)
        Me.xtpHabdaten.Controls.Add(Me.gcHabdaten)
        Me.xtpHabdaten.Name = "xtpHabdaten"
        Me.xtpHabdaten.Size = New System.Drawing.Size(781, 626)
        Me.xtpHabdaten.Text = "&Habdaten$"
        '
        'xtcHabdaten
        '
        Me.xtcHabdaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.xtcHabdaten.Location = New System.Drawing.Point(5, 153)
        Me.xtcHabdaten.Name = "xtcHabdaten"
        Me.xtcHabdaten.SelectedTabPage = Me.xtpHab
        Me.xtcHabdaten.Size = New System.Drawing.Size(765, 464)
        Me.xtcHabdaten.TabIndex = 2
        Me.xtcHabdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpHab, Me.xtpHabFrei, Me.xtpHolzDoc, Me.xtpHabZert, Me.xtpEUDR})
        '
        'xtpHab
        '
        Me.xtpHab.Controls.Add(Me.xscHDS)
        Me.xtpHab.Name = "xtpHab"
        Me.xtpHab.Size = New System.Drawing.Size(763, 439)
        Me.xtpHab.Text = "Habdaten$"
        '
        'xscHDS
        '
        Me.xscHDS.AutoScrollMinSize = New System.Drawing.Size(1050, 410)
        Me.xscHDS.Controls.Add(Me.gcHab)
        Me.xscHDS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xscHDS.Location = New System.Drawing.Point(0, 0)
        Me.xscHDS.Name = "xscHDS"
        Me.xscHDS.Size = New System.Drawing.Size(763, 439)
        Me.xscHDS.TabIndex = 6
        '
        'gcHab
        '
        Me.gcHab.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcHab.Controls.Add(Me.uchObrinoMassnahme)
        Me.gcHab.Controls.Add(Me.uctAbfOrtNameHAB)
        Me.gcHab.Controls.Add(Me.tsStammNr)
        Me.gcHab.Controls.Add(Me.uchErlossGruppeHab)
        Me.gcHab.Controls.Add(Me.uchKostentragerHab)
        Me.gcHab.Controls.Add(Me.ucnDm)
        Me.gcHab.Controls.Add(Me.uchBetriebsNrHab)
        Me.gcHab.Controls.Add(Me.uchProjektHab)
        Me.gcHab.Controls.Add(Me.uchAuftrag_Kopf)
        Me.gcHab.Controls.Add(Me.sbPolterEdit)
        Me.gcHab.Controls.Add(Me.sbLosEdit)
        Me.gcHab.Controls.Add(Me.uchGemarkung)
        Me.gcHab.Controls.Add(Me.uctErfassungsgruppe)
        Me.gcHab.Controls.Add(Me.lcDmEinh)
        Me.gcHab.Controls.Add(Me.ucnWasserGehalt)
        Me.gcHab.Controls.Add(Me.ucnTrocken)
        Me.gcHab.Controls.Add(Me.lcTrockenDivider)
        Me.gcHab.Controls.Add(Me.lcWasserGehaltPerc)
        Me.gcHab.Controls.Add(Me.lcTrocken)
        Me.gcHab.Controls.Add(Me.lcZopfdurchmesserEinh)
        Me.gcHab.Controls.Add(Me.lcLaengeEinh)
        Me.gcHab.Controls.Add(Me.uchHabart)
        Me.gcHab.Controls.Add(Me.uctLosKopf)
        Me.gcHab.Controls.Add(Me.uctPolter)
        Me.gcHab.Controls.Add(Me.lcMengeInfo)
        Me.gcHab.Controls.Add(Me.peMengeInfo)
        Me.gcHab.Controls.Add(Me.uchQuasator)
        Me.gcHab.Controls.Add(Me.uchKalamitat)
        Me.gcHab.Controls.Add(Me.uchNA)
        Me.gcHab.Controls.Add(Me.lcManuelleEingabe)
        Me.gcHab.Controls.Add(Me.tsUFakt)
        Me.gcHab.Controls.Add(Me.lcRindeProzent)
        Me.gcHab.Controls.Add(Me.tsRindeProzent)
        Me.gcHab.Controls.Add(Me.ucnZopfdurchmesser)
        Me.gcHab.Controls.Add(Me.uchRindenkennz)
        Me.gcHab.Controls.Add(Me.ucnUFakt)
        Me.gcHab.Controls.Add(Me.uchMe)
        Me.gcHab.Controls.Add(Me.uchFarbe)
        Me.gcHab.Controls.Add(Me.ucRTFBemerkungHab)
        Me.gcHab.Controls.Add(Me.ucnKubatur)
        Me.gcHab.Controls.Add(Me.uchKlst)
        Me.gcHab.Controls.Add(Me.ucnMenge)
        Me.gcHab.Controls.Add(Me.ucnStk)
        Me.gcHab.Controls.Add(Me.ucnLaenge)
        Me.gcHab.Controls.Add(Me.ucnRindeWert)
        Me.gcHab.Controls.Add(Me.uchStkl)
        Me.gcHab.Controls.Add(Me.uchGkl)
        Me.gcHab.Controls.Add(Me.uchHolzsorte)
        Me.gcHab.Controls.Add(Me.uchHolzart)
        Me.gcHab.Controls.Add(Me.ucnStammNr)
        Me.gcHab.Controls.Add(Me.uchErfassungsart)
        Me.gcHab.Location = New System.Drawing.Point(5, 5)
        Me.gcHab.Name = "gcHab"
        Me.gcHab.ShowCaption = False
        Me.gcHab.Size = New System.Drawing.Size(1041, 412)
        Me.gcHab.TabIndex = 5
        '
        'uchObrinoMassnahme
        '
        Me.uchObrinoMassnahme.Location = New System.Drawing.Point(690, 275)
        Me.uchObrinoMassnahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObrinoMassnahme.Name = "uchObrinoMassnahme"
        Me.uchObrinoMassnahme.Size = New System.Drawing.Size(340, 20)
        Me.uchObrinoMassnahme.TabIndex = 125
        Me.uchObrinoMassnahme.TabStop = False
        Me.uchObrinoMassnahme.ValueCaption = "Massnahme$"
        Me.uchObrinoMassnahme.valueDataTableSQL = Nothing
        Me.uchObrinoMassnahme.ValueLock = True
        Me.uchObrinoMassnahme.ValueModel = Nothing
        '
        'uctAbfOrtNameHAB
        '
        Me.uctAbfOrtNameHAB.Location = New System.Drawing.Point(345, 220)
        Me.uctAbfOrtNameHAB.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbfOrtNameHAB.Name = "uctAbfOrtNameHAB"
        Me.uctAbfOrtNameHAB.Size = New System.Drawing.Size(340, 20)
        Me.uctAbfOrtNameHAB.TabIndex = 31
        Me.uctAbfOrtNameHAB.ValueCaption = "Abfr. Ort Name$"
        Me.uctAbfOrtNameHAB.ValueMaxLenght = 50
        '
        'tsStammNr
        '
        Me.tsStammNr.EditValue = True
        Me.tsStammNr.Location = New System.Drawing.Point(185, 110)
        Me.tsStammNr.Name = "tsStammNr"
        Me.tsStammNr.Properties.OffText = "aus"
        Me.tsStammNr.Properties.OnText = "ein"
        Me.tsStammNr.Size = New System.Drawing.Size(100, 18)
        Me.tsStammNr.TabIndex = 124
        '
        'uchErlossGruppeHab
        '
        Me.uchErlossGruppeHab.Location = New System.Drawing.Point(690, 235)
        Me.uchErlossGruppeHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErlossGruppeHab.Name = "uchErlossGruppeHab"
        Me.uchErlossGruppeHab.Size = New System.Drawing.Size(340, 20)
        Me.uchErlossGruppeHab.TabIndex = 34
        Me.uchErlossGruppeHab.TabStop = False
        Me.uchErlossGruppeHab.ValueCaption = "Erlösgruppe$"
        Me.uchErlossGruppeHab.valueDataTableSQL = Nothing
        Me.uchErlossGruppeHab.ValueLock = True
        Me.uchErlossGruppeHab.ValueModel = Nothing
        '
        'uchKostentragerHab
        '
        Me.uchKostentragerHab.Location = New System.Drawing.Point(345, 260)
        Me.uchKostentragerHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostentragerHab.Name = "uchKostentragerHab"
        Me.uchKostentragerHab.Size = New System.Drawing.Size(340, 20)
        Me.uchKostentragerHab.TabIndex = 32
        Me.uchKostentragerHab.TabStop = False
        Me.uchKostentragerHab.ValueCaption = "Kostenträger$"
        Me.uchKostentragerHab.valueDataTableSQL = Nothing
        Me.uchKostentragerHab.ValueLock = True
        Me.uchKostentragerHab.ValueModel = Nothing
        '
        'ucnDm
        '
        Me.ucnDm.Location = New System.Drawing.Point(345, 5)
        Me.ucnDm.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnDm.Name = "ucnDm"
        Me.ucnDm.Size = New System.Drawing.Size(170, 20)
        Me.ucnDm.TabIndex = 17
        Me.ucnDm.ValueCaption = "DM$"
        Me.ucnDm.ValueLongVisible = False
        Me.ucnDm.ValueMaxLenght = 0
        '
        'uchBetriebsNrHab
        '
        Me.uchBetriebsNrHab.Location = New System.Drawing.Point(690, 255)
        Me.uchBetriebsNrHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBetriebsNrHab.Name = "uchBetriebsNrHab"
        Me.uchBetriebsNrHab.Size = New System.Drawing.Size(340, 20)
        Me.uchBetriebsNrHab.TabIndex = 35
        Me.uchBetriebsNrHab.TabStop = False
        Me.uchBetriebsNrHab.ValueCaption = "Betriebsnummer$"
        Me.uchBetriebsNrHab.valueDataTableSQL = Nothing
        Me.uchBetriebsNrHab.ValueLock = True
        Me.uchBetriebsNrHab.ValueModel = Nothing
        '
        'uchProjektHab
        '
        Me.uchProjektHab.Location = New System.Drawing.Point(345, 280)
        Me.uchProjektHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjektHab.Name = "uchProjektHab"
        Me.uchProjektHab.Size = New System.Drawing.Size(340, 20)
        Me.uchProjektHab.TabIndex = 33
        Me.uchProjektHab.TabStop = False
        Me.uchProjektHab.ValueCaption = "Projekt$"
        Me.uchProjektHab.valueDataTableSQL = Nothing
        Me.uchProjektHab.ValueLock = True
        Me.uchProjektHab.ValueModel = Nothing
        '
        'uchAuftrag_Kopf
        '
        Me.uchAuftrag_Kopf.Location = New System.Drawing.Point(345, 240)
        Me.uchAuftrag_Kopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        Me.uchAuftrag_Kopf.Size = New System.Drawing.Size(340, 20)
        Me.uchAuftrag_Kopf.TabIndex = 31
        Me.uchAuftrag_Kopf.TabStop = False
        Me.uchAuftrag_Kopf.ValueCaption = "AuftragKopf$"
        Me.uchAuftrag_Kopf.valueDataTableSQL = Nothing
        Me.uchAuftrag_Kopf.ValueLock = True
        Me.uchAuftrag_Kopf.ValueModel = Nothing
        '
        'sbPolterEdit
        '
        Me.sbPolterEdit.Location = New System.Drawing.Point(185, 85)
        Me.sbPolterEdit.Name = "sbPolterEdit"
        Me.sbPolterEdit.Size = New System.Drawing.Size(125, 20)
        Me.sbPolterEdit.TabIndex = 123
        Me.sbPolterEdit.Text = "Polterkopf bearbeiten$"
        '
        'sbLosEdit
        '
        Me.sbLosEdit.Location = New System.Drawing.Point(185, 65)
        Me.sbLosEdit.Name = "sbLosEdit"
        Me.sbLosEdit.Size = New System.Drawing.Size(125, 20)
        Me.sbLosEdit.TabIndex = 122
        Me.sbLosEdit.Text = "Loskopf bearbeiten$"
        '
        'uchGemarkung
        '
        Me.uchGemarkung.Location = New System.Drawing.Point(345, 200)
        Me.uchGemarkung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemarkung.Name = "uchGemarkung"
        Me.uchGemarkung.Size = New System.Drawing.Size(340, 20)
        Me.uchGemarkung.TabIndex = 30
        Me.uchGemarkung.ValueCaption = "Gemarkung$"
        Me.uchGemarkung.valueDataTableSQL = Nothing
        Me.uchGemarkung.ValueModel = Nothing
        '
        'uctErfassungsgruppe
        '
        Me.uctErfassungsgruppe.Location = New System.Drawing.Point(5, 45)
        Me.uctErfassungsgruppe.Margin = New System.Windows.Forms.Padding(0)
        Me.uctErfassungsgruppe.Name = "uctErfassungsgruppe"
        Me.uctErfassungsgruppe.Size = New System.Drawing.Size(340, 20)
        Me.uctErfassungsgruppe.TabIndex = 2
        Me.uctErfassungsgruppe.ValueCaption = "Erfassungsgruppe$"
        Me.uctErfassungsgruppe.ValueMaxLenght = 14
        '
        'lcDmEinh
        '
        Me.lcDmEinh.Location = New System.Drawing.Point(520, 8)
        Me.lcDmEinh.Name = "lcDmEinh"
        Me.lcDmEinh.Size = New System.Drawing.Size(13, 13)
        Me.lcDmEinh.TabIndex = 18
        Me.lcDmEinh.Text = "cm"
        '
        'ucnWasserGehalt
        '
        Me.ucnWasserGehalt.Location = New System.Drawing.Point(695, 5)
        Me.ucnWasserGehalt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnWasserGehalt.Name = "ucnWasserGehalt"
        Me.ucnWasserGehalt.Size = New System.Drawing.Size(36, 20)
        Me.ucnWasserGehalt.TabIndex = 16
        Me.ucnWasserGehalt.ValueCaption = "Trocken/Wassergeh.$"
        Me.ucnWasserGehalt.ValueCaptionVisible = False
        Me.ucnWasserGehalt.ValueDecimal = 2
        Me.ucnWasserGehalt.ValueLongVisible = False
        Me.ucnWasserGehalt.ValueSize = 5
        Me.ucnWasserGehalt.ValueWidth = 36
        '
        'ucnTrocken
        '
        Me.ucnTrocken.Location = New System.Drawing.Point(640, 5)
        Me.ucnTrocken.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnTrocken.Name = "ucnTrocken"
        Me.ucnTrocken.Size = New System.Drawing.Size(35, 20)
        Me.ucnTrocken.TabIndex = 20
        Me.ucnTrocken.ValueCaption = "Trocken/Wassergeh.$"
        Me.ucnTrocken.ValueCaptionVisible = False
        Me.ucnTrocken.ValueDecimal = 2
        Me.ucnTrocken.ValueLongVisible = False
        Me.ucnTrocken.ValueSize = 5
        Me.ucnTrocken.ValueWidth = 35
        '
        'lcTrockenDivider
        '
        Me.lcTrockenDivider.Location = New System.Drawing.Point(680, 10)
        Me.lcTrockenDivider.Name = "lcTrockenDivider"
        Me.lcTrockenDivider.Size = New System.Drawing.Size(7, 13)
        Me.lcTrockenDivider.TabIndex = 24
        Me.lcTrockenDivider.Text = " /"
        '
        'lcWasserGehaltPerc
        '
        Me.lcWasserGehaltPerc.Location = New System.Drawing.Point(735, 10)
        Me.lcWasserGehaltPerc.Name = "lcWasserGehaltPerc"
        Me.lcWasserGehaltPerc.Size = New System.Drawing.Size(11, 13)
        Me.lcWasserGehaltPerc.TabIndex = 25
        Me.lcWasserGehaltPerc.Text = "%"
        '
        'lcTrocken
        '
        Me.lcTrocken.Location = New System.Drawing.Point(540, 10)
        Me.lcTrocken.Name = "lcTrocken"
        Me.lcTrocken.Size = New System.Drawing.Size(106, 13)
        Me.lcTrocken.TabIndex = 36
        Me.lcTrocken.Text = "Trocken/Wassergeh.$"
        '
        'lcZopfdurchmesserEinh
        '
        Me.lcZopfdurchmesserEinh.Location = New System.Drawing.Point(735, 30)
        Me.lcZopfdurchmesserEinh.Name = "lcZopfdurchmesserEinh"
        Me.lcZopfdurchmesserEinh.Size = New System.Drawing.Size(13, 13)
        Me.lcZopfdurchmesserEinh.TabIndex = 35
        Me.lcZopfdurchmesserEinh.Text = "cm"
        '
        'lcLaengeEinh
        '
        Me.lcLaengeEinh.Location = New System.Drawing.Point(180, 325)
        Me.lcLaengeEinh.Name = "lcLaengeEinh"
        Me.lcLaengeEinh.Size = New System.Drawing.Size(8, 13)
        Me.lcLaengeEinh.TabIndex = 33
        Me.lcLaengeEinh.Text = "m"
        '
        'uchHabart
        '
        Me.uchHabart.Location = New System.Drawing.Point(5, 5)
        Me.uchHabart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchHabart.Name = "uchHabart"
        Me.uchHabart.Size = New System.Drawing.Size(340, 20)
        Me.uchHabart.TabIndex = 0
        Me.uchHabart.ValueCaption = "HAB-Art$"
        Me.uchHabart.valueDataTableSQL = Nothing
        Me.uchHabart.ValueModel = Nothing
        Me.uchHabart.ValueRequired = True
        '
        'uctLosKopf
        '
        Me.uctLosKopf.Location = New System.Drawing.Point(5, 65)
        Me.uctLosKopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLosKopf.Name = "uctLosKopf"
        Me.uctLosKopf.Size = New System.Drawing.Size(170, 20)
        Me.uctLosKopf.TabIndex = 3
        Me.uctLosKopf.ValueCaption = "Los$"
        Me.uctLosKopf.ValueLongVisible = False
        Me.uctLosKopf.ValueMaxLenght = 0
        '
        'uctPolter
        '
        Me.uctPolter.Location = New System.Drawing.Point(5, 85)
        Me.uctPolter.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPolter.Name = "uctPolter"
        Me.uctPolter.Size = New System.Drawing.Size(170, 20)
        Me.uctPolter.TabIndex = 4
        Me.uctPolter.ValueCaption = "Polter$"
        Me.uctPolter.ValueLongVisible = False
        Me.uctPolter.ValueMaxLenght = 0
        '
        'lcMengeInfo
        '
        Me.lcMengeInfo.Appearance.Options.UseTextOptions = True
        Me.lcMengeInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lcMengeInfo.Location = New System.Drawing.Point(570, 50)
        Me.lcMengeInfo.Name = "lcMengeInfo"
        Me.lcMengeInfo.Size = New System.Drawing.Size(122, 26)
        Me.lcMengeInfo.TabIndex = 32
        Me.lcMengeInfo.Text = "manuelle Änderung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bei zusätzlichen Mengen$"
        Me.lcMengeInfo.Visible = False
        '
        'peMengeInfo
        '
        Me.peMengeInfo.Location = New System.Drawing.Point(530, 50)
        Me.peMengeInfo.MenuManager = Me.rcHAB
        Me.peMengeInfo.Name = "peMengeInfo"
        Me.peMengeInfo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peMengeInfo.Properties.Appearance.Options.UseBackColor = True
        Me.peMengeInfo.Properties.ShowMenu = False
        Me.peMengeInfo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peMengeInfo.Size = New System.Drawing.Size(30, 25)
        Me.peMengeInfo.TabIndex = 30
        Me.peMengeInfo.Visible = False
        '
        'uchQuasator
        '
        Me.uchQuasator.Location = New System.Drawing.Point(345, 180)
        Me.uchQuasator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchQuasator.Name = "uchQuasator"
        Me.uchQuasator.Size = New System.Drawing.Size(340, 20)
        Me.uchQuasator.TabIndex = 29
        Me.uchQuasator.ValueCaption = "Quasator$"
        Me.uchQuasator.valueDataTableSQL = Nothing
        Me.uchQuasator.ValueModel = Nothing
        '
        'uchKalamitat
        '
        Me.uchKalamitat.Location = New System.Drawing.Point(345, 160)
        Me.uchKalamitat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKalamitat.Name = "uchKalamitat"
        Me.uchKalamitat.Size = New System.Drawing.Size(340, 20)
        Me.uchKalamitat.TabIndex = 28
        Me.uchKalamitat.ValueCaption = "Kalamität$"
        Me.uchKalamitat.valueDataTableSQL = Nothing
        Me.uchKalamitat.ValueModel = Nothing
        '
        'uchNA
        '
        Me.uchNA.Location = New System.Drawing.Point(345, 140)
        Me.uchNA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNA.Name = "uchNA"
        Me.uchNA.Size = New System.Drawing.Size(340, 20)
        Me.uchNA.TabIndex = 27
        Me.uchNA.ValueCaption = "Nutzungsart$"
        Me.uchNA.valueDataTableSQL = Nothing
        Me.uchNA.ValueModel = Nothing
        '
        'lcManuelleEingabe
        '
        Me.lcManuelleEingabe.Location = New System.Drawing.Point(535, 100)
        Me.lcManuelleEingabe.Name = "lcManuelleEingabe"
        Me.lcManuelleEingabe.Size = New System.Drawing.Size(89, 13)
        Me.lcManuelleEingabe.TabIndex = 29
        Me.lcManuelleEingabe.Text = "manuelle Eingabe$"
        '
        'tsUFakt
        '
        Me.tsUFakt.Location = New System.Drawing.Point(640, 95)
        Me.tsUFakt.Name = "tsUFakt"
        Me.tsUFakt.Properties.OffText = "aus"
        Me.tsUFakt.Properties.OnText = "ein"
        Me.tsUFakt.Size = New System.Drawing.Size(100, 18)
        Me.tsUFakt.TabIndex = 24
        '
        'lcRindeProzent
        '
        Me.lcRindeProzent.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcRindeProzent.Location = New System.Drawing.Point(5, 305)
        Me.lcRindeProzent.Name = "lcRindeProzent"
        Me.lcRindeProzent.Size = New System.Drawing.Size(100, 13)
        Me.lcRindeProzent.TabIndex = 14
        Me.lcRindeProzent.Text = "Abzug in (0=cm; 1=%)$"
        '
        'tsRindeProzent
        '
        Me.tsRindeProzent.Location = New System.Drawing.Point(105, 300)
        Me.tsRindeProzent.MenuManager = Me.rcHAB
        Me.tsRindeProzent.Name = "tsRindeProzent"
        Me.tsRindeProzent.Properties.AutoHeight = False
        Me.tsRindeProzent.Properties.OffText = "cm"
        Me.tsRindeProzent.Properties.OnText = "%"
        Me.tsRindeProzent.Size = New System.Drawing.Size(145, 20)
        Me.tsRindeProzent.TabIndex = 15
        '
        'ucnZopfdurchmesser
        '
        Me.ucnZopfdurchmesser.Location = New System.Drawing.Point(540, 25)
        Me.ucnZopfdurchmesser.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnZopfdurchmesser.Name = "ucnZopfdurchmesser"
        Me.ucnZopfdurchmesser.Size = New System.Drawing.Size(170, 20)
        Me.ucnZopfdurchmesser.TabIndex = 21
        Me.ucnZopfdurchmesser.ValueCaption = "Zopfdurchmesser$"
        Me.ucnZopfdurchmesser.ValueLongVisible = False
        Me.ucnZopfdurchmesser.ValueSize = 3
        '
        'uchRindenkennz
        '
        Me.uchRindenkennz.Location = New System.Drawing.Point(5, 260)
        Me.uchRindenkennz.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRindenkennz.Name = "uchRindenkennz"
        Me.uchRindenkennz.Size = New System.Drawing.Size(340, 20)
        Me.uchRindenkennz.TabIndex = 12
        Me.uchRindenkennz.ValueCaption = "Rindenkennzeichen$"
        Me.uchRindenkennz.valueDataTableSQL = Nothing
        Me.uchRindenkennz.ValueModel = Nothing
        '
        'ucnUFakt
        '
        Me.ucnUFakt.Location = New System.Drawing.Point(345, 95)
        Me.ucnUFakt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnUFakt.Name = "ucnUFakt"
        Me.ucnUFakt.Size = New System.Drawing.Size(170, 20)
        Me.ucnUFakt.TabIndex = 25
        Me.ucnUFakt.TabStop = False
        Me.ucnUFakt.ValueCaption = "U-Fakt.$"
        Me.ucnUFakt.ValueDecimal = 6
        Me.ucnUFakt.ValueLock = True
        Me.ucnUFakt.ValueLongVisible = False
        Me.ucnUFakt.ValueRequired = True
        Me.ucnUFakt.ValueSize = 9
        '
        'uchMe
        '
        Me.uchMe.Location = New System.Drawing.Point(345, 75)
        Me.uchMe.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMe.Name = "uchMe"
        Me.uchMe.Size = New System.Drawing.Size(340, 20)
        Me.uchMe.TabIndex = 23
        Me.uchMe.ValueCaption = "Mengeneinheit$"
        Me.uchMe.valueDataTableSQL = Nothing
        Me.uchMe.ValueModel = Nothing
        Me.uchMe.ValueRequired = True
        '
        'uchFarbe
        '
        Me.uchFarbe.Location = New System.Drawing.Point(5, 130)
        Me.uchFarbe.Margin = New System.Windows.Forms.Padding(0)
        Me.uchFarbe.Name = "uchFarbe"
        Me.uchFarbe.Size = New System.Drawing.Size(340, 20)
        Me.uchFarbe.TabIndex = 6
        Me.uchFarbe.ValueCaption = "Plättchenfarbe$"
        Me.uchFarbe.valueDataTableSQL = Nothing
        Me.uchFarbe.ValueModel = Nothing
        '
        'ucRTFBemerkungHab
        '
        Me.ucRTFBemerkungHab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucRTFBemerkungHab.Location = New System.Drawing.Point(5, 345)
        Me.ucRTFBemerkungHab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucRTFBemerkungHab.Name = "ucRTFBemerkungHab"
        Me.ucRTFBemerkungHab.Size = New System.Drawing.Size(855, 60)
        Me.ucRTFBemerkungHab.TabIndex = 36
        Me.ucRTFBemerkungHab.ValueCaption = "Bemerkung$"
        Me.ucRTFBemerkungHab.ValueMaxLenght = 2000
        '
        'ucnKubatur
        '
        Me.ucnKubatur.Location = New System.Drawing.Point(345, 115)
        Me.ucnKubatur.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnKubatur.Name = "ucnKubatur"
        Me.ucnKubatur.Size = New System.Drawing.Size(170, 20)
        Me.ucnKubatur.TabIndex = 26
        Me.ucnKubatur.TabStop = False
        Me.ucnKubatur.ValueCaption = "Kubatur (FMoR)$"
        Me.ucnKubatur.ValueDecimal = 3
        Me.ucnKubatur.ValueLock = True
        Me.ucnKubatur.ValueLongVisible = False
        Me.ucnKubatur.ValueMinus = True
        Me.ucnKubatur.ValueRequired = True
        Me.ucnKubatur.ValueSize = 8
        '
        'uchKlst
        '
        Me.uchKlst.Location = New System.Drawing.Point(5, 150)
        Me.uchKlst.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKlst.Name = "uchKlst"
        Me.uchKlst.Size = New System.Drawing.Size(340, 20)
        Me.uchKlst.TabIndex = 7
        Me.uchKlst.ValueCaption = "Klammerstamm$"
        Me.uchKlst.valueDataTableSQL = Nothing
        Me.uchKlst.ValueModel = Nothing
        '
        'ucnMenge
        '
        Me.ucnMenge.Location = New System.Drawing.Point(345, 55)
        Me.ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMenge.Name = "ucnMenge"
        Me.ucnMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnMenge.TabIndex = 22
        Me.ucnMenge.ValueCaption = "Menge$"
        Me.ucnMenge.ValueDecimal = 3
        Me.ucnMenge.ValueLongVisible = False
        Me.ucnMenge.ValueMinus = True
        Me.ucnMenge.ValueRequired = True
        '
        'ucnStk
        '
        Me.ucnStk.Location = New System.Drawing.Point(345, 25)
        Me.ucnStk.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnStk.Name = "ucnStk"
        Me.ucnStk.Size = New System.Drawing.Size(170, 20)
        Me.ucnStk.TabIndex = 19
        Me.ucnStk.ValueCaption = "Stück$"
        Me.ucnStk.ValueLongVisible = False
        Me.ucnStk.ValueSize = 5
        '
        'ucnLaenge
        '
        Me.ucnLaenge.Location = New System.Drawing.Point(5, 320)
        Me.ucnLaenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnLaenge.Name = "ucnLaenge"
        Me.ucnLaenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnLaenge.TabIndex = 16
    End Sub

End Class
