Partial Public Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Visual Basic-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim XrSummary82 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary83 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary84 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary85 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary86 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary87 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary88 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary89 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary90 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary91 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary92 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary93 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary94 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary95 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary96 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary97 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary98 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary99 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary100 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary101 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary102 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary103 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary104 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary105 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary106 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        '
        'XrTableCell162
        '
        Me.XrTableCell162.Name = "XrTableCell162"
        Me.XrTableCell162.StylePriority.UseBorders = False
        Me.XrTableCell162.Text = "XrTableCell162"
        Me.XrTableCell162.TextFormatString = "{0:0%}"
        Me.XrTableCell162.Weight = 0.6393077482789113
        Me.XrTableCell162.WordWrap = False
        '
        'gfTotal
        '
        Me.gfTotal.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlTotal2, Me.xlTotal, Me.xrtTotal2, Me.xrtTotal1})
        Me.gfTotal.HeightF = 50.0!
        Me.gfTotal.Name = "gfTotal"
        '
        'xrlTotal2
        '
        Me.xrlTotal2.LineWidth = 2
        Me.xrlTotal2.LocationFloat = New DevExpress.Utils.PointFloat(3.178914E-05!, 42.08336!)
        Me.xrlTotal2.Name = "xrlTotal2"
        Me.xrlTotal2.SizeF = New System.Drawing.SizeF(1119.0!, 2.083333!)
        '
        'xlTotal
        '
        Me.xlTotal.LineWidth = 2
        Me.xlTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xlTotal.Name = "xlTotal"
        Me.xlTotal.SizeF = New System.Drawing.SizeF(1119.0!, 2.083333!)
        '
        'xrtTotal2
        '
        Me.xrtTotal2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtTotal2.LocationFloat = New DevExpress.Utils.PointFloat(1119.0!, 0.0!)
        Me.xrtTotal2.Name = "xrtTotal2"
        Me.xrtTotal2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 1.0!, 0.0!, 0.0!, 100.0!)
        Me.xrtTotal2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow13, Me.XrTableRow14})
        Me.xrtTotal2.SizeF = New System.Drawing.SizeF(1119.0!, 40.0!)
        Me.xrtTotal2.StyleName = "repStyle_BcgColor"
        Me.xrtTotal2.StylePriority.UseFont = False
        Me.xrtTotal2.StylePriority.UsePadding = False
        Me.xrtTotal2.StylePriority.UseTextAlignment = False
        Me.xrtTotal2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow13
        '
        Me.XrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell297, Me.XrTableCell298, Me.XrTableCell328, Me.XrTableCell329, Me.XrTableCell330, Me.XrTableCell331, Me.XrTableCell332, Me.XrTableCell333, Me.XrTableCell334, Me.XrTableCell335, Me.XrTableCell336, Me.XrTableCell337, Me.XrTableCell338, Me.XrTableCell339, Me.XrTableCell340, Me.XrTableCell341, Me.XrTableCell342, Me.XrTableCell343, Me.XrTableCell344, Me.XrTableCell345, Me.XrTableCell346, Me.XrTableCell347, Me.XrTableCell348, Me.XrTableCell349, Me.XrTableCell350, Me.XrTableCell351, Me.XrTableCell352, Me.XrTableCell353, Me.XrTableCell354})
        Me.XrTableRow13.Name = "XrTableRow13"
        Me.XrTableRow13.Weight = 0.8000001171725062R
        '
        'XrTableCell297
        '
        Me.XrTableCell297.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell297.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell297.Name = "XrTableCell297"
        Me.XrTableCell297.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 1, 0, 0, 100.0!)
        Me.XrTableCell297.StylePriority.UseBorders = False
        Me.XrTableCell297.StylePriority.UseFont = False
        Me.XrTableCell297.StylePriority.UsePadding = False
        Me.XrTableCell297.StylePriority.UseTextAlignment = False
        Me.XrTableCell297.Text = "Total"
        Me.XrTableCell297.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell297.Weight = 1.2716073498724572R
        '
        'XrTableCell298
        '
        Me.XrTableCell298.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell298.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_13_STUCK])")})
        Me.XrTableCell298.Name = "XrTableCell298"
        Me.XrTableCell298.StylePriority.UseBorders = False
        XrSummary82.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell298.Summary = XrSummary82
        Me.XrTableCell298.Weight = 0.3668370869329759R
        Me.XrTableCell298.WordWrap = False
        '
        'XrTableCell328
        '
        Me.XrTableCell328.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell328.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_13_KUBATUR])")})
        Me.XrTableCell328.Name = "XrTableCell328"
        Me.XrTableCell328.StylePriority.UseBorders = False
        XrSummary83.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell328.Summary = XrSummary83
        Me.XrTableCell328.TextFormatString = "{0:#.00}"
        Me.XrTableCell328.Weight = 0.63316291306702411R
        Me.XrTableCell328.WordWrap = False
        '
        'XrTableCell329
        '
        Me.XrTableCell329.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell329.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_14_STUCK])")})
        Me.XrTableCell329.Name = "XrTableCell329"
        Me.XrTableCell329.StylePriority.UseBorders = False
        XrSummary84.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell329.Summary = XrSummary84
        Me.XrTableCell329.Weight = 0.3668370869329759R
        Me.XrTableCell329.WordWrap = False
        '
        'XrTableCell330
        '
        Me.XrTableCell330.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell330.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_14_KUBATUR])")})
        Me.XrTableCell330.Name = "XrTableCell330"
        Me.XrTableCell330.StylePriority.UseBorders = False
        XrSummary85.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell330.Summary = XrSummary85
        Me.XrTableCell330.TextFormatString = "{0:#.00}"
        Me.XrTableCell330.Weight = 0.63316291306702411R
        Me.XrTableCell330.WordWrap = False
        '
        'XrTableCell331
        '
        Me.XrTableCell331.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell331.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_15_STUCK])")})
        Me.XrTableCell331.Name = "XrTableCell331"
        Me.XrTableCell331.StylePriority.UseBorders = False
        Me.XrTableCell331.Summary = New DevExpress.XtraReports.UI.XRSummary() With {.Running = DevExpress.XtraReports.UI.SummaryRunning.Page}
        Me.XrTableCell331.Text = "Stz"
        Me.XrTableCell331.Weight = 0.3668370869329759R
        Me.XrTableCell331.WordWrap = False
        '
        'XrTableCell332
        '
        Me.XrTableCell332.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell332.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_15_KUBATUR])")})
        Me.XrTableCell332.Name = "XrTableCell332"
        Me.XrTableCell332.StylePriority.UseBorders = False
        XrSummary86.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell332.Summary = XrSummary86
        Me.XrTableCell332.TextFormatString = "{0:#.00}"
        Me.XrTableCell332.Weight = 0.63316291306702411R
        Me.XrTableCell332.WordWrap = False
        '
        'XrTableCell333
        '
        Me.XrTableCell333.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell333.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_16_STUCK])")})
        Me.XrTableCell333.Name = "XrTableCell333"
        Me.XrTableCell333.StylePriority.UseBorders = False
        XrSummary87.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell333.Summary = XrSummary87
        Me.XrTableCell333.Weight = 0.3668370869329759R
        Me.XrTableCell333.WordWrap = False
        '
        'XrTableCell334
        '
        Me.XrTableCell334.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell334.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_16_KUBATUR])")})
        Me.XrTableCell334.Name = "XrTableCell334"
        Me.XrTableCell334.StylePriority.UseBorders = False
        XrSummary88.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell334.Summary = XrSummary88
        Me.XrTableCell334.Weight = 0.63316291306702411R
        Me.XrTableCell334.WordWrap = False
        '
        'XrTableCell335
        '
        Me.XrTableCell335.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell335.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_17_STUCK])")})
        Me.XrTableCell335.Name = "XrTableCell335"
        Me.XrTableCell335.StylePriority.UseBorders = False
        XrSummary89.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell335.Summary = XrSummary89
        Me.XrTableCell335.Weight = 0.3668370869329759R
        Me.XrTableCell335.WordWrap = False
        '
        'XrTableCell336
        '
        Me.XrTableCell336.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell336.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_17_KUBATUR])")})
        Me.XrTableCell336.Name = "XrTableCell336"
        Me.XrTableCell336.StylePriority.UseBorders = False
        XrSummary90.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell336.Summary = XrSummary90
        Me.XrTableCell336.Weight = 0.63316291306702411R
        Me.XrTableCell336.WordWrap = False
        '
        'XrTableCell337
        '
        Me.XrTableCell337.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell337.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_18_STUCK])")})
        Me.XrTableCell337.Name = "XrTableCell337"
        Me.XrTableCell337.StylePriority.UseBorders = False
        XrSummary91.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell337.Summary = XrSummary91
        Me.XrTableCell337.Weight = 0.3668370869329759R
        Me.XrTableCell337.WordWrap = False
        '
        'XrTableCell338
        '
        Me.XrTableCell338.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell338.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_18_KUBATUR])")})
        Me.XrTableCell338.Name = "XrTableCell338"
        Me.XrTableCell338.StylePriority.UseBorders = False
        XrSummary92.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell338.Summary = XrSummary92
        Me.XrTableCell338.Weight = 0.63316291306702411R
        Me.XrTableCell338.WordWrap = False
        '
        'XrTableCell339
        '
        Me.XrTableCell339.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell339.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_19_STUCK])")})
        Me.XrTableCell339.Name = "XrTableCell339"
        Me.XrTableCell339.StylePriority.UseBorders = False
        XrSummary93.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell339.Summary = XrSummary93
        Me.XrTableCell339.Weight = 0.3668370869329759R
        Me.XrTableCell339.WordWrap = False
        '
        'XrTableCell340
        '
        Me.XrTableCell340.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell340.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_19_KUBATUR])")})
        Me.XrTableCell340.Name = "XrTableCell340"
        Me.XrTableCell340.StylePriority.UseBorders = False
        XrSummary94.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell340.Summary = XrSummary94
        Me.XrTableCell340.Weight = 0.63316291306702411R
        Me.XrTableCell340.WordWrap = False
        '
        'XrTableCell341
        '
        Me.XrTableCell341.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell341.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_20_STUCK])")})
        Me.XrTableCell341.Name = "XrTableCell341"
        Me.XrTableCell341.StylePriority.UseBorders = False
        XrSummary95.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell341.Summary = XrSummary95
        Me.XrTableCell341.Weight = 0.3668370869329759R
        Me.XrTableCell341.WordWrap = False
        '
        'XrTableCell342
        '
        Me.XrTableCell342.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell342.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_20_KUBATUR])")})
        Me.XrTableCell342.Name = "XrTableCell342"
        Me.XrTableCell342.StylePriority.UseBorders = False
        XrSummary96.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell342.Summary = XrSummary96
        Me.XrTableCell342.TextFormatString = "{0:#.00}"
        Me.XrTableCell342.Weight = 0.63316291306702411R
        Me.XrTableCell342.WordWrap = False
        '
        'XrTableCell343
        '
        Me.XrTableCell343.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell343.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_21_STUCK])")})
        Me.XrTableCell343.Name = "XrTableCell343"
        Me.XrTableCell343.StylePriority.UseBorders = False
        XrSummary97.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell343.Summary = XrSummary97
        Me.XrTableCell343.Weight = 0.3668370869329759R
        Me.XrTableCell343.WordWrap = False
        '
        'XrTableCell344
        '
        Me.XrTableCell344.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell344.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_21_KUBATUR])")})
        Me.XrTableCell344.Name = "XrTableCell344"
        Me.XrTableCell344.StylePriority.UseBorders = False
        XrSummary98.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell344.Summary = XrSummary98
        Me.XrTableCell344.Weight = 0.63316291306702411R
        Me.XrTableCell344.WordWrap = False
        '
        'XrTableCell345
        '
        Me.XrTableCell345.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell345.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_22_STUCK])")})
        Me.XrTableCell345.Name = "XrTableCell345"
        Me.XrTableCell345.StylePriority.UseBorders = False
        XrSummary99.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell345.Summary = XrSummary99
        Me.XrTableCell345.Weight = 0.3668370869329759R
        Me.XrTableCell345.WordWrap = False
        '
        'XrTableCell346
        '
        Me.XrTableCell346.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell346.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_22_KUBATUR])")})
        Me.XrTableCell346.Name = "XrTableCell346"
        Me.XrTableCell346.StylePriority.UseBorders = False
        XrSummary100.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell346.Summary = XrSummary100
        Me.XrTableCell346.Weight = 0.63316291306702411R
        Me.XrTableCell346.WordWrap = False
        '
        'XrTableCell347
        '
        Me.XrTableCell347.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell347.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_23_STUCK])")})
        Me.XrTableCell347.Name = "XrTableCell347"
        Me.XrTableCell347.StylePriority.UseBorders = False
        XrSummary101.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell347.Summary = XrSummary101
        Me.XrTableCell347.Weight = 0.3668370869329759R
        Me.XrTableCell347.WordWrap = False
        '
        'XrTableCell348
        '
        Me.XrTableCell348.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell348.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_23_KUBATUR])")})
        Me.XrTableCell348.Name = "XrTableCell348"
        Me.XrTableCell348.StylePriority.UseBorders = False
        XrSummary102.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell348.Summary = XrSummary102
        Me.XrTableCell348.Weight = 0.63316291306702411R
        Me.XrTableCell348.WordWrap = False
        '
        'XrTableCell349
        '
        Me.XrTableCell349.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell349.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_24_STUCK])")})
        Me.XrTableCell349.Name = "XrTableCell349"
        Me.XrTableCell349.StylePriority.UseBorders = False
        XrSummary103.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell349.Summary = XrSummary103
        Me.XrTableCell349.Weight = 0.3668370869329759R
        Me.XrTableCell349.WordWrap = False
        '
        'XrTableCell350
        '
        Me.XrTableCell350.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell350.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_24_KUBATUR])")})
        Me.XrTableCell350.Name = "XrTableCell350"
        Me.XrTableCell350.StylePriority.UseBorders = False
        XrSummary104.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell350.Summary = XrSummary104
        Me.XrTableCell350.Weight = 0.63316291306702411R
        Me.XrTableCell350.WordWrap = False
        '
        'XrTableCell351
        '
        Me.XrTableCell351.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell351.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_STUCK]")})
        Me.XrTableCell351.Name = "XrTableCell351"
        Me.XrTableCell351.StylePriority.UseBorders = False
        Me.XrTableCell351.Weight = 0.88461306565715633R
        Me.XrTableCell351.WordWrap = False
        '
        'XrTableCell352
        '
        Me.XrTableCell352.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell352.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_KUBATUR]")})
        Me.XrTableCell352.Name = "XrTableCell352"
        Me.XrTableCell352.StylePriority.UseBorders = False
        XrSummary105.FormatString = "{0:#.00}"
        Me.XrTableCell352.Summary = XrSummary105
        Me.XrTableCell352.Weight = 0.88461306565715633R
        Me.XrTableCell352.WordWrap = False
        '
        'XrTableCell353
        '
        Me.XrTableCell353.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell353.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif(IsNull([SUM_STUCK]) Or [SUM_STUCK] = 0, 0 , [SUM_KUBATUR]/[SUM_STUCK] )")})
        Me.XrTableCell353.Name = "XrTableCell353"
        Me.XrTableCell353.StylePriority.UseBorders = False
        Me.XrTableCell353.TextFormatString = "{0:#.00}"
        Me.XrTableCell353.Weight = 0.88461306565715633R
        Me.XrTableCell353.WordWrap = False
        '
        'XrTableCell354
        '
        Me.XrTableCell354.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell354.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL].[TOTAL_AVG_DM]")})
        Me.XrTableCell354.Name = "XrTableCell354"
        Me.XrTableCell354.StylePriority.UseBorders = False
        XrSummary106.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell354.Summary = XrSummary106
        Me.XrTableCell354.TextFormatString = "{0:#.00}"
        Me.XrTableCell354.Weight = 0.88461306565715633R
        Me.XrTableCell354.WordWrap = False
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell355, Me.XrTableCell356, Me.XrTableCell357, Me.XrTableCell358, Me.XrTableCell359, Me.XrTableCell360, Me.XrTableCell361, Me.XrTableCell362, Me.XrTableCell363, Me.XrTableCell364, Me.XrTableCell365, Me.XrTableCell366, Me.XrTableCell367, Me.XrTableCell368, Me.XrTableCell369, Me.XrTableCell370, Me.XrTableCell371, Me.XrTableCell372, Me.XrTableCell373, Me.XrTableCell374, Me.XrTableCell375, Me.XrTableCell376, Me.XrTableCell377, Me.XrTableCell378, Me.XrTableCell379, Me.XrTableCell380, Me.XrTableCell381, Me.XrTableCell382, Me.XrTableCell383})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Weight = 0.80000011717250632R
        '
        'XrTableCell355
        '
        Me.XrTableCell355.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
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
        '
        'XrTableCell356
        '
        Me.XrTableCell356.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell356.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_13_STUCK]")})
        Me.XrTableCell356.Name = "XrTableCell356"
        Me.XrTableCell356.StylePriority.UseBorders = False
        Me.XrTableCell356.Text = "XrTableCell241"
        Me.XrTableCell356.TextFormatString = "{0:0%}"
        Me.XrTableCell356.Weight = 0.3668370869329759R
        Me.XrTableCell356.WordWrap = False
        '
        'XrTableCell357
        '
        Me.XrTableCell357.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell357.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_13_KUBATUR]")})
        Me.XrTableCell357.Name = "XrTableCell357"
        Me.XrTableCell357.StylePriority.UseBorders = False
        Me.XrTableCell357.Text = "XrTableCell242"
        Me.XrTableCell357.TextFormatString = "{0:0%}"
        Me.XrTableCell357.Weight = 0.63316291306702411R
        Me.XrTableCell357.WordWrap = False
        '
        'XrTableCell358
        '
        Me.XrTableCell358.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell358.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_14_STUCK]")})
        Me.XrTableCell358.Name = "XrTableCell358"
        Me.XrTableCell358.StylePriority.UseBorders = False
        Me.XrTableCell358.Text = "XrTableCell243"
        Me.XrTableCell358.TextFormatString = "{0:0%}"
        Me.XrTableCell358.Weight = 0.3668370869329759R
        Me.XrTableCell358.WordWrap = False
        '
        'XrTableCell359
        '
        Me.XrTableCell359.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell359.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_14_KUBATUR]")})
        Me.XrTableCell359.Name = "XrTableCell359"
        Me.XrTableCell359.StylePriority.UseBorders = False
        Me.XrTableCell359.Text = "XrTableCell244"
        Me.XrTableCell359.TextFormatString = "{0:0%}"
        Me.XrTableCell359.Weight = 0.63316291306702411R
        Me.XrTableCell359.WordWrap = False
        '
        'XrTableCell360
        '
        Me.XrTableCell360.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell360.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_15_STUCK]")})
        Me.XrTableCell360.Name = "XrTableCell360"
        Me.XrTableCell360.StylePriority.UseBorders = False
        Me.XrTableCell360.Text = "XrTableCell245"
        Me.XrTableCell360.TextFormatString = "{0:0%}"
        Me.XrTableCell360.Weight = 0.3668370869329759R
        Me.XrTableCell360.WordWrap = False
        '
        'XrTableCell361
        '
        Me.XrTableCell361.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell361.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_15_KUBATUR]")})
        Me.XrTableCell361.Name = "XrTableCell361"
        Me.XrTableCell361.StylePriority.UseBorders = False
        Me.XrTableCell361.Text = "XrTableCell246"
        Me.XrTableCell361.TextFormatString = "{0:0%}"
        Me.XrTableCell361.Weight = 0.63316291306702411R
        Me.XrTableCell361.WordWrap = False
        '
        'XrTableCell362
        '
        Me.XrTableCell362.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell362.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_16_STUCK]")})
        Me.XrTableCell362.Name = "XrTableCell362"
        Me.XrTableCell362.StylePriority.UseBorders = False
        Me.XrTableCell362.Text = "XrTableCell247"
        Me.XrTableCell362.TextFormatString = "{0:0%}"
        Me.XrTableCell362.Weight = 0.3668370869329759R
        Me.XrTableCell362.WordWrap = False
        '
        'XrTableCell363
        '
        Me.XrTableCell363.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell363.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_16_KUBATUR]")})
        Me.XrTableCell363.Name = "XrTableCell363"
        Me.XrTableCell363.StylePriority.UseBorders = False
        Me.XrTableCell363.Text = "XrTableCell248"
        Me.XrTableCell363.TextFormatString = "{0:0%}"
        Me.XrTableCell363.Weight = 0.63316291306702411R
        Me.XrTableCell363.WordWrap = False
        '
        'XrTableCell364
        '
        Me.XrTableCell364.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell364.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_17_STUCK]")})
        Me.XrTableCell364.Name = "XrTableCell364"
        Me.XrTableCell364.StylePriority.UseBorders = False
        Me.XrTableCell364.Text = "XrTableCell249"
        Me.XrTableCell364.TextFormatString = "{0:0%}"
        Me.XrTableCell364.Weight = 0.3668370869329759R
        Me.XrTableCell364.WordWrap = False
        '
        'XrTableCell365
        '
        Me.XrTableCell365.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell365.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_17_KUBATUR]")})
        Me.XrTableCell365.Name = "XrTableCell365"
        Me.XrTableCell365.StylePriority.UseBorders = False
        Me.XrTableCell365.Text = "XrTableCell250"
        Me.XrTableCell365.TextFormatString = "{0:0%}"
        Me.XrTableCell365.Weight = 0.63316291306702411R
        Me.XrTableCell365.WordWrap = False
        '
        'XrTableCell366
        '
        Me.XrTableCell366.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell366.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_18_STUCK]")})
        Me.XrTableCell366.Name = "XrTableCell366"
        Me.XrTableCell366.StylePriority.UseBorders = False
        Me.XrTableCell366.Text = "XrTableCell264"
        Me.XrTableCell366.TextFormatString = "{0:0%}"
        Me.XrTableCell366.Weight = 0.3668370869329759R
        Me.XrTableCell366.WordWrap = False
        '
        'XrTableCell367
        '
        Me.XrTableCell367.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell367.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_18_KUBATUR]")})
        Me.XrTableCell367.Name = "XrTableCell367"
        Me.XrTableCell367.StylePriority.UseBorders = False
        Me.XrTableCell367.Text = "XrTableCell266"
        Me.XrTableCell367.TextFormatString = "{0:0%}"
        Me.XrTableCell367.Weight = 0.63316291306702411R
        Me.XrTableCell367.WordWrap = False
        '
        'XrTableCell368
        '
        Me.XrTableCell368.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell368.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_19_STUCK]")})
        Me.XrTableCell368.Name = "XrTableCell368"
        Me.XrTableCell368.StylePriority.UseBorders = False
        Me.XrTableCell368.Text = "XrTableCell267"
        Me.XrTableCell368.TextFormatString = "{0:0%}"
        Me.XrTableCell368.Weight = 0.3668370869329759R
        Me.XrTableCell368.WordWrap = False
        '
        'XrTableCell369
        '
        Me.XrTableCell369.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell369.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_19_KUBATUR]")})
        Me.XrTableCell369.Name = "XrTableCell369"
        Me.XrTableCell369.StylePriority.UseBorders = False
        Me.XrTableCell369.Text = "XrTableCell268"
        Me.XrTableCell369.TextFormatString = "{0:0%}"
        Me.XrTableCell369.Weight = 0.63316291306702411R
        Me.XrTableCell369.WordWrap = False
        '
        'XrTableCell370
        '
        Me.XrTableCell370.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell370.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_20_STUCK]")})
        Me.XrTableCell370.Name = "XrTableCell370"
        Me.XrTableCell370.StylePriority.UseBorders = False
        Me.XrTableCell370.Text = "XrTableCell269"
        Me.XrTableCell370.TextFormatString = "{0:0%}"
        Me.XrTableCell370.Weight = 0.3668370869329759R
        Me.XrTableCell370.WordWrap = False
        '
        'XrTableCell371
        '
        Me.XrTableCell371.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell371.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_20_KUBATUR]")})
        Me.XrTableCell371.Name = "XrTableCell371"
        Me.XrTableCell371.StylePriority.UseBorders = False
        Me.XrTableCell371.Text = "XrTableCell270"
        Me.XrTableCell371.TextFormatString = "{0:0%}"
        Me.XrTableCell371.Weight = 0.63316291306702411R
        Me.XrTableCell371.WordWrap = False
        '
        'XrTableCell372
        '
        Me.XrTableCell372.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell372.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_21_STUCK]")})
        Me.XrTableCell372.Name = "XrTableCell372"
        Me.XrTableCell372.StylePriority.UseBorders = False
        Me.XrTableCell372.Text = "XrTableCell271"
        Me.XrTableCell372.TextFormatString = "{0:0%}"
        Me.XrTableCell372.Weight = 0.3668370869329759R
        Me.XrTableCell372.WordWrap = False
        '
        'XrTableCell373
        '
        Me.XrTableCell373.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell373.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_21_KUBATUR]")})
        Me.XrTableCell373.Name = "XrTableCell373"
        Me.XrTableCell373.StylePriority.UseBorders = False
        Me.XrTableCell373.Text = "XrTableCell272"
        Me.XrTableCell373.TextFormatString = "{0:0%}"
        Me.XrTableCell373.Weight = 0.63316291306702411R
        Me.XrTableCell373.WordWrap = False
        '
        'XrTableCell374
        '
        Me.XrTableCell374.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell374.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_22_STUCK]")})
        Me.XrTableCell374.Name = "XrTableCell374"
        Me.XrTableCell374.StylePriority.UseBorders = False
        Me.XrTableCell374.Text = "XrTableCell273"
        Me.XrTableCell374.TextFormatString = "{0:0%}"
        Me.XrTableCell374.Weight = 0.3668370869329759R
        Me.XrTableCell374.WordWrap = False
        '
        'XrTableCell375
        '
        Me.XrTableCell375.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell375.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_22_KUBATUR]")})
        Me.XrTableCell375.Name = "XrTableCell375"
        Me.XrTableCell375.StylePriority.UseBorders = False
        Me.XrTableCell375.Text = "XrTableCell274"
        Me.XrTableCell375.TextFormatString = "{0:0%}"
        Me.XrTableCell375.Weight = 0.63316291306702411R
        Me.XrTableCell375.WordWrap = False

    End Sub

End Class
