Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich
    'Kann mit dem Designer bearbeitet werden. Nicht mit dem Code-Editor bearbeiten.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary5 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary6 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary7 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary8 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        '
        'XrTable1
        '
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow2})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1119.0!, 40.0!)
        Me.XrTable1.StyleName = "repStyle_BcgColor"
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UsePadding = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18, Me.XrTableCell20, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell25, Me.XrTableCell27, Me.XrTableCell28})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 0.8R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ZUSAMMENZUG]")})
        Me.XrTableCell2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.Text = "[HA]"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell2.Weight = 1.0R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.Text = "[STUFE_1_STUCK!#]"
        Me.XrTableCell3.Weight = 0.36065629935911369R
        Me.XrTableCell3.WordWrap = False
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.Text = "[STUFE_1_KUBATUR!#.00]"
        Me.XrTableCell4.Weight = 0.63934370064088628R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.Text = "[STUFE_2_STUCK!#]"
        Me.XrTableCell5.Weight = 0.36069225172108865R
        Me.XrTableCell5.WordWrap = False
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.Text = "[STUFE_2_KUBATUR!#.00]"
        Me.XrTableCell6.Weight = 0.6393077482789113R
        Me.XrTableCell6.WordWrap = False
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.Text = "[STUFE_3_STUCK!#]"
        Me.XrTableCell7.Weight = 0.36069225172108865R
        Me.XrTableCell7.WordWrap = False
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.Text = "[STUFE_3_KUBATUR!#.00]"
        Me.XrTableCell8.Weight = 0.6393077482789113R
        Me.XrTableCell8.WordWrap = False
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.Text = "[STUFE_4_STUCK!#]"
        Me.XrTableCell9.Weight = 0.36069225172108865R
        Me.XrTableCell9.WordWrap = False
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.Text = "[STUFE_4_KUBATUR!#.00]"
        Me.XrTableCell10.Weight = 0.6393077482789113R
        Me.XrTableCell10.WordWrap = False
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.Text = "[STUFE_5_STUCK!#]"
        Me.XrTableCell11.Weight = 0.36069225172108865R
        Me.XrTableCell11.WordWrap = False
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.Text = "[STUFE_5_KUBATUR!#.00]"
        Me.XrTableCell12.Weight = 0.6393077482789113R
        Me.XrTableCell12.WordWrap = False
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.Text = "[STUFE_6_STUCK!#]"
        Me.XrTableCell13.Weight = 0.36069225172108865R
        Me.XrTableCell13.WordWrap = False
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.Text = "[STUFE_6_KUBATUR!#.00]"
        Me.XrTableCell14.Weight = 0.6393077482789113R
        Me.XrTableCell14.WordWrap = False
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.Text = "[STUFE_7_STUCK!#]"
        Me.XrTableCell15.Weight = 0.36069225172108865R
        Me.XrTableCell15.WordWrap = False
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.Text = "[STUFE_7_KUBATUR!#.00]"
        Me.XrTableCell16.Weight = 0.6393077482789113R
        Me.XrTableCell16.WordWrap = False
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.Text = "[STUFE_8_STUCK!#]"
        Me.XrTableCell17.Weight = 0.36069225172108865R
        Me.XrTableCell17.WordWrap = False
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseBorders = False
        Me.XrTableCell18.Text = "[STUFE_8_KUBATUR!#.00]"
        Me.XrTableCell18.Weight = 0.6393077482789113R
        Me.XrTableCell18.WordWrap = False
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.StylePriority.UseBorders = False
        Me.XrTableCell20.Text = "[STUFE_9_STUCK!#]"
        Me.XrTableCell20.Weight = 0.36069225172108865R
        Me.XrTableCell20.WordWrap = False
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.StylePriority.UseBorders = False
        Me.XrTableCell21.Text = "[STUFE_9_KUBATUR!#.00]"
        Me.XrTableCell21.Weight = 0.6393077482789113R
        Me.XrTableCell21.WordWrap = False
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.StylePriority.UseBorders = False
        Me.XrTableCell22.Text = "[STUFE_10_STUCK!#]"
        Me.XrTableCell22.Weight = 0.36069225172108865R
        Me.XrTableCell22.WordWrap = False
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.StylePriority.UseBorders = False
        Me.XrTableCell23.Text = "[STUFE_10_KUBATUR!#.00]"
        Me.XrTableCell23.Weight = 0.6393077482789113R
        Me.XrTableCell23.WordWrap = False
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.StylePriority.UseBorders = False
        Me.XrTableCell24.Text = "[STUFE_11_STUCK!#]"
        Me.XrTableCell24.Weight = 0.36069225172108865R
        Me.XrTableCell24.WordWrap = False
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.StylePriority.UseBorders = False
        Me.XrTableCell25.Text = "[STUFE_11_KUBATUR!#.00]"
        Me.XrTableCell25.Weight = 0.6393077482789113R
        Me.XrTableCell25.WordWrap = False
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.StylePriority.UseBorders = False
        Me.XrTableCell27.Text = "[STUFE_12_STUCK!#]"
        Me.XrTableCell27.Weight = 0.36069225172108865R
        Me.XrTableCell27.WordWrap = False
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.StylePriority.UseBorders = False
        Me.XrTableCell28.Text = "[STUFE_12_KUBATUR!#.00]"
        Me.XrTableCell28.Weight = 0.6393077482789113R
        Me.XrTableCell28.WordWrap = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell29, Me.XrTableCell30, Me.XrTableCell31, Me.XrTableCell111, Me.XrTableCell112, Me.XrTableCell113, Me.XrTableCell144, Me.XrTableCell145, Me.XrTableCell146, Me.XrTableCell147, Me.XrTableCell148, Me.XrTableCell149, Me.XrTableCell150, Me.XrTableCell151, Me.XrTableCell152, Me.XrTableCell153, Me.XrTableCell154, Me.XrTableCell155, Me.XrTableCell156, Me.XrTableCell157, Me.XrTableCell158, Me.XrTableCell159, Me.XrTableCell160, Me.XrTableCell161, Me.XrTableCell162})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 0.79999999999999993R
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell29.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.StylePriority.UseBorders = False
        Me.XrTableCell29.StylePriority.UseFont = False
        Me.XrTableCell29.StylePriority.UseTextAlignment = False
        Me.XrTableCell29.Text = "%"
        Me.XrTableCell29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell29.Weight = 1.0R
        '
        'XrTableCell30
        '
        Me.XrTableCell30.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell30.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_1_STUCK]")})
        Me.XrTableCell30.Name = "XrTableCell30"
        Me.XrTableCell30.StylePriority.UseBorders = False
        Me.XrTableCell30.Text = "XrTableCell30"
        Me.XrTableCell30.TextFormatString = "{0:0%}"
        Me.XrTableCell30.Weight = 0.36065629935911369R
        Me.XrTableCell30.WordWrap = False
        '
        'XrTableCell31
        '
        Me.XrTableCell31.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell31.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_1_KUB]")})
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.StylePriority.UseBorders = False
        Me.XrTableCell31.Text = "XrTableCell31"
        Me.XrTableCell31.TextFormatString = "{0:0%}"
        Me.XrTableCell31.Weight = 0.63934370064088628R
        Me.XrTableCell31.WordWrap = False
        '
        'XrTableCell111
        '
        Me.XrTableCell111.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell111.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_2_STUCK]")})
        Me.XrTableCell111.Name = "XrTableCell111"
        Me.XrTableCell111.StylePriority.UseBorders = False
        Me.XrTableCell111.Text = "XrTableCell111"
        Me.XrTableCell111.TextFormatString = "{0:0%}"
        Me.XrTableCell111.Weight = 0.36069225172108865R
        Me.XrTableCell111.WordWrap = False
        '
        'XrTableCell112
        '
        Me.XrTableCell112.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell112.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_2_KUB]")})
        Me.XrTableCell112.Name = "XrTableCell112"
        Me.XrTableCell112.StylePriority.UseBorders = False
        Me.XrTableCell112.Text = "XrTableCell112"
        Me.XrTableCell112.TextFormatString = "{0:0%}"
        Me.XrTableCell112.Weight = 0.6393077482789113R
        Me.XrTableCell112.WordWrap = False
        '
        'XrTableCell113
        '
        Me.XrTableCell113.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell113.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_3_STUCK]")})
        Me.XrTableCell113.Name = "XrTableCell113"
        Me.XrTableCell113.StylePriority.UseBorders = False
        Me.XrTableCell113.Text = "XrTableCell113"
        Me.XrTableCell113.TextFormatString = "{0:0%}"
        Me.XrTableCell113.Weight = 0.36069225172108865R
        Me.XrTableCell113.WordWrap = False
        '
        'XrTableCell144
        '
        Me.XrTableCell144.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell144.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_3_KUB]")})
        Me.XrTableCell144.Name = "XrTableCell144"
        Me.XrTableCell144.StylePriority.UseBorders = False
        Me.XrTableCell144.Text = "XrTableCell144"
        Me.XrTableCell144.TextFormatString = "{0:0%}"
        Me.XrTableCell144.Weight = 0.6393077482789113R
        Me.XrTableCell144.WordWrap = False
        '
        'XrTableCell145
        '
        Me.XrTableCell145.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell145.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_4_STUCK]")})
        Me.XrTableCell145.Name = "XrTableCell145"
        Me.XrTableCell145.StylePriority.UseBorders = False
        Me.XrTableCell145.Text = "XrTableCell145"
        Me.XrTableCell145.TextFormatString = "{0:0%}"
        Me.XrTableCell145.Weight = 0.36069225172108865R
        Me.XrTableCell145.WordWrap = False
        '
        'XrTableCell146
        '
        Me.XrTableCell146.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell146.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_4_KUB]")})
        Me.XrTableCell146.Name = "XrTableCell146"
        Me.XrTableCell146.StylePriority.UseBorders = False
        Me.XrTableCell146.Text = "XrTableCell146"
        Me.XrTableCell146.TextFormatString = "{0:0%}"
        Me.XrTableCell146.Weight = 0.6393077482789113R
        Me.XrTableCell146.WordWrap = False
        '
        'XrTableCell147
        '
        Me.XrTableCell147.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell147.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_5_STUCK]")})
        Me.XrTableCell147.Name = "XrTableCell147"
        Me.XrTableCell147.StylePriority.UseBorders = False
        Me.XrTableCell147.Text = "XrTableCell147"
        Me.XrTableCell147.TextFormatString = "{0:0%}"
        Me.XrTableCell147.Weight = 0.36069225172108865R
        Me.XrTableCell147.WordWrap = False
        '
        'XrTableCell148
        '
        Me.XrTableCell148.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell148.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_5_KUB]")})
        Me.XrTableCell148.Name = "XrTableCell148"
        Me.XrTableCell148.StylePriority.UseBorders = False
        Me.XrTableCell148.Text = "XrTableCell148"
        Me.XrTableCell148.TextFormatString = "{0:0%}"
        Me.XrTableCell148.Weight = 0.6393077482789113R
        Me.XrTableCell148.WordWrap = False
        '
        'XrTableCell149
        '
        Me.XrTableCell149.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell149.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_6_STUCK]")})
        Me.XrTableCell149.Name = "XrTableCell149"
        Me.XrTableCell149.StylePriority.UseBorders = False
        Me.XrTableCell149.Text = "XrTableCell149"
        Me.XrTableCell149.TextFormatString = "{0:0%}"
        Me.XrTableCell149.Weight = 0.36069225172108865R
        Me.XrTableCell149.WordWrap = False
        '
        'XrTableCell150
        '
        Me.XrTableCell150.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell150.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_6_KUB]")})
        Me.XrTableCell150.Name = "XrTableCell150"
        Me.XrTableCell150.StylePriority.UseBorders = False
        Me.XrTableCell150.Text = "XrTableCell150"
        Me.XrTableCell150.TextFormatString = "{0:0%}"
        Me.XrTableCell150.Weight = 0.6393077482789113R
        Me.XrTableCell150.WordWrap = False
        '
        'XrTableCell151
        '
        Me.XrTableCell151.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell151.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_7_STUCK]")})
        Me.XrTableCell151.Name = "XrTableCell151"
        Me.XrTableCell151.StylePriority.UseBorders = False
        Me.XrTableCell151.Text = "XrTableCell151"
        Me.XrTableCell151.TextFormatString = "{0:0%}"
        Me.XrTableCell151.Weight = 0.36069225172108865R
        Me.XrTableCell151.WordWrap = False
        '
        'XrTableCell152
        '
        Me.XrTableCell152.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell152.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_7_KUB]")})
        Me.XrTableCell152.Name = "XrTableCell152"
        Me.XrTableCell152.StylePriority.UseBorders = False
        Me.XrTableCell152.Text = "XrTableCell152"
        Me.XrTableCell152.TextFormatString = "{0:0%}"
        Me.XrTableCell152.Weight = 0.6393077482789113R
        Me.XrTableCell152.WordWrap = False
        '
        'XrTableCell153
        '
        Me.XrTableCell153.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell153.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_8_STUCK]")})
        Me.XrTableCell153.Name = "XrTableCell153"
        Me.XrTableCell153.StylePriority.UseBorders = False
        Me.XrTableCell153.Text = "XrTableCell153"
        Me.XrTableCell153.TextFormatString = "{0:0%}"
        Me.XrTableCell153.Weight = 0.36069225172108865R
        Me.XrTableCell153.WordWrap = False
        '
        'XrTableCell154
        '
        Me.XrTableCell154.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell154.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_8_KUB]")})
        Me.XrTableCell154.Name = "XrTableCell154"
        Me.XrTableCell154.StylePriority.UseBorders = False
        Me.XrTableCell154.Text = "XrTableCell154"
        Me.XrTableCell154.TextFormatString = "{0:0%}"
        Me.XrTableCell154.Weight = 0.6393077482789113R
        Me.XrTableCell154.WordWrap = False
        '
        'XrTableCell155
        '
        Me.XrTableCell155.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell155.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_9_STUCK]")})
        Me.XrTableCell155.Name = "XrTableCell155"
        Me.XrTableCell155.StylePriority.UseBorders = False
        Me.XrTableCell155.Text = "XrTableCell155"
        Me.XrTableCell155.TextFormatString = "{0:0%}"
        Me.XrTableCell155.Weight = 0.36069225172108865R
        Me.XrTableCell155.WordWrap = False
        '
        'XrTableCell156
        '
        Me.XrTableCell156.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell156.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_9_KUB]")})
        Me.XrTableCell156.Name = "XrTableCell156"
        Me.XrTableCell156.StylePriority.UseBorders = False
        Me.XrTableCell156.Text = "XrTableCell156"
        Me.XrTableCell156.TextFormatString = "{0:0%}"
        Me.XrTableCell156.Weight = 0.6393077482789113R
        Me.XrTableCell156.WordWrap = False
        '
        'XrTableCell157
        '
        Me.XrTableCell157.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell157.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_10_STUCK]")})
        Me.XrTableCell157.Name = "XrTableCell157"
        Me.XrTableCell157.StylePriority.UseBorders = False
        Me.XrTableCell157.Text = "XrTableCell157"
        Me.XrTableCell157.TextFormatString = "{0:0%}"
        Me.XrTableCell157.Weight = 0.36069225172108865R
        Me.XrTableCell157.WordWrap = False
        '
        'XrTableCell158
        '
        Me.XrTableCell158.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell158.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_10_KUB]")})
        Me.XrTableCell158.Name = "XrTableCell158"
        Me.XrTableCell158.StylePriority.UseBorders = False
        Me.XrTableCell158.Text = "XrTableCell158"
        Me.XrTableCell158.TextFormatString = "{0:0%}"
        Me.XrTableCell158.Weight = 0.6393077482789113R
        Me.XrTableCell158.WordWrap = False
        '
        'XrTableCell159
        '
        Me.XrTableCell159.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell159.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_11_STUCK]")})
        Me.XrTableCell159.Name = "XrTableCell159"
        Me.XrTableCell159.StylePriority.UseBorders = False
        Me.XrTableCell159.Text = "XrTableCell159"
        Me.XrTableCell159.TextFormatString = "{0:0%}"
        Me.XrTableCell159.Weight = 0.36069225172108865R
        Me.XrTableCell159.WordWrap = False
        '
        'XrTableCell160
        '
        Me.XrTableCell160.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell160.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_11_KUB]")})
        Me.XrTableCell160.Name = "XrTableCell160"
        Me.XrTableCell160.StylePriority.UseBorders = False
        Me.XrTableCell160.Text = "XrTableCell160"
        Me.XrTableCell160.TextFormatString = "{0:0%}"
        Me.XrTableCell160.Weight = 0.6393077482789113R
        Me.XrTableCell160.WordWrap = False
        '
        'XrTableCell161
        '
        Me.XrTableCell161.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell161.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_12_STUCK]")})
        Me.XrTableCell161.Name = "XrTableCell161"
        Me.XrTableCell161.StylePriority.UseBorders = False
        Me.XrTableCell161.Text = "XrTableCell161"
        Me.XrTableCell161.TextFormatString = "{0:0%}"
        Me.XrTableCell161.Weight = 0.36069225172108865R
        Me.XrTableCell161.WordWrap = False
        '
        'XrTableCell162
        '
        Me.XrTableCell162.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrTableCell162.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_12_KUB]")})
        Me.XrTableCell162.Name = "XrTableCell162"
        Me.XrTableCell162.StylePriority.UseBorders = False
        Me.XrTableCell162.Text = "XrTableCell162"
        Me.XrTableCell162.TextFormatString = "{0:0%}"
        Me.XrTableCell162.Weight = 0.6393077482789113R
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
        Me.xrlTotal2.LineWidth = 2.0!
        Me.xrlTotal2.LocationFloat = New DevExpress.Utils.PointFloat(3.178914E-05!, 42.08336!)
        Me.xrlTotal2.Name = "xrlTotal2"
        Me.xrlTotal2.SizeF = New System.Drawing.SizeF(1119.0!, 2.083333!)
        '
        'xlTotal
        '
        Me.xlTotal.LineWidth = 2.0!
        Me.xlTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xlTotal.Name = "xlTotal"
        Me.xlTotal.SizeF = New System.Drawing.SizeF(1119.0!, 2.083333!)
        '
        'xrtTotal2
        '
        Me.xrtTotal2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtTotal2.LocationFloat = New DevExpress.Utils.PointFloat(1119.0!, 0.0!)
        Me.xrtTotal2.Name = "xrtTotal2"
        Me.xrtTotal2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 1, 0, 0, 100.0!)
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
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell298.Summary = XrSummary1
        Me.XrTableCell298.Weight = 0.36683708693297592R
        Me.XrTableCell298.WordWrap = False
        '
        'XrTableCell328
        '
        Me.XrTableCell328.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell328.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_13_KUBATUR])")})
        Me.XrTableCell328.Name = "XrTableCell328"
        Me.XrTableCell328.StylePriority.UseBorders = False
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell328.Summary = XrSummary2
        Me.XrTableCell328.TextFormatString = "{0:#.00}"
        Me.XrTableCell328.Weight = 0.63316291306702413R
        Me.XrTableCell328.WordWrap = False
        '
        'XrTableCell329
        '
        Me.XrTableCell329.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell329.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_14_STUCK])")})
        Me.XrTableCell329.Name = "XrTableCell329"
        Me.XrTableCell329.StylePriority.UseBorders = False
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell329.Summary = XrSummary3
        Me.XrTableCell329.Weight = 0.36683708693297592R
        Me.XrTableCell329.WordWrap = False
        '
        'XrTableCell330
        '
        Me.XrTableCell330.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell330.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_14_KUBATUR])")})
        Me.XrTableCell330.Name = "XrTableCell330"
        Me.XrTableCell330.StylePriority.UseBorders = False
        XrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell330.Summary = XrSummary4
        Me.XrTableCell330.TextFormatString = "{0:#.00}"
        Me.XrTableCell330.Weight = 0.63316291306702413R
        Me.XrTableCell330.WordWrap = False
        '
        'XrTableCell331
        '
        Me.XrTableCell331.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell331.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_15_STUCK]")})
        Me.XrTableCell331.Name = "XrTableCell331"
        Me.XrTableCell331.StylePriority.UseBorders = False
        Me.XrTableCell331.Text = "Stz"
        Me.XrTableCell331.Weight = 0.36683708693297592R
        Me.XrTableCell331.WordWrap = False
        '
        'XrTableCell332
        '
        Me.XrTableCell332.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell332.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_15_KUBATUR])")})
        Me.XrTableCell332.Name = "XrTableCell332"
        Me.XrTableCell332.StylePriority.UseBorders = False
        XrSummary5.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell332.Summary = XrSummary5
        Me.XrTableCell332.TextFormatString = "{0:#.00}"
        Me.XrTableCell332.Weight = 0.63316291306702413R
        Me.XrTableCell332.WordWrap = False
        '
        'XrTableCell333
        '
        Me.XrTableCell333.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell333.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_16_STUCK])")})
        Me.XrTableCell333.Name = "XrTableCell333"
        Me.XrTableCell333.StylePriority.UseBorders = False
        XrSummary6.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell333.Summary = XrSummary6
        Me.XrTableCell333.Weight = 0.36683708693297592R
        Me.XrTableCell333.WordWrap = False
        '
        'XrTableCell334
        '
        Me.XrTableCell334.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell334.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_16_KUBATUR])")})
        Me.XrTableCell334.Name = "XrTableCell334"
        Me.XrTableCell334.StylePriority.UseBorders = False
        XrSummary7.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell334.Summary = XrSummary7
        Me.XrTableCell334.Weight = 0.63316291306702413R
        Me.XrTableCell334.WordWrap = False
        '
        'XrTableCell335
        '
        Me.XrTableCell335.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell335.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_17_STUCK])")})
        Me.XrTableCell335.Name = "XrTableCell335"
        Me.XrTableCell335.StylePriority.UseBorders = False
        XrSummary8.Running = DevExpress.XtraReports.UI.SummaryRunning.Page
        Me.XrTableCell335.Summary = XrSummary8
        Me.XrTableCell335.Weight = 0.36683708693297592R
        Me.XrTableCell335.WordWrap = False
        '
        'XrTableCell336
        '
        Me.XrTableCell336.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell336.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([STUFE_17_KUBATUR])")})
    End Sub

End Class
