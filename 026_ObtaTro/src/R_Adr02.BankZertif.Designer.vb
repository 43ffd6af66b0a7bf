Partial Public Class R_Adr02
	Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart5()
        Me.xrlZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlZertif.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlZertif.StylePriority.UseFont = False
        Me.xrlZertif.Text = "Zertifizierungen"
        Me.xrlZertif.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbZertif
        '
        Me.ghbZertif.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtZertif})
        Me.ghbZertif.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbZertif.HeightF = 25.0!
        Me.ghbZertif.Name = "ghbZertif"
        Me.ghbZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ghbZertif.RepeatEveryPage = True
        Me.ghbZertif.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtZertif
        '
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
        Me.xrtrZertif.Name = "xrtrZertif"
        Me.xrtrZertif.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrZertif.StylePriority.UseBackColor = False
        Me.xrtrZertif.StylePriority.UseFont = False
        Me.xrtrZertif.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrZertif.Weight = 1
        '
        'xrtcZertifArt
        '
        Me.xrtcZertifArt.Name = "xrtcZertifArt"
        Me.xrtcZertifArt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcZertifArt.StylePriority.UseBackColor = False
        Me.xrtcZertifArt.StylePriority.UseBorderColor = False
        Me.xrtcZertifArt.Text = "Zertifizierung-Art"
        Me.xrtcZertifArt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifArt.Weight = 0.7500000038146972
        '
        'xrtcZertifNr
        '
        Me.xrtcZertifNr.Name = "xrtcZertifNr"
        Me.xrtcZertifNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcZertifNr.StylePriority.UseBackColor = False
        Me.xrtcZertifNr.StylePriority.UseBorderColor = False
        Me.xrtcZertifNr.Text = "Zertifizierung-Nr."
        Me.xrtcZertifNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifNr.Weight = 0.7500000267028807
        '
        'xrtcZertifVon
        '
        Me.xrtcZertifVon.Name = "xrtcZertifVon"
        Me.xrtcZertifVon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcZertifVon.StylePriority.UseBackColor = False
        Me.xrtcZertifVon.StylePriority.UseBorderColor = False
        Me.xrtcZertifVon.Text = "Gültig von"
        Me.xrtcZertifVon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifVon.Weight = 0.750000015258789
        '
        'xrtcZertifBis
        '
        Me.xrtcZertifBis.Name = "xrtcZertifBis"
        Me.xrtcZertifBis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcZertifBis.Text = "Gültig bis"
        Me.xrtcZertifBis.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcZertifBis.Weight = 0.7499999542236327
        '
        'drbBeitr
        '
        Me.drbBeitr.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbBeitr, Me.rhbBeitr, Me.ghbBeitr})
        Me.drbBeitr.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_BEITRAEGE_SEL"
        Me.drbBeitr.DataSource = Me.sdsReport
        Me.drbBeitr.Expanded = False
        Me.drbBeitr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbBeitr.Level = 3
        Me.drbBeitr.Name = "drbBeitr"
        Me.drbBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.drbBeitr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbBeitr
        '
        Me.dbBeitr.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBeitrData})
        Me.dbBeitr.HeightF = 25.0!
        Me.dbBeitr.Name = "dbBeitr"
        Me.dbBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbBeitr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtBeitrData
        '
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
        Me.xrtrBeitrData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrBeitrData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrBeitrData.Weight = 1
        '
        'xrtcBeitrFixData
        '
        Me.xrtcBeitrFixData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FIXBEITRAG]")})
        Me.xrtcBeitrFixData.Name = "xrtcBeitrFixData"
        Me.xrtcBeitrFixData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrFixData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrFixData.Text = "xrtcBeitrFixData"
        Me.xrtcBeitrFixData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrFixData.Weight = 0.5009999581513157
        '
        'xrtcBeitrFlacheData
        '
        Me.xrtcBeitrFlacheData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FLACHE]")})
        Me.xrtcBeitrFlacheData.Name = "xrtcBeitrFlacheData"
        Me.xrtcBeitrFlacheData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrFlacheData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrFlacheData.Text = "xrtcBeitrFlacheData"
        Me.xrtcBeitrFlacheData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrFlacheData.Weight = 0.5010000031760378
        '
        'xrtcBeitrWeitData
        '
        Me.xrtcBeitrWeitData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WEITERE]")})
        Me.xrtcBeitrWeitData.Name = "xrtcBeitrWeitData"
        Me.xrtcBeitrWeitData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrWeitData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrWeitData.Text = "xrtcBeitrWeitData"
        Me.xrtcBeitrWeitData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrWeitData.Weight = 0.4980000413007679
        '
        'xrtcBeitrAngefData
        '
        Me.xrtcBeitrAngefData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrCheckBox1})
        Me.xrtcBeitrAngefData.Name = "xrtcBeitrAngefData"
        Me.xrtcBeitrAngefData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrAngefData.Text = "xrtcBeitrAngefData"
        Me.xrtcBeitrAngefData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrAngefData.Weight = 0.5009999986859394
        '
        'XrCheckBox1
        '
        Me.XrCheckBox1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "CheckBoxState", "[ANGEFANGENE]")})
        Me.XrCheckBox1.LocationFloat = New DevExpress.Utils.PointFloat(74.99994!, 0.0!)
        Me.XrCheckBox1.Name = "XrCheckBox1"
        Me.XrCheckBox1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrCheckBox1.SizeF = New System.Drawing.SizeF(20.0!, 23.0!)
        '
        'xrtcBeitrProHAData
        '
        Me.xrtcBeitrProHAData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FLACHENBEIRTRAG]")})
        Me.xrtcBeitrProHAData.Name = "xrtcBeitrProHAData"
        Me.xrtcBeitrProHAData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrProHAData.StylePriority.UseTextAlignment = False
        Me.xrtcBeitrProHAData.Text = "xrtcBeitrProHAData"
        Me.xrtcBeitrProHAData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcBeitrProHAData.Weight = 0.5009999993429697
        '
        'xrtcBeitrTypData
        '
        Me.xrtcBeitrTypData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEITRAG_TYPLANG]")})
        Me.xrtcBeitrTypData.Multiline = True
        Me.xrtcBeitrTypData.Name = "xrtcBeitrTypData"
        Me.xrtcBeitrTypData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrTypData.Text = "xrtcBeitrTypData"
        Me.xrtcBeitrTypData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrTypData.Weight = 0.4979999993429697
        '
        'rhbBeitr
        '
        Me.rhbBeitr.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlBeitr})
        Me.rhbBeitr.HeightF = 58.0!
        Me.rhbBeitr.KeepTogether = True
        Me.rhbBeitr.Name = "rhbBeitr"
        Me.rhbBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.rhbBeitr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlBeitr
        '
        Me.xrlBeitr.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlBeitr.Name = "xrlBeitr"
        Me.xrlBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBeitr.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlBeitr.StylePriority.UseFont = False
        Me.xrlBeitr.Text = "Beiträge"
        Me.xrlBeitr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbBeitr
        '
        Me.ghbBeitr.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBeitr})
        Me.ghbBeitr.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbBeitr.HeightF = 25.0!
        Me.ghbBeitr.Name = "ghbBeitr"
        Me.ghbBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ghbBeitr.RepeatEveryPage = True
        Me.ghbBeitr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtBeitr
        '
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
        Me.xrtrBeitr.Name = "xrtrBeitr"
        Me.xrtrBeitr.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrBeitr.StylePriority.UseBackColor = False
        Me.xrtrBeitr.StylePriority.UseFont = False
        Me.xrtrBeitr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrBeitr.Weight = 1
        '
        'xrtcBeitrFix
        '
        Me.xrtcBeitrFix.Name = "xrtcBeitrFix"
        Me.xrtcBeitrFix.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrFix.StylePriority.UseBackColor = False
        Me.xrtcBeitrFix.StylePriority.UseBorderColor = False
        Me.xrtcBeitrFix.Text = "Fixbeitrag"
        Me.xrtcBeitrFix.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrFix.Weight = 0.5010000038146973
        '
        'xrtcBeitrFlache
        '
        Me.xrtcBeitrFlache.Name = "xrtcBeitrFlache"
        Me.xrtcBeitrFlache.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrFlache.StylePriority.UseBackColor = False
        Me.xrtcBeitrFlache.StylePriority.UseBorderColor = False
        Me.xrtcBeitrFlache.Text = "Fläche (ha)"
        Me.xrtcBeitrFlache.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrFlache.Weight = 0.5010000267028807
        '
        'xrtcBeitrWeit
        '
        Me.xrtcBeitrWeit.Name = "xrtcBeitrWeit"
        Me.xrtcBeitrWeit.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrWeit.Text = "für jed. weit. HA"
        Me.xrtcBeitrWeit.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrWeit.Weight = 0.49800000762939445
        '
        'xrtcBeitrAngef
        '
        Me.xrtcBeitrAngef.Name = "xrtcBeitrAngef"
        Me.xrtcBeitrAngef.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrAngef.StylePriority.UseBackColor = False
        Me.xrtcBeitrAngef.StylePriority.UseBorderColor = False
        Me.xrtcBeitrAngef.Text = "für jed. angef. HA"
        Me.xrtcBeitrAngef.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrAngef.Weight = 0.5010000076293946
        '
        'xrtcBeitrProHA
        '
        Me.xrtcBeitrProHA.Name = "xrtcBeitrProHA"
        Me.xrtcBeitrProHA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrProHA.Text = "Beitrag pro HA"
        Me.xrtcBeitrProHA.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrProHA.Weight = 0.5009999771118163
        '
        'xrtcBeitrTyp
        '
        Me.xrtcBeitrTyp.Name = "xrtcBeitrTyp"
        Me.xrtcBeitrTyp.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBeitrTyp.Text = "Beitragstyp"
        Me.xrtcBeitrTyp.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBeitrTyp.Weight = 0.49799997711181637
        '
        'drbGebuh
        '
        Me.drbGebuh.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbGebuh, Me.rhbGebuh, Me.ghbGebuh})
        Me.drbGebuh.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_GEBUHREN_FBG_SEL"
        Me.drbGebuh.DataSource = Me.sdsReport
        Me.drbGebuh.Expanded = False
        Me.drbGebuh.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbGebuh.Level = 4
        Me.drbGebuh.Name = "drbGebuh"
        Me.drbGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.drbGebuh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbGebuh
        '
        Me.dbGebuh.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGebuhData})
        Me.dbGebuh.HeightF = 25.0!
        Me.dbGebuh.Name = "dbGebuh"
        Me.dbGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbGebuh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtGebuhData
        '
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
        Me.xrtrGebuhData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrGebuhData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrGebuhData.Weight = 1
        '
        'xrtcGebuhBezData
        '
        Me.xrtcGebuhBezData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        Me.xrtcGebuhBezData.Name = "xrtcGebuhBezData"
        Me.xrtcGebuhBezData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGebuhBezData.Text = "xrtcGebuhBezData"
        Me.xrtcGebuhBezData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGebuhBezData.Weight = 1.0019999581513157
        '
        'xrtcGebuhWertData
        '
        Me.xrtcGebuhWertData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WERT]")})
        Me.xrtcGebuhWertData.Name = "xrtcGebuhWertData"
        Me.xrtcGebuhWertData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGebuhWertData.StylePriority.UseTextAlignment = False
        Me.xrtcGebuhWertData.Text = "xrtcGebuhWertData"
        Me.xrtcGebuhWertData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcGebuhWertData.Weight = 0.9990000031760378
        '
        'xrtcGebuhKennzData
        '
        Me.xrtcGebuhKennzData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KENNZEICHEN]")})
        Me.xrtcGebuhKennzData.Name = "xrtcGebuhKennzData"
        Me.xrtcGebuhKennzData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGebuhKennzData.Text = "xrtcGebuhKennzData"
        Me.xrtcGebuhKennzData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGebuhKennzData.Weight = 0.9990000386726466
        '
        'rhbGebuh
        '
        Me.rhbGebuh.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlGebuh})
        Me.rhbGebuh.HeightF = 58.0!
        Me.rhbGebuh.KeepTogether = True
        Me.rhbGebuh.Name = "rhbGebuh"
        Me.rhbGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.rhbGebuh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlGebuh
        '
        Me.xrlGebuh.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlGebuh.Name = "xrlGebuh"
        Me.xrlGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGebuh.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlGebuh.StylePriority.UseFont = False
        Me.xrlGebuh.Text = "Gebühren"
        Me.xrlGebuh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbGebuh
        '
        Me.ghbGebuh.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGebuh})
        Me.ghbGebuh.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbGebuh.HeightF = 25.0!
        Me.ghbGebuh.Name = "ghbGebuh"
        Me.ghbGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ghbGebuh.RepeatEveryPage = True
        Me.ghbGebuh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtGebuh
        '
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
        Me.xrtrGebuh.Name = "xrtrGebuh"
        Me.xrtrGebuh.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrGebuh.StylePriority.UseBackColor = False
        Me.xrtrGebuh.StylePriority.UseFont = False
        Me.xrtrGebuh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrGebuh.Weight = 1
        '
        'xrtcGebuhBez
        '
        Me.xrtcGebuhBez.Name = "xrtcGebuhBez"
        Me.xrtcGebuhBez.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGebuhBez.StylePriority.UseBackColor = False
        Me.xrtcGebuhBez.StylePriority.UseBorderColor = False
        Me.xrtcGebuhBez.Text = "Gebührenbez."
        Me.xrtcGebuhBez.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGebuhBez.Weight = 1.0020000038146972
        '
        'xrtcGebuhWert
        '
        Me.xrtcGebuhWert.Name = "xrtcGebuhWert"
        Me.xrtcGebuhWert.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGebuhWert.StylePriority.UseBackColor = False
        Me.xrtcGebuhWert.StylePriority.UseBorderColor = False
        Me.xrtcGebuhWert.Text = "Gebührenwert."
        Me.xrtcGebuhWert.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGebuhWert.Weight = 0.9989999809265135
        '
        'xrtcGebuhKennz
        '
        Me.xrtcGebuhKennz.Name = "xrtcGebuhKennz"
        Me.xrtcGebuhKennz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGebuhKennz.StylePriority.UseBackColor = False
        Me.xrtcGebuhKennz.StylePriority.UseBorderColor = False
        Me.xrtcGebuhKennz.Text = "Gebührenkennz."
        Me.xrtcGebuhKennz.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGebuhKennz.Weight = 0.9990000152587889
        '
        'drbJour
        '
        Me.drbJour.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbJour, Me.rhbJour, Me.ghbJour})
        Me.drbJour.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_JOURNAL_SEL"
        Me.drbJour.DataSource = Me.sdsReport
        Me.drbJour.Expanded = False
        Me.drbJour.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbJour.Level = 5
        Me.drbJour.Name = "drbJour"
        Me.drbJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.drbJour.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbJour
        '
        Me.dbJour.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJourData})
        Me.dbJour.HeightF = 25.0!
        Me.dbJour.Name = "dbJour"
        Me.dbJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbJour.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtJourData
        '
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
        Me.xrtrJourData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrJourData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrJourData.Weight = 1
        '
        'xrtcJourVonData
        '
        Me.xrtcJourVonData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TIME_FROM]")})
        Me.xrtcJourVonData.Name = "xrtcJourVonData"
        Me.xrtcJourVonData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourVonData.Text = "xrtcJourVonData"
        Me.xrtcJourVonData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourVonData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcJourVonData.Weight = 0.27000000392768286
        '
        'xrtcJourBisData
        '
        Me.xrtcJourBisData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TIME_TO]")})
        Me.xrtcJourBisData.Name = "xrtcJourBisData"
        Me.xrtcJourBisData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourBisData.Text = "xrtcJourBisData"
        Me.xrtcJourBisData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourBisData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcJourBisData.Weight = 0.2700000718405885
        '
        'xrtcJourBetreffData
        '
        Me.xrtcJourBetreffData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BETREFF]")})
        Me.xrtcJourBetreffData.Name = "xrtcJourBetreffData"
        Me.xrtcJourBetreffData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourBetreffData.Text = "xrtcJourBetreffData"
        Me.xrtcJourBetreffData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourBetreffData.Weight = 0.7199998810834828
        '
        'xrtcJourNotizData
        '
        Me.xrtcJourNotizData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NOTIZ]")})
        Me.xrtcJourNotizData.Name = "xrtcJourNotizData"
        Me.xrtcJourNotizData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourNotizData.Text = "xrtcJourNotizData"
        Me.xrtcJourNotizData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourNotizData.Weight = 1.0993748003216817
        '
        'xrtcJourKatData
        '
        Me.xrtcJourKatData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KAT_JOURNALKURZ]")})
        Me.xrtcJourKatData.Name = "xrtcJourKatData"
        Me.xrtcJourKatData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourKatData.Text = "xrtcJourKatData"
        Me.xrtcJourKatData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourKatData.Weight = 0.2989996941671884
        '
        'xrtcJourErinData
        '
        Me.xrtcJourErinData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TIME_REMEMBER]")})
        Me.xrtcJourErinData.Multiline = True
        Me.xrtcJourErinData.Name = "xrtcJourErinData"
        Me.xrtcJourErinData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourErinData.Text = "xrtcJourErinData"
        Me.xrtcJourErinData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourErinData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcJourErinData.Weight = 0.3416255486593759
        '
        'rhbJour
        '
        Me.rhbJour.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlJour})
        Me.rhbJour.HeightF = 58.0!
        Me.rhbJour.KeepTogether = True
        Me.rhbJour.Name = "rhbJour"
        Me.rhbJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.rhbJour.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlJour
        '
        Me.xrlJour.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlJour.Name = "xrlJour"
        Me.xrlJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlJour.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlJour.StylePriority.UseFont = False
        Me.xrlJour.Text = "Journal"
        Me.xrlJour.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbJour
        '
        Me.ghbJour.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtJour})
        Me.ghbJour.HeightF = 25.0!
        Me.ghbJour.Name = "ghbJour"
        Me.ghbJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ghbJour.RepeatEveryPage = True
        Me.ghbJour.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtJour
        '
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
        Me.xrtrJour.Name = "xrtrJour"
        Me.xrtrJour.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrJour.StylePriority.UseBackColor = False
        Me.xrtrJour.StylePriority.UseFont = False
        Me.xrtrJour.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrJour.Weight = 1
        '
        'xrtcJourVon
        '
        Me.xrtcJourVon.Name = "xrtcJourVon"
        Me.xrtcJourVon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourVon.StylePriority.UseBackColor = False
        Me.xrtcJourVon.StylePriority.UseBorderColor = False
        Me.xrtcJourVon.Text = "Zeit von"
        Me.xrtcJourVon.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourVon.Weight = 0.27000000381469735
        '
        'xrtcJourBis
        '
        Me.xrtcJourBis.Name = "xrtcJourBis"
        Me.xrtcJourBis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourBis.StylePriority.UseBackColor = False
        Me.xrtcJourBis.StylePriority.UseBorderColor = False
        Me.xrtcJourBis.Text = "Zeit bis"
        Me.xrtcJourBis.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourBis.Weight = 0.27000000381469713
        '
        'xrtcJourBetreff
        '
        Me.xrtcJourBetreff.Name = "xrtcJourBetreff"
        Me.xrtcJourBetreff.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourBetreff.Text = "Betreff"
        Me.xrtcJourBetreff.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourBetreff.Weight = 0.720000030517578
        '
        'xrtcJourNotiz
        '
        Me.xrtcJourNotiz.Name = "xrtcJourNotiz"
        Me.xrtcJourNotiz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourNotiz.StylePriority.UseBackColor = False
        Me.xrtcJourNotiz.StylePriority.UseBorderColor = False
        Me.xrtcJourNotiz.Text = "Notiz"
        Me.xrtcJourNotiz.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourNotiz.Weight = 1.0993749237060548
        '
        'xrtcJourKat
        '
        Me.xrtcJourKat.Name = "xrtcJourKat"
        Me.xrtcJourKat.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourKat.Text = "Kategorie"
        Me.xrtcJourKat.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourKat.Weight = 0.29899951171875
        '
        'xrtcJourErin
        '
        Me.xrtcJourErin.Multiline = True
        Me.xrtcJourErin.Name = "xrtcJourErin"
        Me.xrtcJourErin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcJourErin.Text = "Errinerungszeit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.xrtcJourErin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcJourErin.Weight = 0.3416255264282226
        '
        'drbDokum
        '
        Me.drbDokum.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbDokum, Me.rhbDokum, Me.ghbDokum})
        Me.drbDokum.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_DOKUMENTE_SEL"
        Me.drbDokum.DataSource = Me.sdsReport
        Me.drbDokum.Expanded = False
        Me.drbDokum.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
    End Sub

#End Region

End Class
