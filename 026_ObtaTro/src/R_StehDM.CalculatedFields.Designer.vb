Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Me.XrTableCell233.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell233.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_10_KUBATUR]")})
        Me.XrTableCell233.Name = "XrTableCell233"
        Me.XrTableCell233.StylePriority.UseBorders = False
        Me.XrTableCell233.Text = "XrTableCell158"
        Me.XrTableCell233.TextFormatString = "{0:0%}"
        Me.XrTableCell233.Weight = 0.6393077482789113R
        Me.XrTableCell233.WordWrap = False
        '
        'XrTableCell234
        '
        Me.XrTableCell234.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell234.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_11_STUCK]")})
        Me.XrTableCell234.Name = "XrTableCell234"
        Me.XrTableCell234.StylePriority.UseBorders = False
        Me.XrTableCell234.Text = "XrTableCell159"
        Me.XrTableCell234.TextFormatString = "{0:0%}"
        Me.XrTableCell234.Weight = 0.36069225172108865R
        Me.XrTableCell234.WordWrap = False
        '
        'XrTableCell235
        '
        Me.XrTableCell235.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell235.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_11_KUBATUR]")})
        Me.XrTableCell235.Name = "XrTableCell235"
        Me.XrTableCell235.StylePriority.UseBorders = False
        Me.XrTableCell235.Text = "XrTableCell160"
        Me.XrTableCell235.TextFormatString = "{0:0%}"
        Me.XrTableCell235.Weight = 0.6393077482789113R
        Me.XrTableCell235.WordWrap = False
        '
        'XrTableCell238
        '
        Me.XrTableCell238.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell238.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_12_STUCK]")})
        Me.XrTableCell238.Name = "XrTableCell238"
        Me.XrTableCell238.StylePriority.UseBorders = False
        Me.XrTableCell238.Text = "XrTableCell161"
        Me.XrTableCell238.TextFormatString = "{0:0%}"
        Me.XrTableCell238.Weight = 0.36069225172108865R
        Me.XrTableCell238.WordWrap = False
        '
        'XrTableCell239
        '
        Me.XrTableCell239.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell239.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[tp_STUFE_12_KUBATUR]")})
        Me.XrTableCell239.Name = "XrTableCell239"
        Me.XrTableCell239.StylePriority.UseBorders = False
        Me.XrTableCell239.Text = "XrTableCell162"
        Me.XrTableCell239.TextFormatString = "{0:0%}"
        Me.XrTableCell239.Weight = 0.6393077482789113R
        Me.XrTableCell239.WordWrap = False
        '
        'tp_STUFE_1_STUCK
        '
        Me.tp_STUFE_1_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_1_STUCK.Expression = "Sum([STUFE_1_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_1_STUCK.Name = "tp_STUFE_1_STUCK"
        '
        'tp_STUFE_2_STUCK
        '
        Me.tp_STUFE_2_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_2_STUCK.Expression = "Sum([STUFE_2_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_2_STUCK.Name = "tp_STUFE_2_STUCK"
        '
        'tp_STUFE_3_STUCK
        '
        Me.tp_STUFE_3_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_3_STUCK.Expression = "Sum([STUFE_3_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_3_STUCK.Name = "tp_STUFE_3_STUCK"
        '
        'tp_STUFE_4_STUCK
        '
        Me.tp_STUFE_4_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_4_STUCK.Expression = "Sum([STUFE_4_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_4_STUCK.Name = "tp_STUFE_4_STUCK"
        '
        'tp_STUFE_5_STUCK
        '
        Me.tp_STUFE_5_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_5_STUCK.Expression = "Sum([STUFE_5_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_5_STUCK.Name = "tp_STUFE_5_STUCK"
        '
        'tp_STUFE_6_STUCK
        '
        Me.tp_STUFE_6_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_6_STUCK.Expression = "Sum([STUFE_6_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_6_STUCK.Name = "tp_STUFE_6_STUCK"
        '
        'tp_STUFE_7_STUCK
        '
        Me.tp_STUFE_7_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_7_STUCK.Expression = "Sum([STUFE_7_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_7_STUCK.Name = "tp_STUFE_7_STUCK"
        '
        'tp_STUFE_8_STUCK
        '
        Me.tp_STUFE_8_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_8_STUCK.Expression = "Sum([STUFE_8_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_8_STUCK.Name = "tp_STUFE_8_STUCK"
        '
        'tp_STUFE_9_STUCK
        '
        Me.tp_STUFE_9_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_9_STUCK.Expression = "Sum([STUFE_9_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_9_STUCK.Name = "tp_STUFE_9_STUCK"
        '
        'tp_STUFE_10_STUCK
        '
        Me.tp_STUFE_10_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_10_STUCK.Expression = "Sum([STUFE_10_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_10_STUCK.Name = "tp_STUFE_10_STUCK"
        '
        'tp_STUFE_11_STUCK
        '
        Me.tp_STUFE_11_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_11_STUCK.Expression = "Sum([STUFE_11_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_11_STUCK.Name = "tp_STUFE_11_STUCK"
        '
        'tp_STUFE_12_STUCK
        '
        Me.tp_STUFE_12_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_12_STUCK.Expression = "Sum([STUFE_12_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_12_STUCK.Name = "tp_STUFE_12_STUCK"
        '
        'tp_STUFE_13_STUCK
        '
        Me.tp_STUFE_13_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_13_STUCK.Expression = "Sum([STUFE_13_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_13_STUCK.Name = "tp_STUFE_13_STUCK"
        '
        'tp_STUFE_14_STUCK
        '
        Me.tp_STUFE_14_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_14_STUCK.Expression = "Sum([STUFE_14_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_14_STUCK.Name = "tp_STUFE_14_STUCK"
        '
        'tp_STUFE_15_STUCK
        '
        Me.tp_STUFE_15_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_15_STUCK.Expression = "Sum([STUFE_15_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_15_STUCK.Name = "tp_STUFE_15_STUCK"
        '
        'tp_STUFE_16_STUCK
        '
        Me.tp_STUFE_16_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_16_STUCK.Expression = "Sum([STUFE_16_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_16_STUCK.Name = "tp_STUFE_16_STUCK"
        '
        'tp_STUFE_17_STUCK
        '
        Me.tp_STUFE_17_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_17_STUCK.Expression = "Sum([STUFE_17_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_17_STUCK.Name = "tp_STUFE_17_STUCK"
        '
        'tp_STUFE_18_STUCK
        '
        Me.tp_STUFE_18_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_18_STUCK.Expression = "Sum([STUFE_18_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_18_STUCK.Name = "tp_STUFE_18_STUCK"
        '
        'tp_STUFE_19_STUCK
        '
        Me.tp_STUFE_19_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_19_STUCK.Expression = "Sum([STUFE_19_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_19_STUCK.Name = "tp_STUFE_19_STUCK"
        '
        'tp_STUFE_20_STUCK
        '
        Me.tp_STUFE_20_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_20_STUCK.Expression = "Sum([STUFE_20_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_20_STUCK.Name = "tp_STUFE_20_STUCK"
        '
        'tp_STUFE_21_STUCK
        '
        Me.tp_STUFE_21_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_21_STUCK.Expression = "Sum([STUFE_21_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_21_STUCK.Name = "tp_STUFE_21_STUCK"
        '
        'tp_STUFE_22_STUCK
        '
        Me.tp_STUFE_22_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_22_STUCK.Expression = "Sum([STUFE_22_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_22_STUCK.Name = "tp_STUFE_22_STUCK"
        '
        'tp_STUFE_23_STUCK
        '
        Me.tp_STUFE_23_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_23_STUCK.Expression = "Sum([STUFE_23_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_23_STUCK.Name = "tp_STUFE_23_STUCK"
        '
        'tp_STUFE_24_STUCK
        '
        Me.tp_STUFE_24_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_24_STUCK.Expression = "Sum([STUFE_24_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_24_STUCK.Name = "tp_STUFE_24_STUCK"
        '
        'tp_STUFE_1_KUBATUR
        '
        Me.tp_STUFE_1_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_1_KUBATUR.Expression = "Sum([STUFE_1_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_1_KUBATUR.Name = "tp_STUFE_1_KUBATUR"
        '
        'tp_STUFE_2_KUBATUR
        '
        Me.tp_STUFE_2_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_2_KUBATUR.Expression = "Sum([STUFE_2_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_2_KUBATUR.Name = "tp_STUFE_2_KUBATUR"
        '
        'tp_STUFE_3_KUBATUR
        '
        Me.tp_STUFE_3_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_3_KUBATUR.Expression = "Sum([STUFE_3_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_3_KUBATUR.Name = "tp_STUFE_3_KUBATUR"
        '
        'tp_STUFE_4_KUBATUR
        '
        Me.tp_STUFE_4_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_4_KUBATUR.Expression = "Sum([STUFE_4_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_4_KUBATUR.Name = "tp_STUFE_4_KUBATUR"
        '
        'tp_STUFE_5_KUBATUR
        '
        Me.tp_STUFE_5_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_5_KUBATUR.Expression = "Sum([STUFE_5_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_5_KUBATUR.Name = "tp_STUFE_5_KUBATUR"
        '
        'tp_STUFE_6_KUBATUR
        '
        Me.tp_STUFE_6_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_6_KUBATUR.Expression = "Sum([STUFE_6_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_6_KUBATUR.Name = "tp_STUFE_6_KUBATUR"
        '
        'tp_STUFE_7_KUBATUR
        '
        Me.tp_STUFE_7_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_7_KUBATUR.Expression = "Sum([STUFE_7_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_7_KUBATUR.Name = "tp_STUFE_7_KUBATUR"
        '
        'tp_STUFE_8_KUBATUR
        '
        Me.tp_STUFE_8_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_8_KUBATUR.Expression = "Sum([STUFE_8_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_8_KUBATUR.Name = "tp_STUFE_8_KUBATUR"
        '
        'tp_STUFE_9_KUBATUR
        '
        Me.tp_STUFE_9_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_9_KUBATUR.Expression = "Sum([STUFE_9_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_9_KUBATUR.Name = "tp_STUFE_9_KUBATUR"
        '
        'tp_STUFE_10_KUBATUR
        '
        Me.tp_STUFE_10_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_10_KUBATUR.Expression = "Sum([STUFE_10_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_10_KUBATUR.Name = "tp_STUFE_10_KUBATUR"
        '
        'tp_STUFE_11_KUBATUR
        '
        Me.tp_STUFE_11_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_11_KUBATUR.Expression = "Sum([STUFE_11_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_11_KUBATUR.Name = "tp_STUFE_11_KUBATUR"
        '
        'tp_STUFE_12_KUBATUR
        '
        Me.tp_STUFE_12_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_12_KUBATUR.Expression = "Sum([STUFE_12_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_12_KUBATUR.Name = "tp_STUFE_12_KUBATUR"
        '
        'tp_STUFE_13_KUBATUR
        '
        Me.tp_STUFE_13_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_13_KUBATUR.Expression = "Sum([STUFE_13_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_13_KUBATUR.Name = "tp_STUFE_13_KUBATUR"
        '
        'tp_STUFE_14_KUBATUR
        '
        Me.tp_STUFE_14_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_14_KUBATUR.Expression = "Sum([STUFE_14_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_14_KUBATUR.Name = "tp_STUFE_14_KUBATUR"
        '
        'tp_STUFE_15_KUBATUR
        '
        Me.tp_STUFE_15_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_15_KUBATUR.Expression = "Sum([STUFE_15_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_15_KUBATUR.Name = "tp_STUFE_15_KUBATUR"
        '
        'tp_STUFE_16_KUBATUR
        '
        Me.tp_STUFE_16_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_16_KUBATUR.Expression = "Sum([STUFE_16_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_16_KUBATUR.Name = "tp_STUFE_16_KUBATUR"
        '
        'tp_STUFE_17_KUBATUR
        '
        Me.tp_STUFE_17_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_17_KUBATUR.Expression = "Sum([STUFE_17_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_17_KUBATUR.Name = "tp_STUFE_17_KUBATUR"
        '
        'tp_STUFE_18_KUBATUR
        '
        Me.tp_STUFE_18_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_18_KUBATUR.Expression = "Sum([STUFE_18_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_18_KUBATUR.Name = "tp_STUFE_18_KUBATUR"
        '
        'tp_STUFE_19_KUBATUR
        '
        Me.tp_STUFE_19_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_19_KUBATUR.Expression = "Sum([STUFE_19_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_19_KUBATUR.Name = "tp_STUFE_19_KUBATUR"
        '
        'tp_STUFE_20_KUBATUR
        '
        Me.tp_STUFE_20_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_20_KUBATUR.Expression = "Sum([STUFE_20_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_20_KUBATUR.Name = "tp_STUFE_20_KUBATUR"
        '
        'tp_STUFE_21_KUBATUR
        '
        Me.tp_STUFE_21_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_21_KUBATUR.Expression = "Sum([STUFE_21_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_21_KUBATUR.Name = "tp_STUFE_21_KUBATUR"
        '
        'tp_STUFE_22_KUBATUR
        '
        Me.tp_STUFE_22_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_22_KUBATUR.Expression = "Sum([STUFE_22_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_22_KUBATUR.Name = "tp_STUFE_22_KUBATUR"
        '
        'tp_STUFE_23_KUBATUR
        '
        Me.tp_STUFE_23_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_23_KUBATUR.Expression = "Sum([STUFE_23_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_23_KUBATUR.Name = "tp_STUFE_23_KUBATUR"
        '
        'tp_STUFE_24_KUBATUR
        '
        Me.tp_STUFE_24_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_" & _
    "SUMME_SEL"
        Me.tp_STUFE_24_KUBATUR.Expression = "Sum([STUFE_24_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_24_KUBATUR.Name = "tp_STUFE_24_KUBATUR"
        '
        'repStyle_BcgColor
        '
        Me.repStyle_BcgColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.repStyle_BcgColor.Name = "repStyle_BcgColor"
        '
        'pID_KOPFs
        '
        Me.pID_KOPFs.Description = "ID_KOPFs"
        Me.pID_KOPFs.Name = "pID_KOPFs"
        Me.pID_KOPFs.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "ID_ACL"
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'pID_USERS
        '
        Me.pID_USERS.Description = "ID_USERS"
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'pID_AdrMandant
        '
        Me.pID_AdrMandant.Description = "ID_AdrMandant"
        Me.pID_AdrMandant.Name = "pID_AdrMandant"
        Me.pID_AdrMandant.Type = GetType(Integer)
        Me.pID_AdrMandant.ValueInfo = "0"
        Me.pID_AdrMandant.Visible = False
        '
        'Full_Adr
        '
        Me.Full_Adr.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        Me.Full_Adr.Expression = "iif(IsNullOrEmpty([ADRWB_FIRMA]),'', [ADRWB_FIRMA] + NewLine()) +" & Global.Microsoft.VisualBasic.ChrW(10) & "[ADRWB_NAME] + ' ' + [ADRWB_VO" & _
    "RNAME] + NewLine() +" & Global.Microsoft.VisualBasic.ChrW(10) & "[ADRWB_STRASSE] + NewLine()+" & Global.Microsoft.VisualBasic.ChrW(10) & "[ADRWB_PLZ] + ' ' + [ADRWB_ORT]" & _
    "" & Global.Microsoft.VisualBasic.ChrW(10) & ""
        Me.Full_Adr.Name = "Full_Adr"
        '
        'R_StehDM
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.DetailReport, Me.drTotal})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.tp_STUFE_1_STUCK, Me.tp_STUFE_2_STUCK, Me.tp_STUFE_3_STUCK, Me.tp_STUFE_4_STUCK, Me.tp_STUFE_5_STUCK, Me.tp_STUFE_6_STUCK, Me.tp_STUFE_7_STUCK, Me.tp_STUFE_8_STUCK, Me.tp_STUFE_9_STUCK, Me.tp_STUFE_10_STUCK, Me.tp_STUFE_11_STUCK, Me.tp_STUFE_12_STUCK, Me.tp_STUFE_13_STUCK, Me.tp_STUFE_14_STUCK, Me.tp_STUFE_15_STUCK, Me.tp_STUFE_16_STUCK, Me.tp_STUFE_17_STUCK, Me.tp_STUFE_18_STUCK, Me.tp_STUFE_19_STUCK, Me.tp_STUFE_20_STUCK, Me.tp_STUFE_21_STUCK, Me.tp_STUFE_22_STUCK, Me.tp_STUFE_23_STUCK, Me.tp_STUFE_24_STUCK, Me.tp_STUFE_1_KUBATUR, Me.tp_STUFE_2_KUBATUR, Me.tp_STUFE_3_KUBATUR, Me.tp_STUFE_4_KUBATUR, Me.tp_STUFE_5_KUBATUR, Me.tp_STUFE_6_KUBATUR, Me.tp_STUFE_7_KUBATUR, Me.tp_STUFE_8_KUBATUR, Me.tp_STUFE_9_KUBATUR, Me.tp_STUFE_10_KUBATUR, Me.tp_STUFE_11_KUBATUR, Me.tp_STUFE_12_KUBATUR, Me.tp_STUFE_13_KUBATUR, Me.tp_STUFE_14_KUBATUR, Me.tp_STUFE_15_KUBATUR, Me.tp_STUFE_16_KUBATUR, Me.tp_STUFE_17_KUBATUR, Me.tp_STUFE_18_KUBATUR, Me.tp_STUFE_19_KUBATUR, Me.tp_STUFE_20_KUBATUR, Me.tp_STUFE_21_KUBATUR, Me.tp_STUFE_22_KUBATUR, Me.tp_STUFE_23_KUBATUR, Me.tp_STUFE_24_KUBATUR, Me.Full_Adr})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(24.0!, 25.0!, 75.0!, 77.0!)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPFs, Me.pID_ACL, Me.pID_USERS, Me.pID_AdrMandant})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.repStyle_BcgColor})
        Me.Version = "22.1"
        CType(Me.xrtRel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtMandantInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtData2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtData1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtCaption2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSubTotal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtTotal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtTotal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
