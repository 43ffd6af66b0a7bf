Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Microsoft Windows Form Designer
    'It can be modified using the Microsoft Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.XrTableCell138.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_24_STUCK]")})
        Me.XrTableCell138.Name = "XrTableCell138"
        Me.XrTableCell138.StylePriority.UseBorders = False
        Me.XrTableCell138.TextFormatString = "{0:N0}"
        Me.XrTableCell138.Weight = 0.36683708693297586R
        '
        'XrTableCell139
        '
        Me.XrTableCell139.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell139.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_24_KUBATUR]")})
        Me.XrTableCell139.Name = "XrTableCell139"
        Me.XrTableCell139.StylePriority.UseBorders = False
        Me.XrTableCell139.TextFormatString = "{0:N2}"
        Me.XrTableCell139.Weight = 0.63316291306702409R
        '
        'XrTableCell140
        '
        Me.XrTableCell140.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell140.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_STUCK]")})
        Me.XrTableCell140.Name = "XrTableCell140"
        Me.XrTableCell140.StyleName = "repStyle_BcgColor"
        Me.XrTableCell140.StylePriority.UseBorders = False
        Me.XrTableCell140.TextFormatString = "{0:N0}"
        Me.XrTableCell140.Weight = 0.88461306565715633R
        '
        'XrTableCell141
        '
        Me.XrTableCell141.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell141.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUM_KUBATUR]")})
        Me.XrTableCell141.Name = "XrTableCell141"
        Me.XrTableCell141.StyleName = "repStyle_BcgColor"
        Me.XrTableCell141.StylePriority.UseBorders = False
        Me.XrTableCell141.TextFormatString = "{0:N2}"
        Me.XrTableCell141.Weight = 0.88461306565715633R
        '
        'XrTableCell142
        '
        Me.XrTableCell142.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell142.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AVG_KUBATUR]")})
        Me.XrTableCell142.Name = "XrTableCell142"
        Me.XrTableCell142.StyleName = "repStyle_BcgColor"
        Me.XrTableCell142.StylePriority.UseBorders = False
        Me.XrTableCell142.TextFormatString = "{0:N2}"
        Me.XrTableCell142.Weight = 0.88461306565715633R
        '
        'XrTableCell143
        '
        Me.XrTableCell143.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell143.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AVG_DM]")})
        Me.XrTableCell143.Name = "XrTableCell143"
        Me.XrTableCell143.StyleName = "repStyle_BcgColor"
        Me.XrTableCell143.StylePriority.UseBorders = False
        Me.XrTableCell143.TextFormatString = "{0:N0}"
        Me.XrTableCell143.Weight = 0.88461306565715633R
        '
        'xrtData1
        '
        Me.xrtData1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtData1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtData1.Name = "xrtData1"
        Me.xrtData1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.xrtData1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.xrtData1.SizeF = New System.Drawing.SizeF(1119.0!, 20.0!)
        Me.xrtData1.StylePriority.UseFont = False
        Me.xrtData1.StylePriority.UsePadding = False
        Me.xrtData1.StylePriority.UseTextAlignment = False
        Me.xrtData1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell32, Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35, Me.XrTableCell36, Me.XrTableCell37, Me.XrTableCell38, Me.XrTableCell39, Me.XrTableCell40, Me.XrTableCell41, Me.XrTableCell42, Me.XrTableCell43, Me.XrTableCell44, Me.XrTableCell45, Me.XrTableCell46, Me.XrTableCell47, Me.XrTableCell48, Me.XrTableCell49, Me.XrTableCell50, Me.XrTableCell101, Me.XrTableCell102, Me.XrTableCell103, Me.XrTableCell104, Me.XrTableCell105, Me.XrTableCell110})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 0.8R
        '
        'XrTableCell32
        '
        Me.XrTableCell32.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell32.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HA]")})
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.StylePriority.UseBorders = False
        Me.XrTableCell32.StylePriority.UseTextAlignment = False
        Me.XrTableCell32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell32.Weight = 1.0R
        '
        'XrTableCell33
        '
        Me.XrTableCell33.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell33.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_1_STUCK]")})
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.StylePriority.UseBorders = False
        Me.XrTableCell33.TextFormatString = "{0:N0}"
        Me.XrTableCell33.Weight = 0.36065629935911371R
        '
        'XrTableCell34
        '
        Me.XrTableCell34.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell34.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_1_KUBATUR]")})
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseBorders = False
        Me.XrTableCell34.TextFormatString = "{0:N2}"
        Me.XrTableCell34.Weight = 0.63934370064088629R
        '
        'XrTableCell35
        '
        Me.XrTableCell35.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell35.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_2_STUCK]")})
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.StylePriority.UseBorders = False
        Me.XrTableCell35.TextFormatString = "{0:N0}"
        Me.XrTableCell35.Weight = 0.360692251721088R
        '
        'XrTableCell36
        '
        Me.XrTableCell36.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell36.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_2_KUBATUR]")})
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.StylePriority.UseBorders = False
        Me.XrTableCell36.TextFormatString = "{0:N2}"
        Me.XrTableCell36.Weight = 0.63930774827891132R
        '
        'XrTableCell37
        '
        Me.XrTableCell37.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell37.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_3_STUCK]")})
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.StylePriority.UseBorders = False
        Me.XrTableCell37.TextFormatString = "{0:N0}"
        Me.XrTableCell37.Weight = 0.360692251721088R
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell38.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_3_KUBATUR]")})
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseBorders = False
        Me.XrTableCell38.TextFormatString = "{0:N2}"
        Me.XrTableCell38.Weight = 0.63930774827891132R
        '
        'XrTableCell39
        '
        Me.XrTableCell39.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell39.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_4_STUCK]")})
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.StylePriority.UseBorders = False
        Me.XrTableCell39.TextFormatString = "{0:N0}"
        Me.XrTableCell39.Weight = 0.360692251721088R
        '
        'XrTableCell40
        '
        Me.XrTableCell40.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell40.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_4_KUBATUR]")})
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.StylePriority.UseBorders = False
        Me.XrTableCell40.TextFormatString = "{0:N2}"
        Me.XrTableCell40.Weight = 0.63930774827891132R
        '
        'XrTableCell41
        '
        Me.XrTableCell41.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell41.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_5_STUCK]")})
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.StylePriority.UseBorders = False
        Me.XrTableCell41.TextFormatString = "{0:N0}"
        Me.XrTableCell41.Weight = 0.360692251721088R
        '
        'XrTableCell42
        '
        Me.XrTableCell42.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell42.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_5_KUBATUR]")})
        Me.XrTableCell42.Name = "XrTableCell42"
        Me.XrTableCell42.StylePriority.UseBorders = False
        Me.XrTableCell42.TextFormatString = "{0:N2}"
        Me.XrTableCell42.Weight = 0.63930774827891132R
        '
        'XrTableCell43
        '
        Me.XrTableCell43.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell43.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_6_STUCK]")})
        Me.XrTableCell43.Name = "XrTableCell43"
        Me.XrTableCell43.StylePriority.UseBorders = False
        Me.XrTableCell43.TextFormatString = "{0:N0}"
        Me.XrTableCell43.Weight = 0.360692251721088R
        '
        'XrTableCell44
        '
        Me.XrTableCell44.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell44.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_6_KUBATUR]")})
        Me.XrTableCell44.Name = "XrTableCell44"
        Me.XrTableCell44.StylePriority.UseBorders = False
        Me.XrTableCell44.TextFormatString = "{0:N2}"
        Me.XrTableCell44.Weight = 0.63930774827891132R
        '
        'XrTableCell45
        '
        Me.XrTableCell45.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell45.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_7_STUCK]")})
        Me.XrTableCell45.Name = "XrTableCell45"
        Me.XrTableCell45.StylePriority.UseBorders = False
        Me.XrTableCell45.TextFormatString = "{0:N0}"
        Me.XrTableCell45.Weight = 0.360692251721088R
        '
        'XrTableCell46
        '
        Me.XrTableCell46.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell46.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_7_KUBATUR]")})
        Me.XrTableCell46.Name = "XrTableCell46"
        Me.XrTableCell46.StylePriority.UseBorders = False
        Me.XrTableCell46.TextFormatString = "{0:N2}"
        Me.XrTableCell46.Weight = 0.63930774827891132R
        '
        'XrTableCell47
        '
        Me.XrTableCell47.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell47.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_8_STUCK]")})
        Me.XrTableCell47.Name = "XrTableCell47"
        Me.XrTableCell47.StylePriority.UseBorders = False
        Me.XrTableCell47.TextFormatString = "{0:N0}"
        Me.XrTableCell47.Weight = 0.360692251721088R
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell48.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_8_KUBATUR]")})
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.StylePriority.UseBorders = False
        Me.XrTableCell48.TextFormatString = "{0:N2}"
        Me.XrTableCell48.Weight = 0.63930774827891132R
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell49.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_9_STUCK]")})
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.StylePriority.UseBorders = False
        Me.XrTableCell49.TextFormatString = "{0:N0}"
        Me.XrTableCell49.Weight = 0.360692251721088R
        '
        'XrTableCell50
        '
        Me.XrTableCell50.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell50.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_9_KUBATUR]")})
        Me.XrTableCell50.Name = "XrTableCell50"
        Me.XrTableCell50.StylePriority.UseBorders = False
        Me.XrTableCell50.TextFormatString = "{0:N2}"
        Me.XrTableCell50.Weight = 0.63930774827891132R
        '
        'XrTableCell101
        '
        Me.XrTableCell101.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell101.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_10_STUCK]")})
        Me.XrTableCell101.Name = "XrTableCell101"
        Me.XrTableCell101.StylePriority.UseBorders = False
        Me.XrTableCell101.TextFormatString = "{0:N0}"
        Me.XrTableCell101.Weight = 0.360692251721088R
        '
        'XrTableCell102
        '
        Me.XrTableCell102.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell102.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_10_KUBATUR]")})
        Me.XrTableCell102.Name = "XrTableCell102"
        Me.XrTableCell102.StylePriority.UseBorders = False
        Me.XrTableCell102.TextFormatString = "{0:N2}"
        Me.XrTableCell102.Weight = 0.63930774827891132R
        '
        'XrTableCell103
        '
        Me.XrTableCell103.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell103.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_11_STUCK]")})
        Me.XrTableCell103.Name = "XrTableCell103"
        Me.XrTableCell103.StylePriority.UseBorders = False
        Me.XrTableCell103.TextFormatString = "{0:N0}"
        Me.XrTableCell103.Weight = 0.360692251721088R
        '
        'XrTableCell104
        '
        Me.XrTableCell104.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell104.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_11_KUBATUR]")})
        Me.XrTableCell104.Name = "XrTableCell104"
        Me.XrTableCell104.StylePriority.UseBorders = False
        Me.XrTableCell104.TextFormatString = "{0:N2}"
        Me.XrTableCell104.Weight = 0.63930774827891132R
        '
        'XrTableCell105
        '
        Me.XrTableCell105.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell105.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_12_STUCK]")})
        Me.XrTableCell105.Name = "XrTableCell105"
        Me.XrTableCell105.StylePriority.UseBorders = False
        Me.XrTableCell105.TextFormatString = "{0:N0}"
        Me.XrTableCell105.Weight = 0.360692251721088R
        '
        'XrTableCell110
        '
        Me.XrTableCell110.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell110.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_12_KUBATUR]")})
        Me.XrTableCell110.Name = "XrTableCell110"
        Me.XrTableCell110.StylePriority.UseBorders = False
        Me.XrTableCell110.TextFormatString = "{0:N2}"
        Me.XrTableCell110.Weight = 0.63930774827891132R
        '
        'ghDMCaption
        '
        Me.ghDMCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtCaption, Me.xrtCaption2})
        Me.ghDMCaption.HeightF = 75.0!
        Me.ghDMCaption.Name = "ghDMCaption"
        Me.ghDMCaption.RepeatEveryPage = True
        '
        'xrtCaption
        '
        Me.xrtCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtCaption.Name = "xrtCaption"
        Me.xrtCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.xrtCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtRowCapHeader, Me.xrtRowCapStufe, Me.XrTableRow4, Me.xrtRowCapDM})
        Me.xrtCaption.SizeF = New System.Drawing.SizeF(1119.0!, 75.0!)
        Me.xrtCaption.StylePriority.UseFont = False
        Me.xrtCaption.StylePriority.UsePadding = False
        Me.xrtCaption.StylePriority.UseTextAlignment = False
        Me.xrtCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrtRowCapHeader
        '
        Me.xrtRowCapHeader.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell99, Me.XrTableCell118})
        Me.xrtRowCapHeader.Name = "xrtRowCapHeader"
        Me.xrtRowCapHeader.Weight = 0.79999994073912613R
        '
        'XrTableCell99
        '
        Me.XrTableCell99.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell99.Name = "XrTableCell99"
        Me.XrTableCell99.StylePriority.UseBorders = False
        Me.XrTableCell99.Weight = 1.0R
        '
        'XrTableCell118
        '
        Me.XrTableCell118.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell118.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell118.Name = "XrTableCell118"
        Me.XrTableCell118.StylePriority.UseBorders = False
        Me.XrTableCell118.StylePriority.UseFont = False
        Me.XrTableCell118.Text = "Stufe"
        Me.XrTableCell118.Weight = 12.0R
        '
        'xrtRowCapStufe
        '
        Me.xrtRowCapStufe.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell74, Me.XrTableCell76, Me.XrTableCell78, Me.XrTableCell80, Me.XrTableCell82, Me.XrTableCell84, Me.XrTableCell86, Me.XrTableCell88, Me.XrTableCell90, Me.XrTableCell92, Me.XrTableCell94, Me.XrTableCell96, Me.XrTableCell98})
        Me.xrtRowCapStufe.Name = "xrtRowCapStufe"
        Me.xrtRowCapStufe.Weight = 0.79999994073912623R
        '
        'XrTableCell74
        '
        Me.XrTableCell74.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell74.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell74.Name = "XrTableCell74"
        Me.XrTableCell74.StylePriority.UseBorders = False
        Me.XrTableCell74.StylePriority.UseFont = False
        Me.XrTableCell74.Text = "Baumart"
        Me.XrTableCell74.Weight = 1.0R
        '
        'XrTableCell76
        '
        Me.XrTableCell76.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell76.Name = "XrTableCell76"
        Me.XrTableCell76.StylePriority.UseBorders = False
        Me.XrTableCell76.Text = "1"
        Me.XrTableCell76.Weight = 1.0R
        '
        'XrTableCell78
        '
        Me.XrTableCell78.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell78.Name = "XrTableCell78"
        Me.XrTableCell78.StylePriority.UseBorders = False
        Me.XrTableCell78.Text = "2"
        Me.XrTableCell78.Weight = 1.0R
        '
        'XrTableCell80
        '
        Me.XrTableCell80.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell80.Name = "XrTableCell80"
        Me.XrTableCell80.StylePriority.UseBorders = False
        Me.XrTableCell80.Text = "3"
        Me.XrTableCell80.Weight = 1.0R
        '
        'XrTableCell82
        '
        Me.XrTableCell82.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell82.Name = "XrTableCell82"
        Me.XrTableCell82.StylePriority.UseBorders = False
        Me.XrTableCell82.Text = "4"
        Me.XrTableCell82.Weight = 1.0R
        '
        'XrTableCell84
        '
        Me.XrTableCell84.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell84.Name = "XrTableCell84"
        Me.XrTableCell84.StylePriority.UseBorders = False
        Me.XrTableCell84.Text = "5"
        Me.XrTableCell84.Weight = 1.0R
        '
        'XrTableCell86
        '
        Me.XrTableCell86.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell86.Name = "XrTableCell86"
        Me.XrTableCell86.StylePriority.UseBorders = False
        Me.XrTableCell86.Text = "6"
        Me.XrTableCell86.Weight = 1.0R
        '
        'XrTableCell88
        '
        Me.XrTableCell88.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell88.Name = "XrTableCell88"
        Me.XrTableCell88.StylePriority.UseBorders = False
        Me.XrTableCell88.Text = "7"
        Me.XrTableCell88.Weight = 1.0R
        '
        'XrTableCell90
        '
        Me.XrTableCell90.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell90.Name = "XrTableCell90"
        Me.XrTableCell90.StylePriority.UseBorders = False
        Me.XrTableCell90.Text = "8"
        Me.XrTableCell90.Weight = 1.0R
        '
        'XrTableCell92
        '
        Me.XrTableCell92.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell92.Name = "XrTableCell92"
        Me.XrTableCell92.StylePriority.UseBorders = False
        Me.XrTableCell92.Text = "9"
        Me.XrTableCell92.Weight = 1.0R
        '
        'XrTableCell94
        '
        Me.XrTableCell94.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell94.Name = "XrTableCell94"
        Me.XrTableCell94.StylePriority.UseBorders = False
        Me.XrTableCell94.Text = "10"
        Me.XrTableCell94.Weight = 1.0R
        '
        'XrTableCell96
        '
        Me.XrTableCell96.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell96.Name = "XrTableCell96"
        Me.XrTableCell96.StylePriority.UseBorders = False
        Me.XrTableCell96.Text = "11"
        Me.XrTableCell96.Weight = 1.0R
        '
        'XrTableCell98
        '
        Me.XrTableCell98.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTableCell98.Name = "XrTableCell98"
        Me.XrTableCell98.StylePriority.UseBorders = False
        Me.XrTableCell98.Text = "12"
        Me.XrTableCell98.Weight = 1.0R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell75, Me.XrTableCell77, Me.XrTableCell79, Me.XrTableCell81, Me.XrTableCell83, Me.XrTableCell85, Me.XrTableCell87, Me.XrTableCell89, Me.XrTableCell91, Me.XrTableCell93, Me.XrTableCell95, Me.XrTableCell97, Me.XrTableCell100})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 0.59999992228664773R
        '
        'XrTableCell75
        '
        Me.XrTableCell75.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell75.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableCell75.Name = "XrTableCell75"
        Me.XrTableCell75.StylePriority.UseBorders = False
        Me.XrTableCell75.StylePriority.UseFont = False
        Me.XrTableCell75.Weight = 1.0R
        '
        'XrTableCell77
        '
        Me.XrTableCell77.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell77.Name = "XrTableCell77"
        Me.XrTableCell77.StylePriority.UseBorders = False
        Me.XrTableCell77.Text = "18 cm"
        Me.XrTableCell77.Weight = 1.0R
        '
        'XrTableCell79
        '
        Me.XrTableCell79.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell79.Name = "XrTableCell79"
        Me.XrTableCell79.StylePriority.UseBorders = False
        Me.XrTableCell79.Text = "22 cm"
        Me.XrTableCell79.Weight = 1.0R
        '
        'XrTableCell81
        '
        Me.XrTableCell81.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell81.Name = "XrTableCell81"
        Me.XrTableCell81.StylePriority.UseBorders = False
        Me.XrTableCell81.Text = "26 cm"
        Me.XrTableCell81.Weight = 1.0R
        '
        'XrTableCell83
        '
        Me.XrTableCell83.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell83.Name = "XrTableCell83"
        Me.XrTableCell83.StylePriority.UseBorders = False
        Me.XrTableCell83.Text = "30 cm"
        Me.XrTableCell83.Weight = 1.0R
        '
        'XrTableCell85
        '
        Me.XrTableCell85.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell85.Name = "XrTableCell85"
        Me.XrTableCell85.StylePriority.UseBorders = False
        Me.XrTableCell85.Text = "34 cm"
        Me.XrTableCell85.Weight = 1.0R
        '
        'XrTableCell87
        '
        Me.XrTableCell87.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell87.Name = "XrTableCell87"
        Me.XrTableCell87.StylePriority.UseBorders = False
        Me.XrTableCell87.Text = "38 cm"
        Me.XrTableCell87.Weight = 1.0R
        '
        'XrTableCell89
        '
        Me.XrTableCell89.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell89.Name = "XrTableCell89"
        Me.XrTableCell89.StylePriority.UseBorders = False
        Me.XrTableCell89.Text = "42 cm"
        Me.XrTableCell89.Weight = 1.0R
        '
        'XrTableCell91
        '
        Me.XrTableCell91.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell91.Name = "XrTableCell91"
        Me.XrTableCell91.StylePriority.UseBorders = False
        Me.XrTableCell91.Text = "46 cm"
        Me.XrTableCell91.Weight = 1.0R
        '
        'XrTableCell93
        '
        Me.XrTableCell93.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell93.Name = "XrTableCell93"
        Me.XrTableCell93.StylePriority.UseBorders = False
        Me.XrTableCell93.Text = "50 cm"
        Me.XrTableCell93.Weight = 1.0R
        '
        'XrTableCell95
        '
        Me.XrTableCell95.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell95.Name = "XrTableCell95"
        Me.XrTableCell95.StylePriority.UseBorders = False
        Me.XrTableCell95.Text = "54 cm"
        Me.XrTableCell95.Weight = 1.0R
        '
        'XrTableCell97
        '
        Me.XrTableCell97.Borders = DevExpress.XtraPrinting.BorderSide.Right
        Me.XrTableCell97.Name = "XrTableCell97"
        Me.XrTableCell97.StylePriority.UseBorders = False
        Me.XrTableCell97.Text = "58 cm"
        Me.XrTableCell97.Weight = 1.0R
        '
        'XrTableCell100
        '
        Me.XrTableCell100.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell100.Name = "XrTableCell100"
        Me.XrTableCell100.StylePriority.UseBorders = False
        Me.XrTableCell100.Text = "62 cm"
        Me.XrTableCell100.Weight = 1.0R
        '
        'xrtRowCapDM
        '
        Me.xrtRowCapDM.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell19, Me.XrTableCell26, Me.XrTableCell51, Me.XrTableCell52, Me.XrTableCell53, Me.XrTableCell54, Me.XrTableCell55, Me.XrTableCell56, Me.XrTableCell57, Me.XrTableCell58, Me.XrTableCell59, Me.XrTableCell60, Me.XrTableCell61, Me.XrTableCell62, Me.XrTableCell63, Me.XrTableCell64, Me.XrTableCell65, Me.XrTableCell66, Me.XrTableCell67, Me.XrTableCell68, Me.XrTableCell69, Me.XrTableCell70, Me.XrTableCell71, Me.XrTableCell72, Me.XrTableCell73})
        Me.xrtRowCapDM.Name = "xrtRowCapDM"
        Me.xrtRowCapDM.Weight = 0.79999994073912613R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.Weight = 1.0R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell26.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.StylePriority.UseBorders = False
        Me.XrTableCell26.StylePriority.UseFont = False
        Me.XrTableCell26.Text = "St"
        Me.XrTableCell26.Weight = 0.36065629935911371R
        Me.XrTableCell26.WordWrap = False
        '
        'XrTableCell51
        '
        Me.XrTableCell51.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell51.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell51.Name = "XrTableCell51"
        Me.XrTableCell51.StylePriority.UseBorders = False
        Me.XrTableCell51.StylePriority.UseFont = False
        Me.XrTableCell51.Text = "V (fm)"
        Me.XrTableCell51.Weight = 0.63934370064088629R
        Me.XrTableCell51.WordWrap = False
        '
        'XrTableCell52
        '
        Me.XrTableCell52.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell52.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell52.Name = "XrTableCell52"
        Me.XrTableCell52.StylePriority.UseBorders = False
        Me.XrTableCell52.StylePriority.UseFont = False
        Me.XrTableCell52.Text = "St"
        Me.XrTableCell52.Weight = 0.360692251721088R
        Me.XrTableCell52.WordWrap = False
        '
        'XrTableCell53
        '
        Me.XrTableCell53.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell53.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell53.Name = "XrTableCell53"
        Me.XrTableCell53.StylePriority.UseBorders = False
        Me.XrTableCell53.StylePriority.UseFont = False
        Me.XrTableCell53.Text = "V (fm)"
        Me.XrTableCell53.Weight = 0.63930774827891132R
        Me.XrTableCell53.WordWrap = False
        '
        'XrTableCell54
        '
        Me.XrTableCell54.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell54.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell54.Name = "XrTableCell54"
        Me.XrTableCell54.StylePriority.UseBorders = False
        Me.XrTableCell54.StylePriority.UseFont = False
        Me.XrTableCell54.Text = "St"
        Me.XrTableCell54.Weight = 0.360692251721088R
        Me.XrTableCell54.WordWrap = False
        '
        'XrTableCell55
        '
        Me.XrTableCell55.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell55.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell55.Name = "XrTableCell55"
        Me.XrTableCell55.StylePriority.UseBorders = False
        Me.XrTableCell55.StylePriority.UseFont = False
        Me.XrTableCell55.Text = "V (fm)"
        Me.XrTableCell55.Weight = 0.63930774827891132R
        Me.XrTableCell55.WordWrap = False
        '
        'XrTableCell56
        '
        Me.XrTableCell56.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell56.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell56.Name = "XrTableCell56"
        Me.XrTableCell56.StylePriority.UseBorders = False
        Me.XrTableCell56.StylePriority.UseFont = False
        Me.XrTableCell56.Text = "St"
        Me.XrTableCell56.Weight = 0.360692251721088R
        Me.XrTableCell56.WordWrap = False
        '
        'XrTableCell57
        '
        Me.XrTableCell57.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell57.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell57.Name = "XrTableCell57"
        Me.XrTableCell57.StylePriority.UseBorders = False
        Me.XrTableCell57.StylePriority.UseFont = False
        Me.XrTableCell57.Text = "V (fm)"
        Me.XrTableCell57.Weight = 0.63930774827891132R
        Me.XrTableCell57.WordWrap = False
        '
        'XrTableCell58
        '
        Me.XrTableCell58.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell58.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell58.Name = "XrTableCell58"
        Me.XrTableCell58.StylePriority.UseBorders = False
        Me.XrTableCell58.StylePriority.UseFont = False
        Me.XrTableCell58.Text = "St"
        Me.XrTableCell58.Weight = 0.360692251721088R
        Me.XrTableCell58.WordWrap = False
        '
        'XrTableCell59
        '
        Me.XrTableCell59.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell59.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell59.Name = "XrTableCell59"
        Me.XrTableCell59.StylePriority.UseBorders = False
        Me.XrTableCell59.StylePriority.UseFont = False
        Me.XrTableCell59.Text = "V (fm)"
        Me.XrTableCell59.Weight = 0.63930774827891132R
        Me.XrTableCell59.WordWrap = False
        '
        'XrTableCell60
        '
        Me.XrTableCell60.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell60.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell60.Name = "XrTableCell60"
        Me.XrTableCell60.StylePriority.UseBorders = False
        Me.XrTableCell60.StylePriority.UseFont = False
        Me.XrTableCell60.Text = "St"
        Me.XrTableCell60.Weight = 0.360692251721088R
        Me.XrTableCell60.WordWrap = False
        '
        'XrTableCell61
        '
        Me.XrTableCell61.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell61.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell61.Name = "XrTableCell61"
        Me.XrTableCell61.StylePriority.UseBorders = False
        Me.XrTableCell61.StylePriority.UseFont = False
        Me.XrTableCell61.Text = "V (fm)"
        Me.XrTableCell61.Weight = 0.63930774827891132R
        Me.XrTableCell61.WordWrap = False
        '
        'XrTableCell62
        '
        Me.XrTableCell62.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell62.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell62.Name = "XrTableCell62"
        Me.XrTableCell62.StylePriority.UseBorders = False
        Me.XrTableCell62.StylePriority.UseFont = False
        Me.XrTableCell62.Text = "St"
        Me.XrTableCell62.Weight = 0.360692251721088R
        Me.XrTableCell62.WordWrap = False
        '
        'XrTableCell63
        '
        Me.XrTableCell63.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell63.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell63.Name = "XrTableCell63"
        Me.XrTableCell63.StylePriority.UseBorders = False
        Me.XrTableCell63.StylePriority.UseFont = False
        Me.XrTableCell63.Text = "V (fm)"
        Me.XrTableCell63.Weight = 0.63930774827891132R
        Me.XrTableCell63.WordWrap = False
        '
        'XrTableCell64
        '
        Me.XrTableCell64.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell64.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell64.Name = "XrTableCell64"
        Me.XrTableCell64.StylePriority.UseBorders = False
        Me.XrTableCell64.StylePriority.UseFont = False
        Me.XrTableCell64.Text = "St"
        Me.XrTableCell64.Weight = 0.360692251721088R
        Me.XrTableCell64.WordWrap = False
        '
        'XrTableCell65
        '
        Me.XrTableCell65.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell65.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell65.Name = "XrTableCell65"
        Me.XrTableCell65.StylePriority.UseBorders = False
        Me.XrTableCell65.StylePriority.UseFont = False
        Me.XrTableCell65.Text = "V (fm)"
        Me.XrTableCell65.Weight = 0.63930774827891132R
        Me.XrTableCell65.WordWrap = False
        '
        'XrTableCell66
        '
        Me.XrTableCell66.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell66.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell66.Name = "XrTableCell66"
    End Sub

End Class
