Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        '
        'tp_STUFE_12_STUCK
        '
        Me.tp_STUFE_12_STUCK.Expression = "Sum([STUFE_12_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_12_STUCK.Name = "tp_STUFE_12_STUCK"
        '
        'tp_STUFE_13_STUCK
        '
        Me.tp_STUFE_13_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_13_STUCK.Expression = "Sum([STUFE_13_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_13_STUCK.Name = "tp_STUFE_13_STUCK"
        '
        'tp_STUFE_14_STUCK
        '
        Me.tp_STUFE_14_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_14_STUCK.Expression = "Sum([STUFE_14_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_14_STUCK.Name = "tp_STUFE_14_STUCK"
        '
        'tp_STUFE_15_STUCK
        '
        Me.tp_STUFE_15_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_15_STUCK.Expression = "Sum([STUFE_15_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_15_STUCK.Name = "tp_STUFE_15_STUCK"
        '
        'tp_STUFE_16_STUCK
        '
        Me.tp_STUFE_16_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_16_STUCK.Expression = "Sum([STUFE_16_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_16_STUCK.Name = "tp_STUFE_16_STUCK"
        '
        'tp_STUFE_17_STUCK
        '
        Me.tp_STUFE_17_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_17_STUCK.Expression = "Sum([STUFE_17_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_17_STUCK.Name = "tp_STUFE_17_STUCK"
        '
        'tp_STUFE_18_STUCK
        '
        Me.tp_STUFE_18_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_18_STUCK.Expression = "Sum([STUFE_18_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_18_STUCK.Name = "tp_STUFE_18_STUCK"
        '
        'tp_STUFE_19_STUCK
        '
        Me.tp_STUFE_19_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_19_STUCK.Expression = "Sum([STUFE_19_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_19_STUCK.Name = "tp_STUFE_19_STUCK"
        '
        'tp_STUFE_20_STUCK
        '
        Me.tp_STUFE_20_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_20_STUCK.Expression = "Sum([STUFE_20_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_20_STUCK.Name = "tp_STUFE_20_STUCK"
        '
        'tp_STUFE_21_STUCK
        '
        Me.tp_STUFE_21_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_21_STUCK.Expression = "Sum([STUFE_21_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_21_STUCK.Name = "tp_STUFE_21_STUCK"
        '
        'tp_STUFE_22_STUCK
        '
        Me.tp_STUFE_22_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_22_STUCK.Expression = "Sum([STUFE_22_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_22_STUCK.Name = "tp_STUFE_22_STUCK"
        '
        'tp_STUFE_23_STUCK
        '
        Me.tp_STUFE_23_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_23_STUCK.Expression = "Sum([STUFE_23_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_23_STUCK.Name = "tp_STUFE_23_STUCK"
        '
        'tp_STUFE_24_STUCK
        '
        Me.tp_STUFE_24_STUCK.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_24_STUCK.Expression = "Sum([STUFE_24_STUCK])/[SUM_STUCK]"
        Me.tp_STUFE_24_STUCK.Name = "tp_STUFE_24_STUCK"
        '
        'tp_STUFE_1_kubatur
        '
        Me.tp_STUFE_1_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_1_KUBATUR.Expression = "Sum([STUFE_1_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_1_KUBATUR.Name = "tp_STUFE_1_KUBATUR"
        '
        'tp_STUFE_2_kubatur
        '
        Me.tp_STUFE_2_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_2_KUBATUR.Expression = "Sum([STUFE_2_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_2_KUBATUR.Name = "tp_STUFE_2_KUBATUR"
        '
        'tp_STUFE_3_kubatur
        '
        Me.tp_STUFE_3_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_3_KUBATUR.Expression = "Sum([STUFE_3_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_3_KUBATUR.Name = "tp_STUFE_3_KUBATUR"
        '
        'tp_STUFE_4_kubatur
        '
        Me.tp_STUFE_4_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_4_KUBATUR.Expression = "Sum([STUFE_4_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_4_KUBATUR.Name = "tp_STUFE_4_KUBATUR"
        '
        'tp_STUFE_5_kubatur
        '
        Me.tp_STUFE_5_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_5_KUBATUR.Expression = "Sum([STUFE_5_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_5_KUBATUR.Name = "tp_STUFE_5_KUBATUR"
        '
        'tp_STUFE_6_kubatur
        '
        Me.tp_STUFE_6_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_6_KUBATUR.Expression = "Sum([STUFE_6_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_6_KUBATUR.Name = "tp_STUFE_6_KUBATUR"
        '
        'tp_STUFE_7_kubatur
        '
        Me.tp_STUFE_7_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_7_KUBATUR.Expression = "Sum([STUFE_7_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_7_KUBATUR.Name = "tp_STUFE_7_KUBATUR"
        '
        'tp_STUFE_8_kubatur
        '
        Me.tp_STUFE_8_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_8_KUBATUR.Expression = "Sum([STUFE_8_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_8_KUBATUR.Name = "tp_STUFE_8_KUBATUR"
        '
        'tp_STUFE_9_kubatur
        '
        Me.tp_STUFE_9_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_9_KUBATUR.Expression = "Sum([STUFE_9_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_9_KUBATUR.Name = "tp_STUFE_9_KUBATUR"
        '
        'tp_STUFE_10_kubatur
        '
        Me.tp_STUFE_10_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_10_KUBATUR.Expression = "Sum([STUFE_10_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_10_KUBATUR.Name = "tp_STUFE_10_KUBATUR"
        '
        'tp_STUFE_11_kubatur
        '
        Me.tp_STUFE_11_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_11_KUBATUR.Expression = "Sum([STUFE_11_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_11_KUBATUR.Name = "tp_STUFE_11_KUBATUR"
        '
        'tp_STUFE_12_kubatur
        '
        Me.tp_STUFE_12_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_12_KUBATUR.Expression = "Sum([STUFE_12_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_12_KUBATUR.Name = "tp_STUFE_12_KUBATUR"
        '
        'tp_STUFE_13_kubatur
        '
        Me.tp_STUFE_13_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_13_KUBATUR.Expression = "Sum([STUFE_13_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_13_KUBATUR.Name = "tp_STUFE_13_KUBATUR"
        '
        'tp_STUFE_14_kubatur
        '
        Me.tp_STUFE_14_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_14_KUBATUR.Expression = "Sum([STUFE_14_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_14_KUBATUR.Name = "tp_STUFE_14_KUBATUR"
        '
        'tp_STUFE_15_kubatur
        '
        Me.tp_STUFE_15_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_15_KUBATUR.Expression = "Sum([STUFE_15_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_15_KUBATUR.Name = "tp_STUFE_15_KUBATUR"
        '
        'tp_STUFE_16_kubatur
        '
        Me.tp_STUFE_16_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_16_KUBATUR.Expression = "Sum([STUFE_16_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_16_KUBATUR.Name = "tp_STUFE_16_KUBATUR"
        '
        'tp_STUFE_17_kubatur
        '
        Me.tp_STUFE_17_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_17_KUBATUR.Expression = "Sum([STUFE_17_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_17_KUBATUR.Name = "tp_STUFE_17_KUBATUR"
        '
        'tp_STUFE_18_kubatur
        '
        Me.tp_STUFE_18_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_18_KUBATUR.Expression = "Sum([STUFE_18_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_18_KUBATUR.Name = "tp_STUFE_18_KUBATUR"
        '
        'tp_STUFE_19_kubatur
        '
        Me.tp_STUFE_19_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_19_KUBATUR.Expression = "Sum([STUFE_19_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_19_KUBATUR.Name = "tp_STUFE_19_KUBATUR"
        '
        'tp_STUFE_20_kubatur
        '
        Me.tp_STUFE_20_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_20_KUBATUR.Expression = "Sum([STUFE_20_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_20_KUBATUR.Name = "tp_STUFE_20_KUBATUR"
        '
        'tp_STUFE_21_kubatur
        '
        Me.tp_STUFE_21_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_21_KUBATUR.Expression = "Sum([STUFE_21_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_21_KUBATUR.Name = "tp_STUFE_21_KUBATUR"
        '
        'tp_STUFE_22_kubatur
        '
        Me.tp_STUFE_22_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_22_KUBATUR.Expression = "Sum([STUFE_22_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_22_KUBATUR.Name = "tp_STUFE_22_KUBATUR"
        '
        'tp_STUFE_23_kubatur
        '
        Me.tp_STUFE_23_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_23_KUBATUR.Expression = "Sum([STUFE_23_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_23_KUBATUR.Name = "tp_STUFE_23_KUBATUR"
        '
        'tp_STUFE_24_kubatur
        '
        Me.tp_STUFE_24_KUBATUR.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROT" &
    "OKOLL_DM_SUMME_SEL"
        Me.tp_STUFE_24_KUBATUR.Expression = "Sum([STUFE_24_KUBATUR])/[SUM_KUBATUR]"
        Me.tp_STUFE_24_KUBATUR.Name = "tp_STUFE_24_KUBATUR"
        '
        'TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_STKL_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.ClearBeforeFill = True
        '
        'repStyle_BcgColor
        '
        Me.repStyle_BcgColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.repStyle_BcgColor.Name = "repStyle_BcgColor"
        '
        'R_StehDM
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.DetailReport, Me.drTotal})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.tp_STUFE_1_STUCK, Me.tp_STUFE_2_STUCK, Me.tp_STUFE_3_STUCK, Me.tp_STUFE_4_STUCK, Me.tp_STUFE_5_STUCK, Me.tp_STUFE_6_STUCK, Me.tp_STUFE_7_STUCK, Me.tp_STUFE_8_STUCK, Me.tp_STUFE_9_STUCK, Me.tp_STUFE_10_STUCK, Me.tp_STUFE_11_STUCK, Me.tp_STUFE_12_STUCK, Me.tp_STUFE_13_STUCK, Me.tp_STUFE_14_STUCK, Me.tp_STUFE_15_STUCK, Me.tp_STUFE_16_STUCK, Me.tp_STUFE_17_STUCK, Me.tp_STUFE_18_STUCK, Me.tp_STUFE_19_STUCK, Me.tp_STUFE_20_STUCK, Me.tp_STUFE_21_STUCK, Me.tp_STUFE_22_STUCK, Me.tp_STUFE_23_STUCK, Me.tp_STUFE_24_STUCK, Me.tp_STUFE_1_KUBATUR, Me.tp_STUFE_2_KUBATUR, Me.tp_STUFE_3_KUBATUR, Me.tp_STUFE_4_KUBATUR, Me.tp_STUFE_5_KUBATUR, Me.tp_STUFE_6_KUBATUR, Me.tp_STUFE_7_KUBATUR, Me.tp_STUFE_8_KUBATUR, Me.tp_STUFE_9_KUBATUR, Me.tp_STUFE_10_KUBATUR, Me.tp_STUFE_11_KUBATUR, Me.tp_STUFE_12_KUBATUR, Me.tp_STUFE_13_KUBATUR, Me.tp_STUFE_14_KUBATUR, Me.tp_STUFE_15_KUBATUR, Me.tp_STUFE_16_KUBATUR, Me.tp_STUFE_17_KUBATUR, Me.tp_STUFE_18_KUBATUR, Me.tp_STUFE_19_KUBATUR, Me.tp_STUFE_20_KUBATUR, Me.tp_STUFE_21_KUBATUR, Me.tp_STUFE_22_KUBATUR, Me.tp_STUFE_23_KUBATUR, Me.tp_STUFE_24_KUBATUR})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.DsStehProtokol1})
        Me.DataAdapter = Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL
        Me.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        Me.DataSource = Me.DsStehProtokol1
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(24.0!, 25.0!, 75.0!, 75.0!)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.repStyle_BcgColor})
        Me.Version = "21.1"
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtMandantInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsStehProtokol1, System.ComponentModel.ISupportInitialize).EndInit()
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
