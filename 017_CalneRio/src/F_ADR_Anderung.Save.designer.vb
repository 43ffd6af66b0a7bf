Partial Class F_ADR_Anderung
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponentPart5()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ADR_Anderung))
    Me.uccIstRechnungBeitrag.Size = New System.Drawing.Size(340, 20)
    Me.uccIstRechnungBeitrag.TabIndex = 22
    Me.uccIstRechnungBeitrag.ValueCaption = "Rechnungsausdruck Beiträge$"
    Me.uccIstRechnungBeitrag.ValueEnabled = False
    Me.uccIstBankeinBeitrag.Location = New System.Drawing.Point(345, 145)
    Me.uccIstBankeinBeitrag.Margin = New System.Windows.Forms.Padding(0)
    Me.uccIstBankeinBeitrag.Name = "uccIstBankeinBeitrag"
    Me.uccIstBankeinBeitrag.Size = New System.Drawing.Size(340, 20)
    Me.uccIstBankeinBeitrag.TabIndex = 21
    Me.uccIstBankeinBeitrag.ValueCaption = "Bankeinzug Beiträge$"
    Me.uccIstBankeinBeitrag.ValueEnabled = False
    Me.uccForderfahig.Location = New System.Drawing.Point(345, 125)
    Me.uccForderfahig.Margin = New System.Windows.Forms.Padding(0)
    Me.uccForderfahig.Name = "uccForderfahig"
    Me.uccForderfahig.Size = New System.Drawing.Size(340, 20)
    Me.uccForderfahig.TabIndex = 20
    Me.uccForderfahig.ValueCaption = "Förderfähig$"
    Me.uccForderfahig.ValueEnabled = False
    Me.uccWBverteiler3.Location = New System.Drawing.Point(345, 105)
    Me.uccWBverteiler3.Margin = New System.Windows.Forms.Padding(0)
    Me.uccWBverteiler3.Name = "uccWBverteiler3"
    Me.uccWBverteiler3.Size = New System.Drawing.Size(340, 20)
    Me.uccWBverteiler3.TabIndex = 19
    Me.uccWBverteiler3.ValueCaption = "Verteiler3$"
    Me.uccWBverteiler3.ValueEnabled = False
    Me.uccWBverteiler2.Location = New System.Drawing.Point(345, 85)
    Me.uccWBverteiler2.Margin = New System.Windows.Forms.Padding(0)
    Me.uccWBverteiler2.Name = "uccWBverteiler2"
    Me.uccWBverteiler2.Size = New System.Drawing.Size(340, 20)
    Me.uccWBverteiler2.TabIndex = 18
    Me.uccWBverteiler2.ValueCaption = "Verteiler2$"
    Me.uccWBverteiler2.ValueEnabled = False
    Me.uccWBverteiler1.Location = New System.Drawing.Point(345, 65)
    Me.uccWBverteiler1.Margin = New System.Windows.Forms.Padding(0)
    Me.uccWBverteiler1.Name = "uccWBverteiler1"
    Me.uccWBverteiler1.Size = New System.Drawing.Size(340, 20)
    Me.uccWBverteiler1.TabIndex = 17
    Me.uccWBverteiler1.ValueCaption = "Verteiler1$"
    Me.uccWBverteiler1.ValueEnabled = False
    Me.uccWBvorstand.Location = New System.Drawing.Point(345, 45)
    Me.uccWBvorstand.Margin = New System.Windows.Forms.Padding(0)
    Me.uccWBvorstand.Name = "uccWBvorstand"
    Me.uccWBvorstand.Size = New System.Drawing.Size(340, 20)
    Me.uccWBvorstand.TabIndex = 16
    Me.uccWBvorstand.ValueCaption = "Vorstand$"
    Me.uccWBvorstand.ValueEnabled = False
    Me.uccWBobmannStv.Location = New System.Drawing.Point(345, 25)
    Me.uccWBobmannStv.Margin = New System.Windows.Forms.Padding(0)
    Me.uccWBobmannStv.Name = "uccWBobmannStv"
    Me.uccWBobmannStv.Size = New System.Drawing.Size(340, 20)
    Me.uccWBobmannStv.TabIndex = 15
    Me.uccWBobmannStv.ValueCaption = "Obmannstellvertreter$"
    Me.uccWBobmannStv.ValueEnabled = False
    Me.uccWBobmann.Location = New System.Drawing.Point(345, 5)
    Me.uccWBobmann.Margin = New System.Windows.Forms.Padding(0)
    Me.uccWBobmann.Name = "uccWBobmann"
    Me.uccWBobmann.Size = New System.Drawing.Size(340, 20)
    Me.uccWBobmann.TabIndex = 14
    Me.uccWBobmann.ValueCaption = "Obmann$"
    Me.uctWBzusRevier.Location = New System.Drawing.Point(5, 430)
    Me.uctWBzusRevier.Margin = New System.Windows.Forms.Padding(0)
    Me.uctWBzusRevier.Name = "uctWBzusRevier"
    Me.uctWBzusRevier.Size = New System.Drawing.Size(340, 20)
    Me.uctWBzusRevier.TabIndex = 13
    Me.uctWBzusRevier.ValueCaption = "Zuständiges Revier$"
    Me.uctWBzusRevier.ValueMaxLenght = 0
    Me.uctWBzusRevier.ValueSizeLong = True
    Me.uctWBzusForstamt.Location = New System.Drawing.Point(5, 410)
    Me.uctWBzusForstamt.Margin = New System.Windows.Forms.Padding(0)
    Me.uctWBzusForstamt.Name = "uctWBzusForstamt"
    Me.uctWBzusForstamt.Size = New System.Drawing.Size(340, 20)
    Me.uctWBzusForstamt.TabIndex = 12
    Me.uctWBzusForstamt.ValueCaption = "Zuständiges Forstamt$"
    Me.uctWBzusForstamt.ValueMaxLenght = 50
    Me.uctWBzusForstamt.ValueSizeLong = True
    Me.ucrWBbemerkung.Location = New System.Drawing.Point(5, 230)
    Me.ucrWBbemerkung.Margin = New System.Windows.Forms.Padding(0)
    Me.ucrWBbemerkung.Name = "ucrWBbemerkung"
    Me.ucrWBbemerkung.Size = New System.Drawing.Size(335, 175)
    Me.ucrWBbemerkung.TabIndex = 11
    Me.ucrWBbemerkung.ValueCaption = "Bemerkung$"
    Me.ucrWBbemerkung.ValueMaxLenght = 2000
    Me.uchWBadrWbFbg.Location = New System.Drawing.Point(5, 205)
    Me.uchWBadrWbFbg.Margin = New System.Windows.Forms.Padding(0)
    Me.uchWBadrWbFbg.Name = "uchWBadrWbFbg"
    Me.uchWBadrWbFbg.Size = New System.Drawing.Size(340, 20)
    Me.uchWBadrWbFbg.TabIndex = 10
    Me.uchWBadrWbFbg.ValueCaption = "Zugehörige FBG$"
    Me.uchWBadrWbFbg.valueDataTableSQL = Nothing
    Me.uchWBadrWbFbg.ValueModel = Nothing
    Me.uchWBeigentumsart.Location = New System.Drawing.Point(5, 185)
    Me.uchWBeigentumsart.Margin = New System.Windows.Forms.Padding(0)
    Me.uchWBeigentumsart.Name = "uchWBeigentumsart"
    Me.uchWBeigentumsart.Size = New System.Drawing.Size(340, 20)
    Me.uchWBeigentumsart.TabIndex = 9
    Me.uchWBeigentumsart.ValueCaption = "Eigentumsart$"
    Me.uchWBeigentumsart.valueDataTableSQL = Nothing
    Me.uchWBeigentumsart.ValueModel = Nothing
    Me.uchWBeigentumsart.ValueRequired = True
    Me.uctWBaustrittsgrund.Location = New System.Drawing.Point(5, 165)
    Me.uctWBaustrittsgrund.Margin = New System.Windows.Forms.Padding(0)
    Me.uctWBaustrittsgrund.Name = "uctWBaustrittsgrund"
    Me.uctWBaustrittsgrund.Size = New System.Drawing.Size(340, 20)
    Me.uctWBaustrittsgrund.TabIndex = 8
    Me.uctWBaustrittsgrund.ValueCaption = "Austrittsgrund$"
    Me.uctWBaustrittsgrund.ValueMaxLenght = 0
    Me.uctWBaustrittsgrund.ValueSizeLong = True
    Me.uchWBmitgliedsart.Location = New System.Drawing.Point(5, 125)
    Me.uchWBmitgliedsart.Margin = New System.Windows.Forms.Padding(0)
    Me.uchWBmitgliedsart.Name = "uchWBmitgliedsart"
    Me.uchWBmitgliedsart.Size = New System.Drawing.Size(340, 20)
    Me.uchWBmitgliedsart.TabIndex = 6
    Me.uchWBmitgliedsart.ValueCaption = "Mitgliedsart$"
    Me.uchWBmitgliedsart.valueDataTableSQL = Nothing
    Me.uchWBmitgliedsart.ValueModel = Nothing
    Me.uchWBmitgliedsart.ValueRequired = True
    Me.uctWBortsverband.Location = New System.Drawing.Point(5, 105)
    Me.uctWBortsverband.Margin = New System.Windows.Forms.Padding(0)
    Me.uctWBortsverband.Name = "uctWBortsverband"
    Me.uctWBortsverband.Size = New System.Drawing.Size(340, 20)
    Me.uctWBortsverband.TabIndex = 5
    Me.uctWBortsverband.ValueCaption = "Ortsverband$"
    Me.uctWBortsverband.ValueMaxLenght = 50
    Me.uctWBortsverband.ValueSizeLong = True
    Me.uctWBhausname.Location = New System.Drawing.Point(5, 85)
    Me.uctWBhausname.Margin = New System.Windows.Forms.Padding(0)
    Me.uctWBhausname.Name = "uctWBhausname"
    Me.uctWBhausname.Size = New System.Drawing.Size(340, 20)
    Me.uctWBhausname.TabIndex = 4
    Me.uctWBhausname.ValueCaption = "Hausname$"
    Me.uctWBhausname.ValueMaxLenght = 100
    Me.uctWBhausname.ValueSizeLong = True
    Me.ucnWBfleacheGesamt.Location = New System.Drawing.Point(5, 65)
    Me.ucnWBfleacheGesamt.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnWBfleacheGesamt.Name = "ucnWBfleacheGesamt"
    Me.ucnWBfleacheGesamt.Size = New System.Drawing.Size(340, 20)
    Me.ucnWBfleacheGesamt.TabIndex = 3
    Me.ucnWBfleacheGesamt.ValueCaption = "Gesamtfläche$"
    Me.ucnWBfleacheGesamt.ValueDecimal = 4
    Me.ucnWBfleacheGesamt.ValueSize = 18
    Me.ucnWBfleacheWald.Location = New System.Drawing.Point(5, 45)
    Me.ucnWBfleacheWald.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnWBfleacheWald.Name = "ucnWBfleacheWald"
    Me.ucnWBfleacheWald.Size = New System.Drawing.Size(340, 20)
    Me.ucnWBfleacheWald.TabIndex = 2
    Me.ucnWBfleacheWald.ValueCaption = "Waldfläche$"
    Me.ucnWBfleacheWald.ValueDecimal = 4
    Me.ucnWBfleacheWald.ValueSize = 18
    Me.ucdWBdatumAustritt.Location = New System.Drawing.Point(5, 25)
    Me.ucdWBdatumAustritt.Name = "ucdWBdatumAustritt"
    Me.ucdWBdatumAustritt.Size = New System.Drawing.Size(340, 20)
    Me.ucdWBdatumAustritt.TabIndex = 1
    Me.ucdWBdatumAustritt.Value = ""
    Me.ucdWBdatumAustritt.ValueCaption = "Austrittsdatum$"
    Me.ucdWBdatumEintritt.Location = New System.Drawing.Point(5, 5)
    Me.ucdWBdatumEintritt.Name = "ucdWBdatumEintritt"
    Me.ucdWBdatumEintritt.Size = New System.Drawing.Size(340, 20)
    Me.ucdWBdatumEintritt.TabIndex = 0
    Me.ucdWBdatumEintritt.Value = ""
    Me.ucdWBdatumEintritt.ValueCaption = "Eintrittsdatum$"
    'xtpZert
    Me.xtpZert.Controls.Add(Me.gcZerti)
    Me.xtpZert.Controls.Add(Me.gcZert)
    Me.xtpZert.Name = "xtpZert"
    Me.xtpZert.Size = New System.Drawing.Size(707, 526)
    Me.xtpZert.Text = "&Zertifizierungen$"
    'gcZerti
    Me.gcZerti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcZerti.Controls.Add(Me.ucnZertProzent)
    Me.gcZerti.Controls.Add(Me.ucdZertDatumBis)
    Me.gcZerti.Controls.Add(Me.ucdZertDatumVon)
    Me.gcZerti.Controls.Add(Me.uctZertNr)
    Me.gcZerti.Controls.Add(Me.uchZertArt)
    Me.gcZerti.Location = New System.Drawing.Point(5, 405)
    Me.gcZerti.Name = "gcZerti"
    Me.gcZerti.ShowCaption = False
    Me.gcZerti.Size = New System.Drawing.Size(695, 116)
    Me.gcZerti.TabIndex = 46
    Me.gcZerti.Text = "GroupControl1"
    'ucnZertProzent
    Me.ucnZertProzent.Location = New System.Drawing.Point(5, 50)
    Me.ucnZertProzent.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnZertProzent.Name = "ucnZertProzent"
    Me.ucnZertProzent.Size = New System.Drawing.Size(340, 20)
    Me.ucnZertProzent.TabIndex = 4
    Me.ucnZertProzent.ValueCaption = "Prozent$"
    Me.ucnZertProzent.ValueSize = 3
    'ucdZertDatumBis
    Me.ucdZertDatumBis.Location = New System.Drawing.Point(5, 90)
    Me.ucdZertDatumBis.Name = "ucdZertDatumBis"
    Me.ucdZertDatumBis.Size = New System.Drawing.Size(340, 20)
    Me.ucdZertDatumBis.TabIndex = 3
    Me.ucdZertDatumBis.Value = ""
    Me.ucdZertDatumBis.ValueCaption = "Gültig bis$"
    'ucdZertDatumVon
    Me.ucdZertDatumVon.Location = New System.Drawing.Point(5, 70)
    Me.ucdZertDatumVon.Name = "ucdZertDatumVon"
    Me.ucdZertDatumVon.Size = New System.Drawing.Size(340, 20)
    Me.ucdZertDatumVon.TabIndex = 2
    Me.ucdZertDatumVon.Value = ""
    Me.ucdZertDatumVon.ValueCaption = "Gültig von$"
    Me.ucdZertDatumVon.ValueRequired = True
    'uctZertNr
    Me.uctZertNr.Location = New System.Drawing.Point(5, 30)
    Me.uctZertNr.Margin = New System.Windows.Forms.Padding(0)
    Me.uctZertNr.Name = "uctZertNr"
    Me.uctZertNr.Size = New System.Drawing.Size(340, 20)
    Me.uctZertNr.TabIndex = 1
    Me.uctZertNr.ValueCaption = "Zertifizierungsnummer$"
    Me.uctZertNr.ValueMaxLenght = 100
    Me.uctZertNr.ValueSizeLong = True
    'uchZertArt
    Me.uchZertArt.Location = New System.Drawing.Point(5, 10)
    Me.uchZertArt.Margin = New System.Windows.Forms.Padding(0)
    Me.uchZertArt.Name = "uchZertArt"
    Me.uchZertArt.Size = New System.Drawing.Size(340, 20)
    Me.uchZertArt.TabIndex = 0
    Me.uchZertArt.ValueCaption = "Zertifizierungsart$"
    Me.uchZertArt.valueDataTableSQL = Nothing
    Me.uchZertArt.ValueModel = Nothing
    Me.uchZertArt.ValueRequired = True
    'gcZert
    Me.gcZert.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcZert.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcZert.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcZert.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcZert.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcZert.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcZert.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcZert.Location = New System.Drawing.Point(3, 3)
    Me.gcZert.MainView = Me.gvZert
    Me.gcZert.Name = "gcZert"
    Me.gcZert.Size = New System.Drawing.Size(697, 397)
    Me.gcZert.TabIndex = 0
    Me.gcZert.UseEmbeddedNavigator = True
    Me.gcZert.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvZert})
    'gvZert
    Me.gvZert.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvZert.GridControl = Me.gcZert
    Me.gvZert.Name = "gvZert"
    Me.gvZert.OptionsBehavior.Editable = False
    Me.gvZert.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvZert.OptionsView.ShowGroupPanel = False
    'xtpBeitrage
    Me.xtpBeitrage.Controls.Add(Me.gcBeitrages)
    Me.xtpBeitrage.Controls.Add(Me.gcBeitrag)
    Me.xtpBeitrage.Name = "xtpBeitrage"
    Me.xtpBeitrage.Size = New System.Drawing.Size(707, 526)
    Me.xtpBeitrage.Text = "&Beiträge$"
    'gcBeitrages
    Me.gcBeitrages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcBeitrages.Controls.Add(Me.ucnBeitragMin)
    Me.gcBeitrages.Controls.Add(Me.lcAngefangene)
    Me.gcBeitrages.Controls.Add(Me.lcWeitere)
    Me.gcBeitrages.Controls.Add(Me.lcFlache)
    Me.gcBeitrages.Controls.Add(Me.lcFlachenBeitrag)
    Me.gcBeitrages.Controls.Add(Me.lcFixBeitrag)
    Me.gcBeitrages.Controls.Add(Me.ucnFlachenBeitrag)
    Me.gcBeitrages.Controls.Add(Me.uccAngefangene)
    Me.gcBeitrages.Controls.Add(Me.ucnWeitere)
    Me.gcBeitrages.Controls.Add(Me.ucnFlache)
    Me.gcBeitrages.Controls.Add(Me.ucnFixBeitrag)
    Me.gcBeitrages.Controls.Add(Me.lcEur)
    Me.gcBeitrages.Controls.Add(Me.ucnBeitragSum)
    Me.gcBeitrages.Controls.Add(Me.uchBeitragTyp)
    Me.gcBeitrages.Location = New System.Drawing.Point(5, 405)
    Me.gcBeitrages.Name = "gcBeitrages"
    Me.gcBeitrages.ShowCaption = False
    Me.gcBeitrages.Size = New System.Drawing.Size(696, 116)
    Me.gcBeitrages.TabIndex = 44
    'ucnBeitragMin
    Me.ucnBeitragMin.Location = New System.Drawing.Point(335, 30)
    Me.ucnBeitragMin.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnBeitragMin.Name = "ucnBeitragMin"
    Me.ucnBeitragMin.Size = New System.Drawing.Size(170, 20)
    Me.ucnBeitragMin.TabIndex = 6
    Me.ucnBeitragMin.ValueCaption = "Mindestbeitrag$"
    Me.ucnBeitragMin.ValueDecimal = 2
    Me.ucnBeitragMin.ValueLongVisible = False
    Me.ucnBeitragMin.ValueSize = 8
    'lcAngefangene
    Me.lcAngefangene.Location = New System.Drawing.Point(10, 95)
    Me.lcAngefangene.Name = "lcAngefangene"
    Me.lcAngefangene.Size = New System.Drawing.Size(112, 13)
    Me.lcAngefangene.TabIndex = 25
    Me.lcAngefangene.Text = "für jed. angefang. HA$"
    'lcWeitere
    Me.lcWeitere.Location = New System.Drawing.Point(10, 75)
    Me.lcWeitere.Name = "lcWeitere"
    Me.lcWeitere.Size = New System.Drawing.Size(142, 13)
    Me.lcWeitere.TabIndex = 24
    Me.lcWeitere.Text = "Beitrag pro HA für ab Fläche$"
    'lcFlache
    Me.lcFlache.Location = New System.Drawing.Point(10, 55)
    Me.lcFlache.Name = "lcFlache"
    Me.lcFlache.Size = New System.Drawing.Size(75, 13)
    Me.lcFlache.TabIndex = 23
    Me.lcFlache.Text = "ab Fläche (ha)$"
    'lcFlachenBeitrag
    Me.lcFlachenBeitrag.Location = New System.Drawing.Point(10, 35)
    Me.lcFlachenBeitrag.Name = "lcFlachenBeitrag"
    Me.lcFlachenBeitrag.Size = New System.Drawing.Size(149, 13)
    Me.lcFlachenBeitrag.TabIndex = 22
    Me.lcFlachenBeitrag.Text = "Beitrag pro HA für Waldfläche$"
    'lcFixBeitrag
    Me.lcFixBeitrag.Location = New System.Drawing.Point(10, 15)
    Me.lcFixBeitrag.Name = "lcFixBeitrag"
    Me.lcFixBeitrag.Size = New System.Drawing.Size(60, 13)
    Me.lcFixBeitrag.TabIndex = 20
    Me.lcFixBeitrag.Text = "FixBeiträge$"
    'ucnFlachenBeitrag
    Me.ucnFlachenBeitrag.Location = New System.Drawing.Point(175, 30)
    Me.ucnFlachenBeitrag.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFlachenBeitrag.Name = "ucnFlachenBeitrag"
    Me.ucnFlachenBeitrag.Size = New System.Drawing.Size(70, 20)
    Me.ucnFlachenBeitrag.TabIndex = 16
    Me.ucnFlachenBeitrag.ValueCaption = "Beitrag pro HA$"
    Me.ucnFlachenBeitrag.ValueCaptionVisible = False
    Me.ucnFlachenBeitrag.ValueDecimal = 2
    Me.ucnFlachenBeitrag.ValueLongVisible = False
    Me.ucnFlachenBeitrag.ValueSize = 6
    Me.ucnFlachenBeitrag.ValueWidth = 70
    'uccAngefangene
    Me.uccAngefangene.Location = New System.Drawing.Point(175, 90)
    Me.uccAngefangene.Margin = New System.Windows.Forms.Padding(0)
    Me.uccAngefangene.Name = "uccAngefangene"
    Me.uccAngefangene.Size = New System.Drawing.Size(20, 20)
    Me.uccAngefangene.TabIndex = 19
    Me.uccAngefangene.ValueAlignRight = True
    Me.uccAngefangene.ValueCaption = "Angefangene$"
    Me.uccAngefangene.ValueEnabled = False
    Me.uccAngefangene.ValueLongVisible = False
    Me.uccAngefangene.ValueNoCaption = True
    'ucnWeitere
    Me.ucnWeitere.Location = New System.Drawing.Point(175, 70)
    Me.ucnWeitere.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnWeitere.Name = "ucnWeitere"
    Me.ucnWeitere.Size = New System.Drawing.Size(70, 20)
    Me.ucnWeitere.TabIndex = 18
    Me.ucnWeitere.ValueCaption = "fur jed. weit.HA$"
    Me.ucnWeitere.ValueCaptionVisible = False
    Me.ucnWeitere.ValueDecimal = 2
    Me.ucnWeitere.ValueLongVisible = False
    Me.ucnWeitere.ValueSize = 6
    Me.ucnWeitere.ValueWidth = 70
    'ucnFlache
    Me.ucnFlache.Location = New System.Drawing.Point(175, 50)
    Me.ucnFlache.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFlache.Name = "ucnFlache"
    Me.ucnFlache.Size = New System.Drawing.Size(70, 20)
    Me.ucnFlache.TabIndex = 17
    Me.ucnFlache.ValueCaption = "weitere Fläche$"
    Me.ucnFlache.ValueCaptionVisible = False
    Me.ucnFlache.ValueDecimal = 4
    Me.ucnFlache.ValueLongVisible = False
    Me.ucnFlache.ValueWidth = 70
    'ucnFixBeitrag
    Me.ucnFixBeitrag.Location = New System.Drawing.Point(175, 10)
    Me.ucnFixBeitrag.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnFixBeitrag.Name = "ucnFixBeitrag"
    Me.ucnFixBeitrag.Size = New System.Drawing.Size(70, 20)
    Me.ucnFixBeitrag.TabIndex = 14
    Me.ucnFixBeitrag.ValueCaption = "FixBeiträge$"
    Me.ucnFixBeitrag.ValueCaptionVisible = False
    Me.ucnFixBeitrag.ValueDecimal = 2
    Me.ucnFixBeitrag.ValueLongVisible = False
    Me.ucnFixBeitrag.ValueRequired = True
    Me.ucnFixBeitrag.ValueSize = 8
    Me.ucnFixBeitrag.ValueWidth = 70
    'lcEur
    Me.lcEur.Location = New System.Drawing.Point(510, 55)
    Me.lcEur.Name = "lcEur"
    Me.lcEur.Size = New System.Drawing.Size(20, 13)
    Me.lcEur.TabIndex = 7
    Me.lcEur.Text = "EUR"
    Me.lcEur.Visible = False
    'ucnBeitragSum
    Me.ucnBeitragSum.Location = New System.Drawing.Point(335, 50)
    Me.ucnBeitragSum.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnBeitragSum.Name = "ucnBeitragSum"
    Me.ucnBeitragSum.Size = New System.Drawing.Size(340, 20)
    Me.ucnBeitragSum.TabIndex = 6
    Me.ucnBeitragSum.TabStop = False
    Me.ucnBeitragSum.ValueCaption = "Beitrag$"
    Me.ucnBeitragSum.ValueDecimal = 2
    Me.ucnBeitragSum.ValueLock = True
    Me.ucnBeitragSum.Visible = False
    'uchBeitragTyp
    Me.uchBeitragTyp.Location = New System.Drawing.Point(335, 10)
    Me.uchBeitragTyp.Margin = New System.Windows.Forms.Padding(0)
    Me.uchBeitragTyp.Name = "uchBeitragTyp"
    Me.uchBeitragTyp.Size = New System.Drawing.Size(340, 20)
    Me.uchBeitragTyp.TabIndex = 5
    Me.uchBeitragTyp.ValueCaption = "Beiträg typ$"
    Me.uchBeitragTyp.valueDataTableSQL = Nothing
    Me.uchBeitragTyp.ValueModel = Nothing
    Me.uchBeitragTyp.ValueRequired = True
    'gcBeitrag
    Me.gcBeitrag.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcBeitrag.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcBeitrag.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcBeitrag.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcBeitrag.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcBeitrag.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcBeitrag.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcBeitrag.Location = New System.Drawing.Point(3, 3)
    Me.gcBeitrag.MainView = Me.gvBeitrag
    Me.gcBeitrag.Name = "gcBeitrag"
    Me.gcBeitrag.Size = New System.Drawing.Size(697, 397)
    Me.gcBeitrag.TabIndex = 1
    Me.gcBeitrag.UseEmbeddedNavigator = True
    Me.gcBeitrag.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvBeitrag})
    'gvBeitrag
    Me.gvBeitrag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvBeitrag.GridControl = Me.gcBeitrag
    Me.gvBeitrag.Name = "gvBeitrag"
    Me.gvBeitrag.OptionsBehavior.Editable = False
    Me.gvBeitrag.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvBeitrag.OptionsView.ShowGroupPanel = False
    'xtpGebuhren
    Me.xtpGebuhren.Controls.Add(Me.gcGebuhr)
    Me.xtpGebuhren.Controls.Add(Me.gcGebuhren)
    Me.xtpGebuhren.Name = "xtpGebuhren"
    Me.xtpGebuhren.PageVisible = False
    Me.xtpGebuhren.Size = New System.Drawing.Size(707, 526)
    Me.xtpGebuhren.Text = "&Gebühren$"
    'gcGebuhr
    Me.gcGebuhr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcGebuhr.Controls.Add(Me.ucnGebuhrWert)
    Me.gcGebuhr.Controls.Add(Me.uctGebuhrKennzeich)
    Me.gcGebuhr.Controls.Add(Me.uctGebuhrBezeich)
    Me.gcGebuhr.Location = New System.Drawing.Point(5, 445)
    Me.gcGebuhr.Name = "gcGebuhr"
    Me.gcGebuhr.ShowCaption = False
    Me.gcGebuhr.Size = New System.Drawing.Size(695, 75)
    Me.gcGebuhr.TabIndex = 45
    Me.gcGebuhr.Text = "GroupControl1"
    'ucnGebuhrWert
    Me.ucnGebuhrWert.Location = New System.Drawing.Point(5, 30)
    Me.ucnGebuhrWert.Margin = New System.Windows.Forms.Padding(0)
    Me.ucnGebuhrWert.Name = "ucnGebuhrWert"
    Me.ucnGebuhrWert.Size = New System.Drawing.Size(340, 20)
    Me.ucnGebuhrWert.TabIndex = 1
    Me.ucnGebuhrWert.ValueCaption = "Gebührenwert$"
    Me.ucnGebuhrWert.ValueDecimal = 2
    'uctGebuhrKennzeich
    Me.uctGebuhrKennzeich.Location = New System.Drawing.Point(5, 50)
    Me.uctGebuhrKennzeich.Margin = New System.Windows.Forms.Padding(0)
    Me.uctGebuhrKennzeich.Name = "uctGebuhrKennzeich"
    Me.uctGebuhrKennzeich.Size = New System.Drawing.Size(340, 20)
    Me.uctGebuhrKennzeich.TabIndex = 2
    Me.uctGebuhrKennzeich.ValueCaption = "Gebührenkennzeichen$"
    Me.uctGebuhrKennzeich.ValueMaxLenght = 10
    Me.uctGebuhrKennzeich.ValueSizeLong = True
    'uctGebuhrBezeich
    Me.uctGebuhrBezeich.Location = New System.Drawing.Point(5, 10)
    Me.uctGebuhrBezeich.Margin = New System.Windows.Forms.Padding(0)
    Me.uctGebuhrBezeich.Name = "uctGebuhrBezeich"
    Me.uctGebuhrBezeich.Size = New System.Drawing.Size(340, 20)
    Me.uctGebuhrBezeich.TabIndex = 0
    Me.uctGebuhrBezeich.ValueCaption = "Gebührenbezeichnung$"
    Me.uctGebuhrBezeich.ValueMaxLenght = 50
    Me.uctGebuhrBezeich.ValueRequired = True
    Me.uctGebuhrBezeich.ValueSizeLong = True
    'gcGebuhren
    Me.gcGebuhren.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gcGebuhren.EmbeddedNavigator.Buttons.Append.Visible = False
    Me.gcGebuhren.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
    Me.gcGebuhren.EmbeddedNavigator.Buttons.Edit.Visible = False
    Me.gcGebuhren.EmbeddedNavigator.Buttons.EndEdit.Visible = False
    Me.gcGebuhren.EmbeddedNavigator.Buttons.Remove.Visible = False
    Me.gcGebuhren.EmbeddedNavigator.TextStringFormat = "Satz {0} von {1}"
    Me.gcGebuhren.Location = New System.Drawing.Point(3, 3)
    Me.gcGebuhren.MainView = Me.gvGebuhren
    Me.gcGebuhren.Name = "gcGebuhren"
    Me.gcGebuhren.Size = New System.Drawing.Size(697, 437)
    Me.gcGebuhren.TabIndex = 1
    Me.gcGebuhren.UseEmbeddedNavigator = True
    Me.gcGebuhren.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvGebuhren})
    'gvGebuhren
    Me.gvGebuhren.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gvGebuhren.GridControl = Me.gcGebuhren
    Me.gvGebuhren.Name = "gvGebuhren"
    Me.gvGebuhren.OptionsBehavior.Editable = False
    Me.gvGebuhren.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gvGebuhren.OptionsView.ShowGroupPanel = False
    'pmExport
    Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
    Me.pmExport.Name = "pmExport"
    'ofdDatei
    Me.ofdDatei.FileName = "OpenFileDialog1"
    Me.uccBMErhalten.Location = New System.Drawing.Point(5, 440)
    Me.uccBMErhalten.Margin = New System.Windows.Forms.Padding(0)
    Me.uccBMErhalten.Name = "uccBMErhalten"
    Me.uccBMErhalten.Size = New System.Drawing.Size(340, 20)
    Me.uccBMErhalten.TabIndex = 28
    Me.uccBMErhalten.ValueCaption = "BM erhalten$"
    Me.uccBMErhalten.ValueEnabled = False
    Me.uccBelegErhalten.Location = New System.Drawing.Point(5, 420)
    Me.uccBelegErhalten.Margin = New System.Windows.Forms.Padding(0)
    Me.uccBelegErhalten.Name = "uccBelegErhalten"
    Me.uccBelegErhalten.Size = New System.Drawing.Size(340, 20)
    Me.uccBelegErhalten.TabIndex = 29
    Me.uccBelegErhalten.ValueCaption = "Beleg erhalten$"
    Me.uccBelegErhalten.ValueEnabled = False
    'F_ADR_Anderung
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(805, 710)
    Me.Controls.Add(Me.xtcAdr)
    Me.Controls.Add(Me.rcAdr)
    Me.Controls.Add(Me.RibbonStatusBar)
    Me.IconOptions.Icon = CType(resources.GetObject("F_ADR_Anderung.IconOptions.Icon"), System.Drawing.Icon)
    Me.MinimumSize = New System.Drawing.Size(803, 709)
    Me.Name = "F_ADR_Anderung"
    Me.Ribbon = Me.rcAdr
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.StatusBar = Me.RibbonStatusBar
    Me.Text = "F_Adr_Anderung$"
    CType(Me.rcAdr, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.badcAdrDx, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.xtcAdr, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtcAdr.ResumeLayout(False)
    Me.xtpAdresse1.ResumeLayout(False)
    CType(Me.gcAdresse1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcAdresse1.ResumeLayout(False)
    Me.xtpAdresse2.ResumeLayout(False)
    CType(Me.gcAdresse2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcAdresse2.ResumeLayout(False)
    CType(Me.gcKartendarstellung, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcKartendarstellung.ResumeLayout(False)
    Me.gcKartendarstellung.PerformLayout()
    CType(Me.cpeFarbeBackground.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cpeFarbeText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gcKreditor, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcKreditor.ResumeLayout(False)
    CType(Me.gcDebitor, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcDebitor.ResumeLayout(False)
    Me.xtpAdresse3.ResumeLayout(False)
    CType(Me.gcAdresse3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcAdresse3.ResumeLayout(False)
    Me.xtpKategorie.ResumeLayout(False)
    CType(Me.gcGruppe, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcGruppe.ResumeLayout(False)
    CType(Me.clbcAdrGruppe, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gcKategorie, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcKategorie.ResumeLayout(False)
    CType(Me.clbcKategorie, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpWaldb.ResumeLayout(False)
    CType(Me.gcWaldb, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcWaldb.ResumeLayout(False)
    Me.xtpZert.ResumeLayout(False)
    CType(Me.gcZerti, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcZerti.ResumeLayout(False)
    CType(Me.gcZert, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvZert, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpBeitrage.ResumeLayout(False)
    CType(Me.gcBeitrages, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcBeitrages.ResumeLayout(False)
    Me.gcBeitrages.PerformLayout()
    CType(Me.gcBeitrag, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvBeitrag, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtpGebuhren.ResumeLayout(False)
    CType(Me.gcGebuhr, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcGebuhr.ResumeLayout(False)
    CType(Me.gcGebuhren, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvGebuhren, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
