Partial Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit Hilfe des Windows Form-Designers möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        CType(Me.cpeFarbeText.Properties, DevExpress.XtraEditors.Repository.RepositoryItemColorEdit).ColorDialogType = DevExpress.XtraEditors.Popup.ColorDialogType.Advanced
        Me.cpeFarbeText.Size = New System.Drawing.Size(235, 20)
        Me.cpeFarbeText.TabIndex = 42
        Me.uctSymbol.Location = New System.Drawing.Point(10, 25)
        Me.uctSymbol.Margin = New System.Windows.Forms.Padding(0)
        Me.uctSymbol.Name = "uctSymbol"
        Me.uctSymbol.Size = New System.Drawing.Size(340, 20)
        Me.uctSymbol.TabIndex = 0
        Me.uctSymbol.ValueCaption = "Symbol$"
        Me.uctSymbol.ValueMaxLenght = 0
        Me.uctSymbol.ValueSizeLong = True
        '
        'gcKreditor
        '
        Me.gcKreditor.Controls.Add(Me.ucnSkontoTage1Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnSkonto1Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnSkontoTage2Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnSkonto2Kreditor)
        Me.gcKreditor.Controls.Add(Me.ucnNettoTageKreditor)
        Me.gcKreditor.Controls.Add(Me.uctFibuKreditorKonto)
        Me.gcKreditor.Controls.Add(Me.uchKontoKreditor)
        Me.gcKreditor.Location = New System.Drawing.Point(345, 190)
        Me.gcKreditor.Name = "gcKreditor"
        Me.gcKreditor.Size = New System.Drawing.Size(355, 180)
        Me.gcKreditor.TabIndex = 18
        Me.gcKreditor.Text = "Kreditor$"
        '
        'ucnSkontoTage1Kreditor
        '
        Me.ucnSkontoTage1Kreditor.Location = New System.Drawing.Point(10, 70)
        Me.ucnSkontoTage1Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage1Kreditor.Name = "ucnSkontoTage1Kreditor"
        Me.ucnSkontoTage1Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage1Kreditor.TabIndex = 2
        Me.ucnSkontoTage1Kreditor.ValueCaption = "Skontotage 1$"
        Me.ucnSkontoTage1Kreditor.ValueLongVisible = False
        Me.ucnSkontoTage1Kreditor.ValueSize = 3
        '
        'ucnSkonto1Kreditor
        '
        Me.ucnSkonto1Kreditor.Location = New System.Drawing.Point(10, 90)
        Me.ucnSkonto1Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto1Kreditor.Name = "ucnSkonto1Kreditor"
        Me.ucnSkonto1Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto1Kreditor.TabIndex = 3
        Me.ucnSkonto1Kreditor.ValueCaption = "Skonto % 1$"
        Me.ucnSkonto1Kreditor.ValueDecimal = 1
        Me.ucnSkonto1Kreditor.ValueLongVisible = False
        Me.ucnSkonto1Kreditor.ValueSize = 3
        '
        'ucnSkontoTage2Kreditor
        '
        Me.ucnSkontoTage2Kreditor.Location = New System.Drawing.Point(10, 110)
        Me.ucnSkontoTage2Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage2Kreditor.Name = "ucnSkontoTage2Kreditor"
        Me.ucnSkontoTage2Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage2Kreditor.TabIndex = 4
        Me.ucnSkontoTage2Kreditor.ValueCaption = "Skontotage 2$"
        Me.ucnSkontoTage2Kreditor.ValueLongVisible = False
        Me.ucnSkontoTage2Kreditor.ValueSize = 3
        '
        'ucnSkonto2Kreditor
        '
        Me.ucnSkonto2Kreditor.Location = New System.Drawing.Point(10, 130)
        Me.ucnSkonto2Kreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto2Kreditor.Name = "ucnSkonto2Kreditor"
        Me.ucnSkonto2Kreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto2Kreditor.TabIndex = 5
        Me.ucnSkonto2Kreditor.ValueCaption = "Skonto % 2$"
        Me.ucnSkonto2Kreditor.ValueDecimal = 1
        Me.ucnSkonto2Kreditor.ValueLongVisible = False
        Me.ucnSkonto2Kreditor.ValueSize = 3
        '
        'ucnNettoTageKreditor
        '
        Me.ucnNettoTageKreditor.Location = New System.Drawing.Point(10, 150)
        Me.ucnNettoTageKreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNettoTageKreditor.Name = "ucnNettoTageKreditor"
        Me.ucnNettoTageKreditor.Size = New System.Drawing.Size(170, 20)
        Me.ucnNettoTageKreditor.TabIndex = 6
        Me.ucnNettoTageKreditor.ValueCaption = "Nettotage$"
        Me.ucnNettoTageKreditor.ValueLongVisible = False
        Me.ucnNettoTageKreditor.ValueSize = 3
        '
        'uctFibuKreditorKonto
        '
        Me.uctFibuKreditorKonto.Location = New System.Drawing.Point(10, 30)
        Me.uctFibuKreditorKonto.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFibuKreditorKonto.Name = "uctFibuKreditorKonto"
        Me.uctFibuKreditorKonto.Size = New System.Drawing.Size(340, 20)
        Me.uctFibuKreditorKonto.TabIndex = 0
        Me.uctFibuKreditorKonto.ValueCaption = "FIBU Kreditorkonto$"
        Me.uctFibuKreditorKonto.ValueMaxLenght = 25
        Me.uctFibuKreditorKonto.ValueSizeLong = True
        '
        'uchKontoKreditor
        '
        Me.uchKontoKreditor.Location = New System.Drawing.Point(10, 50)
        Me.uchKontoKreditor.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoKreditor.Name = "uchKontoKreditor"
        Me.uchKontoKreditor.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoKreditor.TabIndex = 1
        Me.uchKontoKreditor.ValueCaption = "Konto Kreditor$"
        Me.uchKontoKreditor.valueDataTableSQL = Nothing
        Me.uchKontoKreditor.ValueModel = Nothing
        '
        'gcDebitor
        '
        Me.gcDebitor.Controls.Add(Me.uctFibuDebitorKonto)
        Me.gcDebitor.Controls.Add(Me.uchKontoDebitor)
        Me.gcDebitor.Controls.Add(Me.ucnSkontoTage1)
        Me.gcDebitor.Controls.Add(Me.ucnSkonto1)
        Me.gcDebitor.Controls.Add(Me.ucnSkontoTage2)
        Me.gcDebitor.Controls.Add(Me.ucnSkonto2)
        Me.gcDebitor.Controls.Add(Me.ucnNettoTage)
        Me.gcDebitor.Location = New System.Drawing.Point(345, 5)
        Me.gcDebitor.Name = "gcDebitor"
        Me.gcDebitor.Size = New System.Drawing.Size(355, 180)
        Me.gcDebitor.TabIndex = 17
        Me.gcDebitor.Text = "Debitor$"
        '
        'uctFibuDebitorKonto
        '
        Me.uctFibuDebitorKonto.Location = New System.Drawing.Point(10, 30)
        Me.uctFibuDebitorKonto.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFibuDebitorKonto.Name = "uctFibuDebitorKonto"
        Me.uctFibuDebitorKonto.Size = New System.Drawing.Size(340, 20)
        Me.uctFibuDebitorKonto.TabIndex = 0
        Me.uctFibuDebitorKonto.ValueCaption = "FIBU Debitorkonto$"
        Me.uctFibuDebitorKonto.ValueMaxLenght = 25
        Me.uctFibuDebitorKonto.ValueSizeLong = True
        '
        'uchKontoDebitor
        '
        Me.uchKontoDebitor.Location = New System.Drawing.Point(10, 50)
        Me.uchKontoDebitor.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKontoDebitor.Name = "uchKontoDebitor"
        Me.uchKontoDebitor.Size = New System.Drawing.Size(340, 20)
        Me.uchKontoDebitor.TabIndex = 1
        Me.uchKontoDebitor.ValueCaption = "Konto Debitor$"
        Me.uchKontoDebitor.valueDataTableSQL = Nothing
        Me.uchKontoDebitor.ValueModel = Nothing
        '
        'ucnSkontoTage1
        '
        Me.ucnSkontoTage1.Location = New System.Drawing.Point(10, 70)
        Me.ucnSkontoTage1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage1.Name = "ucnSkontoTage1"
        Me.ucnSkontoTage1.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage1.TabIndex = 2
        Me.ucnSkontoTage1.ValueCaption = "Skontotage 1$"
        Me.ucnSkontoTage1.ValueLongVisible = False
        Me.ucnSkontoTage1.ValueSize = 2
        '
        'ucnSkonto1
        '
        Me.ucnSkonto1.Location = New System.Drawing.Point(10, 90)
        Me.ucnSkonto1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto1.Name = "ucnSkonto1"
        Me.ucnSkonto1.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto1.TabIndex = 3
        Me.ucnSkonto1.ValueCaption = "Skonto % 1$"
        Me.ucnSkonto1.ValueLongVisible = False
        Me.ucnSkonto1.ValueSize = 2
        '
        'ucnSkontoTage2
        '
        Me.ucnSkontoTage2.Location = New System.Drawing.Point(10, 110)
        Me.ucnSkontoTage2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkontoTage2.Name = "ucnSkontoTage2"
        Me.ucnSkontoTage2.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkontoTage2.TabIndex = 4
        Me.ucnSkontoTage2.ValueCaption = "Skontotage 2$"
        Me.ucnSkontoTage2.ValueLongVisible = False
        Me.ucnSkontoTage2.ValueSize = 2
        '
        'ucnSkonto2
        '
        Me.ucnSkonto2.Location = New System.Drawing.Point(10, 130)
        Me.ucnSkonto2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnSkonto2.Name = "ucnSkonto2"
        Me.ucnSkonto2.Size = New System.Drawing.Size(170, 20)
        Me.ucnSkonto2.TabIndex = 5
        Me.ucnSkonto2.ValueCaption = "Skonto % 2$"
        Me.ucnSkonto2.ValueLongVisible = False
        Me.ucnSkonto2.ValueSize = 2
        '
        'ucnNettoTage
        '
        Me.ucnNettoTage.Location = New System.Drawing.Point(10, 150)
        Me.ucnNettoTage.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNettoTage.Name = "ucnNettoTage"
        Me.ucnNettoTage.Size = New System.Drawing.Size(170, 20)
        Me.ucnNettoTage.TabIndex = 6
        Me.ucnNettoTage.ValueCaption = "Nettotage$"
        Me.ucnNettoTage.ValueLongVisible = False
        Me.ucnNettoTage.ValueSize = 3
        '
        'uchWahrung
        '
        Me.uchWahrung.Location = New System.Drawing.Point(5, 285)
        Me.uchWahrung.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWahrung.Name = "uchWahrung"
        Me.uchWahrung.Size = New System.Drawing.Size(340, 20)
        Me.uchWahrung.TabIndex = 14
        Me.uchWahrung.ValueCaption = "Wahrung$"
        Me.uchWahrung.valueDataTableSQL = Nothing
        Me.uchWahrung.ValueModel = Nothing
        '
        'uchZahlartEingang
        '
        Me.uchZahlartEingang.Location = New System.Drawing.Point(5, 185)
        Me.uchZahlartEingang.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZahlartEingang.Name = "uchZahlartEingang"
        Me.uchZahlartEingang.Size = New System.Drawing.Size(340, 20)
        Me.uchZahlartEingang.TabIndex = 9
        Me.uchZahlartEingang.ValueCaption = "Zahlart Gutschrift$"
        Me.uchZahlartEingang.valueDataTableSQL = Nothing
        Me.uchZahlartEingang.ValueModel = Nothing
        '
        'uchZahlartAusgang
        '
        Me.uchZahlartAusgang.Location = New System.Drawing.Point(5, 165)
        Me.uchZahlartAusgang.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZahlartAusgang.Name = "uchZahlartAusgang"
        Me.uchZahlartAusgang.Size = New System.Drawing.Size(340, 20)
        Me.uchZahlartAusgang.TabIndex = 8
        Me.uchZahlartAusgang.ValueCaption = "Zahlart Rechnung$"
        Me.uchZahlartAusgang.valueDataTableSQL = Nothing
        Me.uchZahlartAusgang.ValueModel = Nothing
        '
        'uchKatPreise
        '
        Me.uchKatPreise.Location = New System.Drawing.Point(5, 265)
        Me.uchKatPreise.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKatPreise.Name = "uchKatPreise"
        Me.uchKatPreise.Size = New System.Drawing.Size(340, 20)
        Me.uchKatPreise.TabIndex = 13
        Me.uchKatPreise.ValueCaption = "Kat.Preise$"
        Me.uchKatPreise.valueDataTableSQL = Nothing
        Me.uchKatPreise.ValueModel = Nothing
        '
        'uchMWST
        '
        Me.uchMWST.Location = New System.Drawing.Point(5, 245)
        Me.uchMWST.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMWST.Name = "uchMWST"
        Me.uchMWST.Size = New System.Drawing.Size(340, 20)
        Me.uchMWST.TabIndex = 12
        Me.uchMWST.ValueCaption = "Mehrwertsteuer$"
        Me.uchMWST.valueDataTableSQL = Nothing
        Me.uchMWST.ValueModel = Nothing
        '
        'uctUID_Nr
        '
        Me.uctUID_Nr.Location = New System.Drawing.Point(5, 225)
        Me.uctUID_Nr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUID_Nr.Name = "uctUID_Nr"
        Me.uctUID_Nr.Size = New System.Drawing.Size(340, 20)
        Me.uctUID_Nr.TabIndex = 11
        Me.uctUID_Nr.ValueCaption = "UID-Nummer$"
        Me.uctUID_Nr.ValueMaxLenght = 25
        Me.uctUID_Nr.ValueSizeLong = True
        '
        'uctSteuerNr
        '
        Me.uctSteuerNr.Location = New System.Drawing.Point(5, 205)
        Me.uctSteuerNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctSteuerNr.Name = "uctSteuerNr"
        Me.uctSteuerNr.Size = New System.Drawing.Size(340, 20)
        Me.uctSteuerNr.TabIndex = 10
        Me.uctSteuerNr.ValueCaption = "Steuernummer$"
        Me.uctSteuerNr.ValueMaxLenght = 25
        Me.uctSteuerNr.ValueSizeLong = True
        '
        'uccIst_KleinMengen
        '
        Me.uccIst_KleinMengen.Location = New System.Drawing.Point(5, 325)
        Me.uccIst_KleinMengen.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIst_KleinMengen.Name = "uccIst_KleinMengen"
        Me.uccIst_KleinMengen.Size = New System.Drawing.Size(170, 20)
        Me.uccIst_KleinMengen.TabIndex = 16
        Me.uccIst_KleinMengen.ValueCaption = "Kleinmengenabnehmer$"
        Me.uccIst_KleinMengen.ValueEnabled = False
        Me.uccIst_KleinMengen.ValueLongVisible = False
        '
        'ucdGeburtsDatum
        '
        Me.ucdGeburtsDatum.Location = New System.Drawing.Point(5, 145)
        Me.ucdGeburtsDatum.Name = "ucdGeburtsDatum"
        Me.ucdGeburtsDatum.Size = New System.Drawing.Size(340, 20)
        Me.ucdGeburtsDatum.TabIndex = 7
        Me.ucdGeburtsDatum.Value = ""
        Me.ucdGeburtsDatum.ValueCaption = "Geburtsdatum$"
        '
        'uctVOIP
        '
        Me.uctVOIP.Location = New System.Drawing.Point(5, 125)
        Me.uctVOIP.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVOIP.Name = "uctVOIP"
        Me.uctVOIP.Size = New System.Drawing.Size(340, 20)
        Me.uctVOIP.TabIndex = 6
        Me.uctVOIP.ValueCaption = "Internet-Telefon$"
        Me.uctVOIP.ValueMaxLenght = 150
        Me.uctVOIP.ValueSizeLong = True
        '
        'uctSocialMedia
        '
        Me.uctSocialMedia.Location = New System.Drawing.Point(5, 105)
        Me.uctSocialMedia.Margin = New System.Windows.Forms.Padding(0)
        Me.uctSocialMedia.Name = "uctSocialMedia"
        Me.uctSocialMedia.Size = New System.Drawing.Size(340, 20)
        Me.uctSocialMedia.TabIndex = 5
        Me.uctSocialMedia.ValueCaption = "Socialmedia$"
        Me.uctSocialMedia.ValueMaxLenght = 150
        Me.uctSocialMedia.ValueSizeLong = True
        '
        'uctInternet
        '
        Me.uctInternet.Location = New System.Drawing.Point(5, 85)
        Me.uctInternet.Margin = New System.Windows.Forms.Padding(0)
        Me.uctInternet.Name = "uctInternet"
        Me.uctInternet.Size = New System.Drawing.Size(340, 20)
        Me.uctInternet.TabIndex = 4
        Me.uctInternet.ValueCaption = "Homepage$"
        Me.uctInternet.ValueMaxLenght = 150
        Me.uctInternet.ValueSizeLong = True
        '
        'uchNationen_LI
        '
        Me.uchNationen_LI.Location = New System.Drawing.Point(5, 65)
        Me.uchNationen_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNationen_LI.Name = "uchNationen_LI"
        Me.uchNationen_LI.Size = New System.Drawing.Size(340, 20)
        Me.uchNationen_LI.TabIndex = 3
        Me.uchNationen_LI.ValueCaption = "Liefer-Nation$"
        Me.uchNationen_LI.valueDataTableSQL = Nothing
        Me.uchNationen_LI.ValueModel = Nothing
        '
        'uctORT_LI
        '
        Me.uctORT_LI.Location = New System.Drawing.Point(5, 45)
        Me.uctORT_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uctORT_LI.Name = "uctORT_LI"
        Me.uctORT_LI.Size = New System.Drawing.Size(340, 20)
        Me.uctORT_LI.TabIndex = 2
        Me.uctORT_LI.ValueCaption = "Liefer-Ort$"
        Me.uctORT_LI.ValueMaxLenght = 70
        Me.uctORT_LI.ValueSizeLong = True
        '
        'uctPLZ_LI
        '
        Me.uctPLZ_LI.Location = New System.Drawing.Point(5, 25)
        Me.uctPLZ_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPLZ_LI.Name = "uctPLZ_LI"
        Me.uctPLZ_LI.Size = New System.Drawing.Size(340, 20)
        Me.uctPLZ_LI.TabIndex = 1
        Me.uctPLZ_LI.ValueCaption = "Liefer-PLZ$"
        Me.uctPLZ_LI.ValueMaxLenght = 10
        Me.uctPLZ_LI.ValueSizeLong = True
        '
        'uctStrasse_LI
        '
        Me.uctStrasse_LI.Location = New System.Drawing.Point(5, 5)
        Me.uctStrasse_LI.Margin = New System.Windows.Forms.Padding(0)
        Me.uctStrasse_LI.Name = "uctStrasse_LI"
        Me.uctStrasse_LI.Size = New System.Drawing.Size(340, 20)
        Me.uctStrasse_LI.TabIndex = 0
        Me.uctStrasse_LI.ValueCaption = "Liefer-Strasse-Postfach$"
        Me.uctStrasse_LI.ValueMaxLenght = 70
        Me.uctStrasse_LI.ValueSizeLong = True
        '
        'uccUnzulassig
        '
        Me.uccUnzulassig.Location = New System.Drawing.Point(5, 345)
        Me.uccUnzulassig.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnzulassig.Name = "uccUnzulassig"
        Me.uccUnzulassig.Size = New System.Drawing.Size(170, 20)
        Me.uccUnzulassig.TabIndex = 17
        Me.uccUnzulassig.ValueCaption = "Unzülassig$"
        Me.uccUnzulassig.ValueEnabled = False
        Me.uccUnzulassig.ValueLongVisible = False
        '
        'xtpAdresse3
        '
        Me.xtpAdresse3.Controls.Add(Me.gcAdresse3)
        Me.xtpAdresse3.Name = "xtpAdresse3"
        Me.xtpAdresse3.Size = New System.Drawing.Size(707, 526)
        Me.xtpAdresse3.Text = "Adresse&3$"
        '
        'gcAdresse3
        '
        Me.gcAdresse3.Controls.Add(Me.uchRelTable5)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable4)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable3)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable2)
        Me.gcAdresse3.Controls.Add(Me.uchRelTable1)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung5)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung4)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung3)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung2)
        Me.gcAdresse3.Controls.Add(Me.ucrFreiBemerkung1)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl5)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl4)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl3)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl2)
        Me.gcAdresse3.Controls.Add(Me.uccFreiAuswahl1)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum10)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum3)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum2)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum1)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum6)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum5)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum4)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText5)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText4)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum5)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum4)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum9)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum8)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText3)
        Me.gcAdresse3.Controls.Add(Me.ucnFreiNum7)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText2)
        Me.gcAdresse3.Controls.Add(Me.uctFreiText1)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum3)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum2)
        Me.gcAdresse3.Controls.Add(Me.ucdFreiDatum1)
        Me.gcAdresse3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAdresse3.Location = New System.Drawing.Point(0, 0)
        Me.gcAdresse3.Name = "gcAdresse3"
        Me.gcAdresse3.ShowCaption = False
        Me.gcAdresse3.Size = New System.Drawing.Size(707, 526)
        Me.gcAdresse3.TabIndex = 1
        Me.gcAdresse3.Text = "GroupControl1"
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(10, 490)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 29
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(10, 470)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 28
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(10, 450)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 27
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(10, 430)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 26
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(10, 410)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 25
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'ucrFreiBemerkung5
        '
        Me.ucrFreiBemerkung5.Location = New System.Drawing.Point(355, 410)
        Me.ucrFreiBemerkung5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung5.Name = "ucrFreiBemerkung5"
        Me.ucrFreiBemerkung5.Size = New System.Drawing.Size(340, 100)
        Me.ucrFreiBemerkung5.TabIndex = 29
        Me.ucrFreiBemerkung5.ValueCaption = "Freibemerkung5$"
        Me.ucrFreiBemerkung5.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung4
        '
        Me.ucrFreiBemerkung4.Location = New System.Drawing.Point(355, 310)
        Me.ucrFreiBemerkung4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung4.Name = "ucrFreiBemerkung4"
        Me.ucrFreiBemerkung4.Size = New System.Drawing.Size(340, 95)
        Me.ucrFreiBemerkung4.TabIndex = 28
        Me.ucrFreiBemerkung4.ValueCaption = "Freibemerkung4$"
        Me.ucrFreiBemerkung4.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung3
        '
        Me.ucrFreiBemerkung3.Location = New System.Drawing.Point(355, 210)
        Me.ucrFreiBemerkung3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung3.Name = "ucrFreiBemerkung3"
        Me.ucrFreiBemerkung3.Size = New System.Drawing.Size(340, 95)
        Me.ucrFreiBemerkung3.TabIndex = 27
        Me.ucrFreiBemerkung3.ValueCaption = "Freibemerkung3$"
        Me.ucrFreiBemerkung3.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung2
        '
        Me.ucrFreiBemerkung2.Location = New System.Drawing.Point(355, 110)
        Me.ucrFreiBemerkung2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung2.Name = "ucrFreiBemerkung2"
        Me.ucrFreiBemerkung2.Size = New System.Drawing.Size(340, 95)
        Me.ucrFreiBemerkung2.TabIndex = 26
        Me.ucrFreiBemerkung2.ValueCaption = "Freibemerkung2$"
        Me.ucrFreiBemerkung2.ValueMaxLenght = 2000
        '
        'ucrFreiBemerkung1
        '
        Me.ucrFreiBemerkung1.Location = New System.Drawing.Point(355, 10)
        Me.ucrFreiBemerkung1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFreiBemerkung1.Name = "ucrFreiBemerkung1"
        Me.ucrFreiBemerkung1.Size = New System.Drawing.Size(340, 95)
        Me.ucrFreiBemerkung1.TabIndex = 25
        Me.ucrFreiBemerkung1.ValueCaption = "Freibemerkung1$"
        Me.ucrFreiBemerkung1.ValueMaxLenght = 2000
        '
        'uccFreiAuswahl5
        '
        Me.uccFreiAuswahl5.Location = New System.Drawing.Point(185, 90)
        Me.uccFreiAuswahl5.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl5.Name = "uccFreiAuswahl5"
        Me.uccFreiAuswahl5.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl5.TabIndex = 9
        Me.uccFreiAuswahl5.ValueCaption = "Freiauswahl5$"
        Me.uccFreiAuswahl5.ValueLongVisible = False
        '
        'uccFreiAuswahl4
        '
        Me.uccFreiAuswahl4.Location = New System.Drawing.Point(185, 70)
        Me.uccFreiAuswahl4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl4.Name = "uccFreiAuswahl4"
        Me.uccFreiAuswahl4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl4.TabIndex = 8
        Me.uccFreiAuswahl4.ValueCaption = "Freiauswahl4$"
        Me.uccFreiAuswahl4.ValueLongVisible = False
        '
        'uccFreiAuswahl3
        '
        Me.uccFreiAuswahl3.Location = New System.Drawing.Point(185, 50)
        Me.uccFreiAuswahl3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl3.Name = "uccFreiAuswahl3"
        Me.uccFreiAuswahl3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl3.TabIndex = 7
        Me.uccFreiAuswahl3.ValueCaption = "Freiauswahl3$"
        Me.uccFreiAuswahl3.ValueLongVisible = False
        '
        'uccFreiAuswahl2
        '
        Me.uccFreiAuswahl2.Location = New System.Drawing.Point(185, 30)
        Me.uccFreiAuswahl2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl2.Name = "uccFreiAuswahl2"
        Me.uccFreiAuswahl2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl2.TabIndex = 6
        Me.uccFreiAuswahl2.ValueCaption = "Freiauswahl2$"
        Me.uccFreiAuswahl2.ValueLongVisible = False
        '
        'uccFreiAuswahl1
        '
        Me.uccFreiAuswahl1.Location = New System.Drawing.Point(185, 10)
        Me.uccFreiAuswahl1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiAuswahl1.Name = "uccFreiAuswahl1"
        Me.uccFreiAuswahl1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiAuswahl1.TabIndex = 5
        Me.uccFreiAuswahl1.ValueCaption = "Freiauswahl1$"
        Me.uccFreiAuswahl1.ValueLongVisible = False
        '
        'ucnFreiNum10
        '
        Me.ucnFreiNum10.Location = New System.Drawing.Point(10, 290)
        Me.ucnFreiNum10.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum10.Name = "ucnFreiNum10"
        Me.ucnFreiNum10.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum10.TabIndex = 19
        Me.ucnFreiNum10.ValueCaption = "Freinum10$"
        Me.ucnFreiNum10.ValueDecimal = 4
        Me.ucnFreiNum10.ValueMinus = True
        Me.ucnFreiNum10.ValueSize = 14
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(10, 150)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum3.TabIndex = 12
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(10, 130)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum2.TabIndex = 11
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(10, 110)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum1.TabIndex = 10
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueMinus = True
        '
        'ucnFreiNum6
        '
        Me.ucnFreiNum6.Location = New System.Drawing.Point(10, 210)
        Me.ucnFreiNum6.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum6.Name = "ucnFreiNum6"
        Me.ucnFreiNum6.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum6.TabIndex = 15
        Me.ucnFreiNum6.ValueCaption = "Freinum6$"
        Me.ucnFreiNum6.ValueDecimal = 4
        Me.ucnFreiNum6.ValueMinus = True
        Me.ucnFreiNum6.ValueSize = 14
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(10, 190)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum5.TabIndex = 14
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(10, 170)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum4.TabIndex = 13
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueMinus = True
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(10, 390)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 24
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(10, 370)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 23
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(10, 90)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum5.TabIndex = 4
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        Me.ucdFreiDatum5.ValueLongVisible = False
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(10, 70)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum4.TabIndex = 3
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        Me.ucdFreiDatum4.ValueLongVisible = False
        '
        'ucnFreiNum9
        '
        Me.ucnFreiNum9.Location = New System.Drawing.Point(10, 270)
        Me.ucnFreiNum9.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum9.Name = "ucnFreiNum9"
        Me.ucnFreiNum9.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum9.TabIndex = 18
        Me.ucnFreiNum9.ValueCaption = "Freinum9$"
        Me.ucnFreiNum9.ValueDecimal = 4
        Me.ucnFreiNum9.ValueMinus = True
        Me.ucnFreiNum9.ValueSize = 14
        '
        'ucnFreiNum8
        '
        Me.ucnFreiNum8.Location = New System.Drawing.Point(10, 250)
        Me.ucnFreiNum8.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum8.Name = "ucnFreiNum8"
        Me.ucnFreiNum8.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum8.TabIndex = 17
        Me.ucnFreiNum8.ValueCaption = "Freinum8$"
        Me.ucnFreiNum8.ValueDecimal = 4
        Me.ucnFreiNum8.ValueMinus = True
        Me.ucnFreiNum8.ValueSize = 14
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(10, 350)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 22
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'ucnFreiNum7
        '
        Me.ucnFreiNum7.Location = New System.Drawing.Point(10, 230)
        Me.ucnFreiNum7.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum7.Name = "ucnFreiNum7"
        Me.ucnFreiNum7.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum7.TabIndex = 16
        Me.ucnFreiNum7.ValueCaption = "Freinum7$"
        Me.ucnFreiNum7.ValueDecimal = 4
        Me.ucnFreiNum7.ValueMinus = True
        Me.ucnFreiNum7.ValueSize = 14
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(10, 330)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 21
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(10, 310)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 20
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(10, 50)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 2
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(10, 30)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 1
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(10, 10)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 0
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'xtpKategorie
        '
        Me.xtpKategorie.Controls.Add(Me.gcGruppe)
        Me.xtpKategorie.Controls.Add(Me.gcKategorie)
        Me.xtpKategorie.Name = "xtpKategorie"
        Me.xtpKategorie.Size = New System.Drawing.Size(707, 526)
        Me.xtpKategorie.Text = "&Kategorien$"
        '
        'gcGruppe
        '
        Me.gcGruppe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcGruppe.Controls.Add(Me.clbcAdrGruppe)
        Me.gcGruppe.Location = New System.Drawing.Point(375, 4)
        Me.gcGruppe.Name = "gcGruppe"
        Me.gcGruppe.Size = New System.Drawing.Size(325, 516)
        Me.gcGruppe.TabIndex = 3
        Me.gcGruppe.Text = "Gruppe$"
        '
        'clbcAdrGruppe
        '
        Me.clbcAdrGruppe.CheckOnClick = True
        Me.clbcAdrGruppe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbcAdrGruppe.Location = New System.Drawing.Point(2, 23)
        Me.clbcAdrGruppe.Name = "clbcAdrGruppe"
        Me.clbcAdrGruppe.Size = New System.Drawing.Size(321, 491)
        Me.clbcAdrGruppe.TabIndex = 4
        '
        'gcKategorie
        '
        Me.gcKategorie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcKategorie.Controls.Add(Me.clbcKategorie)
        Me.gcKategorie.Location = New System.Drawing.Point(2, 4)
        Me.gcKategorie.Name = "gcKategorie"
        Me.gcKategorie.Size = New System.Drawing.Size(368, 516)
        Me.gcKategorie.TabIndex = 1
        Me.gcKategorie.Text = "Kategorie$"
        '
        'clbcKategorie
        '
        Me.clbcKategorie.CheckOnClick = True
        Me.clbcKategorie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbcKategorie.Location = New System.Drawing.Point(2, 23)
        Me.clbcKategorie.Name = "clbcKategorie"
        Me.clbcKategorie.Size = New System.Drawing.Size(364, 491)
        Me.clbcKategorie.TabIndex = 1
        '
        'xtpWaldb
        '
        Me.xtpWaldb.Controls.Add(Me.gcWaldb)
        Me.xtpWaldb.Name = "xtpWaldb"
        Me.xtpWaldb.Size = New System.Drawing.Size(707, 526)
        Me.xtpWaldb.Text = "&Waldbesitzer$"
        '
        'gcWaldb
        '
        Me.gcWaldb.Controls.Add(Me.uchOrtsverbandWBV)
        Me.gcWaldb.Controls.Add(Me.uccIstRechnungBeitrag)
        Me.gcWaldb.Controls.Add(Me.uccIstBankeinBeitrag)
        Me.gcWaldb.Controls.Add(Me.uccForderfahig)
        Me.gcWaldb.Controls.Add(Me.uccWBverteiler3)
        Me.gcWaldb.Controls.Add(Me.uccWBverteiler2)
        Me.gcWaldb.Controls.Add(Me.uccWBverteiler1)
        Me.gcWaldb.Controls.Add(Me.uccWBvorstand)
        Me.gcWaldb.Controls.Add(Me.uccWBobmannStv)
        Me.gcWaldb.Controls.Add(Me.uccWBobmann)
        Me.gcWaldb.Controls.Add(Me.uctWBzusRevier)
        Me.gcWaldb.Controls.Add(Me.uctWBzusForstamt)
        Me.gcWaldb.Controls.Add(Me.ucrWBbemerkung)
        Me.gcWaldb.Controls.Add(Me.uchWBadrWbFbg)
        Me.gcWaldb.Controls.Add(Me.uchWBeigentumsart)
        Me.gcWaldb.Controls.Add(Me.uctWBaustrittsgrund)
        Me.gcWaldb.Controls.Add(Me.uchWBmitgliedsart)
        Me.gcWaldb.Controls.Add(Me.uctWBortsverband)
        Me.gcWaldb.Controls.Add(Me.uctWBhausname)
        Me.gcWaldb.Controls.Add(Me.ucnWBfleacheGesamt)
        Me.gcWaldb.Controls.Add(Me.ucnWBfleacheWald)
        Me.gcWaldb.Controls.Add(Me.ucdWBdatumAustritt)
        Me.gcWaldb.Controls.Add(Me.ucdWBdatumEintritt)
        Me.gcWaldb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcWaldb.Location = New System.Drawing.Point(0, 0)
        Me.gcWaldb.Name = "gcWaldb"
        Me.gcWaldb.ShowCaption = False
        Me.gcWaldb.Size = New System.Drawing.Size(707, 526)
        Me.gcWaldb.TabIndex = 45
        Me.gcWaldb.Text = "GroupControl1"
        '
        'uchOrtsverbandWBV
        '
        Me.uchOrtsverbandWBV.Location = New System.Drawing.Point(5, 145)
        Me.uchOrtsverbandWBV.Margin = New System.Windows.Forms.Padding(0)
        Me.uchOrtsverbandWBV.Name = "uchOrtsverbandWBV"
        Me.uchOrtsverbandWBV.Size = New System.Drawing.Size(340, 20)
        Me.uchOrtsverbandWBV.TabIndex = 7
        Me.uchOrtsverbandWBV.ValueCaption = "OrtsverbandWBV$"
        Me.uchOrtsverbandWBV.valueDataTableSQL = Nothing
        Me.uchOrtsverbandWBV.ValueModel = Nothing
        '
        'uccIstRechnungBeitrag
        '
        Me.uccIstRechnungBeitrag.Location = New System.Drawing.Point(345, 165)
        Me.uccIstRechnungBeitrag.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIstRechnungBeitrag.Name = "uccIstRechnungBeitrag"
    End Sub

End Class
