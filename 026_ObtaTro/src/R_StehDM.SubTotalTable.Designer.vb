Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Layout-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        XrTableCell275.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell275.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_23_STUCK]")})
        XrTableCell275.Name = "XrTableCell275"
        XrTableCell275.StylePriority.UseBorders = False
        XrTableCell275.Text = "XrTableCell275"
        XrTableCell275.TextFormatString = "{0:0%}"
        XrTableCell275.Weight = 0.36683708693297589R
        XrTableCell275.WordWrap = False
        '
        'XrTableCell276
        '
        XrTableCell276.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell276.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_23_KUB]")})
        XrTableCell276.Name = "XrTableCell276"
        XrTableCell276.StylePriority.UseBorders = False
        XrTableCell276.Text = "XrTableCell276"
        XrTableCell276.TextFormatString = "{0:0%}"
        XrTableCell276.Weight = 0.63316291306702412R
        XrTableCell276.WordWrap = False
        '
        'XrTableCell277
        '
        XrTableCell277.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell277.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_24_STUCK]")})
        XrTableCell277.Name = "XrTableCell277"
        XrTableCell277.StylePriority.UseBorders = False
        XrTableCell277.Text = "XrTableCell277"
        XrTableCell277.TextFormatString = "{0:0%}"
        XrTableCell277.Weight = 0.36683708693297589R
        XrTableCell277.WordWrap = False
        '
        'XrTableCell278
        '
        XrTableCell278.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell278.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_24_KUB]")})
        XrTableCell278.Name = "XrTableCell278"
        XrTableCell278.StylePriority.UseBorders = False
        XrTableCell278.Text = "XrTableCell278"
        XrTableCell278.TextFormatString = "{0:0%}"
        XrTableCell278.Weight = 0.63316291306702412R
        XrTableCell278.WordWrap = False
        '
        'XrTableCell292
        '
        XrTableCell292.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell292.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUCK_LNH]")})
        XrTableCell292.Name = "XrTableCell292"
        XrTableCell292.StylePriority.UseBorders = False
        XrTableCell292.TextFormatString = "{0:0%}"
        XrTableCell292.Weight = 0.8846130656571563R
        XrTableCell292.WordWrap = False
        '
        'XrTableCell294
        '
        XrTableCell294.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell294.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_KUB_LNH]")})
        XrTableCell294.Name = "XrTableCell294"
        XrTableCell294.StylePriority.UseBorders = False
        XrTableCell294.TextFormatString = "{0:0%}"
        XrTableCell294.Weight = 0.8846130656571563R
        XrTableCell294.WordWrap = False
        '
        'XrTableCell295
        '
        XrTableCell295.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell295.Name = "XrTableCell295"
        XrTableCell295.StylePriority.UseBorders = False
        XrTableCell295.Weight = 0.8846130656571563R
        '
        'XrTableCell296
        '
        XrTableCell296.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell296.Name = "XrTableCell296"
        XrTableCell296.StylePriority.UseBorders = False
        XrTableCell296.Weight = 0.8846130656571563R
        '
        'XrTable1
        '
        XrTable1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.083332!)
        XrTable1.Name = "XrTable1"
        XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5.0!, 5.0!, 0.0!, 0.0!, 100.0!)
        XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {XrTableRow1, XrTableRow2})
        XrTable1.SizeF = New System.Drawing.SizeF(1119.0!, 40.0!)
        XrTable1.StyleName = "repStyle_BcgColor"
        XrTable1.StylePriority.UseFont = False
        XrTable1.StylePriority.UsePadding = False
        XrTable1.StylePriority.UseTextAlignment = False
        XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow1
        '
        XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell2, XrTableCell3, XrTableCell4, XrTableCell5, XrTableCell6, XrTableCell7, XrTableCell8, XrTableCell9, XrTableCell10, XrTableCell11, XrTableCell12, XrTableCell13, XrTableCell14, XrTableCell15, XrTableCell16, XrTableCell17, XrTableCell18, XrTableCell20, XrTableCell21, XrTableCell22, XrTableCell23, XrTableCell24, XrTableCell25, XrTableCell27, XrTableCell28})
        XrTableRow1.Name = "XrTableRow1"
        XrTableRow1.Weight = 0.8R
        '
        'XrTableCell2
        '
        XrTableCell2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ZUSAMMENZUG]")})
        XrTableCell2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell2.Name = "XrTableCell2"
        XrTableCell2.StylePriority.UseBorders = False
        XrTableCell2.StylePriority.UseFont = False
        XrTableCell2.StylePriority.UseTextAlignment = False
        XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        XrTableCell2.Weight = 1.0R
        '
        'XrTableCell3
        '
        XrTableCell3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell3.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_1_STUCK]")})
        XrTableCell3.Name = "XrTableCell3"
        XrTableCell3.StylePriority.UseBorders = False
        XrTableCell3.TextFormatString = "{0:N0}"
        XrTableCell3.Weight = 0.36065629935911369R
        XrTableCell3.WordWrap = False
        '
        'XrTableCell4
        '
        XrTableCell4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell4.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_1_KUBATUR]")})
        XrTableCell4.Name = "XrTableCell4"
        XrTableCell4.StylePriority.UseBorders = False
        XrTableCell4.TextFormatString = "{0:N2}"
        XrTableCell4.Weight = 0.63934370064088629R
        XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        XrTableCell5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_2_STUCK]")})
        XrTableCell5.Name = "XrTableCell5"
        XrTableCell5.StylePriority.UseBorders = False
        XrTableCell5.TextFormatString = "{0:N0}"
        XrTableCell5.Weight = 0.36069225172108865R
        XrTableCell5.WordWrap = False
        '
        'XrTableCell6
        '
        XrTableCell6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell6.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_2_KUBATUR]")})
        XrTableCell6.Name = "XrTableCell6"
        XrTableCell6.StylePriority.UseBorders = False
        XrTableCell6.TextFormatString = "{0:N2}"
        XrTableCell6.Weight = 0.63930774827891132R
        XrTableCell6.WordWrap = False
        '
        'XrTableCell7
        '
        XrTableCell7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell7.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_3_STUCK]")})
        XrTableCell7.Name = "XrTableCell7"
        XrTableCell7.StylePriority.UseBorders = False
        XrTableCell7.TextFormatString = "{0:N0}"
        XrTableCell7.Weight = 0.36069225172108865R
        XrTableCell7.WordWrap = False
        '
        'XrTableCell8
        '
        XrTableCell8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell8.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_3_KUBATUR]")})
        XrTableCell8.Name = "XrTableCell8"
        XrTableCell8.StylePriority.UseBorders = False
        XrTableCell8.TextFormatString = "{0:N2}"
        XrTableCell8.Weight = 0.63930774827891132R
        XrTableCell8.WordWrap = False
        '
        'XrTableCell9
        '
        XrTableCell9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell9.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_4_STUCK]")})
        XrTableCell9.Name = "XrTableCell9"
        XrTableCell9.StylePriority.UseBorders = False
        XrTableCell9.TextFormatString = "{0:N0}"
        XrTableCell9.Weight = 0.36069225172108865R
        XrTableCell9.WordWrap = False
        '
        'XrTableCell10
        '
        XrTableCell10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell10.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_4_KUBATUR]")})
        XrTableCell10.Name = "XrTableCell10"
        XrTableCell10.StylePriority.UseBorders = False
        XrTableCell10.TextFormatString = "{0:N2}"
        XrTableCell10.Weight = 0.63930774827891132R
        XrTableCell10.WordWrap = False
        '
        'XrTableCell11
        '
        XrTableCell11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell11.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_5_STUCK]")})
        XrTableCell11.Name = "XrTableCell11"
        XrTableCell11.StylePriority.UseBorders = False
        XrTableCell11.TextFormatString = "{0:N0}"
        XrTableCell11.Weight = 0.36069225172108865R
        XrTableCell11.WordWrap = False
        '
        'XrTableCell12
        '
        XrTableCell12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell12.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_5_KUBATUR]")})
        XrTableCell12.Name = "XrTableCell12"
        XrTableCell12.StylePriority.UseBorders = False
        XrTableCell12.TextFormatString = "{0:N2}"
        XrTableCell12.Weight = 0.63930774827891132R
        XrTableCell12.WordWrap = False
        '
        'XrTableCell13
        '
        XrTableCell13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell13.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_6_STUCK]")})
        XrTableCell13.Name = "XrTableCell13"
        XrTableCell13.StylePriority.UseBorders = False
        XrTableCell13.TextFormatString = "{0:N0}"
        XrTableCell13.Weight = 0.36069225172108865R
        XrTableCell13.WordWrap = False
        '
        'XrTableCell14
        '
        XrTableCell14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell14.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_6_KUBATUR]")})
        XrTableCell14.Name = "XrTableCell14"
        XrTableCell14.StylePriority.UseBorders = False
        XrTableCell14.TextFormatString = "{0:N2}"
        XrTableCell14.Weight = 0.63930774827891132R
        XrTableCell14.WordWrap = False
        '
        'XrTableCell15
        '
        XrTableCell15.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell15.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_7_STUCK]")})
        XrTableCell15.Name = "XrTableCell15"
        XrTableCell15.StylePriority.UseBorders = False
        XrTableCell15.TextFormatString = "{0:N0}"
        XrTableCell15.Weight = 0.36069225172108865R
        XrTableCell15.WordWrap = False
        '
        'XrTableCell16
        '
        XrTableCell16.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell16.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_7_KUBATUR]")})
        XrTableCell16.Name = "XrTableCell16"
        XrTableCell16.StylePriority.UseBorders = False
        XrTableCell16.TextFormatString = "{0:N2}"
        XrTableCell16.Weight = 0.63930774827891132R
        XrTableCell16.WordWrap = False
        '
        'XrTableCell17
        '
        XrTableCell17.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell17.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_8_STUCK]")})
        XrTableCell17.Name = "XrTableCell17"
        XrTableCell17.StylePriority.UseBorders = False
        XrTableCell17.TextFormatString = "{0:N0}"
        XrTableCell17.Weight = 0.36069225172108865R
        XrTableCell17.WordWrap = False
        '
        'XrTableCell18
        '
        XrTableCell18.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell18.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_8_KUBATUR]")})
        XrTableCell18.Name = "XrTableCell18"
        XrTableCell18.StylePriority.UseBorders = False
        XrTableCell18.TextFormatString = "{0:N2}"
        XrTableCell18.Weight = 0.63930774827891132R
        XrTableCell18.WordWrap = False
        '
        'XrTableCell20
        '
        XrTableCell20.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell20.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_9_STUCK]")})
        XrTableCell20.Name = "XrTableCell20"
        XrTableCell20.StylePriority.UseBorders = False
        XrTableCell20.TextFormatString = "{0:N0}"
        XrTableCell20.Weight = 0.36069225172108865R
        XrTableCell20.WordWrap = False
        '
        'XrTableCell21
        '
        XrTableCell21.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell21.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_9_KUBATUR]")})
        XrTableCell21.Name = "XrTableCell21"
        XrTableCell21.StylePriority.UseBorders = False
        XrTableCell21.TextFormatString = "{0:N2}"
        XrTableCell21.Weight = 0.63930774827891132R
        XrTableCell21.WordWrap = False
        '
        'XrTableCell22
        '
        XrTableCell22.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell22.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_10_STUCK]")})
        XrTableCell22.Name = "XrTableCell22"
        XrTableCell22.StylePriority.UseBorders = False
        XrTableCell22.TextFormatString = "{0:N0}"
        XrTableCell22.Weight = 0.36069225172108865R
        XrTableCell22.WordWrap = False
        '
        'XrTableCell23
        '
        XrTableCell23.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell23.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_10_KUBATUR]")})
        XrTableCell23.Name = "XrTableCell23"
        XrTableCell23.StylePriority.UseBorders = False
        XrTableCell23.TextFormatString = "{0:N2}"
        XrTableCell23.Weight = 0.63930774827891132R
        XrTableCell23.WordWrap = False
        '
        'XrTableCell24
        '
        XrTableCell24.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell24.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_11_STUCK]")})
        XrTableCell24.Name = "XrTableCell24"
        XrTableCell24.StylePriority.UseBorders = False
        XrTableCell24.TextFormatString = "{0:N0}"
        XrTableCell24.Weight = 0.36069225172108865R
        XrTableCell24.WordWrap = False
        '
        'XrTableCell25
        '
        XrTableCell25.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell25.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_11_KUBATUR]")})
        XrTableCell25.Name = "XrTableCell25"
        XrTableCell25.StylePriority.UseBorders = False
        XrTableCell25.TextFormatString = "{0:N2}"
        XrTableCell25.Weight = 0.63930774827891132R
        XrTableCell25.WordWrap = False
        '
        'XrTableCell27
        '
        XrTableCell27.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell27.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_12_STUCK]")})
        XrTableCell27.Name = "XrTableCell27"
        XrTableCell27.StylePriority.UseBorders = False
        XrTableCell27.TextFormatString = "{0:N0}"
        XrTableCell27.Weight = 0.36069225172108865R
        XrTableCell27.WordWrap = False
        '
        'XrTableCell28
        '
        XrTableCell28.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right
        XrTableCell28.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_12_KUBATUR]")})
        XrTableCell28.Name = "XrTableCell28"
        XrTableCell28.StylePriority.UseBorders = False
        XrTableCell28.TextFormatString = "{0:N2}"
        XrTableCell28.Weight = 0.63930774827891132R
        XrTableCell28.WordWrap = False
        '
        'XrTableRow2
        '
        XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell29, XrTableCell30, XrTableCell31, XrTableCell111, XrTableCell112, XrTableCell113, XrTableCell144, XrTableCell145, XrTableCell146, XrTableCell147, XrTableCell148, XrTableCell149, XrTableCell150, XrTableCell151, XrTableCell152, XrTableCell153, XrTableCell154, XrTableCell155, XrTableCell156, XrTableCell157, XrTableCell158, XrTableCell159, XrTableCell160, XrTableCell161, XrTableCell162})
        XrTableRow2.Name = "XrTableRow2"
        XrTableRow2.Weight = 0.7999999999999999R
        '
        'XrTableCell29
        '
        XrTableCell29.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell29.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell29.Name = "XrTableCell29"
        XrTableCell29.StylePriority.UseBorders = False
        XrTableCell29.StylePriority.UseFont = False
        XrTableCell29.StylePriority.UseTextAlignment = False
        XrTableCell29.Text = "%"
        XrTableCell29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        XrTableCell29.Weight = 1.0R
        '
        'XrTableCell30
        '
        XrTableCell30.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell30.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_1_STUCK]")})
        XrTableCell30.Name = "XrTableCell30"
        XrTableCell30.StylePriority.UseBorders = False
        XrTableCell30.Text = "XrTableCell30"
        XrTableCell30.TextFormatString = "{0:0%}"
        XrTableCell30.Weight = 0.36065629935911369R
        XrTableCell30.WordWrap = False
        '
        'XrTableCell31
        '
        XrTableCell31.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell31.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_1_KUB]")})
        XrTableCell31.Name = "XrTableCell31"
        XrTableCell31.StylePriority.UseBorders = False
        XrTableCell31.Text = "XrTableCell31"
        XrTableCell31.TextFormatString = "{0:0%}"
        XrTableCell31.Weight = 0.63934370064088629R
        XrTableCell31.WordWrap = False
        '
        'XrTableCell111
        '
        XrTableCell111.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell111.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_2_STUCK]")})
        XrTableCell111.Name = "XrTableCell111"
        XrTableCell111.StylePriority.UseBorders = False
        XrTableCell111.Text = "XrTableCell111"
        XrTableCell111.TextFormatString = "{0:0%}"
        XrTableCell111.Weight = 0.36069225172108865R
        XrTableCell111.WordWrap = False
        '
        'XrTableCell112
        '
        XrTableCell112.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell112.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_2_KUB]")})
        XrTableCell112.Name = "XrTableCell112"
        XrTableCell112.StylePriority.UseBorders = False
        XrTableCell112.Text = "XrTableCell112"
        XrTableCell112.TextFormatString = "{0:0%}"
        XrTableCell112.Weight = 0.63930774827891132R
        XrTableCell112.WordWrap = False
        '
        'XrTableCell113
        '
        XrTableCell113.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell113.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_3_STUCK]")})
        XrTableCell113.Name = "XrTableCell113"
        XrTableCell113.StylePriority.UseBorders = False
        XrTableCell113.Text = "XrTableCell113"
        XrTableCell113.TextFormatString = "{0:0%}"
        XrTableCell113.Weight = 0.36069225172108865R
        XrTableCell113.WordWrap = False
        '
        'XrTableCell144
        '
        XrTableCell144.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell144.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_3_KUB]")})
        XrTableCell144.Name = "XrTableCell144"
        XrTableCell144.StylePriority.UseBorders = False
        XrTableCell144.Text = "XrTableCell144"
        XrTableCell144.TextFormatString = "{0:0%}"
        XrTableCell144.Weight = 0.63930774827891132R
        XrTableCell144.WordWrap = False
        '
        'XrTableCell145
        '
        XrTableCell145.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell145.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_4_STUCK]")})
        XrTableCell145.Name = "XrTableCell145"
        XrTableCell145.StylePriority.UseBorders = False
        XrTableCell145.Text = "XrTableCell145"
        XrTableCell145.TextFormatString = "{0:0%}"
        XrTableCell145.Weight = 0.36069225172108865R
        XrTableCell145.WordWrap = False
        '
        'XrTableCell146
        '
        XrTableCell146.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell146.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_4_KUB]")})
        XrTableCell146.Name = "XrTableCell146"
        XrTableCell146.StylePriority.UseBorders = False
        XrTableCell146.Text = "XrTableCell146"
        XrTableCell146.TextFormatString = "{0:0%}"
        XrTableCell146.Weight = 0.63930774827891132R
        XrTableCell146.WordWrap = False
        '
        'XrTableCell147
        '
        XrTableCell147.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell147.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_5_STUCK]")})
        XrTableCell147.Name = "XrTableCell147"
        XrTableCell147.StylePriority.UseBorders = False
        XrTableCell147.Text = "XrTableCell147"
        XrTableCell147.TextFormatString = "{0:0%}"
        XrTableCell147.Weight = 0.36069225172108865R
        XrTableCell147.WordWrap = False
        '
        'XrTableCell148
        '
        XrTableCell148.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell148.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_5_KUB]")})
        XrTableCell148.Name = "XrTableCell148"
        XrTableCell148.StylePriority.UseBorders = False
        XrTableCell148.Text = "XrTableCell148"
        XrTableCell148.TextFormatString = "{0:0%}"
        XrTableCell148.Weight = 0.63930774827891132R
        XrTableCell148.WordWrap = False
        '
        'XrTableCell149
        '
        XrTableCell149.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell149.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_6_STUCK]")})
        XrTableCell149.Name = "XrTableCell149"
        XrTableCell149.StylePriority.UseBorders = False
        XrTableCell149.Text = "XrTableCell149"
        XrTableCell149.TextFormatString = "{0:0%}"
        XrTableCell149.Weight = 0.36069225172108865R
        XrTableCell149.WordWrap = False
        '
        'XrTableCell150
        '
        XrTableCell150.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell150.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_6_KUB]")})
        XrTableCell150.Name = "XrTableCell150"
        XrTableCell150.StylePriority.UseBorders = False
        XrTableCell150.Text = "XrTableCell150"
        XrTableCell150.TextFormatString = "{0:0%}"
        XrTableCell150.Weight = 0.63930774827891132R
        XrTableCell150.WordWrap = False
        '
        'XrTableCell151
        '
        XrTableCell151.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell151.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_7_STUCK]")})
        XrTableCell151.Name = "XrTableCell151"
        XrTableCell151.StylePriority.UseBorders = False
        XrTableCell151.Text = "XrTableCell151"
        XrTableCell151.TextFormatString = "{0:0%}"
        XrTableCell151.Weight = 0.36069225172108865R
        XrTableCell151.WordWrap = False
        '
        'XrTableCell152
        '
        XrTableCell152.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell152.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_7_KUB]")})
        XrTableCell152.Name = "XrTableCell152"
        XrTableCell152.StylePriority.UseBorders = False
        XrTableCell152.Text = "XrTableCell152"
        XrTableCell152.TextFormatString = "{0:0%}"
        XrTableCell152.Weight = 0.63930774827891132R
        XrTableCell152.WordWrap = False
        '
        'XrTableCell153
        '
        XrTableCell153.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell153.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_8_STUCK]")})
        XrTableCell153.Name = "XrTableCell153"
        XrTableCell153.StylePriority.UseBorders = False
        XrTableCell153.Text = "XrTableCell153"
        XrTableCell153.TextFormatString = "{0:0%}"
        XrTableCell153.Weight = 0.36069225172108865R
        XrTableCell153.WordWrap = False
        '
        'XrTableCell154
        '
        XrTableCell154.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell154.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_8_KUB]")})
        XrTableCell154.Name = "XrTableCell154"
        XrTableCell154.StylePriority.UseBorders = False
        XrTableCell154.Text = "XrTableCell154"
        XrTableCell154.TextFormatString = "{0:0%}"
        XrTableCell154.Weight = 0.63930774827891132R
        XrTableCell154.WordWrap = False
        '
        'XrTableCell155
        '
        XrTableCell155.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell155.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_9_STUCK]")})
        XrTableCell155.Name = "XrTableCell155"
        XrTableCell155.StylePriority.UseBorders = False
        XrTableCell155.Text = "XrTableCell155"
        XrTableCell155.TextFormatString = "{0:0%}"
        XrTableCell155.Weight = 0.36069225172108865R
        XrTableCell155.WordWrap = False
        '
        'XrTableCell156
        '
        XrTableCell156.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell156.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_9_KUB]")})
        XrTableCell156.Name = "XrTableCell156"
        XrTableCell156.StylePriority.UseBorders = False
        XrTableCell156.Text = "XrTableCell156"
        XrTableCell156.TextFormatString = "{0:0%}"
        XrTableCell156.Weight = 0.63930774827891132R
        XrTableCell156.WordWrap = False
        '
        'XrTableCell157
        '
        XrTableCell157.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell157.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_10_STUCK]")})
        XrTableCell157.Name = "XrTableCell157"
        XrTableCell157.StylePriority.UseBorders = False
        XrTableCell157.Text = "XrTableCell157"
        XrTableCell157.TextFormatString = "{0:0%}"
        XrTableCell157.Weight = 0.36069225172108865R
        XrTableCell157.WordWrap = False
        '
        'XrTableCell158
        '
        XrTableCell158.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell158.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_10_KUB]")})
        XrTableCell158.Name = "XrTableCell158"
        XrTableCell158.StylePriority.UseBorders = False
        XrTableCell158.Text = "XrTableCell158"
        XrTableCell158.TextFormatString = "{0:0%}"
        XrTableCell158.Weight = 0.63930774827891132R
        XrTableCell158.WordWrap = False
        '
        'XrTableCell159
        '
        XrTableCell159.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell159.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_11_STUCK]")})
        XrTableCell159.Name = "XrTableCell159"
        XrTableCell159.StylePriority.UseBorders = False
        XrTableCell159.Text = "XrTableCell159"
        XrTableCell159.TextFormatString = "{0:0%}"
        XrTableCell159.Weight = 0.36069225172108865R
        XrTableCell159.WordWrap = False
        '
        'XrTableCell160
        '
        XrTableCell160.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell160.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_11_KUB]")})
        XrTableCell160.Name = "XrTableCell160"
        XrTableCell160.StylePriority.UseBorders = False
        XrTableCell160.Text = "XrTableCell160"
        XrTableCell160.TextFormatString = "{0:0%}"
        XrTableCell160.Weight = 0.63930774827891132R
        XrTableCell160.WordWrap = False
        '
        'XrTableCell161
        '
        XrTableCell161.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell161.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_12_STUCK]")})
        XrTableCell161.Name = "XrTableCell161"
        XrTableCell161.StylePriority.UseBorders = False
        XrTableCell161.Text = "XrTableCell161"
        XrTableCell161.TextFormatString = "{0:0%}"
        XrTableCell161.Weight = 0.36069225172108865R
        XrTableCell161.WordWrap = False
        '
        'XrTableCell162
        '
        XrTableCell162.Borders = DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom
        XrTableCell162.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERCENT_STUFE_12_KUB]")})
        XrTableCell162.Name = "XrTableCell162"
        XrTableCell162.StylePriority.UseBorders = False
        XrTableCell162.Text = "XrTableCell162"
        XrTableCell162.TextFormatString = "{0:0%}"
        XrTableCell162.Weight = 0.63930774827891132R
        XrTableCell162.WordWrap = False

    End Sub

End Class
