Partial Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'uccLfsErstellenOnline
        '
        Me.uccLfsErstellenOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellenOnline.Name = "uccLfsErstellenOnline"
        Me.uccLfsErstellenOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccLfsErstellenOnline.TabIndex = 43
        Me.uccLfsErstellenOnline.ValueAlignRight = True
        Me.uccLfsErstellenOnline.ValueCaption = "Lfs Erstellen$"
        Me.uccLfsErstellenOnline.ValueLongVisible = False
        Me.uccLfsErstellenOnline.ValueNoCaption = True
        '
        'uccFahreInsRevierOnline
        '
        Me.uccFahreInsRevierOnline.Location = New System.Drawing.Point(275, 145)
        Me.uccFahreInsRevierOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevierOnline.Name = "uccFahreInsRevierOnline"
        Me.uccFahreInsRevierOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccFahreInsRevierOnline.TabIndex = 42
        Me.uccFahreInsRevierOnline.ValueAlignRight = True
        Me.uccFahreInsRevierOnline.ValueCaption = "Fahre ins Revier$"
        Me.uccFahreInsRevierOnline.ValueLongVisible = False
        Me.uccFahreInsRevierOnline.ValueNoCaption = True
        '
        'uccAuftragsbeginnOnline
        '
        Me.uccAuftragsbeginnOnline.Location = New System.Drawing.Point(275, 85)
        Me.uccAuftragsbeginnOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginnOnline.Name = "uccAuftragsbeginnOnline"
        Me.uccAuftragsbeginnOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsbeginnOnline.TabIndex = 39
        Me.uccAuftragsbeginnOnline.ValueAlignRight = True
        Me.uccAuftragsbeginnOnline.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginnOnline.ValueLongVisible = False
        Me.uccAuftragsbeginnOnline.ValueNoCaption = True
        '
        'uccUnterschriftOnline
        '
        Me.uccUnterschriftOnline.Location = New System.Drawing.Point(275, 185)
        Me.uccUnterschriftOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschriftOnline.Name = "uccUnterschriftOnline"
        Me.uccUnterschriftOnline.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterschriftOnline.TabIndex = 44
        Me.uccUnterschriftOnline.ValueAlignRight = True
        Me.uccUnterschriftOnline.ValueCaption = "Unterschrift$"
        Me.uccUnterschriftOnline.ValueLongVisible = False
        Me.uccUnterschriftOnline.ValueNoCaption = True
        '
        'lcOnline
        '
        Me.lcOnline.Location = New System.Drawing.Point(260, 5)
        Me.lcOnline.Name = "lcOnline"
        Me.lcOnline.Size = New System.Drawing.Size(36, 13)
        Me.lcOnline.TabIndex = 35
        Me.lcOnline.Text = "Online$"
        '
        'lcStatusAktivieren
        '
        Me.lcStatusAktivieren.Location = New System.Drawing.Point(80, 5)
        Me.lcStatusAktivieren.Name = "lcStatusAktivieren"
        Me.lcStatusAktivieren.Size = New System.Drawing.Size(87, 13)
        Me.lcStatusAktivieren.TabIndex = 33
        Me.lcStatusAktivieren.Text = "Status aktivieren$"
        '
        'uccAuftragsbeginn
        '
        Me.uccAuftragsbeginn.Location = New System.Drawing.Point(10, 85)
        Me.uccAuftragsbeginn.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginn.Name = "uccAuftragsbeginn"
        Me.uccAuftragsbeginn.Size = New System.Drawing.Size(170, 20)
        Me.uccAuftragsbeginn.TabIndex = 6
        Me.uccAuftragsbeginn.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginn.ValueLongVisible = False
        '
        'lcManuell
        '
        Me.lcManuell.Location = New System.Drawing.Point(190, 5)
        Me.lcManuell.Name = "lcManuell"
        Me.lcManuell.Size = New System.Drawing.Size(42, 13)
        Me.lcManuell.TabIndex = 34
        Me.lcManuell.Text = "Manuell$"
        '
        'uccUnterschrift
        '
        Me.uccUnterschrift.Location = New System.Drawing.Point(10, 185)
        Me.uccUnterschrift.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschrift.Name = "uccUnterschrift"
        Me.uccUnterschrift.Size = New System.Drawing.Size(170, 20)
        Me.uccUnterschrift.TabIndex = 16
        Me.uccUnterschrift.ValueCaption = "Unterschrift$"
        Me.uccUnterschrift.ValueLongVisible = False
        '
        'uccFahreInsRevier
        '
        Me.uccFahreInsRevier.Location = New System.Drawing.Point(10, 145)
        Me.uccFahreInsRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevier.Name = "uccFahreInsRevier"
        Me.uccFahreInsRevier.Size = New System.Drawing.Size(170, 20)
        Me.uccFahreInsRevier.TabIndex = 12
        Me.uccFahreInsRevier.ValueCaption = "Fahre ins Revier$"
        Me.uccFahreInsRevier.ValueLongVisible = False
        '
        'uccAbgebrochenManuell
        '
        Me.uccAbgebrochenManuell.Location = New System.Drawing.Point(200, 125)
        Me.uccAbgebrochenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgebrochenManuell.Name = "uccAbgebrochenManuell"
        Me.uccAbgebrochenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgebrochenManuell.TabIndex = 11
        Me.uccAbgebrochenManuell.ValueAlignRight = True
        Me.uccAbgebrochenManuell.ValueCaption = "Abgebrochen$"
        Me.uccAbgebrochenManuell.ValueLongVisible = False
        Me.uccAbgebrochenManuell.ValueNoCaption = True
        '
        'uccLfsErstellen
        '
        Me.uccLfsErstellen.Location = New System.Drawing.Point(10, 165)
        Me.uccLfsErstellen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellen.Name = "uccLfsErstellen"
        Me.uccLfsErstellen.Size = New System.Drawing.Size(170, 20)
        Me.uccLfsErstellen.TabIndex = 14
        Me.uccLfsErstellen.ValueCaption = "Lfs Erstellen$"
        Me.uccLfsErstellen.ValueLongVisible = False
        '
        'uccUnterbrochenManuell
        '
        Me.uccUnterbrochenManuell.Location = New System.Drawing.Point(200, 105)
        Me.uccUnterbrochenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterbrochenManuell.Name = "uccUnterbrochenManuell"
        Me.uccUnterbrochenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterbrochenManuell.TabIndex = 9
        Me.uccUnterbrochenManuell.ValueAlignRight = True
        Me.uccUnterbrochenManuell.ValueCaption = "Unterbrochen$"
        Me.uccUnterbrochenManuell.ValueLongVisible = False
        Me.uccUnterbrochenManuell.ValueNoCaption = True
        '
        'uccVerlasseRevier
        '
        Me.uccVerlasseRevier.Location = New System.Drawing.Point(10, 205)
        Me.uccVerlasseRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerlasseRevier.Name = "uccVerlasseRevier"
        Me.uccVerlasseRevier.Size = New System.Drawing.Size(170, 20)
        Me.uccVerlasseRevier.TabIndex = 18
        Me.uccVerlasseRevier.ValueCaption = "VerlasseRevier$"
        Me.uccVerlasseRevier.ValueLongVisible = False
        '
        'uccAbgelehntManuell
        '
        Me.uccAbgelehntManuell.Location = New System.Drawing.Point(200, 65)
        Me.uccAbgelehntManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgelehntManuell.Name = "uccAbgelehntManuell"
        Me.uccAbgelehntManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAbgelehntManuell.TabIndex = 5
        Me.uccAbgelehntManuell.ValueAlignRight = True
        Me.uccAbgelehntManuell.ValueCaption = "Abgelehnt$"
        Me.uccAbgelehntManuell.ValueLongVisible = False
        Me.uccAbgelehntManuell.ValueNoCaption = True
        '
        'uccAmLieferortAngekommen
        '
        Me.uccAmLieferortAngekommen.Location = New System.Drawing.Point(10, 225)
        Me.uccAmLieferortAngekommen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAmLieferortAngekommen.Name = "uccAmLieferortAngekommen"
        Me.uccAmLieferortAngekommen.Size = New System.Drawing.Size(170, 20)
        Me.uccAmLieferortAngekommen.TabIndex = 20
        Me.uccAmLieferortAngekommen.ValueCaption = "Am Lieferort angekommen$"
        Me.uccAmLieferortAngekommen.ValueLongVisible = False
        '
        'uccAngenommenManuell
        '
        Me.uccAngenommenManuell.Location = New System.Drawing.Point(200, 45)
        Me.uccAngenommenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAngenommenManuell.Name = "uccAngenommenManuell"
        Me.uccAngenommenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAngenommenManuell.TabIndex = 3
        Me.uccAngenommenManuell.ValueAlignRight = True
        Me.uccAngenommenManuell.ValueCaption = "Angenommen$"
        Me.uccAngenommenManuell.ValueLongVisible = False
        Me.uccAngenommenManuell.ValueNoCaption = True
        '
        'uccAuftragsende
        '
        Me.uccAuftragsende.Location = New System.Drawing.Point(10, 245)
        Me.uccAuftragsende.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsende.Name = "uccAuftragsende"
        Me.uccAuftragsende.Size = New System.Drawing.Size(170, 20)
        Me.uccAuftragsende.TabIndex = 22
        Me.uccAuftragsende.ValueCaption = "Auftragsende$"
        Me.uccAuftragsende.ValueLongVisible = False
        '
        'uccStorniertManuell
        '
        Me.uccStorniertManuell.Location = New System.Drawing.Point(200, 25)
        Me.uccStorniertManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStorniertManuell.Name = "uccStorniertManuell"
        Me.uccStorniertManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccStorniertManuell.TabIndex = 1
        Me.uccStorniertManuell.ValueAlignRight = True
        Me.uccStorniertManuell.ValueCaption = "Storniert$"
        Me.uccStorniertManuell.ValueLongVisible = False
        Me.uccStorniertManuell.ValueNoCaption = True
        '
        'uccStorniert
        '
        Me.uccStorniert.Location = New System.Drawing.Point(10, 25)
        Me.uccStorniert.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStorniert.Name = "uccStorniert"
        Me.uccStorniert.Size = New System.Drawing.Size(170, 20)
        Me.uccStorniert.TabIndex = 0
        Me.uccStorniert.ValueCaption = "Storniert$"
        Me.uccStorniert.ValueLongVisible = False
        '
        'uccAuftragsendeManuell
        '
        Me.uccAuftragsendeManuell.Location = New System.Drawing.Point(200, 245)
        Me.uccAuftragsendeManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsendeManuell.Name = "uccAuftragsendeManuell"
        Me.uccAuftragsendeManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsendeManuell.TabIndex = 23
        Me.uccAuftragsendeManuell.ValueAlignRight = True
        Me.uccAuftragsendeManuell.ValueCaption = "Auftragsende$"
        Me.uccAuftragsendeManuell.ValueLongVisible = False
        Me.uccAuftragsendeManuell.ValueNoCaption = True
        '
        'uccAngenommen
        '
        Me.uccAngenommen.Location = New System.Drawing.Point(10, 45)
        Me.uccAngenommen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAngenommen.Name = "uccAngenommen"
        Me.uccAngenommen.Size = New System.Drawing.Size(170, 20)
        Me.uccAngenommen.TabIndex = 2
        Me.uccAngenommen.ValueCaption = "Angenommen$"
        Me.uccAngenommen.ValueLongVisible = False
        '
        'uccAmLieferortAngekommenManuell
        '
        Me.uccAmLieferortAngekommenManuell.Location = New System.Drawing.Point(200, 225)
        Me.uccAmLieferortAngekommenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAmLieferortAngekommenManuell.Name = "uccAmLieferortAngekommenManuell"
        Me.uccAmLieferortAngekommenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAmLieferortAngekommenManuell.TabIndex = 21
        Me.uccAmLieferortAngekommenManuell.ValueAlignRight = True
        Me.uccAmLieferortAngekommenManuell.ValueCaption = "Am Lieferort angekommen$"
        Me.uccAmLieferortAngekommenManuell.ValueLongVisible = False
        Me.uccAmLieferortAngekommenManuell.ValueNoCaption = True
        '
        'uccAbgelehnt
        '
        Me.uccAbgelehnt.Location = New System.Drawing.Point(10, 65)
        Me.uccAbgelehnt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgelehnt.Name = "uccAbgelehnt"
        Me.uccAbgelehnt.Size = New System.Drawing.Size(170, 20)
        Me.uccAbgelehnt.TabIndex = 4
        Me.uccAbgelehnt.ValueCaption = "Abgelehnt$"
        Me.uccAbgelehnt.ValueLongVisible = False
        '
        'uccVerlasseRevierManuell
        '
        Me.uccVerlasseRevierManuell.Location = New System.Drawing.Point(200, 205)
        Me.uccVerlasseRevierManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVerlasseRevierManuell.Name = "uccVerlasseRevierManuell"
        Me.uccVerlasseRevierManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccVerlasseRevierManuell.TabIndex = 19
        Me.uccVerlasseRevierManuell.ValueAlignRight = True
        Me.uccVerlasseRevierManuell.ValueCaption = "VerlasseRevier$"
        Me.uccVerlasseRevierManuell.ValueLongVisible = False
        Me.uccVerlasseRevierManuell.ValueNoCaption = True
        '
        'uccUnterbrochen
        '
        Me.uccUnterbrochen.Location = New System.Drawing.Point(10, 105)
        Me.uccUnterbrochen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterbrochen.Name = "uccUnterbrochen"
        Me.uccUnterbrochen.Size = New System.Drawing.Size(170, 20)
        Me.uccUnterbrochen.TabIndex = 8
        Me.uccUnterbrochen.ValueCaption = "Unterbrochen$"
        Me.uccUnterbrochen.ValueLongVisible = False
        '
        'uccLfsErstellenManuell
        '
        Me.uccLfsErstellenManuell.Location = New System.Drawing.Point(200, 165)
        Me.uccLfsErstellenManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLfsErstellenManuell.Name = "uccLfsErstellenManuell"
        Me.uccLfsErstellenManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccLfsErstellenManuell.TabIndex = 15
        Me.uccLfsErstellenManuell.ValueAlignRight = True
        Me.uccLfsErstellenManuell.ValueCaption = "Lfs Erstellen$"
        Me.uccLfsErstellenManuell.ValueLongVisible = False
        Me.uccLfsErstellenManuell.ValueNoCaption = True
        '
        'uccAbgebrochen
        '
        Me.uccAbgebrochen.Location = New System.Drawing.Point(10, 125)
        Me.uccAbgebrochen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAbgebrochen.Name = "uccAbgebrochen"
        Me.uccAbgebrochen.Size = New System.Drawing.Size(170, 20)
        Me.uccAbgebrochen.TabIndex = 10
        Me.uccAbgebrochen.ValueCaption = "Abgebrochen$"
        Me.uccAbgebrochen.ValueLongVisible = False
        '
        'uccFahreInsRevierManuell
        '
        Me.uccFahreInsRevierManuell.Location = New System.Drawing.Point(200, 145)
        Me.uccFahreInsRevierManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFahreInsRevierManuell.Name = "uccFahreInsRevierManuell"
        Me.uccFahreInsRevierManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccFahreInsRevierManuell.TabIndex = 13
        Me.uccFahreInsRevierManuell.ValueAlignRight = True
        Me.uccFahreInsRevierManuell.ValueCaption = "Fahre ins Revier$"
        Me.uccFahreInsRevierManuell.ValueLongVisible = False
        Me.uccFahreInsRevierManuell.ValueNoCaption = True
        '
        'uccAuftragsbeginnManuell
        '
        Me.uccAuftragsbeginnManuell.Location = New System.Drawing.Point(200, 85)
        Me.uccAuftragsbeginnManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccAuftragsbeginnManuell.Name = "uccAuftragsbeginnManuell"
        Me.uccAuftragsbeginnManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccAuftragsbeginnManuell.TabIndex = 7
        Me.uccAuftragsbeginnManuell.ValueAlignRight = True
        Me.uccAuftragsbeginnManuell.ValueCaption = "Auftragsbeginn$"
        Me.uccAuftragsbeginnManuell.ValueLongVisible = False
        Me.uccAuftragsbeginnManuell.ValueNoCaption = True
        '
        'uccUnterschriftManuell
        '
        Me.uccUnterschriftManuell.Location = New System.Drawing.Point(200, 185)
        Me.uccUnterschriftManuell.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnterschriftManuell.Name = "uccUnterschriftManuell"
        Me.uccUnterschriftManuell.Size = New System.Drawing.Size(20, 20)
        Me.uccUnterschriftManuell.TabIndex = 17
        Me.uccUnterschriftManuell.ValueAlignRight = True
        Me.uccUnterschriftManuell.ValueCaption = "Unterschrift$"
        Me.uccUnterschriftManuell.ValueLongVisible = False
        Me.uccUnterschriftManuell.ValueNoCaption = True
        '
        'gcSet1
        '
        Me.gcSet1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcSet1.Controls.Add(Me.uccTDNSlider)
        Me.gcSet1.Controls.Add(Me.uccTOVorfracht)
        Me.gcSet1.Controls.Add(Me.uccCNTCopy)
        Me.gcSet1.Controls.Add(Me.uccCNTEdit)
        Me.gcSet1.Controls.Add(Me.uccCNTView)
        Me.gcSet1.Controls.Add(Me.uccTDNZertAdd)
        Me.gcSet1.Controls.Add(Me.uccTDNZertEdit)
        Me.gcSet1.Controls.Add(Me.uccTOZertAdd)
        Me.gcSet1.Controls.Add(Me.uccTOZertEdit)
        Me.gcSet1.Controls.Add(Me.uccSINZertAdd)
        Me.gcSet1.Controls.Add(Me.uccSINZertEdit)
        Me.gcSet1.Controls.Add(Me.lcTranspRequired)
        Me.gcSet1.Controls.Add(Me.uccTransportmittel2Req)
        Me.gcSet1.Controls.Add(Me.uccTransportmittel1Req)
        Me.gcSet1.Controls.Add(Me.uccStapel)
        Me.gcSet1.Controls.Add(Me.gcLanguage)
        Me.gcSet1.Controls.Add(Me.uccTDNZuladen)
        Me.gcSet1.Controls.Add(Me.uccTAProjekt)
        Me.gcSet1.Controls.Add(Me.uccTOArtikel)
        Me.gcSet1.Controls.Add(Me.uccTDNArtikel)
        Me.gcSet1.Controls.Add(Me.uccTDNInherit)
        Me.gcSet1.Controls.Add(Me.uccTDNCENTRAL)
        Me.gcSet1.Controls.Add(Me.uccTOSingleTDN)
        Me.gcSet1.Controls.Add(Me.uccTOValid)
        Me.gcSet1.Controls.Add(Me.uctTransportmittel2)
        Me.gcSet1.Controls.Add(Me.uctTransportmittel1)
        Me.gcSet1.Controls.Add(Me.uccTDNKoordForce)
        Me.gcSet1.Controls.Add(Me.uccTOdelete)
        Me.gcSet1.Controls.Add(Me.uccTOSave)
        Me.gcSet1.Controls.Add(Me.uccSINDelete)
        Me.gcSet1.Controls.Add(Me.uccSINSave)
        Me.gcSet1.Controls.Add(Me.uccTOAuftragEnde)
        Me.gcSet1.Controls.Add(Me.uctTOScanFeld)
        Me.gcSet1.Controls.Add(Me.uccTDNCalcRest)
        Me.gcSet1.Controls.Add(Me.uccTDNStorno)
        Me.gcSet1.Controls.Add(Me.uccTDNKoordManuel)
        Me.gcSet1.Controls.Add(Me.uctTDNPrufFeld)
        Me.gcSet1.Controls.Add(Me.uccShowInfo)
        Me.gcSet1.Controls.Add(Me.uccTDNBlanko)
        Me.gcSet1.Controls.Add(Me.uccShowNews)
        Me.gcSet1.Controls.Add(Me.cpeFarbeHaupt)
        Me.gcSet1.Controls.Add(Me.uccTDNProjekt)
        Me.gcSet1.Controls.Add(Me.uccTOZuladenFilter)
        Me.gcSet1.Controls.Add(Me.uccKarteGeo)
        Me.gcSet1.Controls.Add(Me.cpeFarbeText)
        Me.gcSet1.Controls.Add(Me.uccTOGalerie)
        Me.gcSet1.Controls.Add(Me.cpeFarbeBackground)
        Me.gcSet1.Controls.Add(Me.uccTDNGalerie)
        Me.gcSet1.Controls.Add(Me.uctLogoName)
        Me.gcSet1.Controls.Add(Me.uccSINGalerie)
        Me.gcSet1.Controls.Add(Me.lcFarbeHaupt)
        Me.gcSet1.Controls.Add(Me.uccSinAssistent)
        Me.gcSet1.Controls.Add(Me.lcFarbeText)
        Me.gcSet1.Controls.Add(Me.lcFarbeBackground)
        Me.gcSet1.Controls.Add(Me.uccToNew)
        Me.gcSet1.Controls.Add(Me.uccToEdit)
        Me.gcSet1.Controls.Add(Me.uccSinNew)
        Me.gcSet1.Controls.Add(Me.uccSinEdit)
        Me.gcSet1.Controls.Add(Me.uccLagerort)
        Me.gcSet1.Location = New System.Drawing.Point(5, 55)
        Me.gcSet1.Name = "gcSet1"
        Me.gcSet1.ShowCaption = False
        Me.gcSet1.Size = New System.Drawing.Size(750, 521)
        Me.gcSet1.TabIndex = 3
        Me.gcSet1.Text = "GroupControl1"
        '
        'uccTOVorfracht
        '
        Me.uccTOVorfracht.Location = New System.Drawing.Point(360, 130)
        Me.uccTOVorfracht.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOVorfracht.Name = "uccTOVorfracht"
        Me.uccTOVorfracht.Size = New System.Drawing.Size(170, 20)
        Me.uccTOVorfracht.TabIndex = 56
        Me.uccTOVorfracht.ValueCaption = "Vorfracht TO/TDN$"
        Me.uccTOVorfracht.ValueLongVisible = False
        '
        'uccCNTCopy
        '
        Me.uccCNTCopy.Location = New System.Drawing.Point(540, 50)
        Me.uccCNTCopy.Margin = New System.Windows.Forms.Padding(0)
        Me.uccCNTCopy.Name = "uccCNTCopy"
        Me.uccCNTCopy.Size = New System.Drawing.Size(170, 20)
        Me.uccCNTCopy.TabIndex = 58
        Me.uccCNTCopy.ValueCaption = "CNT Kopieren$"
        Me.uccCNTCopy.ValueLongVisible = False
        '
        'uccCNTEdit
        '
        Me.uccCNTEdit.Location = New System.Drawing.Point(540, 30)
        Me.uccCNTEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccCNTEdit.Name = "uccCNTEdit"
        Me.uccCNTEdit.Size = New System.Drawing.Size(170, 20)
        Me.uccCNTEdit.TabIndex = 57
        Me.uccCNTEdit.ValueCaption = "CNT Bearbeiten$"
        Me.uccCNTEdit.ValueLongVisible = False
        '
        'uccCNTView
        '
        Me.uccCNTView.Location = New System.Drawing.Point(540, 10)
        Me.uccCNTView.Margin = New System.Windows.Forms.Padding(0)
        Me.uccCNTView.Name = "uccCNTView"
        Me.uccCNTView.Size = New System.Drawing.Size(170, 20)
        Me.uccCNTView.TabIndex = 56
        Me.uccCNTView.ValueCaption = "CNT Anzeigen$"
        Me.uccCNTView.ValueLongVisible = False
        '
        'uccTDNZertAdd
        '
        Me.uccTDNZertAdd.Location = New System.Drawing.Point(360, 110)
        Me.uccTDNZertAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNZertAdd.Name = "uccTDNZertAdd"
        Me.uccTDNZertAdd.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNZertAdd.TabIndex = 55
        Me.uccTDNZertAdd.ValueCaption = "TDN Zert hinzufügen$"
        Me.uccTDNZertAdd.ValueLongVisible = False
        '
        'uccTDNZertEdit
        '
        Me.uccTDNZertEdit.Location = New System.Drawing.Point(360, 90)
        Me.uccTDNZertEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNZertEdit.Name = "uccTDNZertEdit"
        Me.uccTDNZertEdit.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNZertEdit.TabIndex = 54
        Me.uccTDNZertEdit.ValueCaption = "TDN Zert bearbeiten$"
        Me.uccTDNZertEdit.ValueLongVisible = False
        '
        'uccTOZertAdd
        '
        Me.uccTOZertAdd.Location = New System.Drawing.Point(360, 70)
        Me.uccTOZertAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOZertAdd.Name = "uccTOZertAdd"
        Me.uccTOZertAdd.Size = New System.Drawing.Size(170, 20)
        Me.uccTOZertAdd.TabIndex = 53
        Me.uccTOZertAdd.ValueCaption = "TO Zert hinzufügen$"
        Me.uccTOZertAdd.ValueLongVisible = False
        '
        'uccTOZertEdit
        '
        Me.uccTOZertEdit.Location = New System.Drawing.Point(360, 50)
        Me.uccTOZertEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOZertEdit.Name = "uccTOZertEdit"
        Me.uccTOZertEdit.Size = New System.Drawing.Size(170, 20)
        Me.uccTOZertEdit.TabIndex = 52
        Me.uccTOZertEdit.ValueCaption = "TO Zert bearbeiten$"
        Me.uccTOZertEdit.ValueLongVisible = False
        '
        'uccSINZertAdd
        '
        Me.uccSINZertAdd.Location = New System.Drawing.Point(360, 30)
        Me.uccSINZertAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSINZertAdd.Name = "uccSINZertAdd"
        Me.uccSINZertAdd.Size = New System.Drawing.Size(170, 20)
        Me.uccSINZertAdd.TabIndex = 51
        Me.uccSINZertAdd.ValueCaption = "SIN Zert hinzufügen$"
        Me.uccSINZertAdd.ValueLongVisible = False
        '
        'uccSINZertEdit
        '
        Me.uccSINZertEdit.Location = New System.Drawing.Point(360, 10)
        Me.uccSINZertEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSINZertEdit.Name = "uccSINZertEdit"
        Me.uccSINZertEdit.Size = New System.Drawing.Size(170, 20)
        Me.uccSINZertEdit.TabIndex = 50
        Me.uccSINZertEdit.ValueCaption = "SIN Zert bearbeiten$"
        Me.uccSINZertEdit.ValueLongVisible = False
        '
        'lcTranspRequired
        '
        Me.lcTranspRequired.Location = New System.Drawing.Point(705, 455)
        Me.lcTranspRequired.Name = "lcTranspRequired"
        Me.lcTranspRequired.Size = New System.Drawing.Size(35, 13)
        Me.lcTranspRequired.TabIndex = 49
        Me.lcTranspRequired.Text = "Pflicht$"
        '
        'uccTransportmittel2Req
        '
        Me.uccTransportmittel2Req.Location = New System.Drawing.Point(710, 495)
        Me.uccTransportmittel2Req.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTransportmittel2Req.Name = "uccTransportmittel2Req"
        Me.uccTransportmittel2Req.Size = New System.Drawing.Size(20, 20)
        Me.uccTransportmittel2Req.TabIndex = 45
        Me.uccTransportmittel2Req.ValueAlignRight = True
        Me.uccTransportmittel2Req.ValueCaption = "Transp2 Pflicht$"
        Me.uccTransportmittel2Req.ValueLongVisible = False
        Me.uccTransportmittel2Req.ValueNoCaption = True
        '
        'uccTransportmittel1Req
        '
        Me.uccTransportmittel1Req.Location = New System.Drawing.Point(710, 475)
        Me.uccTransportmittel1Req.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTransportmittel1Req.Name = "uccTransportmittel1Req"
        Me.uccTransportmittel1Req.Size = New System.Drawing.Size(20, 20)
        Me.uccTransportmittel1Req.TabIndex = 43
        Me.uccTransportmittel1Req.ValueAlignRight = True
        Me.uccTransportmittel1Req.ValueCaption = "Transp1 Pflicht$"
        Me.uccTransportmittel1Req.ValueLongVisible = False
        Me.uccTransportmittel1Req.ValueNoCaption = True
        '
        'uccStapel
        '
        Me.uccStapel.Location = New System.Drawing.Point(185, 310)
        Me.uccStapel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccStapel.Name = "uccStapel"
        Me.uccStapel.Size = New System.Drawing.Size(170, 20)
        Me.uccStapel.TabIndex = 30
        Me.uccStapel.ValueCaption = "Stapelhöhen erfassen$"
        Me.uccStapel.ValueLongVisible = False
        '
        'gcLanguage
        '
        Me.gcLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcLanguage.Controls.Add(Me.clbLanguage)
        Me.gcLanguage.Location = New System.Drawing.Point(10, 355)
        Me.gcLanguage.Name = "gcLanguage"
        Me.gcLanguage.Size = New System.Drawing.Size(335, 160)
        Me.gcLanguage.TabIndex = 46
        Me.gcLanguage.Text = "Language$"
        '
        'clbLanguage
        '
        Me.clbLanguage.CheckOnClick = True
        Me.clbLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbLanguage.Location = New System.Drawing.Point(2, 23)
        Me.clbLanguage.Name = "clbLanguage"
        Me.clbLanguage.Size = New System.Drawing.Size(331, 135)
        Me.clbLanguage.TabIndex = 0
        '
        'uccTDNZuladen
        '
        Me.uccTDNZuladen.Location = New System.Drawing.Point(10, 250)
        Me.uccTDNZuladen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNZuladen.Name = "uccTDNZuladen"
        Me.uccTDNZuladen.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNZuladen.TabIndex = 45
        Me.uccTDNZuladen.ValueCaption = "TDN Zuladen decline$"
        Me.uccTDNZuladen.ValueLongVisible = False
        '
        'uccTAProjekt
        '
        Me.uccTAProjekt.Location = New System.Drawing.Point(10, 230)
        Me.uccTAProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTAProjekt.Name = "uccTAProjekt"
        Me.uccTAProjekt.Size = New System.Drawing.Size(170, 20)
        Me.uccTAProjekt.TabIndex = 44
        Me.uccTAProjekt.ValueCaption = "TA Projekt Edit$"
        Me.uccTAProjekt.ValueLongVisible = False
        '
        'uccTOArtikel
        '
        Me.uccTOArtikel.Location = New System.Drawing.Point(185, 290)
        Me.uccTOArtikel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOArtikel.Name = "uccTOArtikel"
        Me.uccTOArtikel.Size = New System.Drawing.Size(170, 20)
        Me.uccTOArtikel.TabIndex = 29
        Me.uccTOArtikel.ValueCaption = "TO Artikel neu/löschen$"
        Me.uccTOArtikel.ValueLongVisible = False
        '
        'uccTDNArtikel
        '
        Me.uccTDNArtikel.Location = New System.Drawing.Point(185, 270)
        Me.uccTDNArtikel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNArtikel.Name = "uccTDNArtikel"
        Me.uccTDNArtikel.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNArtikel.TabIndex = 28
        Me.uccTDNArtikel.ValueCaption = "TDN Artikel neu/löschen$"
        Me.uccTDNArtikel.ValueLongVisible = False
        '
        'uccTDNInherit
        '
        Me.uccTDNInherit.Location = New System.Drawing.Point(185, 250)
        Me.uccTDNInherit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNInherit.Name = "uccTDNInherit"
        Me.uccTDNInherit.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNInherit.TabIndex = 27
        Me.uccTDNInherit.ValueCaption = "TDN Daten übernehmen$"
        Me.uccTDNInherit.ValueLongVisible = False
        '
        'uccTDNCENTRAL
        '
        Me.uccTDNCENTRAL.Location = New System.Drawing.Point(185, 230)
        Me.uccTDNCENTRAL.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNCENTRAL.Name = "uccTDNCENTRAL"
        Me.uccTDNCENTRAL.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNCENTRAL.TabIndex = 26
        Me.uccTDNCENTRAL.ValueCaption = "TDN Central$"
        Me.uccTDNCENTRAL.ValueLongVisible = False
        '
        'uccTOSingleTDN
        '
        Me.uccTOSingleTDN.Location = New System.Drawing.Point(185, 210)
        Me.uccTOSingleTDN.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOSingleTDN.Name = "uccTOSingleTDN"
        Me.uccTOSingleTDN.Size = New System.Drawing.Size(170, 20)
        Me.uccTOSingleTDN.TabIndex = 25
        Me.uccTOSingleTDN.ValueCaption = "TO Single TDN$"
        Me.uccTOSingleTDN.ValueLongVisible = False
        '
        'uccTOValid
        '
        Me.uccTOValid.Location = New System.Drawing.Point(185, 190)
        Me.uccTOValid.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOValid.Name = "uccTOValid"
        Me.uccTOValid.Size = New System.Drawing.Size(170, 20)
        Me.uccTOValid.TabIndex = 24
        Me.uccTOValid.ValueCaption = "TO Valid$"
        Me.uccTOValid.ValueLongVisible = False
        '
        'uctTransportmittel2
        '
        Me.uctTransportmittel2.Location = New System.Drawing.Point(365, 495)
        Me.uctTransportmittel2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTransportmittel2.Name = "uctTransportmittel2"
        Me.uctTransportmittel2.Size = New System.Drawing.Size(340, 20)
        Me.uctTransportmittel2.TabIndex = 44
        Me.uctTransportmittel2.ValueCaption = "Transportmittel2$"
        Me.uctTransportmittel2.ValueMaxLenght = 250
        Me.uctTransportmittel2.ValueSizeLong = True
        '
        'uctTransportmittel1
        '
        Me.uctTransportmittel1.Location = New System.Drawing.Point(365, 475)
        Me.uctTransportmittel1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTransportmittel1.Name = "uctTransportmittel1"
        Me.uctTransportmittel1.Size = New System.Drawing.Size(340, 20)
        Me.uctTransportmittel1.TabIndex = 42
        Me.uctTransportmittel1.ValueCaption = "Transportmittel 1$"
        Me.uctTransportmittel1.ValueMaxLenght = 250
        Me.uctTransportmittel1.ValueSizeLong = True
        '
        'uccTDNKoordForce
        '
        Me.uccTDNKoordForce.Location = New System.Drawing.Point(185, 170)
        Me.uccTDNKoordForce.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNKoordForce.Name = "uccTDNKoordForce"
        Me.uccTDNKoordForce.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNKoordForce.TabIndex = 23
        Me.uccTDNKoordForce.ValueCaption = "TDN Koor. erzwingen$"
        Me.uccTDNKoordForce.ValueLongVisible = False
        '
        'uccTOdelete
        '
        Me.uccTOdelete.Location = New System.Drawing.Point(185, 150)
        Me.uccTOdelete.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOdelete.Name = "uccTOdelete"
        Me.uccTOdelete.Size = New System.Drawing.Size(170, 20)
        Me.uccTOdelete.TabIndex = 22
        Me.uccTOdelete.ValueCaption = "TO Delete$"
        Me.uccTOdelete.ValueLongVisible = False
        '
        'uccTOSave
        '
        Me.uccTOSave.Location = New System.Drawing.Point(185, 130)
        Me.uccTOSave.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOSave.Name = "uccTOSave"
        Me.uccTOSave.Size = New System.Drawing.Size(170, 20)
        Me.uccTOSave.TabIndex = 21
        Me.uccTOSave.ValueCaption = "TO Save$"
        Me.uccTOSave.ValueLongVisible = False
        '
        'uccSINDelete
        '
        Me.uccSINDelete.Location = New System.Drawing.Point(185, 110)
        Me.uccSINDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSINDelete.Name = "uccSINDelete"
        Me.uccSINDelete.Size = New System.Drawing.Size(170, 20)
        Me.uccSINDelete.TabIndex = 20
        Me.uccSINDelete.ValueCaption = "SIN Delete$"
        Me.uccSINDelete.ValueLongVisible = False
        '
        'uccSINSave
        '
        Me.uccSINSave.Location = New System.Drawing.Point(185, 90)
        Me.uccSINSave.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSINSave.Name = "uccSINSave"
        Me.uccSINSave.Size = New System.Drawing.Size(170, 20)
        Me.uccSINSave.TabIndex = 19
        Me.uccSINSave.ValueCaption = "SIN Save$"
        Me.uccSINSave.ValueLongVisible = False
        '
        'uccTOAuftragEnde
        '
        Me.uccTOAuftragEnde.Location = New System.Drawing.Point(185, 10)
        Me.uccTOAuftragEnde.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOAuftragEnde.Name = "uccTOAuftragEnde"
        Me.uccTOAuftragEnde.Size = New System.Drawing.Size(170, 20)
        Me.uccTOAuftragEnde.TabIndex = 15
        Me.uccTOAuftragEnde.ValueCaption = "TO Auftrag Ende$"
        Me.uccTOAuftragEnde.ValueLongVisible = False
        '
        'uctTOScanFeld
        '
        Me.uctTOScanFeld.Location = New System.Drawing.Point(365, 350)
        Me.uctTOScanFeld.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTOScanFeld.Name = "uctTOScanFeld"
        Me.uctTOScanFeld.Size = New System.Drawing.Size(340, 20)
        Me.uctTOScanFeld.TabIndex = 31
        Me.uctTOScanFeld.ValueCaption = "TO Scan Feld$"
        Me.uctTOScanFeld.ValueMaxLenght = 200
        Me.uctTOScanFeld.ValueSizeLong = True
        '
        'uccTDNCalcRest
        '
        Me.uccTDNCalcRest.Location = New System.Drawing.Point(10, 330)
        Me.uccTDNCalcRest.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNCalcRest.Name = "uccTDNCalcRest"
        Me.uccTDNCalcRest.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNCalcRest.TabIndex = 14
        Me.uccTDNCalcRest.ValueCaption = "Restmenge berechnen$"
        Me.uccTDNCalcRest.ValueLongVisible = False
        '
        'uccTDNStorno
        '
        Me.uccTDNStorno.Location = New System.Drawing.Point(185, 70)
        Me.uccTDNStorno.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNStorno.Name = "uccTDNStorno"
        Me.uccTDNStorno.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNStorno.TabIndex = 18
        Me.uccTDNStorno.ValueCaption = "TDN Storno$"
        Me.uccTDNStorno.ValueLongVisible = False
        '
        'uccTDNKoordManuel
        '
        Me.uccTDNKoordManuel.Location = New System.Drawing.Point(10, 310)
        Me.uccTDNKoordManuel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNKoordManuel.Name = "uccTDNKoordManuel"
        Me.uccTDNKoordManuel.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNKoordManuel.TabIndex = 13
        Me.uccTDNKoordManuel.ValueCaption = "TDN Koor. manuell$"
        Me.uccTDNKoordManuel.ValueLongVisible = False
        '
        'uctTDNPrufFeld
        '
        Me.uctTDNPrufFeld.Location = New System.Drawing.Point(365, 370)
        Me.uctTDNPrufFeld.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTDNPrufFeld.Name = "uctTDNPrufFeld"
        Me.uctTDNPrufFeld.Size = New System.Drawing.Size(340, 20)
        Me.uctTDNPrufFeld.TabIndex = 32
        Me.uctTDNPrufFeld.ValueCaption = "TDN Feld geprüft$"
        Me.uctTDNPrufFeld.ValueMaxLenght = 200
        Me.uctTDNPrufFeld.ValueSizeLong = True
        '
        'uccShowInfo
        '
        Me.uccShowInfo.Location = New System.Drawing.Point(10, 290)
        Me.uccShowInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.uccShowInfo.Name = "uccShowInfo"
        Me.uccShowInfo.Size = New System.Drawing.Size(170, 20)
        Me.uccShowInfo.TabIndex = 12
        Me.uccShowInfo.ValueCaption = "Info Anzeigen$"
        Me.uccShowInfo.ValueLongVisible = False
        '
        'uccTDNBlanko
        '
        Me.uccTDNBlanko.Location = New System.Drawing.Point(185, 50)
        Me.uccTDNBlanko.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNBlanko.Name = "uccTDNBlanko"
        Me.uccTDNBlanko.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNBlanko.TabIndex = 17
        Me.uccTDNBlanko.ValueCaption = "TDN Blanko$"
        Me.uccTDNBlanko.ValueLongVisible = False
        '
        'uccShowNews
        '
        Me.uccShowNews.Location = New System.Drawing.Point(10, 270)
        Me.uccShowNews.Margin = New System.Windows.Forms.Padding(0)
        Me.uccShowNews.Name = "uccShowNews"
        Me.uccShowNews.Size = New System.Drawing.Size(170, 20)
        Me.uccShowNews.TabIndex = 11
        Me.uccShowNews.ValueCaption = "News anzeigen$"
        Me.uccShowNews.ValueLongVisible = False
        '
        'cpeFarbeHaupt
        '
        Me.cpeFarbeHaupt.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeHaupt.Location = New System.Drawing.Point(465, 390)
        Me.cpeFarbeHaupt.MenuManager = Me.RibbonControl
        Me.cpeFarbeHaupt.Name = "cpeFarbeHaupt"
        Me.cpeFarbeHaupt.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeHaupt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cpeFarbeHaupt.Size = New System.Drawing.Size(100, 20)
        Me.cpeFarbeHaupt.TabIndex = 33
        '
        'uccTDNProjekt
        '
        Me.uccTDNProjekt.Location = New System.Drawing.Point(10, 210)
        Me.uccTDNProjekt.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNProjekt.Name = "uccTDNProjekt"
        Me.uccTDNProjekt.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNProjekt.TabIndex = 10
        Me.uccTDNProjekt.ValueCaption = "TDNProjekt Edit$"
        Me.uccTDNProjekt.ValueLongVisible = False
        '
        'uccTOZuladenFilter
        '
        Me.uccTOZuladenFilter.Location = New System.Drawing.Point(185, 30)
        Me.uccTOZuladenFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOZuladenFilter.Name = "uccTOZuladenFilter"
        Me.uccTOZuladenFilter.Size = New System.Drawing.Size(170, 20)
        Me.uccTOZuladenFilter.TabIndex = 16
        Me.uccTOZuladenFilter.ValueCaption = "TO Zuladen Filter$"
        Me.uccTOZuladenFilter.ValueLongVisible = False
        '
        'uccKarteGeo
        '
        Me.uccKarteGeo.Location = New System.Drawing.Point(10, 190)
        Me.uccKarteGeo.Margin = New System.Windows.Forms.Padding(0)
        Me.uccKarteGeo.Name = "uccKarteGeo"
        Me.uccKarteGeo.Size = New System.Drawing.Size(170, 20)
        Me.uccKarteGeo.TabIndex = 9
        Me.uccKarteGeo.ValueCaption = "GeoObjekte$"
        Me.uccKarteGeo.ValueLongVisible = False
        '
        'cpeFarbeText
        '
        Me.cpeFarbeText.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeText.Location = New System.Drawing.Point(465, 410)
        Me.cpeFarbeText.MenuManager = Me.RibbonControl
        Me.cpeFarbeText.Name = "cpeFarbeText"
        Me.cpeFarbeText.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cpeFarbeText.Size = New System.Drawing.Size(100, 20)
        Me.cpeFarbeText.TabIndex = 34
        '
        'uccTOGalerie
        '
        Me.uccTOGalerie.Location = New System.Drawing.Point(10, 150)
        Me.uccTOGalerie.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTOGalerie.Name = "uccTOGalerie"
        Me.uccTOGalerie.Size = New System.Drawing.Size(170, 20)
        Me.uccTOGalerie.TabIndex = 7
        Me.uccTOGalerie.ValueCaption = "TO Galerie"
        Me.uccTOGalerie.ValueLongVisible = False
        '
        'cpeFarbeBackground
        '
        Me.cpeFarbeBackground.EditValue = System.Drawing.Color.Empty
        Me.cpeFarbeBackground.Location = New System.Drawing.Point(465, 430)
        Me.cpeFarbeBackground.MenuManager = Me.RibbonControl
        Me.cpeFarbeBackground.Name = "cpeFarbeBackground"
        Me.cpeFarbeBackground.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.cpeFarbeBackground.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cpeFarbeBackground.Size = New System.Drawing.Size(100, 20)
        Me.cpeFarbeBackground.TabIndex = 36
        '
        'uccTDNGalerie
        '
        Me.uccTDNGalerie.Location = New System.Drawing.Point(10, 170)
        Me.uccTDNGalerie.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTDNGalerie.Name = "uccTDNGalerie"
        Me.uccTDNGalerie.Size = New System.Drawing.Size(170, 20)
        Me.uccTDNGalerie.TabIndex = 8
        Me.uccTDNGalerie.ValueCaption = "TDN Galerie$"
        Me.uccTDNGalerie.ValueLongVisible = False
        '
        'uctLogoName
        '
        Me.uctLogoName.Location = New System.Drawing.Point(365, 455)
        Me.uctLogoName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLogoName.Name = "uctLogoName"
        Me.uctLogoName.Size = New System.Drawing.Size(340, 20)
        Me.uctLogoName.TabIndex = 29
        Me.uctLogoName.ValueCaption = "Logoname$"
        Me.uctLogoName.ValueMaxLenght = 200
    End Sub

End Class
