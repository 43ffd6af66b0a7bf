Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim XrSummary6 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary7 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary8 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary9 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary10 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary11 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary12 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary13 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary14 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary15 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary16 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary17 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary18 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary19 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary20 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary21 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary22 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary23 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary24 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary25 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.XrTableCell168.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_3_STUCK])")})
        Me.XrTableCell168.Name = "XrTableCell168"
        Me.XrTableCell168.StylePriority.UseBorders = False
        XrSummary6.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell168.Summary = XrSummary6
        Me.XrTableCell168.Weight = 0.36069225172108865R
        Me.XrTableCell168.WordWrap = False
        Me.XrTableCell169.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell169.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_3_KUBATUR])")})
        Me.XrTableCell169.Name = "XrTableCell169"
        Me.XrTableCell169.StylePriority.UseBorders = False
        XrSummary7.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell169.Summary = XrSummary7
        Me.XrTableCell169.Weight = 0.63930774827891125R
        Me.XrTableCell169.WordWrap = False
        Me.XrTableCell170.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell170.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_4_STUCK])")})
        Me.XrTableCell170.Name = "XrTableCell170"
        Me.XrTableCell170.StylePriority.UseBorders = False
        XrSummary8.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell170.Summary = XrSummary8
        Me.XrTableCell170.Weight = 0.36069225172108865R
        Me.XrTableCell170.WordWrap = False
        Me.XrTableCell171.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell171.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_4_KUBATUR])")})
        Me.XrTableCell171.Name = "XrTableCell171"
        Me.XrTableCell171.StylePriority.UseBorders = False
        XrSummary9.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell171.Summary = XrSummary9
        Me.XrTableCell171.Weight = 0.63930774827891125R
        Me.XrTableCell171.WordWrap = False
        Me.XrTableCell172.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell172.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_5_STUCK])")})
        Me.XrTableCell172.Name = "XrTableCell172"
        Me.XrTableCell172.StylePriority.UseBorders = False
        XrSummary25.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell172.Summary = XrSummary25
        Me.XrTableCell172.Weight = 0.36069225172108865R
        Me.XrTableCell172.WordWrap = False
        Me.XrTableCell173.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell173.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_5_KUBATUR])")})
        Me.XrTableCell173.Name = "XrTableCell173"
        Me.XrTableCell173.StylePriority.UseBorders = False
        XrSummary10.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell173.Summary = XrSummary10
        Me.XrTableCell173.Weight = 0.63930774827891125R
        Me.XrTableCell173.WordWrap = False
        Me.XrTableCell174.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell174.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_6_STUCK])")})
        Me.XrTableCell174.Name = "XrTableCell174"
        Me.XrTableCell174.StylePriority.UseBorders = False
        XrSummary11.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell174.Summary = XrSummary11
        Me.XrTableCell174.Weight = 0.36069225172108865R
        Me.XrTableCell174.WordWrap = False
        Me.XrTableCell175.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell175.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_6_KUBATUR])")})
        Me.XrTableCell175.Name = "XrTableCell175"
        Me.XrTableCell175.StylePriority.UseBorders = False
        XrSummary12.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell175.Summary = XrSummary12
        Me.XrTableCell175.Weight = 0.63930774827891125R
        Me.XrTableCell175.WordWrap = False
        Me.XrTableCell176.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell176.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_7_STUCK])")})
        Me.XrTableCell176.Name = "XrTableCell176"
        Me.XrTableCell176.StylePriority.UseBorders = False
        XrSummary13.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell176.Summary = XrSummary13
        Me.XrTableCell176.Weight = 0.36069225172108865R
        Me.XrTableCell176.WordWrap = False
        Me.XrTableCell177.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell177.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_7_KUBATUR])")})
        Me.XrTableCell177.Name = "XrTableCell177"
        Me.XrTableCell177.StylePriority.UseBorders = False
        XrSummary14.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell177.Summary = XrSummary14
        Me.XrTableCell177.Weight = 0.63930774827891125R
        Me.XrTableCell177.WordWrap = False
        Me.XrTableCell178.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell178.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_8_STUCK])")})
        Me.XrTableCell178.Name = "XrTableCell178"
        Me.XrTableCell178.StylePriority.UseBorders = False
        XrSummary15.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell178.Summary = XrSummary15
        Me.XrTableCell178.Weight = 0.36069225172108865R
        Me.XrTableCell178.WordWrap = False
        Me.XrTableCell179.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell179.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_8_KUBATUR])")})
        Me.XrTableCell179.Name = "XrTableCell179"
        Me.XrTableCell179.StylePriority.UseBorders = False
        XrSummary16.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell179.Summary = XrSummary16
        Me.XrTableCell179.Weight = 0.63930774827891125R
        Me.XrTableCell179.WordWrap = False
        Me.XrTableCell180.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell180.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_9_STUCK])")})
        Me.XrTableCell180.Name = "XrTableCell180"
        Me.XrTableCell180.StylePriority.UseBorders = False
        XrSummary17.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell180.Summary = XrSummary17
        Me.XrTableCell180.Weight = 0.36069225172108865R
        Me.XrTableCell180.WordWrap = False
        Me.XrTableCell181.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell181.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_9_KUBATUR])")})
        Me.XrTableCell181.Name = "XrTableCell181"
        Me.XrTableCell181.StylePriority.UseBorders = False
        XrSummary18.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell181.Summary = XrSummary18
        Me.XrTableCell181.Weight = 0.63930774827891125R
        Me.XrTableCell181.WordWrap = False
        Me.XrTableCell182.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell182.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_10_STUCK])")})
        Me.XrTableCell182.Name = "XrTableCell182"
        Me.XrTableCell182.StylePriority.UseBorders = False
        XrSummary19.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell182.Summary = XrSummary19
        Me.XrTableCell182.Weight = 0.36069225172108865R
        Me.XrTableCell182.WordWrap = False
        Me.XrTableCell183.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell183.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_10_KUBATUR])")})
        Me.XrTableCell183.Name = "XrTableCell183"
        Me.XrTableCell183.StylePriority.UseBorders = False
        XrSummary20.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell183.Summary = XrSummary20
        Me.XrTableCell183.Weight = 0.63930774827891125R
        Me.XrTableCell183.WordWrap = False
        Me.XrTableCell184.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell184.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_11_STUCK])")})
        Me.XrTableCell184.Name = "XrTableCell184"
        Me.XrTableCell184.StylePriority.UseBorders = False
        XrSummary21.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell184.Summary = XrSummary21
        Me.XrTableCell184.Weight = 0.36069225172108865R
        Me.XrTableCell184.WordWrap = False
        Me.XrTableCell185.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell185.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_11_KUBATUR])")})
        Me.XrTableCell185.Name = "XrTableCell185"
        Me.XrTableCell185.StylePriority.UseBorders = False
        XrSummary22.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell185.Summary = XrSummary22
        Me.XrTableCell185.Weight = 0.63930774827891125R
        Me.XrTableCell185.WordWrap = False
        Me.XrTableCell186.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell186.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_12_STUCK])")})
        Me.XrTableCell186.Name = "XrTableCell186"
        Me.XrTableCell186.StylePriority.UseBorders = False
        XrSummary23.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell186.Summary = XrSummary23
        Me.XrTableCell186.Weight = 0.36069225172108865R
        Me.XrTableCell186.WordWrap = False
        Me.XrTableCell211.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell211.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_12_KUBATUR])")})
        Me.XrTableCell211.Name = "XrTableCell211"
        Me.XrTableCell211.StylePriority.UseBorders = False
        XrSummary24.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell211.Summary = XrSummary24
        Me.XrTableCell211.Weight = 0.63930774827891125R
        Me.XrTableCell211.WordWrap = False
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell212, Me.XrTableCell213, Me.XrTableCell214, Me.XrTableCell215, Me.XrTableCell216, Me.XrTableCell217, Me.XrTableCell218, Me.XrTableCell219, Me.XrTableCell220, Me.XrTableCell221, Me.XrTableCell222, Me.XrTableCell224, Me.XrTableCell225, Me.XrTableCell226, Me.XrTableCell227, Me.XrTableCell228, Me.XrTableCell229, Me.XrTableCell230, Me.XrTableCell231, Me.XrTableCell232, Me.XrTableCell233, Me.XrTableCell234, Me.XrTableCell235, Me.XrTableCell238, Me.XrTableCell239})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 0.79999999999999982R
        Me.XrTableCell212.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell212.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell212.Name = "XrTableCell212"
        Me.XrTableCell212.StylePriority.UseBorders = False
        Me.XrTableCell212.StylePriority.UseFont = False
        Me.XrTableCell212.StylePriority.UseTextAlignment = False
        Me.XrTableCell212.Text = "%"
        Me.XrTableCell212.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell212.Weight = 1.0R
        Me.XrTableCell213.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell213.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_1_STUCK]")})
        Me.XrTableCell213.Name = "XrTableCell213"
        Me.XrTableCell213.StylePriority.UseBorders = False
        Me.XrTableCell213.Text = "XrTableCell30"
        Me.XrTableCell213.TextFormatString = "{0:0%}"
        Me.XrTableCell213.Weight = 0.36065629935911371R
        Me.XrTableCell213.WordWrap = False
        Me.XrTableCell214.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell214.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_1_KUBATUR]")})
        Me.XrTableCell214.Name = "XrTableCell214"
        Me.XrTableCell214.StylePriority.UseBorders = False
        Me.XrTableCell214.Text = "XrTableCell31"
        Me.XrTableCell214.TextFormatString = "{0:0%}"
        Me.XrTableCell214.Weight = 0.6393437006408863R
        Me.XrTableCell214.WordWrap = False
        Me.XrTableCell215.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell215.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_2_STUCK]")})
        Me.XrTableCell215.Name = "XrTableCell215"
        Me.XrTableCell215.StylePriority.UseBorders = False
        Me.XrTableCell215.Text = "XrTableCell111"
        Me.XrTableCell215.TextFormatString = "{0:0%}"
        Me.XrTableCell215.Weight = 0.36069225172108865R
        Me.XrTableCell215.WordWrap = False
        Me.XrTableCell216.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell216.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_2_KUBATUR]")})
        Me.XrTableCell216.Name = "XrTableCell216"
        Me.XrTableCell216.StylePriority.UseBorders = False
        Me.XrTableCell216.Text = "XrTableCell112"
        Me.XrTableCell216.TextFormatString = "{0:0%}"
        Me.XrTableCell216.Weight = 0.63930774827891125R
        Me.XrTableCell216.WordWrap = False
        Me.XrTableCell217.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell217.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_3_STUCK]")})
        Me.XrTableCell217.Name = "XrTableCell217"
        Me.XrTableCell217.StylePriority.UseBorders = False
        Me.XrTableCell217.TextFormatString = "{0:0%}"
        Me.XrTableCell217.Weight = 0.36069225172108865R
        Me.XrTableCell217.WordWrap = False
        Me.XrTableCell218.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell218.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_3_KUBATUR]")})
        Me.XrTableCell218.Name = "XrTableCell218"
        Me.XrTableCell218.StylePriority.UseBorders = False
        Me.XrTableCell218.Text = "XrTableCell144"
        Me.XrTableCell218.TextFormatString = "{0:0%}"
        Me.XrTableCell218.Weight = 0.63930774827891125R
        Me.XrTableCell218.WordWrap = False
        Me.XrTableCell219.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell219.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_4_STUCK]")})
        Me.XrTableCell219.Name = "XrTableCell219"
        Me.XrTableCell219.StylePriority.UseBorders = False
        Me.XrTableCell219.Text = "XrTableCell145"
        Me.XrTableCell219.TextFormatString = "{0:0%}"
        Me.XrTableCell219.Weight = 0.36069225172108865R
        Me.XrTableCell219.WordWrap = False
        Me.XrTableCell220.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell220.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_4_KUBATUR]")})
        Me.XrTableCell220.Name = "XrTableCell220"
        Me.XrTableCell220.StylePriority.UseBorders = False
        Me.XrTableCell220.Text = "XrTableCell146"
        Me.XrTableCell220.TextFormatString = "{0:0%}"
        Me.XrTableCell220.Weight = 0.63930774827891125R
        Me.XrTableCell220.WordWrap = False
        Me.XrTableCell221.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell221.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_5_STUCK]")})
        Me.XrTableCell221.Name = "XrTableCell221"
        Me.XrTableCell221.StylePriority.UseBorders = False
        Me.XrTableCell221.Text = "XrTableCell147"
        Me.XrTableCell221.TextFormatString = "{0:0%}"
        Me.XrTableCell221.Weight = 0.36069225172108865R
        Me.XrTableCell221.WordWrap = False
        Me.XrTableCell222.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell222.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_5_KUBATUR]")})
        Me.XrTableCell222.Name = "XrTableCell222"
        Me.XrTableCell222.StylePriority.UseBorders = False
        Me.XrTableCell222.Text = "XrTableCell148"
        Me.XrTableCell222.TextFormatString = "{0:0%}"
        Me.XrTableCell222.Weight = 0.63930774827891125R
        Me.XrTableCell222.WordWrap = False
        Me.XrTableCell224.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell224.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_6_STUCK]")})
        Me.XrTableCell224.Name = "XrTableCell224"
        Me.XrTableCell224.StylePriority.UseBorders = False
        Me.XrTableCell224.Text = "XrTableCell149"
        Me.XrTableCell224.TextFormatString = "{0:0%}"
        Me.XrTableCell224.Weight = 0.36069225172108865R
        Me.XrTableCell224.WordWrap = False
        Me.XrTableCell225.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell225.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_6_KUBATUR]")})
        Me.XrTableCell225.Name = "XrTableCell225"
        Me.XrTableCell225.StylePriority.UseBorders = False
        Me.XrTableCell225.Text = "XrTableCell150"
        Me.XrTableCell225.TextFormatString = "{0:0%}"
        Me.XrTableCell225.Weight = 0.63930774827891125R
        Me.XrTableCell225.WordWrap = False
        Me.XrTableCell226.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell226.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_7_STUCK]")})
        Me.XrTableCell226.Name = "XrTableCell226"
        Me.XrTableCell226.StylePriority.UseBorders = False
        Me.XrTableCell226.Text = "XrTableCell151"
        Me.XrTableCell226.TextFormatString = "{0:0%}"
        Me.XrTableCell226.Weight = 0.36069225172108865R
        Me.XrTableCell226.WordWrap = False
        Me.XrTableCell227.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell227.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_7_KUBATUR]")})
        Me.XrTableCell227.Name = "XrTableCell227"
        Me.XrTableCell227.StylePriority.UseBorders = False
        Me.XrTableCell227.Text = "XrTableCell152"
        Me.XrTableCell227.TextFormatString = "{0:0%}"
        Me.XrTableCell227.Weight = 0.63930774827891125R
        Me.XrTableCell227.WordWrap = False
        Me.XrTableCell228.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell228.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_8_STUCK]")})
        Me.XrTableCell228.Name = "XrTableCell228"
        Me.XrTableCell228.StylePriority.UseBorders = False
        Me.XrTableCell228.Text = "XrTableCell153"
        Me.XrTableCell228.TextFormatString = "{0:0%}"
        Me.XrTableCell228.Weight = 0.36069225172108865R
        Me.XrTableCell228.WordWrap = False
        Me.XrTableCell229.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell229.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_8_KUBATUR]")})
        Me.XrTableCell229.Name = "XrTableCell229"
        Me.XrTableCell229.StylePriority.UseBorders = False
        Me.XrTableCell229.Text = "XrTableCell154"
        Me.XrTableCell229.TextFormatString = "{0:0%}"
        Me.XrTableCell229.Weight = 0.63930774827891125R
        Me.XrTableCell229.WordWrap = False
        Me.XrTableCell230.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell230.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_9_STUCK]")})
        Me.XrTableCell230.Name = "XrTableCell230"
        Me.XrTableCell230.StylePriority.UseBorders = False
        Me.XrTableCell230.Text = "XrTableCell155"
        Me.XrTableCell230.TextFormatString = "{0:0%}"
        Me.XrTableCell230.Weight = 0.36069225172108865R
        Me.XrTableCell230.WordWrap = False
        Me.XrTableCell231.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell231.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_9_KUBATUR]")})
        Me.XrTableCell231.Name = "XrTableCell231"
        Me.XrTableCell231.StylePriority.UseBorders = False
        Me.XrTableCell231.Text = "XrTableCell156"
        Me.XrTableCell231.TextFormatString = "{0:0%}"
        Me.XrTableCell231.Weight = 0.63930774827891125R
        Me.XrTableCell231.WordWrap = False
        Me.XrTableCell232.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell232.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_10_STUCK]")})
        Me.XrTableCell232.Name = "XrTableCell232"
        Me.XrTableCell232.StylePriority.UseBorders = False
        Me.XrTableCell232.Text = "XrTableCell157"
        Me.XrTableCell232.TextFormatString = "{0:0%}"
        Me.XrTableCell232.Weight = 0.36069225172108865R
        Me.XrTableCell232.WordWrap = False
        Me.XrTableCell233.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell233.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_10_KUBATUR]")})
        Me.XrTableCell233.Name = "XrTableCell233"
        Me.XrTableCell233.StylePriority.UseBorders = False
        Me.XrTableCell233.Text = "XrTableCell158"
        Me.XrTableCell233.TextFormatString = "{0:0%}"
        Me.XrTableCell233.Weight = 0.63930774827891125R
        Me.XrTableCell233.WordWrap = False
        Me.XrTableCell234.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell234.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_11_STUCK]")})
        Me.XrTableCell234.Name = "XrTableCell234"
        Me.XrTableCell234.StylePriority.UseBorders = False
        Me.XrTableCell234.Text = "XrTableCell159"
        Me.XrTableCell234.TextFormatString = "{0:0%}"
        Me.XrTableCell234.Weight = 0.36069225172108865R
        Me.XrTableCell234.WordWrap = False
        Me.XrTableCell235.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell235.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_11_KUBATUR]")})
        Me.XrTableCell235.Name = "XrTableCell235"
        Me.XrTableCell235.StylePriority.UseBorders = False
        Me.XrTableCell235.Text = "XrTableCell160"
        Me.XrTableCell235.TextFormatString = "{0:0%}"
        Me.XrTableCell235.Weight = 0.63930774827891125R
        Me.XrTableCell235.WordWrap = False
        Me.XrTableCell238.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell238.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_12_STUCK]")})
        Me.XrTableCell238.Name = "XrTableCell238"
        Me.XrTableCell238.StylePriority.UseBorders = False
        Me.XrTableCell238.Text = "XrTableCell161"
        Me.XrTableCell238.TextFormatString = "{0:0%}"
        Me.XrTableCell238.Weight = 0.36069225172108865R
        Me.XrTableCell238.WordWrap = False
        Me.XrTableCell239.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell239.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_12_KUBATUR]")})
        Me.XrTableCell239.Name = "XrTableCell239"
        Me.XrTableCell239.StylePriority.UseBorders = False
        Me.XrTableCell239.Text = "XrTableCell162"
        Me.XrTableCell239.TextFormatString = "{0:0%}"
        Me.XrTableCell239.Weight = 0.63930774827891125R
        Me.XrTableCell239.WordWrap = False
        '
        'TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.ClearBeforeFill = True
        '
        'tp_STUFE_1_STUCK
        '
        Me.tp_STUFE_1_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_1_STUCK.Expression = "Sum([STUFE_1_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_1_STUCK.Name = "tp_STUFE_1_STUCK"
        '
        'tp_STUFE_2_STUCK
        '
        Me.tp_STUFE_2_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_2_STUCK.Expression = "Sum([STUFE_2_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_2_STUCK.Name = "tp_STUFE_2_STUCK"
        '
        'tp_STUFE_3_STUCK
        '
        Me.tp_STUFE_3_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_3_STUCK.Expression = "Sum([STUFE_3_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_3_STUCK.Name = "tp_STUFE_3_STUCK"
        '
        'tp_STUFE_4_STUCK
        '
        Me.tp_STUFE_4_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_4_STUCK.Expression = "Sum([STUFE_4_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_4_STUCK.Name = "tp_STUFE_4_STUCK"
        '
        'tp_STUFE_5_STUCK
        '
        Me.tp_STUFE_5_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_5_STUCK.Expression = "Sum([STUFE_5_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_5_STUCK.Name = "tp_STUFE_5_STUCK"
        '
        'tp_STUFE_6_STUCK
        '
        Me.tp_STUFE_6_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_6_STUCK.Expression = "Sum([STUFE_6_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_6_STUCK.Name = "tp_STUFE_6_STUCK"
        '
        'tp_STUFE_7_STUCK
        '
        Me.tp_STUFE_7_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_7_STUCK.Expression = "Sum([STUFE_7_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_7_STUCK.Name = "tp_STUFE_7_STUCK"
        '
        'tp_STUFE_8_STUCK
        '
        Me.tp_STUFE_8_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_8_STUCK.Expression = "Sum([STUFE_8_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_8_STUCK.Name = "tp_STUFE_8_STUCK"
        '
        'tp_STUFE_9_STUCK
        '
        Me.tp_STUFE_9_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_9_STUCK.Expression = "Sum([STUFE_9_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_9_STUCK.Name = "tp_STUFE_9_STUCK"
        '
        'tp_STUFE_10_STUCK
        '
        Me.tp_STUFE_10_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_10_STUCK.Expression = "Sum([STUFE_10_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_10_STUCK.Name = "tp_STUFE_10_STUCK"
        '
        'tp_STUFE_11_STUCK
        '
        Me.tp_STUFE_11_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
        Me.tp_STUFE_11_STUCK.Expression = "Sum([STUFE_11_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_11_STUCK.Name = "tp_STUFE_11_STUCK"
        '
        'tp_STUFE_12_STUCK
        '
        Me.tp_STUFE_12_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTO" &
    "KOLL_DM_SUMME_SEL"
    End Sub

End Class
