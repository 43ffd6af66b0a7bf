Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Microsoft Visual Basic Designer
    'It can be modified using the Microsoft Visual Basic Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim SummaryInfo8 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo17 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo61 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo18 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo26 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo19 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo28 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo20 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo27 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo29 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo30 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo31 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo32 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo33 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo34 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo35 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo36 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo37 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo38 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo21 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo39 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo22 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim SummaryInfo23 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.XrTableCell336.Name = "XrTableCell336"
        Me.XrTableCell336.StylePriority.UseBorders = False
        SummaryInfo8.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell336.Summary = SummaryInfo8
        Me.XrTableCell336.Weight = 0.63316291306702412R
        Me.XrTableCell336.WordWrap = false
        Me.XrTableCell337.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell337.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_18_STUCK])")})
        Me.XrTableCell337.Name = "XrTableCell337"
        Me.XrTableCell337.StylePriority.UseBorders = False
        SummaryInfo17.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell337.Summary = SummaryInfo17
        Me.XrTableCell337.Weight = 0.36683708693297591R
        Me.XrTableCell337.WordWrap = false
        Me.XrTableCell338.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell338.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_18_KUBATUR])")})
        Me.XrTableCell338.Name = "XrTableCell338"
        Me.XrTableCell338.StylePriority.UseBorders = False
        SummaryInfo61.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell338.Summary = SummaryInfo61
        Me.XrTableCell338.Weight = 0.63316291306702412R
        Me.XrTableCell338.WordWrap = false
        Me.XrTableCell339.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell339.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_19_STUCK])")})
        Me.XrTableCell339.Name = "XrTableCell339"
        Me.XrTableCell339.StylePriority.UseBorders = False
        SummaryInfo18.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell339.Summary = SummaryInfo18
        Me.XrTableCell339.Weight = 0.36683708693297591R
        Me.XrTableCell339.WordWrap = false
        Me.XrTableCell340.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell340.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_19_KUBATUR])")})
        Me.XrTableCell340.Name = "XrTableCell340"
        Me.XrTableCell340.StylePriority.UseBorders = False
        SummaryInfo26.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell340.Summary = SummaryInfo26
        Me.XrTableCell340.Weight = 0.63316291306702412R
        Me.XrTableCell340.WordWrap = false
        Me.XrTableCell341.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell341.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_20_STUCK])")})
        Me.XrTableCell341.Name = "XrTableCell341"
        Me.XrTableCell341.StylePriority.UseBorders = False
        SummaryInfo19.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell341.Summary = SummaryInfo19
        Me.XrTableCell341.Weight = 0.36683708693297591R
        Me.XrTableCell341.WordWrap = false
        Me.XrTableCell342.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell342.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_20_KUBATUR])")})
        Me.XrTableCell342.Name = "XrTableCell342"
        Me.XrTableCell342.StylePriority.UseBorders = False
        SummaryInfo28.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell342.Summary = SummaryInfo28
        Me.XrTableCell342.TextFormatString = "{0:#.00}"
        Me.XrTableCell342.Weight = 0.63316291306702412R
        Me.XrTableCell342.WordWrap = false
        Me.XrTableCell343.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell343.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_21_STUCK])")})
        Me.XrTableCell343.Name = "XrTableCell343"
        Me.XrTableCell343.StylePriority.UseBorders = False
        SummaryInfo20.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell343.Summary = SummaryInfo20
        Me.XrTableCell343.Weight = 0.36683708693297591R
        Me.XrTableCell343.WordWrap = false
        Me.XrTableCell344.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell344.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_21_KUBATUR])")})
        Me.XrTableCell344.Name = "XrTableCell344"
        Me.XrTableCell344.StylePriority.UseBorders = False
        SummaryInfo27.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell344.Summary = SummaryInfo27
        Me.XrTableCell344.Weight = 0.63316291306702412R
        Me.XrTableCell344.WordWrap = false
        Me.XrTableCell345.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell345.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_22_STUCK])")})
        Me.XrTableCell345.Name = "XrTableCell345"
        Me.XrTableCell345.StylePriority.UseBorders = False
        SummaryInfo29.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell345.Summary = SummaryInfo29
        Me.XrTableCell345.Weight = 0.36683708693297591R
        Me.XrTableCell345.WordWrap = false
        Me.XrTableCell346.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell346.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_22_KUBATUR])")})
        Me.XrTableCell346.Name = "XrTableCell346"
        Me.XrTableCell346.StylePriority.UseBorders = False
        SummaryInfo30.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell346.Summary = SummaryInfo30
        Me.XrTableCell346.Weight = 0.63316291306702412R
        Me.XrTableCell346.WordWrap = false
        Me.XrTableCell347.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell347.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_23_STUCK])")})
        Me.XrTableCell347.Name = "XrTableCell347"
        Me.XrTableCell347.StylePriority.UseBorders = False
        SummaryInfo31.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell347.Summary = SummaryInfo31
        Me.XrTableCell347.Weight = 0.36683708693297591R
        Me.XrTableCell347.WordWrap = false
        Me.XrTableCell348.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell348.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_23_KUBATUR])")})
        Me.XrTableCell348.Name = "XrTableCell348"
        Me.XrTableCell348.StylePriority.UseBorders = False
        SummaryInfo32.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell348.Summary = SummaryInfo32
        Me.XrTableCell348.Weight = 0.63316291306702412R
        Me.XrTableCell348.WordWrap = false
        Me.XrTableCell349.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell349.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_24_STUCK])")})
        Me.XrTableCell349.Name = "XrTableCell349"
        Me.XrTableCell349.StylePriority.UseBorders = False
        SummaryInfo33.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell349.Summary = SummaryInfo33
        Me.XrTableCell349.Weight = 0.36683708693297591R
        Me.XrTableCell349.WordWrap = false
        Me.XrTableCell350.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell350.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_24_KUBATUR])")})
        Me.XrTableCell350.Name = "XrTableCell350"
        Me.XrTableCell350.StylePriority.UseBorders = False
        SummaryInfo34.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell350.Summary = SummaryInfo34
        Me.XrTableCell350.Weight = 0.63316291306702412R
        Me.XrTableCell350.WordWrap = false
        Me.XrTableCell351.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell351.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_STUCK]")})
        Me.XrTableCell351.Name = "XrTableCell351"
        Me.XrTableCell351.StylePriority.UseBorders = False
        Me.XrTableCell351.Weight = 0.88461306565715627R
        Me.XrTableCell351.WordWrap = false
        Me.XrTableCell352.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell352.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_KUBATUR]")})
        Me.XrTableCell352.Name = "XrTableCell352"
        Me.XrTableCell352.StylePriority.UseBorders = False
        SummaryInfo35.FormatString = "{0:#.00}"
        Me.XrTableCell352.Summary = SummaryInfo35
        Me.XrTableCell352.Weight = 0.88461306565715627R
        Me.XrTableCell352.WordWrap = false
        Me.XrTableCell353.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell353.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif(IsNull([SUM_STUCK]) Or [SUM_STUCK] = 0, 0 , [SUM_KUBATUR]/[SUM_STUCK] )")})
        Me.XrTableCell353.Name = "XrTableCell353"
        Me.XrTableCell353.StylePriority.UseBorders = False
        Me.XrTableCell353.TextFormatString = "{0:#.00}"
        Me.XrTableCell353.Weight = 0.88461306565715627R
        Me.XrTableCell353.WordWrap = false
        Me.XrTableCell354.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell354.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[midetor_REP_STEH_PROTOKOLL_DM_SUMME_SEL].[TOTAL_AVG_DM]")})
        Me.XrTableCell354.Name = "XrTableCell354"
        Me.XrTableCell354.StylePriority.UseBorders = False
        SummaryInfo36.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell354.Summary = SummaryInfo36
        Me.XrTableCell354.TextFormatString = "{0:#.00}"
        Me.XrTableCell354.Weight = 0.88461306565715627R
        Me.XrTableCell354.WordWrap = false
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell355, Me.XrTableCell356, Me.XrTableCell357, Me.XrTableCell358, Me.XrTableCell359, Me.XrTableCell360, Me.XrTableCell361, Me.XrTableCell362, Me.XrTableCell363, Me.XrTableCell364, Me.XrTableCell365, Me.XrTableCell366, Me.XrTableCell367, Me.XrTableCell368, Me.XrTableCell369, Me.XrTableCell370, Me.XrTableCell371, Me.XrTableCell372, Me.XrTableCell373, Me.XrTableCell374, Me.XrTableCell375, Me.XrTableCell376, Me.XrTableCell377, Me.XrTableCell378, Me.XrTableCell379, Me.XrTableCell380, Me.XrTableCell381, Me.XrTableCell382, Me.XrTableCell383})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Weight = 0.8000001171725063R
        Me.XrTableCell355.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell355.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell355.Name = "XrTableCell355"
        Me.XrTableCell355.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 1, 1, 1, 100.0!)
        Me.XrTableCell355.StylePriority.UseBorders = False
        Me.XrTableCell355.StylePriority.UseFont = False
        Me.XrTableCell355.StylePriority.UsePadding = False
        Me.XrTableCell355.StylePriority.UseTextAlignment = False
        Me.XrTableCell355.Text = "%"
        Me.XrTableCell355.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell355.Weight = 1.2716073498724572R
        Me.XrTableCell356.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell356.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_13_STUCK]")})
        Me.XrTableCell356.Name = "XrTableCell356"
        Me.XrTableCell356.StylePriority.UseBorders = False
        Me.XrTableCell356.Text = "XrTableCell241"
        Me.XrTableCell356.TextFormatString = "{0:0%}"
        Me.XrTableCell356.Weight = 0.36683708693297591R
        Me.XrTableCell356.WordWrap = false
        Me.XrTableCell357.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell357.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_13_KUBATUR]")})
        Me.XrTableCell357.Name = "XrTableCell357"
        Me.XrTableCell357.StylePriority.UseBorders = False
        Me.XrTableCell357.Text = "XrTableCell242"
        Me.XrTableCell357.TextFormatString = "{0:0%}"
        Me.XrTableCell357.Weight = 0.63316291306702412R
        Me.XrTableCell357.WordWrap = false
        Me.XrTableCell358.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell358.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_14_STUCK]")})
        Me.XrTableCell358.Name = "XrTableCell358"
        Me.XrTableCell358.StylePriority.UseBorders = False
        Me.XrTableCell358.Text = "XrTableCell243"
        Me.XrTableCell358.TextFormatString = "{0:0%}"
        Me.XrTableCell358.Weight = 0.36683708693297591R
        Me.XrTableCell358.WordWrap = false
        Me.XrTableCell359.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell359.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_14_KUBATUR]")})
        Me.XrTableCell359.Name = "XrTableCell359"
        Me.XrTableCell359.StylePriority.UseBorders = False
        Me.XrTableCell359.Text = "XrTableCell244"
        Me.XrTableCell359.TextFormatString = "{0:0%}"
        Me.XrTableCell359.Weight = 0.63316291306702412R
        Me.XrTableCell359.WordWrap = false
        Me.XrTableCell360.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell360.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_15_STUCK]")})
        Me.XrTableCell360.Name = "XrTableCell360"
        Me.XrTableCell360.StylePriority.UseBorders = False
        Me.XrTableCell360.Text = "XrTableCell245"
        Me.XrTableCell360.TextFormatString = "{0:0%}"
        Me.XrTableCell360.Weight = 0.36683708693297591R
        Me.XrTableCell360.WordWrap = false
        Me.XrTableCell361.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell361.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_15_KUBATUR]")})
        Me.XrTableCell361.Name = "XrTableCell361"
        Me.XrTableCell361.StylePriority.UseBorders = False
        Me.XrTableCell361.Text = "XrTableCell246"
        Me.XrTableCell361.TextFormatString = "{0:0%}"
        Me.XrTableCell361.Weight = 0.63316291306702412R
        Me.XrTableCell361.WordWrap = false
        Me.XrTableCell362.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell362.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_16_STUCK]")})
        Me.XrTableCell362.Name = "XrTableCell362"
        Me.XrTableCell362.StylePriority.UseBorders = False
        Me.XrTableCell362.Text = "XrTableCell247"
        Me.XrTableCell362.TextFormatString = "{0:0%}"
        Me.XrTableCell362.Weight = 0.36683708693297591R
        Me.XrTableCell362.WordWrap = false
        Me.XrTableCell363.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell363.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_16_KUBATUR]")})
        Me.XrTableCell363.Name = "XrTableCell363"
        Me.XrTableCell363.StylePriority.UseBorders = False
        Me.XrTableCell363.Text = "XrTableCell248"
        Me.XrTableCell363.TextFormatString = "{0:0%}"
        Me.XrTableCell363.Weight = 0.63316291306702412R
        Me.XrTableCell363.WordWrap = false
        Me.XrTableCell364.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell364.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_17_STUCK]")})
        Me.XrTableCell364.Name = "XrTableCell364"
        Me.XrTableCell364.StylePriority.UseBorders = False
        Me.XrTableCell364.Text = "XrTableCell249"
        Me.XrTableCell364.TextFormatString = "{0:0%}"
        Me.XrTableCell364.Weight = 0.36683708693297591R
        Me.XrTableCell364.WordWrap = false
        Me.XrTableCell365.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell365.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_17_KUBATUR]")})
        Me.XrTableCell365.Name = "XrTableCell365"
        Me.XrTableCell365.StylePriority.UseBorders = False
        Me.XrTableCell365.Text = "XrTableCell250"
        Me.XrTableCell365.TextFormatString = "{0:0%}"
        Me.XrTableCell365.Weight = 0.63316291306702412R
        Me.XrTableCell365.WordWrap = false
        Me.XrTableCell366.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell366.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_18_STUCK]")})
        Me.XrTableCell366.Name = "XrTableCell366"
        Me.XrTableCell366.StylePriority.UseBorders = False
        Me.XrTableCell366.Text = "XrTableCell264"
        Me.XrTableCell366.TextFormatString = "{0:0%}"
        Me.XrTableCell366.Weight = 0.36683708693297591R
        Me.XrTableCell366.WordWrap = false
        Me.XrTableCell367.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell367.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_18_KUBATUR]")})
        Me.XrTableCell367.Name = "XrTableCell367"
        Me.XrTableCell367.StylePriority.UseBorders = False
        Me.XrTableCell367.Text = "XrTableCell266"
        Me.XrTableCell367.TextFormatString = "{0:0%}"
        Me.XrTableCell367.Weight = 0.63316291306702412R
        Me.XrTableCell367.WordWrap = false
        Me.XrTableCell368.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell368.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_19_STUCK]")})
        Me.XrTableCell368.Name = "XrTableCell368"
        Me.XrTableCell368.StylePriority.UseBorders = False
        Me.XrTableCell368.Text = "XrTableCell267"
        Me.XrTableCell368.TextFormatString = "{0:0%}"
        Me.XrTableCell368.Weight = 0.36683708693297591R
        Me.XrTableCell368.WordWrap = false
        Me.XrTableCell369.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell369.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_19_KUBATUR]")})
        Me.XrTableCell369.Name = "XrTableCell369"
        Me.XrTableCell369.StylePriority.UseBorders = False
        Me.XrTableCell369.Text = "XrTableCell268"
        Me.XrTableCell369.TextFormatString = "{0:0%}"
        Me.XrTableCell369.Weight = 0.63316291306702412R
        Me.XrTableCell369.WordWrap = false
        Me.XrTableCell370.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell370.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_20_STUCK]")})
        Me.XrTableCell370.Name = "XrTableCell370"
        Me.XrTableCell370.StylePriority.UseBorders = False
        Me.XrTableCell370.Text = "XrTableCell269"
        Me.XrTableCell370.TextFormatString = "{0:0%}"
        Me.XrTableCell370.Weight = 0.36683708693297591R
        Me.XrTableCell370.WordWrap = false
        Me.XrTableCell371.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell371.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_20_KUBATUR]")})
        Me.XrTableCell371.Name = "XrTableCell371"
        Me.XrTableCell371.StylePriority.UseBorders = False
        Me.XrTableCell371.Text = "XrTableCell270"
        Me.XrTableCell371.TextFormatString = "{0:0%}"
        Me.XrTableCell371.Weight = 0.63316291306702412R
        Me.XrTableCell371.WordWrap = false
        Me.XrTableCell372.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell372.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_21_STUCK]")})
        Me.XrTableCell372.Name = "XrTableCell372"
        Me.XrTableCell372.StylePriority.UseBorders = False
        Me.XrTableCell372.Text = "XrTableCell271"
        Me.XrTableCell372.TextFormatString = "{0:0%}"
        Me.XrTableCell372.Weight = 0.36683708693297591R
        Me.XrTableCell372.WordWrap = false
        Me.XrTableCell373.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell373.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_21_KUBATUR]")})
        Me.XrTableCell373.Name = "XrTableCell373"
        Me.XrTableCell373.StylePriority.UseBorders = False
        Me.XrTableCell373.Text = "XrTableCell272"
        Me.XrTableCell373.TextFormatString = "{0:0%}"
        Me.XrTableCell373.Weight = 0.63316291306702412R
        Me.XrTableCell373.WordWrap = false
        Me.XrTableCell374.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell374.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_22_STUCK]")})
        Me.XrTableCell374.Name = "XrTableCell374"
        Me.XrTableCell374.StylePriority.UseBorders = False
        Me.XrTableCell374.Text = "XrTableCell273"
        Me.XrTableCell374.TextFormatString = "{0:0%}"
        Me.XrTableCell374.Weight = 0.36683708693297591R
        Me.XrTableCell374.WordWrap = false
        Me.XrTableCell375.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell375.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_22_KUBATUR]")})
        Me.XrTableCell375.Name = "XrTableCell375"
        Me.XrTableCell375.StylePriority.UseBorders = False
        Me.XrTableCell375.Text = "XrTableCell274"
        Me.XrTableCell375.TextFormatString = "{0:0%}"
        Me.XrTableCell375.Weight = 0.63316291306702412R
        Me.XrTableCell375.WordWrap = false
        Me.XrTableCell376.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell376.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_23_STUCK]")})
        Me.XrTableCell376.Name = "XrTableCell376"
        Me.XrTableCell376.StylePriority.UseBorders = False
        Me.XrTableCell376.Text = "XrTableCell275"
        Me.XrTableCell376.TextFormatString = "{0:0%}"
        Me.XrTableCell376.Weight = 0.36683708693297591R
        Me.XrTableCell376.WordWrap = false
        Me.XrTableCell377.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell377.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_23_KUBATUR]")})
        Me.XrTableCell377.Name = "XrTableCell377"
        Me.XrTableCell377.StylePriority.UseBorders = False
        Me.XrTableCell377.Text = "XrTableCell276"
        Me.XrTableCell377.TextFormatString = "{0:0%}"
        Me.XrTableCell377.Weight = 0.63316291306702412R
        Me.XrTableCell377.WordWrap = false
        Me.XrTableCell378.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell378.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_24_STUCK]")})
        Me.XrTableCell378.Name = "XrTableCell378"
        Me.XrTableCell378.StylePriority.UseBorders = False
        Me.XrTableCell378.Text = "XrTableCell277"
        Me.XrTableCell378.TextFormatString = "{0:0%}"
        Me.XrTableCell378.Weight = 0.36683708693297591R
        Me.XrTableCell378.WordWrap = false
        Me.XrTableCell379.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell379.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_24_KUBATUR]")})
        Me.XrTableCell379.Name = "XrTableCell379"
        Me.XrTableCell379.StylePriority.UseBorders = False
        Me.XrTableCell379.Text = "XrTableCell278"
        Me.XrTableCell379.TextFormatString = "{0:0%}"
        Me.XrTableCell379.Weight = 0.63316291306702412R
        Me.XrTableCell379.WordWrap = false
        Me.XrTableCell380.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell380.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([PERCENT_STUCK_LNH])")})
        Me.XrTableCell380.Name = "XrTableCell380"
        Me.XrTableCell380.StylePriority.UseBorders = False
        SummaryInfo37.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell380.Summary = SummaryInfo37
        Me.XrTableCell380.TextFormatString = "{0:0%}"
        Me.XrTableCell380.Weight = 0.88461306565715627R
        Me.XrTableCell380.WordWrap = false
        Me.XrTableCell381.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell381.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([PERCENT_KUB_LNH])")})
        Me.XrTableCell381.Name = "XrTableCell381"
        Me.XrTableCell381.StylePriority.UseBorders = False
        SummaryInfo38.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell381.Summary = SummaryInfo38
        Me.XrTableCell381.TextFormatString = "{0:0%}"
        Me.XrTableCell381.Weight = 0.88461306565715627R
        Me.XrTableCell381.WordWrap = false
        Me.XrTableCell382.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell382.Name = "XrTableCell382"
        Me.XrTableCell382.StylePriority.UseBorders = False
        Me.XrTableCell382.Weight = 0.88461306565715627R
        Me.XrTableCell383.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell383.Name = "XrTableCell383"
        Me.XrTableCell383.StylePriority.UseBorders = False
        Me.XrTableCell383.Weight = 0.88461306565715627R
        Me.xrtTotal1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtTotal1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.083333!)
        Me.xrtTotal1.Name = "xrtTotal1"
        Me.xrtTotal1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.xrtTotal1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3, Me.XrTableRow5})
        Me.xrtTotal1.SizeF = New System.Drawing.SizeF(1119.0!, 40.0!)
        Me.xrtTotal1.StyleName = "repStyle_BcgColor"
        Me.xrtTotal1.StylePriority.UseFont = False
        Me.xrtTotal1.StylePriority.UsePadding = False
        Me.xrtTotal1.StylePriority.UseTextAlignment = False
        Me.xrtTotal1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell163, Me.XrTableCell164, Me.XrTableCell165, Me.XrTableCell166, Me.XrTableCell167, Me.XrTableCell168, Me.XrTableCell169, Me.XrTableCell170, Me.XrTableCell171, Me.XrTableCell172, Me.XrTableCell173, Me.XrTableCell174, Me.XrTableCell175, Me.XrTableCell176, Me.XrTableCell177, Me.XrTableCell178, Me.XrTableCell179, Me.XrTableCell180, Me.XrTableCell181, Me.XrTableCell182, Me.XrTableCell183, Me.XrTableCell184, Me.XrTableCell185, Me.XrTableCell186, Me.XrTableCell211})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 0.8R
        Me.XrTableCell163.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell163.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell163.Name = "XrTableCell163"
        Me.XrTableCell163.StylePriority.UseBorders = False
        Me.XrTableCell163.StylePriority.UseFont = False
        Me.XrTableCell163.StylePriority.UseTextAlignment = False
        Me.XrTableCell163.Text = "Total"
        Me.XrTableCell163.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell163.Weight = 1.0R
        Me.XrTableCell164.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell164.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_1_STUCK])")})
        Me.XrTableCell164.Name = "XrTableCell164"
        Me.XrTableCell164.StylePriority.UseBorders = False
        SummaryInfo21.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell164.Summary = SummaryInfo21
        Me.XrTableCell164.Weight = 0.36065629935911369R
        Me.XrTableCell164.WordWrap = false
        Me.XrTableCell165.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell165.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_1_KUBATUR])")})
        Me.XrTableCell165.Name = "XrTableCell165"
        Me.XrTableCell165.StylePriority.UseBorders = False
        SummaryInfo39.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell165.Summary = SummaryInfo39
        Me.XrTableCell165.Weight = 0.63934370064088628R
        Me.XrTableCell165.WordWrap = false
        Me.XrTableCell166.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell166.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_2_STUCK])")})
        Me.XrTableCell166.Name = "XrTableCell166"
        Me.XrTableCell166.StylePriority.UseBorders = False
        SummaryInfo22.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell166.Summary = SummaryInfo22
        Me.XrTableCell166.Weight = 0.36069225172108865R
        Me.XrTableCell166.WordWrap = false
        Me.XrTableCell167.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell167.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_2_KUBATUR])")})
        Me.XrTableCell167.Name = "XrTableCell167"
        Me.XrTableCell167.StylePriority.UseBorders = False
        SummaryInfo23.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrTableCell167.Summary = SummaryInfo23
        Me.XrTableCell167.Weight = 0.63930774827891131R
        Me.XrTableCell167.WordWrap = false
        Me.XrTableCell168.Borders = DevExpress.XtraPrinting.BorderSide.Left
    End Sub

End Class
