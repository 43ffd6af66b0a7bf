Partial Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_Adr02))
        xrlAnrede.Name = "xrlAnrede"
        xrlAnrede.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlAnrede.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        xrlAnrede.StylePriority.UseBackColor = False
        xrlAnrede.Text = "Anrede"
        xrlTelefaxData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.TELEFAX")})
        xrlTelefaxData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 71.62501!)
        xrlTelefaxData.Name = "xrlTelefaxData"
        xrlTelefaxData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlTelefaxData.SizeF = New System.Drawing.SizeF(237.001!, 23.0!)
        xrlTelefaxData.Text = "xrlTelefaxData"
        xrlTelefonData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.TELEFON")})
        xrlTelefonData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 48.62502!)
        xrlTelefonData.Name = "xrlTelefonData"
        xrlTelefonData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlTelefonData.SizeF = New System.Drawing.SizeF(237.0011!, 23.0!)
        xrlTelefonData.Text = "xrlTelefonData"
        xrlBemerkData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.BEMERKUNG")})
        xrlBemerkData.LocationFloat = New DevExpress.Utils.PointFloat(762.9988!, 25.62501!)
        xrlBemerkData.Multiline = True
        xrlBemerkData.Name = "xrlBemerkData"
        xrlBemerkData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlBemerkData.SizeF = New System.Drawing.SizeF(237.0011!, 23.0!)
        xrlBemerkData.Text = "xrlBemerkData"
        xrlTelefax.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        xrlTelefax.LocationFloat = New DevExpress.Utils.PointFloat(599.9988!, 71.62501!)
        xrlTelefax.Name = "xrlTelefax"
        xrlTelefax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlTelefax.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        xrlTelefax.StylePriority.UseBackColor = False
        xrlTelefax.Text = "Telefax"
        xrlTelefon.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        xrlTelefon.LocationFloat = New DevExpress.Utils.PointFloat(599.9988!, 48.62499!)
        xrlTelefon.Name = "xrlTelefon"
        xrlTelefon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlTelefon.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        xrlTelefon.StylePriority.UseBackColor = False
        xrlTelefon.Text = "Telefon"
        xrlBemerkung.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        xrlBemerkung.LocationFloat = New DevExpress.Utils.PointFloat(599.9989!, 25.62501!)
        xrlBemerkung.Name = "xrlBemerkung"
        xrlBemerkung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlBemerkung.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        xrlBemerkung.StylePriority.UseBackColor = False
        xrlBemerkung.Text = "Bemerkung"
        xrlKurzbData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.KURZBEZEICHNUNG")})
        xrlKurzbData.LocationFloat = New DevExpress.Utils.PointFloat(162.9998!, 71.62501!)
        xrlKurzbData.Name = "xrlKurzbData"
        xrlKurzbData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlKurzbData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        xrlKurzbData.Text = "xrlKurzbData"
        xrlMatchData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.MATCHCODE")})
        xrlMatchData.LocationFloat = New DevExpress.Utils.PointFloat(162.9998!, 48.62499!)
        xrlMatchData.Name = "xrlMatchData"
        xrlMatchData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlMatchData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        xrlMatchData.Text = "xrlMatchData"
        xrlNummerData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.NUMMER")})
        xrlNummerData.LocationFloat = New DevExpress.Utils.PointFloat(162.9998!, 25.62501!)
        xrlNummerData.Name = "xrlNummerData"
        xrlNummerData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlNummerData.SizeF = New System.Drawing.SizeF(80.0006!, 23.0!)
        xrlNummerData.Text = "xrlNummerData"
        xrlNummerData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        xrlKurzbezeichnung.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        xrlKurzbezeichnung.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 71.62501!)
        xrlKurzbezeichnung.Name = "xrlKurzbezeichnung"
        xrlKurzbezeichnung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlKurzbezeichnung.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        xrlKurzbezeichnung.StylePriority.UseBackColor = False
        xrlKurzbezeichnung.Text = "Kurzbezeichnung"
        xrlMatchcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        xrlMatchcode.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 48.62499!)
        xrlMatchcode.Name = "xrlMatchcode"
        xrlMatchcode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlMatchcode.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        xrlMatchcode.StylePriority.UseBackColor = False
        xrlMatchcode.Text = "Matchcode"
        xrlNummer.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        xrlNummer.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 25.62501!)
        xrlNummer.Name = "xrlNummer"
        xrlNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlNummer.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        xrlNummer.StylePriority.UseBackColor = False
        xrlNummer.Text = "Nummer"
        TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {xrpiDate, xrlDate, xrlIxriraAdresse, xrlTitle, XrLine1, xrpbWinForstLogo})
        TopMargin.HeightF = 134.375!
        TopMargin.Name = "TopMargin"
        TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        TopMargin.StylePriority.UseTextAlignment = False
        TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        xrpiDate.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!)
        xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(926.0417!, 100.5!)
        xrpiDate.Name = "xrpiDate"
        xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        xrpiDate.SizeF = New System.Drawing.SizeF(63.95825!, 23.0!)
        xrpiDate.StylePriority.UseFont = False
        xrpiDate.TextFormatString = "{0:dd.MM.yyyy}"
        xrlDate.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Bold)
        xrlDate.LocationFloat = New DevExpress.Utils.PointFloat(886.1248!, 100.5!)
        xrlDate.Name = "xrlDate"
        xrlDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlDate.SizeF = New System.Drawing.SizeF(39.91693!, 23.0!)
        xrlDate.StylePriority.UseFont = False
        xrlDate.Text = "Date"
        xrlIxriraAdresse.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!, DevExpress.Drawing.DXFontStyle.Italic)
        xrlIxriraAdresse.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 100.5!)
        xrlIxriraAdresse.Name = "xrlIxriraAdresse"
        xrlIxriraAdresse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlIxriraAdresse.SizeF = New System.Drawing.SizeF(349.3747!, 33.25001!)
        xrlIxriraAdresse.StylePriority.UseFont = False
        xrlIxriraAdresse.Text = "Musterweg 1, A-1000 Musterstadt  00000                                          " &
    vbLf & "Tel.: +43 (000) 0000 - 000 od. 000  E-Mail: office@firma.example   "
        xrlTitle.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, DevExpress.Drawing.DXFontStyle.Bold)
        xrlTitle.LocationFloat = New DevExpress.Utils.PointFloat(661.96!, 18.0!)
        xrlTitle.Name = "xrlTitle"
        xrlTitle.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlTitle.SizeF = New System.Drawing.SizeF(134.3749!, 33.41667!)
        xrlTitle.StylePriority.UseFont = False
        xrlTitle.Text = "ADRESSE"
        XrLine1.LineWidth = 3
        XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 89.99999!)
        XrLine1.Name = "XrLine1"
        XrLine1.SizeF = New System.Drawing.SizeF(999.9998!, 10.5!)
        xrpbWinForstLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbWinForstLogo.ImageSource"))
        xrpbWinForstLogo.LocationFloat = New DevExpress.Utils.PointFloat(47.91637!, 18.0!)
        xrpbWinForstLogo.Name = "xrpbWinForstLogo"
        xrpbWinForstLogo.SizeF = New System.Drawing.SizeF(397.0836!, 72.0!)
        xrpbWinForstLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {xrpiSeiteNummer, xrpbIxriraLogo})
        BottomMargin.Name = "BottomMargin"
        BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        xrpiSeiteNummer.Font = New DevExpress.Drawing.DXFont("Arial", 8.25!)
        xrpiSeiteNummer.LocationFloat = New DevExpress.Utils.PointFloat(926.0417!, 9.999974!)
        xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        xrpiSeiteNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrpiSeiteNummer.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
        xrpiSeiteNummer.SizeF = New System.Drawing.SizeF(63.95825!, 23.0!)
        xrpiSeiteNummer.StylePriority.UseFont = False
        xrpiSeiteNummer.TextFormatString = "Seite {0}"
        xrpbIxriraLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbIxriraLogo.ImageSource"))
        xrpbIxriraLogo.LocationFloat = New DevExpress.Utils.PointFloat(391.6666!, 25.0!)
        xrpbIxriraLogo.Name = "xrpbIxriraLogo"
        xrpbIxriraLogo.SizeF = New System.Drawing.SizeF(226.0417!, 49.75!)
        xrpbIxriraLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'dsAdr02
        '
        Me.dsAdr02.DataSetName = "dsAdr02"
        Me.dsAdr02.EnforceConstraints = False
        Me.dsAdr02.Locale = New System.Globalization.CultureInfo("de")
        Me.dsAdr02.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'taWfp_REP_ADR_SEL
        '
        Me.taWfp_REP_ADR_SEL.ClearBeforeFill = True
        '
        'taWfp_REP_ADR_ANSPRECH_SEL
        '
        Me.taWfp_REP_ADR_ANSPRECH_SEL.ClearBeforeFill = True
        '
        'rhBank
        '
        Me.rhBank.Name = "rhBank"
        '
        'ghBank
        '
        Me.ghBank.Name = "ghBank"
        '
        'drbAnspp
        '
        Me.drbAnspp.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbAnspp, Me.rhbAnspp, Me.ghbAnspp})
        Me.drbAnspp.DataAdapter = Me.taWfp_REP_ADR_ANSPRECH_SEL
        Me.drbAnspp.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL"
        Me.drbAnspp.DataSource = Me.dsAdr02
        Me.drbAnspp.FormattingRules.Add(Me.frAnsppVisible)
        Me.drbAnspp.Level = 0
        Me.drbAnspp.Name = "drbAnspp"
        '
        'dbAnspp
        '
        Me.dbAnspp.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtAnspData})
        Me.dbAnspp.HeightF = 25.0!
        Me.dbAnspp.Name = "dbAnspp"
        '
        'xrtAnspData
        '
        Me.xrtAnspData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtAnspData.BorderColor = System.Drawing.Color.White
        Me.xrtAnspData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtAnspData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtAnspData.Name = "xrtAnspData"
        Me.xrtAnspData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtAnspData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrAnspData})
        Me.xrtAnspData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtAnspData.StylePriority.UseBackColor = False
        Me.xrtAnspData.StylePriority.UseBorderColor = False
        Me.xrtAnspData.StylePriority.UseBorders = False
        Me.xrtAnspData.StylePriority.UsePadding = False
        Me.xrtAnspData.StylePriority.UseTextAlignment = False
        Me.xrtAnspData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrAnspData
        '
        Me.xrtrAnspData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcAnspNumData, Me.xrtcAnspKurzbData, Me.xrtcVornameData, Me.xrtcNameData, Me.xrtcTelefonData, Me.xrtcTelefaxData, Me.xrtcMobilData, Me.xrtcEmailData, Me.xrtcBemerkData, Me.xrtcStandartData})
        Me.xrtrAnspData.Name = "xrtrAnspData"
        Me.xrtrAnspData.Weight = 1.0R
        '
        'xrtcAnspNumData
        '
        Me.xrtcAnspNumData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.NUMMER")})
        Me.xrtcAnspNumData.Name = "xrtcAnspNumData"
        Me.xrtcAnspNumData.Text = "xrtcAnspNumData"
        Me.xrtcAnspNumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcAnspNumData.Weight = 0.18299998583006502R
        '
        'xrtcAnspKurzbData
        '
        Me.xrtcAnspKurzbData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.KURZBEZEICHNUNG")})
        Me.xrtcAnspKurzbData.Name = "xrtcAnspKurzbData"
        Me.xrtcAnspKurzbData.Text = "xrtcAnspKurzbData"
        Me.xrtcAnspKurzbData.Weight = 0.41337491891548905R
        '
        'xrtcVornameData
        '
        Me.xrtcVornameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.VORNAME")})
        Me.xrtcVornameData.Name = "xrtcVornameData"
        Me.xrtcVornameData.Text = "xrtcVornameData"
        Me.xrtcVornameData.Weight = 0.25500001047830162R
        '
        'xrtcNameData
        '
        Me.xrtcNameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.NAME")})
        Me.xrtcNameData.Name = "xrtcNameData"
        Me.xrtcNameData.Text = "xrtcNameData"
        Me.xrtcNameData.Weight = 0.25500006006920717R
        '
        'xrtcTelefonData
        '
        Me.xrtcTelefonData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.TELEFON")})
        Me.xrtcTelefonData.Name = "xrtcTelefonData"
        Me.xrtcTelefonData.Text = "xrtcTelefonData"
        Me.xrtcTelefonData.Weight = 0.2549999033716702R
        '
        'xrtcTelefaxData
        '
        Me.xrtcTelefaxData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.TELEFAX")})
        Me.xrtcTelefaxData.Name = "xrtcTelefaxData"
        Me.xrtcTelefaxData.Text = "xrtcTelefaxData"
        Me.xrtcTelefaxData.Weight = 0.25499982326320647R
        '
        'xrtcMobilData
        '
        Me.xrtcMobilData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.MOBIL")})
        Me.xrtcMobilData.Name = "xrtcMobilData"
        Me.xrtcMobilData.Text = "xrtcMobilData"
        Me.xrtcMobilData.Weight = 0.2550003649495526R
        '
        'xrtcEmailData
        '
        Me.xrtcEmailData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.EMAIL")})
        Me.xrtcEmailData.Name = "xrtcEmailData"
        Me.xrtcEmailData.Text = "xrtcEmailData"
        Me.xrtcEmailData.Weight = 0.29999981181924873R
        '
        'xrtcBemerkData
        '
        Me.xrtcBemerkData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.BEMERKUNG")})
        Me.xrtcBemerkData.Multiline = True
        Me.xrtcBemerkData.Name = "xrtcBemerkData"
        Me.xrtcBemerkData.Text = "xrtcBemerkData"
        Me.xrtcBemerkData.Weight = 0.64425000372213607R
        '
        'xrtcStandartData
        '
        Me.xrtcStandartData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL.STANDART")})
        Me.xrtcStandartData.Name = "xrtcStandartData"
        Me.xrtcStandartData.Text = "xrtcStandartData"
        Me.xrtcStandartData.Weight = 0.18437511758112318R
        '
        'rhbAnspp
        '
        Me.rhbAnspp.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlAnsp})
        Me.rhbAnspp.HeightF = 58.0!
        Me.rhbAnspp.KeepTogether = True
        Me.rhbAnspp.Name = "rhbAnspp"
        '
        'xrlAnsp
        '
        Me.xrlAnsp.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAnsp.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlAnsp.Name = "xrlAnsp"
        Me.xrlAnsp.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAnsp.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlAnsp.StylePriority.UseFont = False
        Me.xrlAnsp.Text = "Ansprechpartner"
        '
        'ghbAnspp
        '
        Me.ghbAnspp.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtAnsp})
        Me.ghbAnspp.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbAnspp.HeightF = 25.0!
        Me.ghbAnspp.Name = "ghbAnspp"
        Me.ghbAnspp.RepeatEveryPage = True
        '
        'xrtAnsp
        '
        Me.xrtAnsp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtAnsp.BorderColor = System.Drawing.Color.White
        Me.xrtAnsp.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtAnsp.ForeColor = System.Drawing.Color.White
        Me.xrtAnsp.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtAnsp.Name = "xrtAnsp"
        Me.xrtAnsp.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtAnsp.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrAnsp})
        Me.xrtAnsp.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtAnsp.StylePriority.UseBackColor = False
        Me.xrtAnsp.StylePriority.UseBorderColor = False
        Me.xrtAnsp.StylePriority.UseBorders = False
        Me.xrtAnsp.StylePriority.UseForeColor = False
        Me.xrtAnsp.StylePriority.UsePadding = False
        Me.xrtAnsp.StylePriority.UseTextAlignment = False
        Me.xrtAnsp.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrAnsp
        '
        Me.xrtrAnsp.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcAnspNummer, Me.xrtcAnspKurzbezeichnung, Me.xrtcVorname, Me.xrtcName, Me.xrtcTelefon, Me.xrtcTelefax, Me.xrtcMobil, Me.xrtcEmail, Me.xrtcBemerkung, Me.xrtcStandart})
        Me.xrtrAnsp.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrAnsp.Name = "xrtrAnsp"
        Me.xrtrAnsp.StylePriority.UseBackColor = False
        Me.xrtrAnsp.StylePriority.UseFont = False
        Me.xrtrAnsp.Weight = 1.0R
        '
        'xrtcAnspNummer
        '
        Me.xrtcAnspNummer.Name = "xrtcAnspNummer"
        Me.xrtcAnspNummer.StylePriority.UseBackColor = False
        Me.xrtcAnspNummer.StylePriority.UseBorderColor = False
        Me.xrtcAnspNummer.Text = "Nummer"
        Me.xrtcAnspNummer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcAnspNummer.Weight = 0.18299999237060544R
        '
        'xrtcAnspKurzbezeichnung
        '
        Me.xrtcAnspKurzbezeichnung.Name = "xrtcAnspKurzbezeichnung"
        Me.xrtcAnspKurzbezeichnung.StylePriority.UseBackColor = False
        Me.xrtcAnspKurzbezeichnung.StylePriority.UseBorderColor = False
        Me.xrtcAnspKurzbezeichnung.Text = "Kurzbezeichnung"
        Me.xrtcAnspKurzbezeichnung.Weight = 0.4133749923706054R
        '
        'xrtcVorname
        '
        Me.xrtcVorname.Name = "xrtcVorname"
        Me.xrtcVorname.StylePriority.UseBackColor = False
        Me.xrtcVorname.StylePriority.UseBorderColor = False
        Me.xrtcVorname.Text = "Vorname"
        Me.xrtcVorname.Weight = 0.2550000076293946R
        '
        'xrtcName
        '
        Me.xrtcName.Name = "xrtcName"
        Me.xrtcName.StylePriority.UseBackColor = False
        Me.xrtcName.StylePriority.UseBorderColor = False
        Me.xrtcName.Text = "Name"
        Me.xrtcName.Weight = 0.25500000762939457R
        '
        'xrtcTelefon
        '
        Me.xrtcTelefon.Name = "xrtcTelefon"
        Me.xrtcTelefon.StylePriority.UseBackColor = False
        Me.xrtcTelefon.StylePriority.UseBorderColor = False
        Me.xrtcTelefon.Text = "Telefon"
        Me.xrtcTelefon.Weight = 0.25500000762939445R
        '
        'xrtcTelefax
        '
        Me.xrtcTelefax.Name = "xrtcTelefax"
        Me.xrtcTelefax.StylePriority.UseBackColor = False
        Me.xrtcTelefax.StylePriority.UseBorderColor = False
        Me.xrtcTelefax.Text = "Fax"
        Me.xrtcTelefax.Weight = 0.2550000076293945R
        '
        'xrtcMobil
        '
        Me.xrtcMobil.Name = "xrtcMobil"
        Me.xrtcMobil.StylePriority.UseBackColor = False
        Me.xrtcMobil.StylePriority.UseBorderColor = False
        Me.xrtcMobil.Text = "Mobil"
        Me.xrtcMobil.Weight = 0.2550000038146973R
        '
        'xrtcEmail
        '
        Me.xrtcEmail.Name = "xrtcEmail"
        Me.xrtcEmail.StylePriority.UseBackColor = False
        Me.xrtcEmail.StylePriority.UseBorderColor = False
        Me.xrtcEmail.Text = "Email"
        Me.xrtcEmail.Weight = 0.3000000057220458R
        '
        'xrtcBemerkung
        '
        Me.xrtcBemerkung.Name = "xrtcBemerkung"
        Me.xrtcBemerkung.StylePriority.UseBackColor = False
        Me.xrtcBemerkung.StylePriority.UseBorderColor = False
        Me.xrtcBemerkung.Text = "Bemerkung"
        Me.xrtcBemerkung.Weight = 0.64425010204315186R
        '
        'xrtcStandart
        '
        Me.xrtcStandart.Name = "xrtcStandart"
        Me.xrtcStandart.StylePriority.UseBackColor = False
        Me.xrtcStandart.StylePriority.UseBorderColor = False
        Me.xrtcStandart.Text = "Standart"
        Me.xrtcStandart.Weight = 0.18437487316131593R
        '
        'frAnsppVisible
        '
        Me.frAnsppVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frAnsppVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_ANSPRECH_SEL"
        Me.frAnsppVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.False
        Me.frAnsppVisible.Name = "frAnsppVisible"
        '
        'drbBank
        '
        Me.drbBank.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbBank, Me.rhbBank, Me.ghbBank})
        Me.drbBank.DataAdapter = Me.taWfp_REP_ADR_BANK_SEL
        Me.drbBank.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL"
        Me.drbBank.DataSource = Me.dsAdr02
        Me.drbBank.FormattingRules.Add(Me.frBankVisible)
        Me.drbBank.Level = 1
        Me.drbBank.Name = "drbBank"
        '
        'dbBank
        '
        Me.dbBank.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBankData})
        Me.dbBank.HeightF = 25.0!
        Me.dbBank.Name = "dbBank"
        '
        'xrtBankData
        '
        Me.xrtBankData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtBankData.BorderColor = System.Drawing.Color.White
        Me.xrtBankData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtBankData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBankData.Name = "xrtBankData"
        Me.xrtBankData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBankData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBankData})
        Me.xrtBankData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBankData.StylePriority.UseBackColor = False
        Me.xrtBankData.StylePriority.UseBorderColor = False
        Me.xrtBankData.StylePriority.UseBorders = False
        Me.xrtBankData.StylePriority.UsePadding = False
        Me.xrtBankData.StylePriority.UseTextAlignment = False
        Me.xrtBankData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBankData
        '
        Me.xrtrBankData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBankBankData, Me.xrtcBankNameData, Me.xrtcBankBICData, Me.xrtcBankKontoData, Me.xrtcBankIBANData, Me.xrtcBankBemerkData, Me.xrtcBankKontoIHData, Me.xrtcBankVonData, Me.xrtcBankBisData, Me.xrtcBankStandData, Me.xrtcBankUnzulData})
        Me.xrtrBankData.Name = "xrtrBankData"
        Me.xrtrBankData.Weight = 1.0R
        '
        'xrtcBankBankData
        '
        Me.xrtcBankBankData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.T_BLZNUMMER")})
        Me.xrtcBankBankData.Name = "xrtcBankBankData"
        Me.xrtcBankBankData.Text = "xrtcBankBankData"
        Me.xrtcBankBankData.Weight = 0.20400000392768292R
        '
        'xrtcBankNameData
        '
        Me.xrtcBankNameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.T_BLZLANG")})
        Me.xrtcBankNameData.Name = "xrtcBankNameData"
        Me.xrtcBankNameData.Text = "xrtcBankNameData"
        Me.xrtcBankNameData.Weight = 0.3960000104783016R
        '
        'xrtcBankBICData
        '
        Me.xrtcBankBICData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.BIC")})
        Me.xrtcBankBICData.Name = "xrtcBankBICData"
        Me.xrtcBankBICData.Text = "xrtcBankBICData"
        Me.xrtcBankBICData.Weight = 0.3508762121077814R
        '
        'xrtcBankKontoData
        '
        Me.xrtcBankKontoData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.KONTO")})
        Me.xrtcBankKontoData.Name = "xrtcBankKontoData"
        Me.xrtcBankKontoData.Text = "xrtcBankKontoData"
        Me.xrtcBankKontoData.Weight = 0.249121668508389R
        '
        'xrtcBankIBANData
        '
        Me.xrtcBankIBANData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.IBAN")})
        Me.xrtcBankIBANData.Name = "xrtcBankIBANData"
        Me.xrtcBankIBANData.Text = "xrtcBankIBANData"
        Me.xrtcBankIBANData.Weight = 0.3000021120815658R
        '
        'xrtcBankBemerkData
        '
        Me.xrtcBankBemerkData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.BEMERKUNG")})
        Me.xrtcBankBemerkData.Name = "xrtcBankBemerkData"
        Me.xrtcBankBemerkData.Text = "xrtcBankBemerkData"
        Me.xrtcBankBemerkData.Weight = 0.26249999873861507R
        '
        'xrtcBankKontoIHData
        '
        Me.xrtcBankKontoIHData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.KONTOINHABER")})
        Me.xrtcBankKontoIHData.Name = "xrtcBankKontoIHData"
        Me.xrtcBankKontoIHData.Text = "xrtcBankKontoIHData"
        Me.xrtcBankKontoIHData.Weight = 0.305749872854405R
        '
        'xrtcBankVonData
        '
        Me.xrtcBankVonData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.DAT_VON", "{0:dd.MM.yyyy}")})
        Me.xrtcBankVonData.Name = "xrtcBankVonData"
        Me.xrtcBankVonData.Text = "xrtcBankVonData"
        Me.xrtcBankVonData.Weight = 0.2550000018610681R
        '
        'xrtcBankBisData
        '
        Me.xrtcBankBisData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.DAT_BIS", "{0:dd.MM.yyyy}")})
        Me.xrtcBankBisData.Name = "xrtcBankBisData"
        Me.xrtcBankBisData.Text = "xrtcBankBisData"
        Me.xrtcBankBisData.Weight = 0.255000000930534R
        '
        'xrtcBankStandData
        '
        Me.xrtcBankStandData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrcbBankStandData})
        Me.xrtcBankStandData.Multiline = True
        Me.xrtcBankStandData.Name = "xrtcBankStandData"
        Me.xrtcBankStandData.Text = "xrtcBankStandData"
        Me.xrtcBankStandData.Weight = 0.19374957368444026R
        '
        'xrcbBankStandData
        '
        Me.xrcbBankStandData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.STANDART")})
        Me.xrcbBankStandData.LocationFloat = New DevExpress.Utils.PointFloat(26.0!, 0.0!)
        Me.xrcbBankStandData.Name = "xrcbBankStandData"
        Me.xrcbBankStandData.SizeF = New System.Drawing.SizeF(20.0!, 23.0!)
        '
        'xrtcBankUnzulData
        '
        Me.xrtcBankUnzulData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrcbBankUnzulData})
        Me.xrtcBankUnzulData.Name = "xrtcBankUnzulData"
        Me.xrtcBankUnzulData.Text = "xrtcBankUnzulData"
        Me.xrtcBankUnzulData.Weight = 0.22800054482721693R
        '
        'xrcbBankUnzulData
        '
        Me.xrcbBankUnzulData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL.UNZULASSIG")})
        Me.xrcbBankUnzulData.LocationFloat = New DevExpress.Utils.PointFloat(29.12521!, 0.0!)
        Me.xrcbBankUnzulData.Name = "xrcbBankUnzulData"
        Me.xrcbBankUnzulData.SizeF = New System.Drawing.SizeF(20.0!, 23.0!)
        '
        'rhbBank
        '
        Me.rhbBank.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlBank})
        Me.rhbBank.HeightF = 58.0!
        Me.rhbBank.KeepTogether = True
        Me.rhbBank.Name = "rhbBank"
        '
        'xrlBank
        '
        Me.xrlBank.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlBank.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlBank.Name = "xrlBank"
        Me.xrlBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBank.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlBank.StylePriority.UseFont = False
        Me.xrlBank.Text = "Bankverbindungen"
        '
        'ghbBank
        '
        Me.ghbBank.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBank})
        Me.ghbBank.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbBank.HeightF = 25.0!
        Me.ghbBank.Name = "ghbBank"
        Me.ghbBank.RepeatEveryPage = True
        '
        'xrtBank
        '
        Me.xrtBank.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtBank.BorderColor = System.Drawing.Color.White
        Me.xrtBank.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtBank.ForeColor = System.Drawing.Color.White
        Me.xrtBank.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBank.Name = "xrtBank"
        Me.xrtBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBank.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBank})
        Me.xrtBank.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBank.StylePriority.UseBackColor = False
        Me.xrtBank.StylePriority.UseBorderColor = False
        Me.xrtBank.StylePriority.UseBorders = False
        Me.xrtBank.StylePriority.UseForeColor = False
        Me.xrtBank.StylePriority.UsePadding = False
        Me.xrtBank.StylePriority.UseTextAlignment = False
        Me.xrtBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBank
        '
        Me.xrtrBank.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBankBank, Me.xrtcBankBankname, Me.xrtcBankBIC, Me.xrtcBankKonto, Me.xrtcBankIBAN, Me.xrtcBankBemerkung, Me.xrtcBankKontoinhaber, Me.xrtcBankDatVon, Me.xrtcBankDatBis, Me.xrtcBankStandart, Me.xrtcBankUnzulassig})
        Me.xrtrBank.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrBank.Name = "xrtrBank"
        Me.xrtrBank.StylePriority.UseBackColor = False
        Me.xrtrBank.StylePriority.UseFont = False
        Me.xrtrBank.Weight = 1.0R
        '
        'xrtcBankBank
        '
        Me.xrtcBankBank.Name = "xrtcBankBank"
        Me.xrtcBankBank.StylePriority.UseBackColor = False
        Me.xrtcBankBank.StylePriority.UseBorderColor = False
        Me.xrtcBankBank.Text = "Bank"
        Me.xrtcBankBank.Weight = 0.20400000381469716R
        '
        'xrtcBankBankname
        '
        Me.xrtcBankBankname.Name = "xrtcBankBankname"
        Me.xrtcBankBankname.StylePriority.UseBackColor = False
        Me.xrtcBankBankname.StylePriority.UseBorderColor = False
        Me.xrtcBankBankname.Text = "Bankname"
        Me.xrtcBankBankname.Weight = 0.39600001907348636R
        '
        'xrtcBankBIC
        '
        Me.xrtcBankBIC.Name = "xrtcBankBIC"
        Me.xrtcBankBIC.StylePriority.UseBackColor = False
        Me.xrtcBankBIC.StylePriority.UseBorderColor = False
        Me.xrtcBankBIC.Text = "BIC"
        Me.xrtcBankBIC.Weight = 0.35087622833251947R
        '
        'xrtcBankKonto
        '
        Me.xrtcBankKonto.Name = "xrtcBankKonto"
        Me.xrtcBankKonto.StylePriority.UseBackColor = False
        Me.xrtcBankKonto.StylePriority.UseBorderColor = False
        Me.xrtcBankKonto.Text = "Konto"
        Me.xrtcBankKonto.Weight = 0.24912168121337888R
        '
        'xrtcBankIBAN
        '
        Me.xrtcBankIBAN.Name = "xrtcBankIBAN"
        Me.xrtcBankIBAN.StylePriority.UseBackColor = False
        Me.xrtcBankIBAN.StylePriority.UseBorderColor = False
        Me.xrtcBankIBAN.Text = "IBAN"
        Me.xrtcBankIBAN.Weight = 0.30000211334228516R
        '
        'xrtcBankBemerkung
        '
        Me.xrtcBankBemerkung.Name = "xrtcBankBemerkung"
        Me.xrtcBankBemerkung.StylePriority.UseBackColor = False
        Me.xrtcBankBemerkung.StylePriority.UseBorderColor = False
        Me.xrtcBankBemerkung.Text = "Bemerkung"
        Me.xrtcBankBemerkung.Weight = 0.2625000038146973R
        '
        'xrtcBankKontoinhaber
        '
        Me.xrtcBankKontoinhaber.Name = "xrtcBankKontoinhaber"
        Me.xrtcBankKontoinhaber.StylePriority.UseBackColor = False
        Me.xrtcBankKontoinhaber.StylePriority.UseBorderColor = False
        Me.xrtcBankKontoinhaber.Text = "Kontoinhaber"
        Me.xrtcBankKontoinhaber.Weight = 0.3057498836517334R
        '
        'xrtcBankDatVon
        '
        Me.xrtcBankDatVon.Name = "xrtcBankDatVon"
        Me.xrtcBankDatVon.StylePriority.UseBackColor = False
        Me.xrtcBankDatVon.StylePriority.UseBorderColor = False
        Me.xrtcBankDatVon.Text = "Datum von"
        Me.xrtcBankDatVon.Weight = 0.25500001049041743R
        '
        'xrtcBankDatBis
        '
        Me.xrtcBankDatBis.Name = "xrtcBankDatBis"
        Me.xrtcBankDatBis.Text = "Datum bis"
        Me.xrtcBankDatBis.Weight = 0.254999806880951R
        '
        'xrtcBankStandart
        '
        Me.xrtcBankStandart.Name = "xrtcBankStandart"
        Me.xrtcBankStandart.Text = "Standart"
        Me.xrtcBankStandart.Weight = 0.19374978518486025R
        '
        'xrtcBankUnzulassig
        '
        Me.xrtcBankUnzulassig.Name = "xrtcBankUnzulassig"
        Me.xrtcBankUnzulassig.StylePriority.UseBackColor = False
        Me.xrtcBankUnzulassig.StylePriority.UseBorderColor = False
        Me.xrtcBankUnzulassig.Text = "Unzulässig"
        Me.xrtcBankUnzulassig.Weight = 0.22800046420097356R
        '
        'taWfp_REP_ADR_BANK_SEL
        '
        Me.taWfp_REP_ADR_BANK_SEL.ClearBeforeFill = True
        '
        'frBankVisible
        '
        Me.frBankVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frBankVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_BANK_SEL"
        Me.frBankVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.False

    End Sub

End Class
