Partial Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Einstellungen))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        '
        'gcPassword
        '
        Me.gcPassword.Controls.Add(Me.uccPswLowercase)
        Me.gcPassword.Controls.Add(Me.ucnPswMinimumLength)
        Me.gcPassword.Controls.Add(Me.ucnPswValidDays)
        Me.gcPassword.Controls.Add(Me.uccPswCheck)
        Me.gcPassword.Location = New System.Drawing.Point(5, 600)
        Me.gcPassword.Name = "gcPassword"
        Me.gcPassword.Size = New System.Drawing.Size(460, 160)
        Me.gcPassword.TabIndex = 12
        Me.gcPassword.Text = "Passwortrichtlinien erzwingen$"
        '
        'uccPswSpecialCharact
        '
        Me.uccPswSpecialCharact.Location = New System.Drawing.Point(10, 130)
        Me.uccPswSpecialCharact.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPswSpecialCharact.Name = "uccPswSpecialCharact"
        Me.uccPswSpecialCharact.Size = New System.Drawing.Size(170, 20)
        Me.uccPswSpecialCharact.TabIndex = 6
        Me.uccPswSpecialCharact.ValueAlignRight = True
        Me.uccPswSpecialCharact.ValueCaption = "Zufallssymbole (!#$)$"
        Me.uccPswSpecialCharact.ValueLongVisible = False
        '
        'uccPswDigits
        '
        Me.uccPswDigits.Location = New System.Drawing.Point(10, 110)
        Me.uccPswDigits.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPswDigits.Name = "uccPswDigits"
        Me.uccPswDigits.Size = New System.Drawing.Size(170, 20)
        Me.uccPswDigits.TabIndex = 5
        Me.uccPswDigits.ValueAlignRight = True
        Me.uccPswDigits.ValueCaption = "Ziffern (123)$"
        Me.uccPswDigits.ValueLongVisible = False
        '
        'uccPswUppercase
        '
        Me.uccPswUppercase.Location = New System.Drawing.Point(10, 90)
        Me.uccPswUppercase.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPswUppercase.Name = "uccPswUppercase"
        Me.uccPswUppercase.Size = New System.Drawing.Size(170, 20)
        Me.uccPswUppercase.TabIndex = 4
        Me.uccPswUppercase.ValueAlignRight = True
        Me.uccPswUppercase.ValueCaption = "Großbuchstaben (abc)$"
        Me.uccPswUppercase.ValueLongVisible = False
        '
        'uccPswLowercase
        '
        Me.uccPswLowercase.Location = New System.Drawing.Point(10, 70)
        Me.uccPswLowercase.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPswLowercase.Name = "uccPswLowercase"
        Me.uccPswLowercase.Size = New System.Drawing.Size(170, 20)
        Me.uccPswLowercase.TabIndex = 3
        Me.uccPswLowercase.ValueAlignRight = True
        Me.uccPswLowercase.ValueCaption = "Kleinbuchstaben (abc)$"
        Me.uccPswLowercase.ValueLongVisible = False
        '
        'ucnPswMinimumLength
        '
        Me.ucnPswMinimumLength.Location = New System.Drawing.Point(10, 50)
        Me.ucnPswMinimumLength.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPswMinimumLength.Name = "ucnPswMinimumLength"
        Me.ucnPswMinimumLength.Size = New System.Drawing.Size(170, 20)
        Me.ucnPswMinimumLength.TabIndex = 2
        Me.ucnPswMinimumLength.ValueCaption = "Passwortlänge$"
        Me.ucnPswMinimumLength.ValueLongVisible = False
        Me.ucnPswMinimumLength.ValueSize = 3
        '
        'ucnPswValidDays
        '
        Me.ucnPswValidDays.Location = New System.Drawing.Point(190, 30)
        Me.ucnPswValidDays.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnPswValidDays.Name = "ucnPswValidDays"
        Me.ucnPswValidDays.Size = New System.Drawing.Size(170, 20)
        Me.ucnPswValidDays.TabIndex = 1
        Me.ucnPswValidDays.ValueCaption = "Tage Psw.valid$"
        Me.ucnPswValidDays.ValueLongVisible = False
        Me.ucnPswValidDays.ValueSize = 3
        '
        'uccPswCheck
        '
        Me.uccPswCheck.Location = New System.Drawing.Point(10, 30)
        Me.uccPswCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPswCheck.Name = "uccPswCheck"
        Me.uccPswCheck.Size = New System.Drawing.Size(170, 20)
        Me.uccPswCheck.TabIndex = 0
        Me.uccPswCheck.ValueCaption = "aktivieren$"
        Me.uccPswCheck.ValueLongVisible = False
        '
        'gcMaschinennummer
        '
        Me.gcMaschinennummer.Controls.Add(Me.uccMaschNrOrgEinheit)
        Me.gcMaschinennummer.Controls.Add(Me.uccMaschNrDatenbank)
        Me.gcMaschinennummer.Location = New System.Drawing.Point(5, 540)
        Me.gcMaschinennummer.Name = "gcMaschinennummer"
        Me.gcMaschinennummer.Size = New System.Drawing.Size(460, 55)
        Me.gcMaschinennummer.TabIndex = 11
        Me.gcMaschinennummer.Text = "Maschinennummer muss eindeutig sein$"
        '
        'uccMaschNrOrgEinheit
        '
        Me.uccMaschNrOrgEinheit.Location = New System.Drawing.Point(180, 30)
        Me.uccMaschNrOrgEinheit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMaschNrOrgEinheit.Name = "uccMaschNrOrgEinheit"
        Me.uccMaschNrOrgEinheit.Size = New System.Drawing.Size(170, 20)
        Me.uccMaschNrOrgEinheit.TabIndex = 1
        Me.uccMaschNrOrgEinheit.ValueAlignRight = True
        Me.uccMaschNrOrgEinheit.ValueCaption = "pro Org.Einheit$"
        Me.uccMaschNrOrgEinheit.ValueLongVisible = False
        Me.uccMaschNrOrgEinheit.ValueRadioGroupIndex = 0
        '
        'uccMaschNrDatenbank
        '
        Me.uccMaschNrDatenbank.Location = New System.Drawing.Point(5, 30)
        Me.uccMaschNrDatenbank.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMaschNrDatenbank.Name = "uccMaschNrDatenbank"
        Me.uccMaschNrDatenbank.Size = New System.Drawing.Size(170, 20)
        Me.uccMaschNrDatenbank.TabIndex = 0
        Me.uccMaschNrDatenbank.ValueAlignRight = True
        Me.uccMaschNrDatenbank.ValueCaption = "in der gesamten Datenbank$"
        Me.uccMaschNrDatenbank.ValueLongVisible = False
        Me.uccMaschNrDatenbank.ValueRadioGroupIndex = 0
        '
        'gcArtikelnummer
        '
        Me.gcArtikelnummer.Controls.Add(Me.uccArtNrOrgEinheit)
        Me.gcArtikelnummer.Controls.Add(Me.uccArtNrDatenbank)
        Me.gcArtikelnummer.Location = New System.Drawing.Point(5, 475)
        Me.gcArtikelnummer.Name = "gcArtikelnummer"
        Me.gcArtikelnummer.Size = New System.Drawing.Size(460, 55)
        Me.gcArtikelnummer.TabIndex = 10
        Me.gcArtikelnummer.Text = "Artikelnummer muss eindeutig sein$"
        '
        'uccArtNrOrgEinheit
        '
        Me.uccArtNrOrgEinheit.Location = New System.Drawing.Point(180, 30)
        Me.uccArtNrOrgEinheit.Margin = New System.Windows.Forms.Padding(0)
        Me.uccArtNrOrgEinheit.Name = "uccArtNrOrgEinheit"
        Me.uccArtNrOrgEinheit.Size = New System.Drawing.Size(170, 20)
        Me.uccArtNrOrgEinheit.TabIndex = 1
        Me.uccArtNrOrgEinheit.ValueAlignRight = True
        Me.uccArtNrOrgEinheit.ValueCaption = "pro Org.Einheit$"
        Me.uccArtNrOrgEinheit.ValueLongVisible = False
        Me.uccArtNrOrgEinheit.ValueRadioGroupIndex = 0
        '
        'uccArtNrDatenbank
        '
        Me.uccArtNrDatenbank.Location = New System.Drawing.Point(5, 30)
        Me.uccArtNrDatenbank.Margin = New System.Windows.Forms.Padding(0)
        Me.uccArtNrDatenbank.Name = "uccArtNrDatenbank"
        Me.uccArtNrDatenbank.Size = New System.Drawing.Size(170, 20)
        Me.uccArtNrDatenbank.TabIndex = 0
        Me.uccArtNrDatenbank.ValueAlignRight = True
        Me.uccArtNrDatenbank.ValueCaption = "in der gesamten Datenbank$"
        Me.uccArtNrDatenbank.ValueLongVisible = False
        Me.uccArtNrDatenbank.ValueRadioGroupIndex = 0
        '
        'gcLoschenBMREGS
        '
        Me.gcLoschenBMREGS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLoschenBMREGS.Controls.Add(Me.lcLoschenBMREGS)
        Me.gcLoschenBMREGS.Controls.Add(Me.uccLoschenBMREGS)
        Me.gcLoschenBMREGS.Location = New System.Drawing.Point(5, 435)
        Me.gcLoschenBMREGS.Name = "gcLoschenBMREGS"
        Me.gcLoschenBMREGS.ShowCaption = False
        Me.gcLoschenBMREGS.Size = New System.Drawing.Size(579, 30)
        Me.gcLoschenBMREGS.TabIndex = 9
        Me.gcLoschenBMREGS.Text = "Steh$"
        '
        'lcLoschenBMREGS
        '
        Me.lcLoschenBMREGS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcLoschenBMREGS.Appearance.Options.UseTextOptions = True
        Me.lcLoschenBMREGS.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcLoschenBMREGS.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lcLoschenBMREGS.Location = New System.Drawing.Point(25, 0)
        Me.lcLoschenBMREGS.Name = "lcLoschenBMREGS"
        Me.lcLoschenBMREGS.Size = New System.Drawing.Size(547, 30)
        Me.lcLoschenBMREGS.TabIndex = 2
        Me.lcLoschenBMREGS.Text = "Löschabfage bei BM, RE, GS ob Kunden- und Vertragsinformationen vom Holz entfernt " &
    "werden soll.$"
        '
        'uccLoschenBMREGS
        '
        Me.uccLoschenBMREGS.Location = New System.Drawing.Point(5, 5)
        Me.uccLoschenBMREGS.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLoschenBMREGS.Name = "uccLoschenBMREGS"
        Me.uccLoschenBMREGS.Size = New System.Drawing.Size(20, 20)
        Me.uccLoschenBMREGS.TabIndex = 0
        Me.uccLoschenBMREGS.ValueAlignRight = True
        Me.uccLoschenBMREGS.ValueCaption = ""
        Me.uccLoschenBMREGS.ValueLongVisible = False
        Me.uccLoschenBMREGS.ValueNoCaption = True
        '
        'gcTask
        '
        Me.gcTask.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcTask.Controls.Add(Me.uccTaskActive)
        Me.gcTask.Location = New System.Drawing.Point(5, 395)
        Me.gcTask.Name = "gcTask"
        Me.gcTask.ShowCaption = False
        Me.gcTask.Size = New System.Drawing.Size(579, 30)
        Me.gcTask.TabIndex = 7
        Me.gcTask.Text = "Steh$"
        '
        'uccTaskActive
        '
        Me.uccTaskActive.Location = New System.Drawing.Point(5, 5)
        Me.uccTaskActive.Margin = New System.Windows.Forms.Padding(0)
        Me.uccTaskActive.Name = "uccTaskActive"
        Me.uccTaskActive.Size = New System.Drawing.Size(340, 20)
        Me.uccTaskActive.TabIndex = 0
        Me.uccTaskActive.ValueAlignRight = True
        Me.uccTaskActive.ValueCaption = "Benutzeraufgaben aktivieren$"
        '
        'gcMessanger
        '
        Me.gcMessanger.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMessanger.Controls.Add(Me.uccMessangerActive)
        Me.gcMessanger.Location = New System.Drawing.Point(5, 360)
        Me.gcMessanger.Name = "gcMessanger"
        Me.gcMessanger.ShowCaption = False
        Me.gcMessanger.Size = New System.Drawing.Size(579, 30)
        Me.gcMessanger.TabIndex = 6
        Me.gcMessanger.Text = "Steh$"
        '
        'uccMessangerActive
        '
        Me.uccMessangerActive.Location = New System.Drawing.Point(5, 5)
        Me.uccMessangerActive.Margin = New System.Windows.Forms.Padding(0)
        Me.uccMessangerActive.Name = "uccMessangerActive"
        Me.uccMessangerActive.Size = New System.Drawing.Size(340, 20)
        Me.uccMessangerActive.TabIndex = 0
        Me.uccMessangerActive.ValueAlignRight = True
        Me.uccMessangerActive.ValueCaption = "Benutzernachrichten aktivieren$"
        '
        'gcNgSettings
        '
        Me.gcNgSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcNgSettings.Controls.Add(Me.lcNgSettingsCheckOnStart)
        Me.gcNgSettings.Controls.Add(Me.uccNgSettingsCheckOnStart)
        Me.gcNgSettings.Location = New System.Drawing.Point(5, 325)
        Me.gcNgSettings.Name = "gcNgSettings"
        Me.gcNgSettings.ShowCaption = False
        Me.gcNgSettings.Size = New System.Drawing.Size(579, 30)
        Me.gcNgSettings.TabIndex = 5
        Me.gcNgSettings.Text = "Steh$"
        '
        'lcNgSettingsCheckOnStart
        '
        Me.lcNgSettingsCheckOnStart.Location = New System.Drawing.Point(25, 10)
        Me.lcNgSettingsCheckOnStart.Name = "lcNgSettingsCheckOnStart"
        Me.lcNgSettingsCheckOnStart.Size = New System.Drawing.Size(230, 13)
        Me.lcNgSettingsCheckOnStart.TabIndex = 2
        Me.lcNgSettingsCheckOnStart.Text = "Überprüfen Sie die Ng-Einstellungen beim Start$"
        '
        'uccNgSettingsCheckOnStart
        '
        Me.uccNgSettingsCheckOnStart.Location = New System.Drawing.Point(5, 5)
        Me.uccNgSettingsCheckOnStart.Margin = New System.Windows.Forms.Padding(0)
        Me.uccNgSettingsCheckOnStart.Name = "uccNgSettingsCheckOnStart"
        Me.uccNgSettingsCheckOnStart.Size = New System.Drawing.Size(20, 20)
        Me.uccNgSettingsCheckOnStart.TabIndex = 0
        Me.uccNgSettingsCheckOnStart.ValueAlignRight = True
        Me.uccNgSettingsCheckOnStart.ValueCaption = ""
        Me.uccNgSettingsCheckOnStart.ValueLongVisible = False
        Me.uccNgSettingsCheckOnStart.ValueNoCaption = True
        '
        'gcKLR_IZ_Refresh
        '
        Me.gcKLR_IZ_Refresh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcKLR_IZ_Refresh.Controls.Add(Me.lcKLR_IZ_Refresh)
        Me.gcKLR_IZ_Refresh.Controls.Add(Me.uccKLR_IZ_Refresh)
        Me.gcKLR_IZ_Refresh.Location = New System.Drawing.Point(5, 265)
        Me.gcKLR_IZ_Refresh.Name = "gcKLR_IZ_Refresh"
        Me.gcKLR_IZ_Refresh.Size = New System.Drawing.Size(579, 55)
        Me.gcKLR_IZ_Refresh.TabIndex = 3
        Me.gcKLR_IZ_Refresh.Text = "KLR IZ$"
        '
        'lcKLR_IZ_Refresh
        '
        Me.lcKLR_IZ_Refresh.Location = New System.Drawing.Point(25, 35)
        Me.lcKLR_IZ_Refresh.Name = "lcKLR_IZ_Refresh"
        Me.lcKLR_IZ_Refresh.Size = New System.Drawing.Size(214, 13)
        Me.lcKLR_IZ_Refresh.TabIndex = 2
        Me.lcKLR_IZ_Refresh.Text = "KLR Daten beim Öffnen des IZ aktualisieren$"
        '
        'uccKLR_IZ_Refresh
        '
        Me.uccKLR_IZ_Refresh.Location = New System.Drawing.Point(5, 30)
        Me.uccKLR_IZ_Refresh.Margin = New System.Windows.Forms.Padding(0)
        Me.uccKLR_IZ_Refresh.Name = "uccKLR_IZ_Refresh"
        Me.uccKLR_IZ_Refresh.Size = New System.Drawing.Size(20, 20)
        Me.uccKLR_IZ_Refresh.TabIndex = 0
        Me.uccKLR_IZ_Refresh.ValueAlignRight = True
        Me.uccKLR_IZ_Refresh.ValueCaption = ""
        Me.uccKLR_IZ_Refresh.ValueLongVisible = False
        Me.uccKLR_IZ_Refresh.ValueNoCaption = True
        '
        'gcPdfQuality
        '
        Me.gcPdfQuality.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcPdfQuality.Controls.Add(Me.uccPdfQuality100)
        Me.gcPdfQuality.Controls.Add(Me.uccPdfQuality75)
        Me.gcPdfQuality.Controls.Add(Me.uccPdfQuality50)
        Me.gcPdfQuality.Controls.Add(Me.uccPdfQuality25)
        Me.gcPdfQuality.Controls.Add(Me.uccPdfQuality10)
        Me.gcPdfQuality.Location = New System.Drawing.Point(5, 160)
        Me.gcPdfQuality.Name = "gcPdfQuality"
        Me.gcPdfQuality.Size = New System.Drawing.Size(579, 95)
        Me.gcPdfQuality.TabIndex = 2
        Me.gcPdfQuality.Text = "Bildqualität PDF Ausdrucke$"
        '
        'uccPdfQuality100
        '
        Me.uccPdfQuality100.Location = New System.Drawing.Point(180, 50)
        Me.uccPdfQuality100.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPdfQuality100.Name = "uccPdfQuality100"
        Me.uccPdfQuality100.Size = New System.Drawing.Size(170, 20)
        Me.uccPdfQuality100.TabIndex = 5
        Me.uccPdfQuality100.ValueAlignRight = True
        Me.uccPdfQuality100.ValueCaption = "PdfQuality100$"
        Me.uccPdfQuality100.ValueLongVisible = False
        Me.uccPdfQuality100.ValueRadioGroupIndex = 1
        '
        'uccPdfQuality75
        '
        Me.uccPdfQuality75.Location = New System.Drawing.Point(180, 30)
        Me.uccPdfQuality75.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPdfQuality75.Name = "uccPdfQuality75"
        Me.uccPdfQuality75.Size = New System.Drawing.Size(170, 20)
        Me.uccPdfQuality75.TabIndex = 4
        Me.uccPdfQuality75.ValueAlignRight = True
        Me.uccPdfQuality75.ValueCaption = "PdfQuality75$"
        Me.uccPdfQuality75.ValueLongVisible = False
        Me.uccPdfQuality75.ValueRadioGroupIndex = 1
        '
        'uccPdfQuality50
        '
        Me.uccPdfQuality50.Location = New System.Drawing.Point(10, 70)
        Me.uccPdfQuality50.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPdfQuality50.Name = "uccPdfQuality50"
        Me.uccPdfQuality50.Size = New System.Drawing.Size(170, 20)
        Me.uccPdfQuality50.TabIndex = 3
        Me.uccPdfQuality50.ValueAlignRight = True
        Me.uccPdfQuality50.ValueCaption = "PdfQuality50$"
        Me.uccPdfQuality50.ValueLongVisible = False
        Me.uccPdfQuality50.ValueRadioGroupIndex = 1
        '
        'uccPdfQuality25
        '
        Me.uccPdfQuality25.Location = New System.Drawing.Point(10, 50)
        Me.uccPdfQuality25.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPdfQuality25.Name = "uccPdfQuality25"
        Me.uccPdfQuality25.Size = New System.Drawing.Size(170, 20)
        Me.uccPdfQuality25.TabIndex = 2
        Me.uccPdfQuality25.ValueAlignRight = True
        Me.uccPdfQuality25.ValueCaption = "PdfQuality25$"
        Me.uccPdfQuality25.ValueLongVisible = False
        Me.uccPdfQuality25.ValueRadioGroupIndex = 1
        '
        'uccPdfQuality10
        '
        Me.uccPdfQuality10.Location = New System.Drawing.Point(10, 30)
        Me.uccPdfQuality10.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPdfQuality10.Name = "uccPdfQuality10"
        Me.uccPdfQuality10.Size = New System.Drawing.Size(170, 20)
        Me.uccPdfQuality10.TabIndex = 1
        Me.uccPdfQuality10.ValueAlignRight = True
        Me.uccPdfQuality10.ValueCaption = "PdfQuality10$"
        Me.uccPdfQuality10.ValueLongVisible = False
        Me.uccPdfQuality10.ValueRadioGroupIndex = 1
        '
        'gcADR
        '
        Me.gcADR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcADR.Controls.Add(Me.uctADReVARTUrl)
        Me.gcADR.Controls.Add(Me.uccADReVART)
        Me.gcADR.Controls.Add(Me.lcADR_ACL)
        Me.gcADR.Controls.Add(Me.uccADRUniq)
        Me.gcADR.Controls.Add(Me.uccADRAcl)
        Me.gcADR.Location = New System.Drawing.Point(5, 5)
        Me.gcADR.Name = "gcADR"
        Me.gcADR.Size = New System.Drawing.Size(579, 150)
        Me.gcADR.TabIndex = 1
        Me.gcADR.Text = "Adressverwaltung (CRM)$"
        '
        'uctADReVARTUrl
        '
        Me.uctADReVARTUrl.Location = New System.Drawing.Point(5, 105)
        Me.uctADReVARTUrl.Margin = New System.Windows.Forms.Padding(0)
        Me.uctADReVARTUrl.Name = "uctADReVARTUrl"
        Me.uctADReVARTUrl.Size = New System.Drawing.Size(565, 40)
        Me.uctADReVARTUrl.TabIndex = 4
        Me.uctADReVARTUrl.ValueCaption = "URL$"
        Me.uctADReVARTUrl.ValueCaptionOnTop = True
        Me.uctADReVARTUrl.ValueLongVisible = False
        Me.uctADReVARTUrl.ValueMaxLenght = 500
        Me.uctADReVARTUrl.ValueWidth = 565
        '
        'uccADReVART
        '
        Me.uccADReVART.Location = New System.Drawing.Point(5, 85)
        Me.uccADReVART.Margin = New System.Windows.Forms.Padding(0)
        Me.uccADReVART.Name = "uccADReVART"
        Me.uccADReVART.Size = New System.Drawing.Size(340, 20)
        Me.uccADReVART.TabIndex = 3
        Me.uccADReVART.ValueAlignRight = True
        Me.uccADReVART.ValueCaption = "UID OnlinePrüfung aktivieren$"
        '
        'lcADR_ACL
        '
        Me.lcADR_ACL.Location = New System.Drawing.Point(25, 30)
        Me.lcADR_ACL.Name = "lcADR_ACL"
        Me.lcADR_ACL.Size = New System.Drawing.Size(392, 26)
        Me.lcADR_ACL.TabIndex = 2
        Me.lcADR_ACL.Text = "Sichtbarkeit drehen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Untergeordnete Org. Einheit kann Adressen übergeordneter Org. Einh" &
    "eit sehen.$"
        '
        'uccADRUniq
        '
        Me.uccADRUniq.Location = New System.Drawing.Point(5, 65)
        Me.uccADRUniq.Margin = New System.Windows.Forms.Padding(0)
        Me.uccADRUniq.Name = "uccADRUniq"
        Me.uccADRUniq.Size = New System.Drawing.Size(340, 20)
        Me.uccADRUniq.TabIndex = 1
        Me.uccADRUniq.ValueAlignRight = True
        Me.uccADRUniq.ValueCaption = "Prüfung ob Adressnummer eindeutig auf Org. Einheit stellen.$"
        '
        'uccADRAcl
        '
        Me.uccADRAcl.Location = New System.Drawing.Point(5, 30)
        Me.uccADRAcl.Margin = New System.Windows.Forms.Padding(0)
        Me.uccADRAcl.Name = "uccADRAcl"
        Me.uccADRAcl.Size = New System.Drawing.Size(20, 20)
        Me.uccADRAcl.TabIndex = 0
        Me.uccADRAcl.ValueAlignRight = True
        Me.uccADRAcl.ValueCaption = ""
        Me.uccADRAcl.ValueLongVisible = False
        Me.uccADRAcl.ValueNoCaption = True
        '
        'xtpIMP_EXP
        '
        Me.xtpIMP_EXP.Controls.Add(Me.gcImpExp)
        Me.xtpIMP_EXP.Name = "xtpIMP_EXP"
        Me.xtpIMP_EXP.Size = New System.Drawing.Size(590, 845)
        Me.xtpIMP_EXP.Text = "&Import/Export$"
        '
        'gcImpExp
        '
        Me.gcImpExp.Controls.Add(Me.grDruckExport)
        Me.gcImpExp.Controls.Add(Me.sbWPVExport)
        Me.gcImpExp.Controls.Add(Me.sbWPVImport)
        Me.gcImpExp.Controls.Add(Me.gcProtokoll)
        Me.gcImpExp.Controls.Add(Me.gcAdrWPV)
        Me.gcImpExp.Controls.Add(Me.sbAdrExport)
        Me.gcImpExp.Controls.Add(Me.sbAdrImport)
        Me.gcImpExp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcImpExp.Location = New System.Drawing.Point(0, 0)
        Me.gcImpExp.Name = "gcImpExp"
        Me.gcImpExp.ShowCaption = False
        Me.gcImpExp.Size = New System.Drawing.Size(590, 845)
        Me.gcImpExp.TabIndex = 0
        Me.gcImpExp.Text = "GroupControl1"
        '
        'grDruckExport
        '
        Me.grDruckExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grDruckExport.Controls.Add(Me.lcPrintXLSX)
        Me.grDruckExport.Controls.Add(Me.uccPrintXLSX)
        Me.grDruckExport.Location = New System.Drawing.Point(6, 348)
        Me.grDruckExport.Name = "grDruckExport"
        Me.grDruckExport.Size = New System.Drawing.Size(578, 57)
        Me.grDruckExport.TabIndex = 25
        Me.grDruckExport.Text = "Druck/Export$"
        '
        'lcPrintXLSX
        '
        Me.lcPrintXLSX.Location = New System.Drawing.Point(25, 35)
        Me.lcPrintXLSX.Name = "lcPrintXLSX"
        Me.lcPrintXLSX.Size = New System.Drawing.Size(383, 13)
        Me.lcPrintXLSX.TabIndex = 3
        Me.lcPrintXLSX.Text = "Nach Excel Export (XLS, XLSX) das automatische Öffnen der Datei unterbinden$"
        '
        'uccPrintXLSX
        '
        Me.uccPrintXLSX.Location = New System.Drawing.Point(5, 30)
        Me.uccPrintXLSX.Margin = New System.Windows.Forms.Padding(0)
        Me.uccPrintXLSX.Name = "uccPrintXLSX"
        Me.uccPrintXLSX.Size = New System.Drawing.Size(20, 20)
        Me.uccPrintXLSX.TabIndex = 0
        Me.uccPrintXLSX.ValueAlignRight = True
        Me.uccPrintXLSX.ValueNoCaption = True
        '
        'sbWPVExport
        '
        Me.sbWPVExport.ImageOptions.Image = CType(resources.GetObject("sbWPVExport.ImageOptions.Image"), System.Drawing.Image)
        Me.sbWPVExport.Location = New System.Drawing.Point(270, 280)
        Me.sbWPVExport.Name = "sbWPVExport"
        Me.sbWPVExport.Size = New System.Drawing.Size(180, 23)
        Me.sbWPVExport.TabIndex = 23
        Me.sbWPVExport.Text = "Geänderte WPV exportieren$"
        '
        'sbWPVImport
        '
        Me.sbWPVImport.ImageOptions.Image = CType(resources.GetObject("sbWPVImport.ImageOptions.Image"), System.Drawing.Image)
        Me.sbWPVImport.Location = New System.Drawing.Point(270, 308)
        Me.sbWPVImport.Name = "sbWPVImport"
        Me.sbWPVImport.Size = New System.Drawing.Size(180, 23)
        Me.sbWPVImport.TabIndex = 24
        Me.sbWPVImport.Text = "Geänderte WPV importieren$"
        '
        'gcProtokoll
        '
        Me.gcProtokoll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcProtokoll.Controls.Add(Me.rgDeleteLog)
        Me.gcProtokoll.Controls.Add(Me.ucdDeleteTo)
        Me.gcProtokoll.Controls.Add(Me.sbDelete)
        Me.gcProtokoll.Location = New System.Drawing.Point(5, 135)
        Me.gcProtokoll.Name = "gcProtokoll"
        Me.gcProtokoll.Size = New System.Drawing.Size(578, 125)
        Me.gcProtokoll.TabIndex = 22
        Me.gcProtokoll.Text = "Protokoll-Tabelle$"
        '
        'rgDeleteLog
        '
        Me.rgDeleteLog.EditValue = "DELETE_ALL"
        Me.rgDeleteLog.Location = New System.Drawing.Point(10, 30)
        Me.rgDeleteLog.Name = "rgDeleteLog"
        Me.rgDeleteLog.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("DELETE_ALL", "Alle Einträge löschen"), New DevExpress.XtraEditors.Controls.RadioGroupItem("DELETE_TO", "Einträge löschen vor:")})
        Me.rgDeleteLog.Size = New System.Drawing.Size(205, 60)
        Me.rgDeleteLog.TabIndex = 16
        '
        'ucdDeleteTo
        '
        Me.ucdDeleteTo.Location = New System.Drawing.Point(245, 65)
        Me.ucdDeleteTo.Name = "ucdDeleteTo"
        Me.ucdDeleteTo.Size = New System.Drawing.Size(100, 20)
        Me.ucdDeleteTo.TabIndex = 17
        Me.ucdDeleteTo.Value = ""
        Me.ucdDeleteTo.ValueCaption = "Datum$"
        Me.ucdDeleteTo.ValueCaptionVisible = False
        Me.ucdDeleteTo.ValueLongVisible = False
        Me.ucdDeleteTo.ValueWidth = 100
        '
        'sbDelete
        '
        Me.sbDelete.Location = New System.Drawing.Point(10, 95)
        Me.sbDelete.Name = "sbDelete"
        Me.sbDelete.Size = New System.Drawing.Size(100, 23)
        Me.sbDelete.TabIndex = 18
        Me.sbDelete.Text = "Delete$"
        '
        'gcAdrWPV
        '
        Me.gcAdrWPV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAdrWPV.Controls.Add(Me.ucdLastWPVExp)
        Me.gcAdrWPV.Controls.Add(Me.ucdLastAdrExp)
        Me.gcAdrWPV.Controls.Add(Me.uchAdr)
        Me.gcAdrWPV.Controls.Add(Me.uchWPV)
        Me.gcAdrWPV.Location = New System.Drawing.Point(5, 5)
        Me.gcAdrWPV.Name = "gcAdrWPV"
        Me.gcAdrWPV.Size = New System.Drawing.Size(578, 125)
        Me.gcAdrWPV.TabIndex = 21
        Me.gcAdrWPV.Text = "Import / Export - Art$"
        '
        'ucdLastWPVExp
        '
        Me.ucdLastWPVExp.Location = New System.Drawing.Point(10, 100)
        Me.ucdLastWPVExp.Name = "ucdLastWPVExp"
        Me.ucdLastWPVExp.Size = New System.Drawing.Size(170, 20)
        Me.ucdLastWPVExp.TabIndex = 4
        Me.ucdLastWPVExp.Value = ""
        Me.ucdLastWPVExp.ValueCaption = "Letzte WPV Exp.$"
        Me.ucdLastWPVExp.ValueCaptionToolTip = "Letzte Adresse Exportieren"
        Me.ucdLastWPVExp.ValueLongVisible = False
        '
        'ucdLastAdrExp
        '
        Me.ucdLastAdrExp.Location = New System.Drawing.Point(10, 50)
        Me.ucdLastAdrExp.Name = "ucdLastAdrExp"
        Me.ucdLastAdrExp.Size = New System.Drawing.Size(170, 20)
        Me.ucdLastAdrExp.TabIndex = 2
        Me.ucdLastAdrExp.Value = ""
        Me.ucdLastAdrExp.ValueCaption = "Letzte Adresse Exp.$"
        Me.ucdLastAdrExp.ValueCaptionToolTip = "Letzte Adresse Exportieren"
        Me.ucdLastAdrExp.ValueLongVisible = False
        '
        'uchAdr
        '
        Me.uchAdr.Location = New System.Drawing.Point(10, 30)
        Me.uchAdr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdr.Name = "uchAdr"
        Me.uchAdr.Size = New System.Drawing.Size(340, 20)
        Me.uchAdr.TabIndex = 1
        Me.uchAdr.ValueCaption = "Adressen$"
        Me.uchAdr.valueDataTableSQL = Nothing
        Me.uchAdr.ValueModel = Nothing
        '
        'uchWPV
        '
        Me.uchWPV.Location = New System.Drawing.Point(10, 80)
        Me.uchWPV.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWPV.Name = "uchWPV"
        Me.uchWPV.Size = New System.Drawing.Size(340, 20)
        Me.uchWPV.TabIndex = 3
        Me.uchWPV.ValueCaption = "Waldpflegeverträge$"
        Me.uchWPV.valueDataTableSQL = Nothing
        Me.uchWPV.ValueModel = Nothing
        '
        'sbAdrExport
        '
        Me.sbAdrExport.ImageOptions.Image = CType(resources.GetObject("sbAdrExport.ImageOptions.Image"), System.Drawing.Image)
        Me.sbAdrExport.Location = New System.Drawing.Point(15, 280)
        Me.sbAdrExport.Name = "sbAdrExport"
        Me.sbAdrExport.Size = New System.Drawing.Size(195, 23)
        Me.sbAdrExport.TabIndex = 19
        Me.sbAdrExport.Text = "Geänderte Adressen exportieren$"
        '
        'sbAdrImport
        '
        Me.sbAdrImport.ImageOptions.Image = CType(resources.GetObject("sbAdrImport.ImageOptions.Image"), System.Drawing.Image)
        Me.sbAdrImport.Location = New System.Drawing.Point(15, 308)
        Me.sbAdrImport.Name = "sbAdrImport"
        Me.sbAdrImport.Size = New System.Drawing.Size(195, 23)
        Me.sbAdrImport.TabIndex = 20
        Me.sbAdrImport.Text = "Geänderte Adressen importieren$"
        '
        'xtpSyncPathAdr
        '
        Me.xtpSyncPathAdr.Controls.Add(Me.gcSync)
        Me.xtpSyncPathAdr.Name = "xtpSyncPathAdr"
        Me.xtpSyncPathAdr.Size = New System.Drawing.Size(590, 845)
        Me.xtpSyncPathAdr.Text = "&Sync Pfaden Adr$"
        '
        'gcSync
        '
        Me.gcSync.Controls.Add(Me.gcSyncPathAdr)
        Me.gcSync.Controls.Add(Me.ucPathSyncExport)
        Me.gcSync.Controls.Add(Me.ucPathSyncImport)
        Me.gcSync.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSync.Location = New System.Drawing.Point(0, 0)
        Me.gcSync.Name = "gcSync"
        Me.gcSync.ShowCaption = False
        Me.gcSync.Size = New System.Drawing.Size(590, 845)
        Me.gcSync.TabIndex = 21
        Me.gcSync.Text = "GroupControl2"
        '
        'gcSyncPathAdr
        '
        Me.gcSyncPathAdr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcSyncPathAdr.Location = New System.Drawing.Point(5, 35)
        Me.gcSyncPathAdr.MainView = Me.gvSyncPathAdr
        Me.gcSyncPathAdr.Name = "gcSyncPathAdr"
        Me.gcSyncPathAdr.Size = New System.Drawing.Size(578, 776)
        Me.gcSyncPathAdr.TabIndex = 0
        Me.gcSyncPathAdr.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSyncPathAdr})
        '
        'gvSyncPathAdr
        '
        Me.gvSyncPathAdr.GridControl = Me.gcSyncPathAdr
        Me.gvSyncPathAdr.Name = "gvSyncPathAdr"
        Me.gvSyncPathAdr.OptionsBehavior.Editable = False
        Me.gvSyncPathAdr.OptionsCustomization.AllowColumnMoving = False
        Me.gvSyncPathAdr.OptionsCustomization.AllowFilter = False
        Me.gvSyncPathAdr.OptionsCustomization.AllowGroup = False
        Me.gvSyncPathAdr.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvSyncPathAdr.OptionsView.ShowGroupPanel = False
        Me.gvSyncPathAdr.OptionsView.ShowViewCaption = True
        Me.gvSyncPathAdr.ViewCaption = "Export Pfaden$"
        '
        'ucPathSyncExport
        '
        Me.ucPathSyncExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucPathSyncExport.Location = New System.Drawing.Point(10, 817)
        Me.ucPathSyncExport.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathSyncExport.Name = "ucPathSyncExport"
        Me.ucPathSyncExport.Size = New System.Drawing.Size(360, 20)
        Me.ucPathSyncExport.TabIndex = 20
        Me.ucPathSyncExport.ValueCaption = "Interner Sync-Export$"
        Me.ucPathSyncExport.ValueFileDialogFilter = ""
        '
        'ucPathSyncImport
        '
        Me.ucPathSyncImport.Location = New System.Drawing.Point(5, 10)
        Me.ucPathSyncImport.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathSyncImport.Name = "ucPathSyncImport"
        Me.ucPathSyncImport.Size = New System.Drawing.Size(360, 20)
        Me.ucPathSyncImport.TabIndex = 19
        Me.ucPathSyncImport.ValueCaption = "Interner Sync-Import$"
        Me.ucPathSyncImport.ValueFileDialogFilter = ""
        '
        'xtpSyncPathWPV
        '
        Me.xtpSyncPathWPV.Controls.Add(Me.gcSyncWPV)
        Me.xtpSyncPathWPV.Name = "xtpSyncPathWPV"
        Me.xtpSyncPathWPV.Size = New System.Drawing.Size(590, 845)
        Me.xtpSyncPathWPV.Text = "Sync Pfaden WPV$"
        '
        'gcSyncWPV
        '
        Me.gcSyncWPV.Controls.Add(Me.ucPathSyncWPVexp)
        Me.gcSyncWPV.Controls.Add(Me.ucPathSyncWPVimp)
        Me.gcSyncWPV.Controls.Add(Me.gcSyncPathWPV)
        Me.gcSyncWPV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSyncWPV.Location = New System.Drawing.Point(0, 0)
        Me.gcSyncWPV.Name = "gcSyncWPV"
        Me.gcSyncWPV.ShowCaption = False
        Me.gcSyncWPV.Size = New System.Drawing.Size(590, 845)
        Me.gcSyncWPV.TabIndex = 2
        Me.gcSyncWPV.Text = "GroupControl1"
        '
        'ucPathSyncWPVexp
        '
        Me.ucPathSyncWPVexp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucPathSyncWPVexp.Location = New System.Drawing.Point(5, 815)
        Me.ucPathSyncWPVexp.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathSyncWPVexp.Name = "ucPathSyncWPVexp"
        Me.ucPathSyncWPVexp.Size = New System.Drawing.Size(360, 20)
        Me.ucPathSyncWPVexp.TabIndex = 21
        Me.ucPathSyncWPVexp.ValueCaption = "Interner Sync-Export$"
        Me.ucPathSyncWPVexp.ValueFileDialogFilter = ""
        '
        'ucPathSyncWPVimp
        '
        Me.ucPathSyncWPVimp.Location = New System.Drawing.Point(5, 10)
        Me.ucPathSyncWPVimp.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathSyncWPVimp.Name = "ucPathSyncWPVimp"
        Me.ucPathSyncWPVimp.Size = New System.Drawing.Size(360, 20)
        Me.ucPathSyncWPVimp.TabIndex = 20
        Me.ucPathSyncWPVimp.ValueCaption = "Interner Sync-Import$"
        Me.ucPathSyncWPVimp.ValueFileDialogFilter = ""
        '
        'gcSyncPathWPV
        '
        Me.gcSyncPathWPV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridLevelNode1.RelationName = "Level1"
        Me.gcSyncPathWPV.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcSyncPathWPV.Location = New System.Drawing.Point(5, 35)
        Me.gcSyncPathWPV.MainView = Me.gvSyncPathWPV
        Me.gcSyncPathWPV.Name = "gcSyncPathWPV"
        Me.gcSyncPathWPV.Size = New System.Drawing.Size(578, 770)
        Me.gcSyncPathWPV.TabIndex = 1
        Me.gcSyncPathWPV.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSyncPathWPV})
        '
        'gvSyncPathWPV
        '
        Me.gvSyncPathWPV.GridControl = Me.gcSyncPathWPV
        Me.gvSyncPathWPV.Name = "gvSyncPathWPV"
        Me.gvSyncPathWPV.OptionsBehavior.Editable = False
        Me.gvSyncPathWPV.OptionsCustomization.AllowColumnMoving = False
        Me.gvSyncPathWPV.OptionsCustomization.AllowFilter = False
        Me.gvSyncPathWPV.OptionsCustomization.AllowGroup = False
        Me.gvSyncPathWPV.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvSyncPathWPV.OptionsView.ShowGroupPanel = False
        Me.gvSyncPathWPV.OptionsView.ShowViewCaption = True
        Me.gvSyncPathWPV.ViewCaption = "Export Pfaden$"
        '
        'xtpPath
        '
        Me.xtpPath.Controls.Add(Me.gcPath)
        Me.xtpPath.Name = "xtpPath"
        Me.xtpPath.Size = New System.Drawing.Size(590, 845)
        Me.xtpPath.Text = "Globale &Pfadangaben$"
        '
        'gcPath
        '
        Me.gcPath.Controls.Add(Me.ucPathReportExe)
        Me.gcPath.Controls.Add(Me.gcPolterfotos)
        Me.gcPath.Controls.Add(Me.ucPathCimImport)
        Me.gcPath.Controls.Add(Me.gcDokBereitstellung)
        Me.gcPath.Controls.Add(Me.gcDokRechnung)
        Me.gcPath.Controls.Add(Me.uctFTP_ADR_ExportCsv)
        Me.gcPath.Controls.Add(Me.sbFTP_ADR_ExportCsv)
        Me.gcPath.Controls.Add(Me.uccFTP_ADR_ExportCsv)
        Me.gcPath.Controls.Add(Me.ucPathADR_ExportCsv)
        Me.gcPath.Controls.Add(Me.ucPathGisImport)
        Me.gcPath.Controls.Add(Me.ucPathAuftragVorlagen)
        Me.gcPath.Controls.Add(Me.ucPathSEPA)
        Me.gcPath.Controls.Add(Me.ucPathNGgis)
        Me.gcPath.Controls.Add(Me.ucPathObneZoPortServices)
        Me.gcPath.Controls.Add(Me.ucPathTemplates)
        Me.gcPath.Controls.Add(Me.UcPathAdresseDokumenten)
        Me.gcPath.Controls.Add(Me.ucPathAusdruckeTemp)
        Me.gcPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPath.Location = New System.Drawing.Point(0, 0)
        Me.gcPath.Name = "gcPath"
        Me.gcPath.ShowCaption = False
        Me.gcPath.Size = New System.Drawing.Size(590, 845)
        Me.gcPath.TabIndex = 0
        Me.gcPath.Text = "GroupControl2"
        '
        'ucPathReportExe
        '
        Me.ucPathReportExe.Location = New System.Drawing.Point(10, 230)
        Me.ucPathReportExe.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathReportExe.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathReportExe.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathReportExe.Name = "ucPathReportExe"
        Me.ucPathReportExe.Size = New System.Drawing.Size(360, 20)
        Me.ucPathReportExe.TabIndex = 109
        Me.ucPathReportExe.ValueCaption = "Druckprogramm alte Vorlagen$"
        Me.ucPathReportExe.ValueFileDialog = True
        Me.ucPathReportExe.ValueFileDialogFilter = "exe"
        '
        'gcPolterfotos
        '
        Me.gcPolterfotos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcPolterfotos.Controls.Add(Me.uccDokPolterFotoInFilesystem)
        Me.gcPolterfotos.Controls.Add(Me.sbDokumentePolterFotoExportieren)
        Me.gcPolterfotos.Controls.Add(Me.ucPathPolterFotoInFilesystem)
        Me.gcPolterfotos.Location = New System.Drawing.Point(6, 420)
        Me.gcPolterfotos.Name = "gcPolterfotos"
        Me.gcPolterfotos.Size = New System.Drawing.Size(578, 75)
        Me.gcPolterfotos.TabIndex = 108
        Me.gcPolterfotos.Text = "Polterfotos$"
        '
        'uccDokPolterFotoInFilesystem
        '
        Me.uccDokPolterFotoInFilesystem.Location = New System.Drawing.Point(110, 30)
        Me.uccDokPolterFotoInFilesystem.Margin = New System.Windows.Forms.Padding(0)
        Me.uccDokPolterFotoInFilesystem.Name = "uccDokPolterFotoInFilesystem"
        Me.uccDokPolterFotoInFilesystem.Size = New System.Drawing.Size(20, 20)
        Me.uccDokPolterFotoInFilesystem.TabIndex = 104
        Me.uccDokPolterFotoInFilesystem.ValueAlignRight = True
        Me.uccDokPolterFotoInFilesystem.ValueNoCaption = True
        '
        'sbDokumentePolterFotoExportieren
        '
        Me.sbDokumentePolterFotoExportieren.Location = New System.Drawing.Point(140, 50)
        Me.sbDokumentePolterFotoExportieren.Name = "sbDokumentePolterFotoExportieren"
        Me.sbDokumentePolterFotoExportieren.Size = New System.Drawing.Size(230, 20)
        Me.sbDokumentePolterFotoExportieren.TabIndex = 102
        Me.sbDokumentePolterFotoExportieren.Text = "Dokumente exportieren$"
        '
        'ucPathPolterFotoInFilesystem
        '
        Me.ucPathPolterFotoInFilesystem.Location = New System.Drawing.Point(10, 30)
        Me.ucPathPolterFotoInFilesystem.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathPolterFotoInFilesystem.Name = "ucPathPolterFotoInFilesystem"
        Me.ucPathPolterFotoInFilesystem.Size = New System.Drawing.Size(360, 20)
        Me.ucPathPolterFotoInFilesystem.TabIndex = 103
        Me.ucPathPolterFotoInFilesystem.TabStop = False
        Me.ucPathPolterFotoInFilesystem.ValueCaption = "Dok. in Filesystem$"
        Me.ucPathPolterFotoInFilesystem.ValueFileDialogFilter = ""
        Me.ucPathPolterFotoInFilesystem.ValueLock = True
        Me.ucPathPolterFotoInFilesystem.ValueRequired = True
        '
        'ucPathCimImport
        '
        Me.ucPathCimImport.Location = New System.Drawing.Point(10, 170)
        Me.ucPathCimImport.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathCimImport.Name = "ucPathCimImport"
        Me.ucPathCimImport.Size = New System.Drawing.Size(360, 20)
        Me.ucPathCimImport.TabIndex = 107
        Me.ucPathCimImport.ValueCaption = "CIM Imp.$"
        Me.ucPathCimImport.ValueFileDialogFilter = ""
        '
        'gcDokBereitstellung
        '
        Me.gcDokBereitstellung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcDokBereitstellung.Controls.Add(Me.uccDokBMInFilesystem)
        Me.gcDokBereitstellung.Controls.Add(Me.sbDokumenteBMExportieren)
        Me.gcDokBereitstellung.Controls.Add(Me.ucPathDokBMInFilesystem)
        Me.gcDokBereitstellung.Location = New System.Drawing.Point(6, 340)
        Me.gcDokBereitstellung.Name = "gcDokBereitstellung"
        Me.gcDokBereitstellung.Size = New System.Drawing.Size(578, 75)
        Me.gcDokBereitstellung.TabIndex = 106
        Me.gcDokBereitstellung.Text = "Bereitstellungsmeldung$"
        '
        'uccDokBMInFilesystem
        '
        Me.uccDokBMInFilesystem.Location = New System.Drawing.Point(110, 30)
        Me.uccDokBMInFilesystem.Margin = New System.Windows.Forms.Padding(0)
        Me.uccDokBMInFilesystem.Name = "uccDokBMInFilesystem"
        Me.uccDokBMInFilesystem.Size = New System.Drawing.Size(20, 20)
        Me.uccDokBMInFilesystem.TabIndex = 104
        Me.uccDokBMInFilesystem.ValueAlignRight = True
        Me.uccDokBMInFilesystem.ValueNoCaption = True
        '
        'sbDokumenteBMExportieren
        '
        Me.sbDokumenteBMExportieren.Location = New System.Drawing.Point(140, 50)
        Me.sbDokumenteBMExportieren.Name = "sbDokumenteBMExportieren"
        Me.sbDokumenteBMExportieren.Size = New System.Drawing.Size(230, 20)
        Me.sbDokumenteBMExportieren.TabIndex = 102
        Me.sbDokumenteBMExportieren.Text = "Dokumente exportieren$"
        '
        'ucPathDokBMInFilesystem
        '
        Me.ucPathDokBMInFilesystem.Location = New System.Drawing.Point(10, 30)
        Me.ucPathDokBMInFilesystem.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathDokBMInFilesystem.Name = "ucPathDokBMInFilesystem"
        Me.ucPathDokBMInFilesystem.Size = New System.Drawing.Size(360, 20)
        Me.ucPathDokBMInFilesystem.TabIndex = 103
    End Sub

End Class
