Partial Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Wird vom Designer benötigt.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.frBankVisible.Name = "frBankVisible"
        '
        'drbZertif
        '
        Me.drbZertif.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbZertif, Me.rhbZertif, Me.ghbZertif})
        Me.drbZertif.DataAdapter = Me.taWfp_REP_ADR_ZERT_SEL
        Me.drbZertif.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_ZERT_SEL"
        Me.drbZertif.DataSource = Me.dsAdr02
        Me.drbZertif.Expanded = False
        Me.drbZertif.FormattingRules.Add(Me.frZertifVisible)
        Me.drbZertif.Level = 2
        Me.drbZertif.Name = "drbZertif"
        '
        'dbZertif
        '
        Me.dbZertif.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtZertifData})
        Me.dbZertif.HeightF = 25.0!
        Me.dbZertif.Name = "dbZertif"
        '
        'xrtZertifData
        '
        Me.xrtZertifData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtZertifData.BorderColor = System.Drawing.Color.White
        Me.xrtZertifData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtZertifData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtZertifData.Name = "xrtZertifData"
        Me.xrtZertifData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtZertifData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrZertifData})
        Me.xrtZertifData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtZertifData.StylePriority.UseBackColor = False
        Me.xrtZertifData.StylePriority.UseBorderColor = False
        Me.xrtZertifData.StylePriority.UseBorders = False
        Me.xrtZertifData.StylePriority.UsePadding = False
        Me.xrtZertifData.StylePriority.UseTextAlignment = False
        Me.xrtZertifData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrZertifData
        '
        Me.xrtrZertifData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcZertifArtData, Me.xrtcZertifNrData, Me.xrtcZertifVonData, Me.xrtcZertifBisData})
        Me.xrtrZertifData.Name = "xrtrZertifData"
        Me.xrtrZertifData.Weight = 1.0R
        '
        'xrtcZertifArtData
        '
        Me.xrtcZertifArtData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ZERT_SEL.T_ZERT_ARTKURZ")})
        Me.xrtcZertifArtData.Name = "xrtcZertifArtData"
        Me.xrtcZertifArtData.Text = "xrtcZertifArtData"
        Me.xrtcZertifArtData.Weight = 0.7499999581513157R
        '
        'xrtcZertifNrData
        '
        Me.xrtcZertifNrData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ZERT_SEL.NUMMER")})
        Me.xrtcZertifNrData.Name = "xrtcZertifNrData"
        Me.xrtcZertifNrData.Text = "xrtcZertifNrData"
        Me.xrtcZertifNrData.Weight = 0.7500000031760378R
        '
        'xrtcZertifVonData
        '
        Me.xrtcZertifVonData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ZERT_SEL.DAT_VON", "{0:dd.MM.yyyy}")})
        Me.xrtcZertifVonData.Name = "xrtcZertifVonData"
        Me.xrtcZertifVonData.Text = "xrtcZertifVonData"
        Me.xrtcZertifVonData.Weight = 0.7500000413007679R
        '
        'xrtcZertifBisData
        '
        Me.xrtcZertifBisData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_ZERT_SEL.DAT_BIS", "{0:dd.MM.yyyy}")})
        Me.xrtcZertifBisData.Multiline = True
        Me.xrtcZertifBisData.Name = "xrtcZertifBisData"
        Me.xrtcZertifBisData.Text = "xrtcZertifBisData"
        Me.xrtcZertifBisData.Weight = 0.7499999973718787R
        '
        'rhbZertif
        '
        Me.rhbZertif.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlZertif})
        Me.rhbZertif.HeightF = 58.0!
        Me.rhbZertif.KeepTogether = True
        Me.rhbZertif.Name = "rhbZertif"
        '
        'xrlZertif
        '
        Me.xrlZertif.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlZertif.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlZertif.Name = "xrlZertif"
        Me.xrlZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlZertif.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlZertif.StylePriority.UseFont = False
        Me.xrlZertif.Text = "Zertifizierungen"
        '
        'ghbZertif
        '
        Me.ghbZertif.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtZertif})
        Me.ghbZertif.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbZertif.HeightF = 25.0!
        Me.ghbZertif.Name = "ghbZertif"
        Me.ghbZertif.RepeatEveryPage = True
        '
        'xrtZertif
        '
        Me.xrtZertif.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtZertif.BorderColor = System.Drawing.Color.White
        Me.xrtZertif.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtZertif.ForeColor = System.Drawing.Color.White
        Me.xrtZertif.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtZertif.Name = "xrtZertif"
        Me.xrtZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtZertif.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrZertif})
        Me.xrtZertif.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtZertif.StylePriority.UseBackColor = False
        Me.xrtZertif.StylePriority.UseBorderColor = False
        Me.xrtZertif.StylePriority.UseBorders = False
        Me.xrtZertif.StylePriority.UseForeColor = False
        Me.xrtZertif.StylePriority.UsePadding = False
        Me.xrtZertif.StylePriority.UseTextAlignment = False
        Me.xrtZertif.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrZertif
        '
        Me.xrtrZertif.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcZertifArt, Me.xrtcZertifNr, Me.xrtcZertifVon, Me.xrtcZertifBis})
        Me.xrtrZertif.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrZertif.Name = "xrtrZertif"
        Me.xrtrZertif.StylePriority.UseBackColor = False
        Me.xrtrZertif.StylePriority.UseFont = False
        Me.xrtrZertif.Weight = 1.0R
        '
        'xrtcZertifArt
        '
        Me.xrtcZertifArt.Name = "xrtcZertifArt"
        Me.xrtcZertifArt.StylePriority.UseBackColor = False
        Me.xrtcZertifArt.StylePriority.UseBorderColor = False
        Me.xrtcZertifArt.Text = "Zertifizierung-Art"
        Me.xrtcZertifArt.Weight = 0.7500000038146972R
        '
        'xrtcZertifNr
        '
        Me.xrtcZertifNr.Name = "xrtcZertifNr"
        Me.xrtcZertifNr.StylePriority.UseBackColor = False
        Me.xrtcZertifNr.StylePriority.UseBorderColor = False
        Me.xrtcZertifNr.Text = "Zertifizierung-Nr."
        Me.xrtcZertifNr.Weight = 0.7500000267028807R
        '
        'xrtcZertifVon
        '
        Me.xrtcZertifVon.Name = "xrtcZertifVon"
        Me.xrtcZertifVon.StylePriority.UseBackColor = False
        Me.xrtcZertifVon.StylePriority.UseBorderColor = False
        Me.xrtcZertifVon.Text = "Gültig von"
        Me.xrtcZertifVon.Weight = 0.750000015258789R
        '
        'xrtcZertifBis
        '
        Me.xrtcZertifBis.Name = "xrtcZertifBis"
        Me.xrtcZertifBis.Text = "Gültig bis"
        Me.xrtcZertifBis.Weight = 0.7499999542236327R
        '
        'taWfp_REP_ADR_ZERT_SEL
        '
        Me.taWfp_REP_ADR_ZERT_SEL.ClearBeforeFill = True
        '
        'frZertifVisible
        '
        Me.frZertifVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frZertifVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_ZERT_SEL"
        Me.frZertifVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frZertifVisible.Name = "frZertifVisible"
        '
        'drbBeitr
        '
        Me.drbBeitr.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbBeitr, Me.rhbBeitr, Me.ghbBeitr})
        Me.drbBeitr.DataAdapter = Me.taWfp_REP_ADR_BEITRAEGE_SEL
        Me.drbBeitr.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL"
        Me.drbBeitr.DataSource = Me.dsAdr02
        Me.drbBeitr.Expanded = False
        Me.drbBeitr.FormattingRules.Add(Me.frBeitrVisible)
        Me.drbBeitr.Level = 3
        Me.drbBeitr.Name = "drbBeitr"
        '
        'dbBeitr
        '
        Me.dbBeitr.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBeitrData})
        Me.dbBeitr.HeightF = 25.0!
        Me.dbBeitr.Name = "dbBeitr"
        '
        'xrtBeitrData
        '
        Me.xrtBeitrData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtBeitrData.BorderColor = System.Drawing.Color.White
        Me.xrtBeitrData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtBeitrData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBeitrData.Name = "xrtBeitrData"
        Me.xrtBeitrData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBeitrData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBeitrData})
        Me.xrtBeitrData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBeitrData.StylePriority.UseBackColor = False
        Me.xrtBeitrData.StylePriority.UseBorderColor = False
        Me.xrtBeitrData.StylePriority.UseBorders = False
        Me.xrtBeitrData.StylePriority.UsePadding = False
        Me.xrtBeitrData.StylePriority.UseTextAlignment = False
        Me.xrtBeitrData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBeitrData
        '
        Me.xrtrBeitrData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBeitrFixData, Me.xrtcBeitrFlacheData, Me.xrtcBeitrWeitData, Me.xrtcBeitrAngefData, Me.xrtcBeitrProHAData, Me.xrtcBeitrTypData})
        Me.xrtrBeitrData.Name = "xrtrBeitrData"
        Me.xrtrBeitrData.Weight = 1.0R
        '
        'xrtcBeitrFixData
        '
        Me.xrtcBeitrFixData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL.FIXBEITRAG")})
        Me.xrtcBeitrFixData.Name = "xrtcBeitrFixData"
        Me.xrtcBeitrFixData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrFixData.Text = "xrtcBeitrFixData"
        Me.xrtcBeitrFixData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrFixData.Weight = 0.5009999581513157R
        '
        'xrtcBeitrFlacheData
        '
        Me.xrtcBeitrFlacheData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL.FLACHE")})
        Me.xrtcBeitrFlacheData.Name = "xrtcBeitrFlacheData"
        Me.xrtcBeitrFlacheData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrFlacheData.Text = "xrtcBeitrFlacheData"
        Me.xrtcBeitrFlacheData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrFlacheData.Weight = 0.5010000031760378R
        '
        'xrtcBeitrWeitData
        '
        Me.xrtcBeitrWeitData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL.WEITERE")})
        Me.xrtcBeitrWeitData.Name = "xrtcBeitrWeitData"
        Me.xrtcBeitrWeitData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrWeitData.Text = "xrtcBeitrWeitData"
        Me.xrtcBeitrWeitData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrWeitData.Weight = 0.4980000413007679R
        '
        'xrtcBeitrAngefData
        '
        Me.xrtcBeitrAngefData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrCheckBox1})
        Me.xrtcBeitrAngefData.Name = "xrtcBeitrAngefData"
        Me.xrtcBeitrAngefData.Text = "xrtcBeitrAngefData"
        Me.xrtcBeitrAngefData.Weight = 0.5009999986859394R
        '
        'XrCheckBox1
        '
        Me.XrCheckBox1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL.ANGEFANGENE")})
        Me.XrCheckBox1.LocationFloat = New DevExpress.Utils.PointFloat(74.99994!, 0.0!)
        Me.XrCheckBox1.Name = "XrCheckBox1"
        Me.XrCheckBox1.SizeF = New System.Drawing.SizeF(20.0!, 23.0!)
        '
        'xrtcBeitrProHAData
        '
        Me.xrtcBeitrProHAData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL.FLACHENBEIRTRAG")})
        Me.xrtcBeitrProHAData.Name = "xrtcBeitrProHAData"
        Me.xrtcBeitrProHAData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrProHAData.Text = "xrtcBeitrProHAData"
        Me.xrtcBeitrProHAData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrProHAData.Weight = 0.5009999993429697R
        '
        'xrtcBeitrTypData
        '
        Me.xrtcBeitrTypData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL.BEITRAG_TYPLANG")})
        Me.xrtcBeitrTypData.Multiline = True
        Me.xrtcBeitrTypData.Name = "xrtcBeitrTypData"
        Me.xrtcBeitrTypData.Text = "xrtcBeitrTypData"
        Me.xrtcBeitrTypData.Weight = 0.4979999993429697R
        '
        'rhbBeitr
        '
        Me.rhbBeitr.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlBeitr})
        Me.rhbBeitr.HeightF = 58.0!
        Me.rhbBeitr.KeepTogether = True
        Me.rhbBeitr.Name = "rhbBeitr"
        '
        'xrlBeitr
        '
        Me.xrlBeitr.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlBeitr.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlBeitr.Name = "xrlBeitr"
        Me.xrlBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBeitr.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlBeitr.StylePriority.UseFont = False
        Me.xrlBeitr.Text = "Beiträge"
        '
        'ghbBeitr
        '
        Me.ghbBeitr.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBeitr})
        Me.ghbBeitr.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbBeitr.HeightF = 25.0!
        Me.ghbBeitr.Name = "ghbBeitr"
        Me.ghbBeitr.RepeatEveryPage = True
        '
        'xrtBeitr
        '
        Me.xrtBeitr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtBeitr.BorderColor = System.Drawing.Color.White
        Me.xrtBeitr.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtBeitr.ForeColor = System.Drawing.Color.White
        Me.xrtBeitr.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBeitr.Name = "xrtBeitr"
        Me.xrtBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBeitr.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBeitr})
        Me.xrtBeitr.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBeitr.StylePriority.UseBackColor = False
        Me.xrtBeitr.StylePriority.UseBorderColor = False
        Me.xrtBeitr.StylePriority.UseBorders = False
        Me.xrtBeitr.StylePriority.UseForeColor = False
        Me.xrtBeitr.StylePriority.UsePadding = False
        Me.xrtBeitr.StylePriority.UseTextAlignment = False
        Me.xrtBeitr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBeitr
        '
        Me.xrtrBeitr.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBeitrFix, Me.xrtcBeitrFlache, Me.xrtcBeitrWeit, Me.xrtcBeitrAngef, Me.xrtcBeitrProHA, Me.xrtcBeitrTyp})
        Me.xrtrBeitr.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrBeitr.Name = "xrtrBeitr"
        Me.xrtrBeitr.StylePriority.UseBackColor = False
        Me.xrtrBeitr.StylePriority.UseFont = False
        Me.xrtrBeitr.Weight = 1.0R
        '
        'xrtcBeitrFix
        '
        Me.xrtcBeitrFix.Name = "xrtcBeitrFix"
        Me.xrtcBeitrFix.StylePriority.UseBackColor = False
        Me.xrtcBeitrFix.StylePriority.UseBorderColor = False
        Me.xrtcBeitrFix.Text = "Fixbeitrag"
        Me.xrtcBeitrFix.Weight = 0.5010000038146973R
        '
        'xrtcBeitrFlache
        '
        Me.xrtcBeitrFlache.Name = "xrtcBeitrFlache"
        Me.xrtcBeitrFlache.StylePriority.UseBackColor = False
        Me.xrtcBeitrFlache.StylePriority.UseBorderColor = False
        Me.xrtcBeitrFlache.Text = "Fläche (ha)"
        Me.xrtcBeitrFlache.Weight = 0.5010000267028807R
        '
        'xrtcBeitrWeit
        '
        Me.xrtcBeitrWeit.Name = "xrtcBeitrWeit"
        Me.xrtcBeitrWeit.Text = "für jed. weit. HA"
        Me.xrtcBeitrWeit.Weight = 0.49800000762939445R
        '
        'xrtcBeitrAngef
        '
        Me.xrtcBeitrAngef.Name = "xrtcBeitrAngef"
        Me.xrtcBeitrAngef.StylePriority.UseBackColor = False
        Me.xrtcBeitrAngef.StylePriority.UseBorderColor = False
        Me.xrtcBeitrAngef.Text = "für jed. angef. HA"
        Me.xrtcBeitrAngef.Weight = 0.5010000076293946R
        '
        'xrtcBeitrProHA
        '
        Me.xrtcBeitrProHA.Name = "xrtcBeitrProHA"
        Me.xrtcBeitrProHA.Text = "Beitrag pro HA"
        Me.xrtcBeitrProHA.Weight = 0.5009999771118163R
        '
        'xrtcBeitrTyp
        '
        Me.xrtcBeitrTyp.Name = "xrtcBeitrTyp"
        Me.xrtcBeitrTyp.Text = "Beitragstyp"
        Me.xrtcBeitrTyp.Weight = 0.49799997711181637R
        '
        'taWfp_REP_ADR_BEITRAEGE_SEL
        '
        Me.taWfp_REP_ADR_BEITRAEGE_SEL.ClearBeforeFill = True
        '
        'frBeitrVisible
        '
        Me.frBeitrVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frBeitrVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_BEITRAEGE_SEL"
        Me.frBeitrVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frBeitrVisible.Name = "frBeitrVisible"
        '
        'drbGebuh
        '
        Me.drbGebuh.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbGebuh, Me.rhbGebuh, Me.ghbGebuh})
        Me.drbGebuh.DataAdapter = Me.taWfp_REP_ADR_GEBUHREN_FBG_SEL
        Me.drbGebuh.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_GEBUHREN_FBG_SEL"
        Me.drbGebuh.DataSource = Me.dsAdr02
        Me.drbGebuh.Expanded = False
        Me.drbGebuh.FormattingRules.Add(Me.frGebuhVisible)
        Me.drbGebuh.Level = 4
        Me.drbGebuh.Name = "drbGebuh"
        '
        'dbGebuh
        '
        Me.dbGebuh.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGebuhData})
        Me.dbGebuh.HeightF = 25.0!
        Me.dbGebuh.Name = "dbGebuh"
        '
        'xrtGebuhData
        '
        Me.xrtGebuhData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtGebuhData.BorderColor = System.Drawing.Color.White
        Me.xrtGebuhData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtGebuhData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGebuhData.Name = "xrtGebuhData"
        Me.xrtGebuhData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGebuhData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGebuhData})
        Me.xrtGebuhData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtGebuhData.StylePriority.UseBackColor = False
        Me.xrtGebuhData.StylePriority.UseBorderColor = False
        Me.xrtGebuhData.StylePriority.UseBorders = False
        Me.xrtGebuhData.StylePriority.UsePadding = False
        Me.xrtGebuhData.StylePriority.UseTextAlignment = False
        Me.xrtGebuhData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrGebuhData
        '
        Me.xrtrGebuhData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGebuhBezData, Me.xrtcGebuhWertData, Me.xrtcGebuhKennzData})
        Me.xrtrGebuhData.Name = "xrtrGebuhData"
        Me.xrtrGebuhData.Weight = 1.0R
        '
        'xrtcGebuhBezData
        '
        Me.xrtcGebuhBezData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEBUHREN_FBG_SEL.NAME")})
        Me.xrtcGebuhBezData.Name = "xrtcGebuhBezData"
        Me.xrtcGebuhBezData.Text = "xrtcGebuhBezData"
        Me.xrtcGebuhBezData.Weight = 1.0019999581513157R
        '
        'xrtcGebuhWertData
        '
        Me.xrtcGebuhWertData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEBUHREN_FBG_SEL.WERT")})
        Me.xrtcGebuhWertData.Name = "xrtcGebuhWertData"
        Me.xrtcGebuhWertData.StylePriority.UseTextAlignment = False
        Me.xrtcGebuhWertData.Text = "xrtcGebuhWertData"
        Me.xrtcGebuhWertData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcGebuhWertData.Weight = 0.9990000031760378R
        '
        'xrtcGebuhKennzData
        '
        Me.xrtcGebuhKennzData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEBUHREN_FBG_SEL.KENNZEICHEN")})
        Me.xrtcGebuhKennzData.Name = "xrtcGebuhKennzData"
        Me.xrtcGebuhKennzData.Text = "xrtcGebuhKennzData"
        Me.xrtcGebuhKennzData.Weight = 0.9990000386726466R
        '
        'rhbGebuh
        '
        Me.rhbGebuh.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlGebuh})
        Me.rhbGebuh.HeightF = 58.0!
        Me.rhbGebuh.KeepTogether = True
        Me.rhbGebuh.Name = "rhbGebuh"
        '
        'xrlGebuh
        '
        Me.xrlGebuh.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlGebuh.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlGebuh.Name = "xrlGebuh"
        Me.xrlGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGebuh.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlGebuh.StylePriority.UseFont = False
        Me.xrlGebuh.Text = "Gebühren"
        '
        'ghbGebuh
        '
        Me.ghbGebuh.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGebuh})
        Me.ghbGebuh.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbGebuh.HeightF = 25.0!
        Me.ghbGebuh.Name = "ghbGebuh"
        Me.ghbGebuh.RepeatEveryPage = True
        '
        'xrtGebuh
        '
        Me.xrtGebuh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtGebuh.BorderColor = System.Drawing.Color.White
        Me.xrtGebuh.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtGebuh.ForeColor = System.Drawing.Color.White
        Me.xrtGebuh.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGebuh.Name = "xrtGebuh"
        Me.xrtGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGebuh.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGebuh})
        Me.xrtGebuh.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtGebuh.StylePriority.UseBackColor = False
        Me.xrtGebuh.StylePriority.UseBorderColor = False
        Me.xrtGebuh.StylePriority.UseBorders = False
        Me.xrtGebuh.StylePriority.UseForeColor = False
        Me.xrtGebuh.StylePriority.UsePadding = False
        Me.xrtGebuh.StylePriority.UseTextAlignment = False
        Me.xrtGebuh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrGebuh
        '
        Me.xrtrGebuh.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGebuhBez, Me.xrtcGebuhWert, Me.xrtcGebuhKennz})
        Me.xrtrGebuh.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrGebuh.Name = "xrtrGebuh"
        Me.xrtrGebuh.StylePriority.UseBackColor = False
        Me.xrtrGebuh.StylePriority.UseFont = False
        Me.xrtrGebuh.Weight = 1.0R
        '
        'xrtcGebuhBez
        '
        Me.xrtcGebuhBez.Name = "xrtcGebuhBez"
        Me.xrtcGebuhBez.StylePriority.UseBackColor = False
        Me.xrtcGebuhBez.StylePriority.UseBorderColor = False
        Me.xrtcGebuhBez.Text = "Gebührenbez."
        Me.xrtcGebuhBez.Weight = 1.0020000038146972R
        '
        'xrtcGebuhWert
        '
        Me.xrtcGebuhWert.Name = "xrtcGebuhWert"
        Me.xrtcGebuhWert.StylePriority.UseBackColor = False
        Me.xrtcGebuhWert.StylePriority.UseBorderColor = False
        Me.xrtcGebuhWert.Text = "Gebührenwert."
        Me.xrtcGebuhWert.Weight = 0.9989999809265135R
        '
        'xrtcGebuhKennz
        '
        Me.xrtcGebuhKennz.Name = "xrtcGebuhKennz"
        Me.xrtcGebuhKennz.StylePriority.UseBackColor = False
        Me.xrtcGebuhKennz.StylePriority.UseBorderColor = False
        Me.xrtcGebuhKennz.Text = "Gebührenkennz."
        Me.xrtcGebuhKennz.Weight = 0.9990000152587889R
        '
        'taWfp_REP_ADR_GEBUHREN_FBG_SEL
        '
        Me.taWfp_REP_ADR_GEBUHREN_FBG_SEL.ClearBeforeFill = True
        '
        'frGebuhVisible
        '
        Me.frGebuhVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frGebuhVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_GEBUHREN_FBG_SEL"
        Me.frGebuhVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frGebuhVisible.Name = "frGebuhVisible"
        '
        'drbJour
        '
        Me.drbJour.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbJour, Me.rhbJour, Me.ghbJour})
        Me.drbJour.DataAdapter = Me.taWfp_REP_ADR_JOURNAL_SEL
        Me.drbJour.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL"
        Me.drbJour.DataSource = Me.dsAdr02
        Me.drbJour.FormattingRules.Add(Me.frJourVisible)
        Me.drbJour.Level = 5
        Me.drbJour.Name = "drbJour"
        '
        'dbJour
        '
        Me.dbJour.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJourData})
        Me.dbJour.HeightF = 25.0!
        Me.dbJour.Name = "dbJour"
        '
        'xrtJourData
        '
        Me.xrtJourData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtJourData.BorderColor = System.Drawing.Color.White
        Me.xrtJourData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtJourData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtJourData.Name = "xrtJourData"
        Me.xrtJourData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtJourData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrJourData})
        Me.xrtJourData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtJourData.StylePriority.UseBackColor = False
        Me.xrtJourData.StylePriority.UseBorderColor = False
        Me.xrtJourData.StylePriority.UseBorders = False
        Me.xrtJourData.StylePriority.UsePadding = False
        Me.xrtJourData.StylePriority.UseTextAlignment = False
        Me.xrtJourData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrJourData
        '
        Me.xrtrJourData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcJourVonData, Me.xrtcJourBisData, Me.xrtcJourBetreffData, Me.xrtcJourNotizData, Me.xrtcJourKatData, Me.xrtcJourErinData})
        Me.xrtrJourData.Name = "xrtrJourData"
        Me.xrtrJourData.Weight = 1.0R
        '
        'xrtcJourVonData
        '
        Me.xrtcJourVonData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL.TIME_FROM", "{0:dd.MM.yyyy}")})
        Me.xrtcJourVonData.Name = "xrtcJourVonData"
        Me.xrtcJourVonData.Text = "xrtcJourVonData"
        Me.xrtcJourVonData.Weight = 0.27000000392768286R
        '
        'xrtcJourBisData
        '
        Me.xrtcJourBisData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL.TIME_TO", "{0:dd.MM.yyyy}")})
        Me.xrtcJourBisData.Name = "xrtcJourBisData"
        Me.xrtcJourBisData.Text = "xrtcJourBisData"
        Me.xrtcJourBisData.Weight = 0.2700000718405885R
        '
        'xrtcJourBetreffData
        '
        Me.xrtcJourBetreffData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL.BETREFF")})
        Me.xrtcJourBetreffData.Name = "xrtcJourBetreffData"
        Me.xrtcJourBetreffData.Text = "xrtcJourBetreffData"
        Me.xrtcJourBetreffData.Weight = 0.7199998810834828R
        '
        'xrtcJourNotizData
        '
        Me.xrtcJourNotizData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL.NOTIZ")})
        Me.xrtcJourNotizData.Name = "xrtcJourNotizData"
        Me.xrtcJourNotizData.Text = "xrtcJourNotizData"
        Me.xrtcJourNotizData.Weight = 1.0993748003216817R
        '
        'xrtcJourKatData
        '
        Me.xrtcJourKatData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL.KAT_JOURNALKURZ")})
        Me.xrtcJourKatData.Name = "xrtcJourKatData"
        Me.xrtcJourKatData.Text = "xrtcJourKatData"
        Me.xrtcJourKatData.Weight = 0.2989996941671884R
        '
        'xrtcJourErinData
        '
        Me.xrtcJourErinData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL.TIME_REMEMBER", "{0:dd.MM.yyyy}")})
        Me.xrtcJourErinData.Multiline = True
        Me.xrtcJourErinData.Name = "xrtcJourErinData"
        Me.xrtcJourErinData.Text = "xrtcJourErinData"
        Me.xrtcJourErinData.Weight = 0.3416255486593759R
        '
        'rhbJour
        '
        Me.rhbJour.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlJour})
        Me.rhbJour.HeightF = 58.0!
        Me.rhbJour.KeepTogether = True
        Me.rhbJour.Name = "rhbJour"
        '
        'xrlJour
        '
        Me.xrlJour.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlJour.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlJour.Name = "xrlJour"
        Me.xrlJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlJour.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlJour.StylePriority.UseFont = False
        Me.xrlJour.Text = "Journal"
        '
        'ghbJour
        '
        Me.ghbJour.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJour})
        Me.ghbJour.HeightF = 25.0!
        Me.ghbJour.Name = "ghbJour"
        Me.ghbJour.RepeatEveryPage = True
        '
        'xrtJour
        '
        Me.xrtJour.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtJour.BorderColor = System.Drawing.Color.White
        Me.xrtJour.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtJour.ForeColor = System.Drawing.Color.White
        Me.xrtJour.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtJour.Name = "xrtJour"
        Me.xrtJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtJour.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrJour})
        Me.xrtJour.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtJour.StylePriority.UseBackColor = False
        Me.xrtJour.StylePriority.UseBorderColor = False
        Me.xrtJour.StylePriority.UseBorders = False
        Me.xrtJour.StylePriority.UseForeColor = False
        Me.xrtJour.StylePriority.UsePadding = False
        Me.xrtJour.StylePriority.UseTextAlignment = False
        Me.xrtJour.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrJour
        '
        Me.xrtrJour.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcJourVon, Me.xrtcJourBis, Me.xrtcJourBetreff, Me.xrtcJourNotiz, Me.xrtcJourKat, Me.xrtcJourErin})
        Me.xrtrJour.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrJour.Name = "xrtrJour"
        Me.xrtrJour.StylePriority.UseBackColor = False
        Me.xrtrJour.StylePriority.UseFont = False
        Me.xrtrJour.Weight = 1.0R
        '
        'xrtcJourVon
        '
        Me.xrtcJourVon.Name = "xrtcJourVon"
        Me.xrtcJourVon.StylePriority.UseBackColor = False
        Me.xrtcJourVon.StylePriority.UseBorderColor = False
        Me.xrtcJourVon.Text = "Zeit von"
        Me.xrtcJourVon.Weight = 0.27000000381469735R
        '
        'xrtcJourBis
        '
        Me.xrtcJourBis.Name = "xrtcJourBis"
        Me.xrtcJourBis.StylePriority.UseBackColor = False
        Me.xrtcJourBis.StylePriority.UseBorderColor = False
        Me.xrtcJourBis.Text = "Zeit bis"
        Me.xrtcJourBis.Weight = 0.27000000381469713R
        '
        'xrtcJourBetreff
        '
        Me.xrtcJourBetreff.Name = "xrtcJourBetreff"
        Me.xrtcJourBetreff.Text = "Betreff"
        Me.xrtcJourBetreff.Weight = 0.720000030517578R
        '
        'xrtcJourNotiz
        '
        Me.xrtcJourNotiz.Name = "xrtcJourNotiz"
        Me.xrtcJourNotiz.StylePriority.UseBackColor = False
        Me.xrtcJourNotiz.StylePriority.UseBorderColor = False
        Me.xrtcJourNotiz.Text = "Notiz"
        Me.xrtcJourNotiz.Weight = 1.0993749237060548R
        '
        'xrtcJourKat
        '
        Me.xrtcJourKat.Name = "xrtcJourKat"
        Me.xrtcJourKat.Text = "Kategorie"
        Me.xrtcJourKat.Weight = 0.29899951171875R
        '
        'xrtcJourErin
        '
        Me.xrtcJourErin.Multiline = True
        Me.xrtcJourErin.Name = "xrtcJourErin"
        Me.xrtcJourErin.Text = "Errinerungszeit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.xrtcJourErin.Weight = 0.3416255264282226R
        '
        'taWfp_REP_ADR_JOURNAL_SEL
        '
        Me.taWfp_REP_ADR_JOURNAL_SEL.ClearBeforeFill = True
        '
        'frJourVisible
        '
        Me.frJourVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frJourVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_JOURNAL_SEL"
        Me.frJourVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frJourVisible.Name = "frJourVisible"
        '
        'drbDokum
        '
        Me.drbDokum.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbDokum, Me.rhbDokum, Me.ghbDokum})
        Me.drbDokum.DataAdapter = Me.taWfp_REP_ADR_DOKUMENTE_SEL
        Me.drbDokum.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_DOKUMENTE_SEL"
        Me.drbDokum.DataSource = Me.dsAdr02
        Me.drbDokum.Expanded = False
        Me.drbDokum.FormattingRules.Add(Me.frDokumVisible)
        Me.drbDokum.Level = 6
        Me.drbDokum.Name = "drbDokum"
        '
        'dbDokum
        '
        Me.dbDokum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDokumData})
        Me.dbDokum.HeightF = 25.0!
        Me.dbDokum.Name = "dbDokum"
        '
        'xrtDokumData
        '
        Me.xrtDokumData.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.xrtDokumData.BorderColor = System.Drawing.Color.White
        Me.xrtDokumData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtDokumData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtDokumData.Name = "xrtDokumData"
        Me.xrtDokumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtDokumData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrDokumData})
        Me.xrtDokumData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtDokumData.StylePriority.UseBackColor = False
        Me.xrtDokumData.StylePriority.UseBorderColor = False
        Me.xrtDokumData.StylePriority.UseBorders = False
        Me.xrtDokumData.StylePriority.UsePadding = False
        Me.xrtDokumData.StylePriority.UseTextAlignment = False
        Me.xrtDokumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrDokumData
        '
        Me.xrtrDokumData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcDokumPathData})
        Me.xrtrDokumData.Name = "xrtrDokumData"
        Me.xrtrDokumData.Weight = 1.0R
        '
        'xrtcDokumPathData
        '
        Me.xrtcDokumPathData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_DOKUMENTE_SEL.DOKUMENT")})
        Me.xrtcDokumPathData.Name = "xrtcDokumPathData"
        Me.xrtcDokumPathData.Text = "xrtcDokumPathData"
        Me.xrtcDokumPathData.Weight = 3.0R
        '
        'rhbDokum
        '
        Me.rhbDokum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlDokumente})
        Me.rhbDokum.HeightF = 58.0!
        Me.rhbDokum.KeepTogether = True
        Me.rhbDokum.Name = "rhbDokum"
        '
        'xrlDokumente
        '
        Me.xrlDokumente.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlDokumente.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlDokumente.Name = "xrlDokumente"
        Me.xrlDokumente.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDokumente.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlDokumente.StylePriority.UseFont = False
        Me.xrlDokumente.Text = "Dokumente"
        '
        'ghbDokum
        '
        Me.ghbDokum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDokum})
        Me.ghbDokum.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbDokum.HeightF = 25.0!
        Me.ghbDokum.Name = "ghbDokum"
        Me.ghbDokum.RepeatEveryPage = True
        '
        'xrtDokum
        '
        Me.xrtDokum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.xrtDokum.BorderColor = System.Drawing.Color.White
        Me.xrtDokum.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtDokum.ForeColor = System.Drawing.Color.White
        Me.xrtDokum.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtDokum.Name = "xrtDokum"
        Me.xrtDokum.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtDokum.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrDokum})
    End Sub


End Class
