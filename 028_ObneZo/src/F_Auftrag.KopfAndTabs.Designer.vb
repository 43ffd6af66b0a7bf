Imports DevExpress.XtraEditors.Repository

Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        Dim tlCa As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa10 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa20 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa30 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa40 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa50 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa60 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa70 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa80 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa90 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim tlCa100 As TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()


        Me.rpgFreigabe.ItemLinks.Add(Me.btsZeiterfassung)
        Me.rpgFreigabe.Name = "rpgFreigabe"
        Me.rpgFreigabe.Text = "Freigabe$"
        '
        'rpgAuswahlen
        '
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiHIZ)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiNewKalkulation)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiNewAngebot)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiNewAbnahme)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiNewBestatigung)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiArtPos)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiArtSpalten)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiModelle)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiModel_Spalten_KALKUL)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiModel_Spalten_ANGEBOT)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiModel_Spalten_BESTAT)
        Me.rpgAuswahlen.ItemLinks.Add(Me.bbiModel_Spalten_ABNAHME)
        Me.rpgAuswahlen.Name = "rpgAuswahlen"
        Me.rpgAuswahlen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgAuswahlen.Text = "Auswahlen$"
        '
        'rpgArtikel
        '
        Me.rpgArtikel.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgArtikel.ItemLinks.Add(Me.bciNicht_Notig_Kalkulation)
        Me.rpgArtikel.ItemLinks.Add(Me.bciNicht_Notig_Angebot)
        Me.rpgArtikel.ItemLinks.Add(Me.bciNicht_Notig_Bestatigung)
        Me.rpgArtikel.ItemLinks.Add(Me.bciNicht_Notig_Abnahme)
        Me.rpgArtikel.ItemLinks.Add(Me.beiKatPreise)
        Me.rpgArtikel.Name = "rpgArtikel"
        Me.rpgArtikel.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgArtikel.Text = "Preis / Artikel$"
        '
        'rpgExport
        '
        Me.rpgExport.ItemLinks.Add(Me.bsiRepTemplate)
        Me.rpgExport.ItemLinks.Add(Me.bbiDruck)
        Me.rpgExport.ItemLinks.Add(Me.bbiEmailWaren)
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
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiArbeitsplatz)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiVorlagen)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiErinnTermin)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAlert)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.btsiGeoPflicht)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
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
        'rpgInternet
        '
        Me.rpgInternet.ItemLinks.Add(Me.bbiEmail)
        Me.rpgInternet.Name = "rpgInternet"
        Me.rpgInternet.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgInternet.Text = "Internet$"
        Me.rpgInternet.Visible = False
        '
        'rpgInfo
        '
        Me.rpgInfo.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgInfo.ItemLinks.Add(Me.bbiInfo)
        Me.rpgInfo.Name = "rpgInfo"
        Me.rpgInfo.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgInfo.Text = "Info$"
        '
        'rpgStammdatenFilter
        '
        Me.rpgStammdatenFilter.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgStammdatenFilter.ItemLinks.Add(Me.btsiStammdaten)
        Me.rpgStammdatenFilter.Name = "rpgStammdatenFilter"
        Me.rpgStammdatenFilter.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgStammdatenFilter.Text = "Stammdaten Filter$"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        '
        'rpExport
        '
        Me.rpExport.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgExportRep})
        Me.rpExport.Name = "rpExport"
        Me.rpExport.Text = "Druck und Export$"
        '
        'rpgExportRep
        '
        Me.rpgExportRep.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgExportRep.ItemLinks.Add(Me.bbiReportPreview)
        Me.rpgExportRep.ItemLinks.Add(Me.bbiPrintPreview)
        Me.rpgExportRep.ItemLinks.Add(Me.bbiExport)
        Me.rpgExportRep.Name = "rpgExportRep"
        Me.rpgExportRep.Text = "Druck und Export$"
        '
        'rpKarte
        '
        Me.rpKarte.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgKartenfunktionen})
        Me.rpKarte.Name = "rpKarte"
        Me.rpKarte.Text = "Karte$"
        '
        'rpgKartenfunktionen
        '
        Me.rpgKartenfunktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPOI)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddText)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddLine)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPolygon)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddSymbol)
        Me.rpgKartenfunktionen.ItemLinks.Add(Me.bbiAddPicture)
        Me.rpgKartenfunktionen.Name = "rpgKartenfunktionen"
        Me.rpgKartenfunktionen.Text = "Kartenfunktionen$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 785)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(858, 24)
        '
        'xtcAuftrag
        '
        Me.xtcAuftrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcAuftrag.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.xtcAuftrag.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcAuftrag.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcAuftrag.Location = New System.Drawing.Point(0, 158)
        Me.xtcAuftrag.Name = "xtcAuftrag"
        Me.xtcAuftrag.SelectedTabPage = Me.xtpAnfrage
        Me.xtcAuftrag.Size = New System.Drawing.Size(858, 627)
        Me.xtcAuftrag.TabIndex = 0
        Me.xtcAuftrag.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpAnfrage, Me.xtpAngegote, Me.xtpKalkulation, Me.xtpAngebot, Me.xtpBestatigung, Me.xtpAbwicklung, Me.xtpHab, Me.xtpAbnahme, Me.xtpAbrechnung, Me.xtpJournale, Me.xtpDokumente, Me.xtpGarantie, Me.xtpEUDR, Me.xtpInfo})
        '
        'xtpAnfrage
        '
        Me.xtpAnfrage.Controls.Add(Me.xscFreiFields)
        Me.xtpAnfrage.Controls.Add(Me.gcBemerkung)
        Me.xtpAnfrage.Controls.Add(Me.ucMap)
        Me.xtpAnfrage.Controls.Add(Me.gcWGS)
        Me.xtpAnfrage.Controls.Add(Me.gcObjekte)
        Me.xtpAnfrage.Controls.Add(Me.gcDatum)
        Me.xtpAnfrage.Controls.Add(Me.gcAdr)
        Me.xtpAnfrage.Controls.Add(Me.gcAnfrage)
        Me.xtpAnfrage.Name = "xtpAnfrage"
        Me.xtpAnfrage.Size = New System.Drawing.Size(759, 625)
        Me.xtpAnfrage.Text = "Anfrage$"
        '
        'xscFreiFields
        '
        Me.xscFreiFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.xscFreiFields.AutoScrollMinSize = New System.Drawing.Size(370, 340)
        Me.xscFreiFields.Controls.Add(Me.gcAuftragFrei)
        Me.xscFreiFields.Location = New System.Drawing.Point(0, 535)
        Me.xscFreiFields.Name = "xscFreiFields"
        Me.xscFreiFields.Size = New System.Drawing.Size(390, 85)
        Me.xscFreiFields.TabIndex = 10
        '
        'gcAuftragFrei
        '
        Me.gcAuftragFrei.Controls.Add(Me.ucnFreiNum5)
        Me.gcAuftragFrei.Controls.Add(Me.ucnFreiNum4)
        Me.gcAuftragFrei.Controls.Add(Me.ucnFreiNum3)
        Me.gcAuftragFrei.Controls.Add(Me.ucnFreiNum2)
        Me.gcAuftragFrei.Controls.Add(Me.ucnFreiNum1)
        Me.gcAuftragFrei.Controls.Add(Me.ucdFreiDatum5)
        Me.gcAuftragFrei.Controls.Add(Me.ucdFreiDatum4)
        Me.gcAuftragFrei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcAuftragFrei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcAuftragFrei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcAuftragFrei.Controls.Add(Me.uctFreiText5)
        Me.gcAuftragFrei.Controls.Add(Me.uctFreiText4)
        Me.gcAuftragFrei.Controls.Add(Me.uctFreiText3)
        Me.gcAuftragFrei.Controls.Add(Me.uctFreiText2)
        Me.gcAuftragFrei.Controls.Add(Me.uctFreiText1)
        Me.gcAuftragFrei.Controls.Add(Me.uchRelTable5)
        Me.gcAuftragFrei.Controls.Add(Me.uchRelTable4)
        Me.gcAuftragFrei.Controls.Add(Me.uchRelTable3)
        Me.gcAuftragFrei.Controls.Add(Me.uchRelTable2)
        Me.gcAuftragFrei.Controls.Add(Me.uchRelTable1)
        Me.gcAuftragFrei.Location = New System.Drawing.Point(5, 5)
        Me.gcAuftragFrei.Name = "gcAuftragFrei"
        Me.gcAuftragFrei.ShowCaption = False
        Me.gcAuftragFrei.Size = New System.Drawing.Size(365, 336)
        Me.gcAuftragFrei.TabIndex = 0
        Me.gcAuftragFrei.Text = "GroupControl1"
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(180, 300)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum5.TabIndex = 30
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueLongVisible = False
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(180, 280)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum4.TabIndex = 29
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueLongVisible = False
        Me.ucnFreiNum4.ValueMinus = True
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(180, 260)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum3.TabIndex = 28
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueLongVisible = False
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(180, 240)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum2.TabIndex = 27
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueLongVisible = False
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(180, 220)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(170, 20)
        Me.ucnFreiNum1.TabIndex = 26
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueLongVisible = False
        Me.ucnFreiNum1.ValueMinus = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(5, 300)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum5.TabIndex = 25
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        Me.ucdFreiDatum5.ValueLongVisible = False
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(5, 280)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum4.TabIndex = 24
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        Me.ucdFreiDatum4.ValueLongVisible = False
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(5, 260)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 23
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(5, 240)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 22
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(5, 220)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 21
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(5, 195)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 20
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(5, 175)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 19
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(5, 155)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 18
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(5, 135)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 17
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(5, 115)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 16
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(5, 90)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 10
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(5, 70)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 9
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(5, 50)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 8
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(5, 30)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 7
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(5, 10)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 6
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'gcBemerkung
        '
        Me.gcBemerkung.Controls.Add(Me.ucrBeschreibung)
        Me.gcBemerkung.Controls.Add(Me.ucrInterneNotiz)
        Me.gcBemerkung.Location = New System.Drawing.Point(5, 160)
        Me.gcBemerkung.Name = "gcBemerkung"
        Me.gcBemerkung.ShowCaption = False
        Me.gcBemerkung.Size = New System.Drawing.Size(365, 135)
        Me.gcBemerkung.TabIndex = 8
        Me.gcBemerkung.Text = "GroupControl1"
        '
        'ucrBeschreibung
        '
        Me.ucrBeschreibung.Location = New System.Drawing.Point(0, 5)
        Me.ucrBeschreibung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBeschreibung.Name = "ucrBeschreibung"
        Me.ucrBeschreibung.Size = New System.Drawing.Size(360, 60)
        Me.ucrBeschreibung.TabIndex = 2
        Me.ucrBeschreibung.ValueCaption = "Beschreibung$"
        Me.ucrBeschreibung.ValueMaxLenght = 250
        '
        'ucrInterneNotiz
        '
        Me.ucrInterneNotiz.Location = New System.Drawing.Point(0, 70)
        Me.ucrInterneNotiz.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrInterneNotiz.Name = "ucrInterneNotiz"
        Me.ucrInterneNotiz.Size = New System.Drawing.Size(360, 60)
        Me.ucrInterneNotiz.TabIndex = 3
        Me.ucrInterneNotiz.ValueCaption = "Interne Notiz$"
        Me.ucrInterneNotiz.ValueMaxLenght = 250
        '
        'ucMap
        '
        Me.ucMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucMap.Location = New System.Drawing.Point(395, 215)
        Me.ucMap.Name = "ucMap"
        Me.ucMap.Size = New System.Drawing.Size(360, 405)
        Me.ucMap.TabIndex = 7
        '
        'gcWGS
        '
        Me.gcWGS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcWGS.Controls.Add(Me.uctGeoLat)
        Me.gcWGS.Controls.Add(Me.uctGeoLong)
        Me.gcWGS.Controls.Add(Me.uctGeoPositionLat)
        Me.gcWGS.Controls.Add(Me.uctGeoPositionLong)
        Me.gcWGS.Location = New System.Drawing.Point(395, 160)
        Me.gcWGS.Name = "gcWGS"
        Me.gcWGS.ShowCaption = False
        Me.gcWGS.Size = New System.Drawing.Size(360, 50)
        Me.gcWGS.TabIndex = 6
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(175, 5)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.Size = New System.Drawing.Size(70, 20)
        Me.uctGeoLat.TabIndex = 8
        Me.uctGeoLat.TabStop = False
        Me.uctGeoLat.ValueCaption = ""
        Me.uctGeoLat.ValueCaptionVisible = False
        Me.uctGeoLat.ValueLock = True
        Me.uctGeoLat.ValueLongVisible = False
        Me.uctGeoLat.ValueMaxLenght = 2147483647
        Me.uctGeoLat.ValueWidth = 70
        '
        'uctGeoLong
        '
        Me.uctGeoLong.Location = New System.Drawing.Point(175, 25)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.Size = New System.Drawing.Size(70, 20)
        Me.uctGeoLong.TabIndex = 10
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionVisible = False
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueLongVisible = False
        Me.uctGeoLong.ValueMaxLenght = 2147483647
        Me.uctGeoLong.ValueWidth = 70
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(5, 5)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLat.TabIndex = 0
        Me.uctGeoPositionLat.ValueCaption = "Geo-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueLongVisible = False
        Me.uctGeoPositionLat.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(5, 25)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.Size = New System.Drawing.Size(170, 20)
        Me.uctGeoPositionLong.TabIndex = 1
        Me.uctGeoPositionLong.ValueCaption = "Geo-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueLongVisible = False
        Me.uctGeoPositionLong.ValueMaxLenght = 2147483647
        '
        'gcObjekte
        '
        Me.gcObjekte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcObjekte.Controls.Add(Me.uchGemarkung)
        Me.gcObjekte.Controls.Add(Me.uchKalamitat)
        Me.gcObjekte.Controls.Add(Me.uchNA)
        Me.gcObjekte.Controls.Add(Me.uchMaschine)
        Me.gcObjekte.Controls.Add(Me.uctAuftragSort)
        Me.gcObjekte.Location = New System.Drawing.Point(395, 5)
        Me.gcObjekte.Name = "gcObjekte"
        Me.gcObjekte.ShowCaption = False
        Me.gcObjekte.Size = New System.Drawing.Size(360, 150)
        Me.gcObjekte.TabIndex = 5
        '
        'uchGemarkung
        '
        Me.uchGemarkung.Location = New System.Drawing.Point(5, 85)
        Me.uchGemarkung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemarkung.Name = "uchGemarkung"
        Me.uchGemarkung.Size = New System.Drawing.Size(340, 20)
        Me.uchGemarkung.TabIndex = 5
        Me.uchGemarkung.ValueCaption = "Gemarkung$"
        Me.uchGemarkung.valueDataTableSQL = Nothing
        Me.uchGemarkung.ValueModel = Nothing
        '
        'uchKalamitat
        '
        Me.uchKalamitat.Location = New System.Drawing.Point(5, 65)
        Me.uchKalamitat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKalamitat.Name = "uchKalamitat"
        Me.uchKalamitat.Size = New System.Drawing.Size(340, 20)
        Me.uchKalamitat.TabIndex = 3
        Me.uchKalamitat.ValueCaption = "Kalamität$"
        Me.uchKalamitat.valueDataTableSQL = Nothing
        Me.uchKalamitat.ValueModel = Nothing
        '
        'uchNA
        '
        Me.uchNA.Location = New System.Drawing.Point(5, 45)
        Me.uchNA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNA.Name = "uchNA"
        Me.uchNA.Size = New System.Drawing.Size(340, 20)
        Me.uchNA.TabIndex = 2
        Me.uchNA.ValueCaption = "Nutzungsart$"
        Me.uchNA.valueDataTableSQL = Nothing
        Me.uchNA.ValueModel = Nothing
        '
        'uchMaschine
        '
        Me.uchMaschine.Location = New System.Drawing.Point(5, 25)
        Me.uchMaschine.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMaschine.Name = "uchMaschine"
        Me.uchMaschine.Size = New System.Drawing.Size(340, 20)
        Me.uchMaschine.TabIndex = 1
        Me.uchMaschine.ValueCaption = "Maschine/Objekt$"
        Me.uchMaschine.valueDataTableSQL = Nothing
        Me.uchMaschine.ValueModel = Nothing
        '
        'uctAuftragSort
        '
        Me.uctAuftragSort.Location = New System.Drawing.Point(5, 5)
        Me.uctAuftragSort.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAuftragSort.Name = "uctAuftragSort"
        Me.uctAuftragSort.Size = New System.Drawing.Size(340, 20)
        Me.uctAuftragSort.TabIndex = 0
        Me.uctAuftragSort.ValueCaption = "Auftragsort$"
        Me.uctAuftragSort.ValueMaxLenght = 50
        Me.uctAuftragSort.ValueSizeLong = True
        '
        'gcDatum
        '
        Me.gcDatum.Controls.Add(Me.uchAuftragsart)
        Me.gcDatum.Controls.Add(Me.lcPercent)
        Me.gcDatum.Controls.Add(Me.lcErledigungProzent)
        Me.gcDatum.Controls.Add(Me.tbc)
        Me.gcDatum.Controls.Add(Me.uchStatus)
        Me.gcDatum.Controls.Add(Me.uchPrioritat)
        Me.gcDatum.Controls.Add(Me.ucdDatumBis)
        Me.gcDatum.Controls.Add(Me.ucdDatumVon)
        Me.gcDatum.Controls.Add(Me.uchACLorg)
        Me.gcDatum.Controls.Add(Me.ucdBesichtigung)
        Me.gcDatum.Controls.Add(Me.ucdKontakt)
        Me.gcDatum.Controls.Add(Me.ucdBearbeitung)
        Me.gcDatum.Controls.Add(Me.uchInterZust)
        Me.gcDatum.Location = New System.Drawing.Point(5, 300)
        Me.gcDatum.Name = "gcDatum"
        Me.gcDatum.ShowCaption = False
        Me.gcDatum.Size = New System.Drawing.Size(365, 230)
        Me.gcDatum.TabIndex = 4
        '
        'uchAuftragsart
        '
        Me.uchAuftragsart.Location = New System.Drawing.Point(5, 185)
        Me.uchAuftragsart.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftragsart.Name = "uchAuftragsart"
        Me.uchAuftragsart.Size = New System.Drawing.Size(340, 20)
        Me.uchAuftragsart.TabIndex = 9
        Me.uchAuftragsart.ValueCaption = "Auftragsart$"
        Me.uchAuftragsart.valueDataTableSQL = Nothing
        Me.uchAuftragsart.ValueModel = Nothing
        '
        'lcPercent
        '
        Me.lcPercent.Appearance.Options.UseTextOptions = True
        Me.lcPercent.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lcPercent.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcPercent.Location = New System.Drawing.Point(315, 210)
        Me.lcPercent.Name = "lcPercent"
        Me.lcPercent.Size = New System.Drawing.Size(29, 13)
        Me.lcPercent.TabIndex = 13
        Me.lcPercent.Text = "100%"
        '
        'lcErledigungProzent
        '
        Me.lcErledigungProzent.Location = New System.Drawing.Point(5, 210)
        Me.lcErledigungProzent.Name = "lcErledigungProzent"
        Me.lcErledigungProzent.Size = New System.Drawing.Size(96, 13)
        Me.lcErledigungProzent.TabIndex = 12
        Me.lcErledigungProzent.Text = "Erledigung Prozent$"
        '
        'tbc
        '
        Me.tbc.EditValue = Nothing
        Me.tbc.Location = New System.Drawing.Point(95, 205)
        Me.tbc.MenuManager = Me.RibbonControl
        Me.tbc.Name = "tbc"
        Me.tbc.Properties.AutoSize = False
        Me.tbc.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.tbc.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        tlCa.Label = "0"
        tlCa10.Label = "10"
        tlCa10.Value = 10
        tlCa20.Label = "20"
        tlCa20.Value = 20
        tlCa30.Label = "30"
        tlCa30.Value = 30
        tlCa40.Label = "40"
        tlCa40.Value = 40
        tlCa50.Label = "50"
        tlCa50.Value = 50
        tlCa60.Label = "60"
        tlCa60.Value = 60
        tlCa70.Label = "70"
        tlCa70.Value = 70
        tlCa80.Label = "80"
        tlCa80.Value = 80
        tlCa90.Label = "90"
        tlCa90.Value = 90
        tlCa100.Label = "100"
        tlCa100.Value = 100
        Me.tbc.Properties.Labels.AddRange(New DevExpress.XtraEditors.Repository.TrackBarLabel() {tlCa, tlCa10, tlCa20, tlCa30, tlCa40, tlCa50, tlCa60, tlCa70, tlCa80, tlCa90, tlCa100})
        Me.tbc.Properties.Maximum = 100
        Me.tbc.Properties.ShowLabels = True
        Me.tbc.Properties.TickFrequency = 10
        Me.tbc.Size = New System.Drawing.Size(220, 20)
        Me.tbc.TabIndex = 11
        '
        'uchStatus
        '
        Me.uchStatus.Location = New System.Drawing.Point(5, 165)
        Me.uchStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.uchStatus.Name = "uchStatus"
        Me.uchStatus.Size = New System.Drawing.Size(340, 20)
        Me.uchStatus.TabIndex = 8
        Me.uchStatus.ValueCaption = "Status$"
        Me.uchStatus.valueDataTableSQL = Nothing
        Me.uchStatus.ValueModel = Nothing
        '
        'uchPrioritat
        '
        Me.uchPrioritat.Location = New System.Drawing.Point(5, 145)
        Me.uchPrioritat.Margin = New System.Windows.Forms.Padding(0)
        Me.uchPrioritat.Name = "uchPrioritat"
        Me.uchPrioritat.Size = New System.Drawing.Size(340, 20)
        Me.uchPrioritat.TabIndex = 7
        Me.uchPrioritat.ValueCaption = "Priorität$"
        Me.uchPrioritat.valueDataTableSQL = Nothing
        Me.uchPrioritat.ValueModel = Nothing
        '
        'ucdDatumBis
        '
        Me.ucdDatumBis.Location = New System.Drawing.Point(5, 125)
        Me.ucdDatumBis.Name = "ucdDatumBis"
        Me.ucdDatumBis.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumBis.TabIndex = 6
        Me.ucdDatumBis.Value = ""
        Me.ucdDatumBis.ValueCaption = "Gültig bis$"
        Me.ucdDatumBis.ValueLongVisible = False
        '
        'ucdDatumVon
        '
        Me.ucdDatumVon.Location = New System.Drawing.Point(5, 105)
        Me.ucdDatumVon.Name = "ucdDatumVon"
        Me.ucdDatumVon.Size = New System.Drawing.Size(170, 20)
        Me.ucdDatumVon.TabIndex = 5
        Me.ucdDatumVon.Value = ""
        Me.ucdDatumVon.ValueCaption = "Gültig von$"
        Me.ucdDatumVon.ValueLongVisible = False
        '
        'uchACLorg
        '
        Me.uchACLorg.Location = New System.Drawing.Point(5, 85)
        Me.uchACLorg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLorg.Name = "uchACLorg"
        Me.uchACLorg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLorg.TabIndex = 4
        Me.uchACLorg.ValueCaption = "Org. Einheit$"
        Me.uchACLorg.valueDataTableSQL = Nothing
        Me.uchACLorg.ValueModel = Nothing
        '
        'ucdBesichtigung
        '
        Me.ucdBesichtigung.Location = New System.Drawing.Point(5, 65)
        Me.ucdBesichtigung.Name = "ucdBesichtigung"
        Me.ucdBesichtigung.Size = New System.Drawing.Size(170, 20)
        Me.ucdBesichtigung.TabIndex = 3
        Me.ucdBesichtigung.Value = ""
        Me.ucdBesichtigung.ValueCaption = "1. Besichtigung$"
        Me.ucdBesichtigung.ValueLongVisible = False
        '
        'ucdKontakt
        '
        Me.ucdKontakt.Location = New System.Drawing.Point(5, 45)
        Me.ucdKontakt.Name = "ucdKontakt"
        Me.ucdKontakt.Size = New System.Drawing.Size(170, 20)
        Me.ucdKontakt.TabIndex = 2
        Me.ucdKontakt.Value = ""
        Me.ucdKontakt.ValueCaption = "1. Kontakt$"
        Me.ucdKontakt.ValueLongVisible = False
        '
        'ucdBearbeitung
        '
        Me.ucdBearbeitung.Location = New System.Drawing.Point(5, 25)
        Me.ucdBearbeitung.Name = "ucdBearbeitung"
        Me.ucdBearbeitung.Size = New System.Drawing.Size(170, 20)
        Me.ucdBearbeitung.TabIndex = 1
        Me.ucdBearbeitung.TabStop = False
        Me.ucdBearbeitung.Value = ""
        Me.ucdBearbeitung.ValueCaption = "1. Bearbeitung$"
        Me.ucdBearbeitung.ValueLock = True
        Me.ucdBearbeitung.ValueLongVisible = False
        '
        'uchInterZust
        '
        Me.uchInterZust.Location = New System.Drawing.Point(5, 5)
        Me.uchInterZust.Margin = New System.Windows.Forms.Padding(0)
        Me.uchInterZust.Name = "uchInterZust"
        Me.uchInterZust.Size = New System.Drawing.Size(340, 20)
        Me.uchInterZust.TabIndex = 0
        Me.uchInterZust.ValueCaption = "Intern zuständig$"
        Me.uchInterZust.valueDataTableSQL = Nothing
        Me.uchInterZust.ValueModel = Nothing
        '
        'gcAdr
        '
        Me.gcAdr.Controls.Add(Me.lcAnsprSend)
        Me.gcAdr.Controls.Add(Me.lcRechnungAn)
        Me.gcAdr.Controls.Add(Me.lcAnsprechperson)
        Me.gcAdr.Controls.Add(Me.lcAftraggeber)
        Me.gcAdr.Controls.Add(Me.uchRechnungAn)
        Me.gcAdr.Controls.Add(Me.uchAnsprechperson)
        Me.gcAdr.Controls.Add(Me.uchAftraggeber)
        Me.gcAdr.Controls.Add(Me.uccAnsprSend)
        Me.gcAdr.Location = New System.Drawing.Point(5, 60)
        Me.gcAdr.Name = "gcAdr"
        Me.gcAdr.ShowCaption = False
        Me.gcAdr.Size = New System.Drawing.Size(365, 95)
        Me.gcAdr.TabIndex = 1
        '
        'lcAnsprSend
        '
        Me.lcAnsprSend.Location = New System.Drawing.Point(125, 75)
        Me.lcAnsprSend.Name = "lcAnsprSend"
        Me.lcAnsprSend.Size = New System.Drawing.Size(214, 13)
        Me.lcAnsprSend.TabIndex = 7
        Me.lcAnsprSend.Text = "Rechnung auch an Ansprechperson senden$"
        '
        'lcRechnungAn
        '
        Me.lcRechnungAn.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcRechnungAn.Appearance.Options.UseFont = True
        Me.lcRechnungAn.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcRechnungAn.Location = New System.Drawing.Point(180, 50)
        Me.lcRechnungAn.Name = "lcRechnungAn"
        Me.lcRechnungAn.Size = New System.Drawing.Size(160, 13)
        Me.lcRechnungAn.TabIndex = 5
        Me.lcRechnungAn.Text = "LabelControl1dfsdfsdfsdfsdfsdsdfsdfsfsdf"
        '
        'lcAnsprechperson
        '
        Me.lcAnsprechperson.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcAnsprechperson.Appearance.Options.UseFont = True
        Me.lcAnsprechperson.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcAnsprechperson.Location = New System.Drawing.Point(180, 30)
        Me.lcAnsprechperson.Name = "lcAnsprechperson"
        Me.lcAnsprechperson.Size = New System.Drawing.Size(160, 13)
        Me.lcAnsprechperson.TabIndex = 4
        Me.lcAnsprechperson.Text = "LabelControl1dfsdfsdfsdfsdfsdsdfsdfsfsdf"
        '
        'lcAftraggeber
        '
        Me.lcAftraggeber.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcAftraggeber.Appearance.Options.UseFont = True
        Me.lcAftraggeber.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcAftraggeber.Location = New System.Drawing.Point(180, 10)
        Me.lcAftraggeber.Name = "lcAftraggeber"
        Me.lcAftraggeber.Size = New System.Drawing.Size(160, 13)
        Me.lcAftraggeber.TabIndex = 3
        Me.lcAftraggeber.Text = "LabelControl1dfsdfsdfsdfsdfsdsdfsdfsfsdf"
        '
        'uchRechnungAn
        '
        Me.uchRechnungAn.Location = New System.Drawing.Point(5, 45)
        Me.uchRechnungAn.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRechnungAn.Name = "uchRechnungAn"
        Me.uchRechnungAn.Size = New System.Drawing.Size(170, 20)
        Me.uchRechnungAn.TabIndex = 2
        Me.uchRechnungAn.ValueCaption = "Rechnung An$"
        Me.uchRechnungAn.valueDataTableSQL = Nothing
        Me.uchRechnungAn.ValueLongVisible = False
        Me.uchRechnungAn.ValueModel = Nothing
        '
        'uchAnsprechperson
        '
        Me.uchAnsprechperson.Location = New System.Drawing.Point(5, 25)
        Me.uchAnsprechperson.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAnsprechperson.Name = "uchAnsprechperson"
        Me.uchAnsprechperson.Size = New System.Drawing.Size(170, 20)
        Me.uchAnsprechperson.TabIndex = 1
        Me.uchAnsprechperson.ValueCaption = "Ansprechperson$"
        Me.uchAnsprechperson.valueDataTableSQL = Nothing
        Me.uchAnsprechperson.ValueLongVisible = False
        Me.uchAnsprechperson.ValueModel = Nothing
        '
        'uchAftraggeber
        '
        Me.uchAftraggeber.Location = New System.Drawing.Point(5, 5)
        Me.uchAftraggeber.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAftraggeber.Name = "uchAftraggeber"
        Me.uchAftraggeber.Size = New System.Drawing.Size(170, 20)
        Me.uchAftraggeber.TabIndex = 0
        Me.uchAftraggeber.ValueCaption = "Aftraggeber$"
        Me.uchAftraggeber.valueDataTableSQL = Nothing
        Me.uchAftraggeber.ValueLongVisible = False
        Me.uchAftraggeber.ValueModel = Nothing
        '
        'uccAnsprSend
        '
        Me.uccAnsprSend.Location = New System.Drawing.Point(105, 70)
        Me.uccAnsprSend.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAnsprSend.Name = "uccAnsprSend"
        '

    End Sub
End Class
