Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_STEH_PROTOKOLL_DM_SUMME_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_STEH_PROTOKOLL_DM_SUMME_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID_STEH_PROTOKOLL_KOPF = New Global.System.Data.DataColumn("ID_STEH_PROTOKOLL_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_STEH_PROTOKOLL_KOPF)
            Me.columnIST_LNH = New Global.System.Data.DataColumn("IST_LNH", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_LNH)
            Me.columnZUSAMMENZUG = New Global.System.Data.DataColumn("ZUSAMMENZUG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUSAMMENZUG)
            Me.columnSTUFE_1_KUBATUR = New Global.System.Data.DataColumn("STUFE_1_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_1_KUBATUR)
            Me.columnPERCENT_STUFE_1_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_1_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_1_KUB)
            Me.columnSTUFE_1_STUCK = New Global.System.Data.DataColumn("STUFE_1_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_1_STUCK)
            Me.columnPERCENT_STUFE_1_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_1_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_1_STUCK)
            Me.columnSTUFE_2_KUBATUR = New Global.System.Data.DataColumn("STUFE_2_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_2_KUBATUR)
            Me.columnPERCENT_STUFE_2_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_2_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_2_KUB)
            Me.columnSTUFE_2_STUCK = New Global.System.Data.DataColumn("STUFE_2_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_2_STUCK)
            Me.columnPERCENT_STUFE_2_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_2_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_2_STUCK)
            Me.columnSTUFE_3_KUBATUR = New Global.System.Data.DataColumn("STUFE_3_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_3_KUBATUR)
            Me.columnPERCENT_STUFE_3_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_3_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_3_KUB)
            Me.columnSTUFE_3_STUCK = New Global.System.Data.DataColumn("STUFE_3_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_3_STUCK)
            Me.columnPERCENT_STUFE_3_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_3_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_3_STUCK)
            Me.columnSTUFE_4_KUBATUR = New Global.System.Data.DataColumn("STUFE_4_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_4_KUBATUR)
            Me.columnPERCENT_STUFE_4_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_4_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_4_KUB)
            Me.columnSTUFE_4_STUCK = New Global.System.Data.DataColumn("STUFE_4_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_4_STUCK)
            Me.columnPERCENT_STUFE_4_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_4_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_4_STUCK)
            Me.columnSTUFE_5_KUBATUR = New Global.System.Data.DataColumn("STUFE_5_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_5_KUBATUR)
            Me.columnPERCENT_STUFE_5_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_5_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_5_KUB)
            Me.columnSTUFE_5_STUCK = New Global.System.Data.DataColumn("STUFE_5_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_5_STUCK)
            Me.columnPERCENT_STUFE_5_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_5_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_5_STUCK)
            Me.columnSTUFE_6_KUBATUR = New Global.System.Data.DataColumn("STUFE_6_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_6_KUBATUR)
            Me.columnPERCENT_STUFE_6_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_6_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_6_KUB)
            Me.columnSTUFE_6_STUCK = New Global.System.Data.DataColumn("STUFE_6_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_6_STUCK)
            Me.columnPERCENT_STUFE_6_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_6_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_6_STUCK)
            Me.columnSTUFE_7_KUBATUR = New Global.System.Data.DataColumn("STUFE_7_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_7_KUBATUR)
            Me.columnPERCENT_STUFE_7_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_7_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_7_KUB)
            Me.columnSTUFE_7_STUCK = New Global.System.Data.DataColumn("STUFE_7_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_7_STUCK)
            Me.columnPERCENT_STUFE_7_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_7_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_7_STUCK)
            Me.columnSTUFE_8_KUBATUR = New Global.System.Data.DataColumn("STUFE_8_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_8_KUBATUR)
            Me.columnPERCENT_STUFE_8_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_8_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_8_KUB)
            Me.columnSTUFE_8_STUCK = New Global.System.Data.DataColumn("STUFE_8_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_8_STUCK)
            Me.columnPERCENT_STUFE_8_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_8_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_8_STUCK)
            Me.columnSTUFE_9_KUBATUR = New Global.System.Data.DataColumn("STUFE_9_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_9_KUBATUR)
            Me.columnPERCENT_STUFE_9_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_9_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_9_KUB)
            Me.columnSTUFE_9_STUCK = New Global.System.Data.DataColumn("STUFE_9_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_9_STUCK)
            Me.columnPERCENT_STUFE_9_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_9_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_9_STUCK)
            Me.columnSTUFE_10_KUBATUR = New Global.System.Data.DataColumn("STUFE_10_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_10_KUBATUR)
            Me.columnPERCENT_STUFE_10_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_10_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_10_KUB)
            Me.columnSTUFE_10_STUCK = New Global.System.Data.DataColumn("STUFE_10_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_10_STUCK)
            Me.columnPERCENT_STUFE_10_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_10_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_10_STUCK)
            Me.columnSTUFE_11_KUBATUR = New Global.System.Data.DataColumn("STUFE_11_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_11_KUBATUR)
            Me.columnPERCENT_STUFE_11_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_11_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_11_KUB)
            Me.columnSTUFE_11_STUCK = New Global.System.Data.DataColumn("STUFE_11_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_11_STUCK)
            Me.columnPERCENT_STUFE_11_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_11_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_11_STUCK)
            Me.columnSTUFE_12_KUBATUR = New Global.System.Data.DataColumn("STUFE_12_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_12_KUBATUR)
            Me.columnPERCENT_STUFE_12_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_12_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_12_KUB)
            Me.columnSTUFE_12_STUCK = New Global.System.Data.DataColumn("STUFE_12_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_12_STUCK)
            Me.columnPERCENT_STUFE_12_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_12_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_12_STUCK)
            Me.columnSTUFE_13_KUBATUR = New Global.System.Data.DataColumn("STUFE_13_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_13_KUBATUR)
            Me.columnPERCENT_STUFE_13_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_13_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_13_KUB)
            Me.columnSTUFE_13_STUCK = New Global.System.Data.DataColumn("STUFE_13_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_13_STUCK)
            Me.columnPERCENT_STUFE_13_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_13_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_13_STUCK)
            Me.columnSTUFE_14_KUBATUR = New Global.System.Data.DataColumn("STUFE_14_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_14_KUBATUR)
            Me.columnPERCENT_STUFE_14_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_14_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_14_KUB)
            Me.columnSTUFE_14_STUCK = New Global.System.Data.DataColumn("STUFE_14_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_14_STUCK)
            Me.columnPERCENT_STUFE_14_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_14_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_14_STUCK)
            Me.columnSTUFE_15_KUBATUR = New Global.System.Data.DataColumn("STUFE_15_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_15_KUBATUR)
            Me.columnPERCENT_STUFE_15_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_15_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_15_KUB)
            Me.columnSTUFE_15_STUCK = New Global.System.Data.DataColumn("STUFE_15_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_15_STUCK)
            Me.columnPERCENT_STUFE_15_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_15_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_15_STUCK)
            Me.columnSTUFE_16_KUBATUR = New Global.System.Data.DataColumn("STUFE_16_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_16_KUBATUR)
            Me.columnPERCENT_STUFE_16_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_16_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_16_KUB)
            Me.columnSTUFE_16_STUCK = New Global.System.Data.DataColumn("STUFE_16_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_16_STUCK)
            Me.columnPERCENT_STUFE_16_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_16_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_16_STUCK)
            Me.columnSTUFE_17_KUBATUR = New Global.System.Data.DataColumn("STUFE_17_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_17_KUBATUR)
            Me.columnPERCENT_STUFE_17_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_17_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_17_KUB)
            Me.columnSTUFE_17_STUCK = New Global.System.Data.DataColumn("STUFE_17_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_17_STUCK)
            Me.columnPERCENT_STUFE_17_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_17_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_17_STUCK)
            Me.columnSTUFE_18_KUBATUR = New Global.System.Data.DataColumn("STUFE_18_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_18_KUBATUR)
            Me.columnPERCENT_STUFE_18_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_18_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_18_KUB)
            Me.columnSTUFE_18_STUCK = New Global.System.Data.DataColumn("STUFE_18_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_18_STUCK)
            Me.columnPERCENT_STUFE_18_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_18_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_18_STUCK)
            Me.columnSTUFE_19_KUBATUR = New Global.System.Data.DataColumn("STUFE_19_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_19_KUBATUR)
            Me.columnPERCENT_STUFE_19_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_19_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_19_KUB)
            Me.columnSTUFE_19_STUCK = New Global.System.Data.DataColumn("STUFE_19_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_19_STUCK)
            Me.columnPERCENT_STUFE_19_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_19_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_19_STUCK)
            Me.columnSTUFE_20_KUBATUR = New Global.System.Data.DataColumn("STUFE_20_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_20_KUBATUR)
            Me.columnPERCENT_STUFE_20_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_20_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_20_KUB)
            Me.columnSTUFE_20_STUCK = New Global.System.Data.DataColumn("STUFE_20_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_20_STUCK)
            Me.columnPERCENT_STUFE_20_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_20_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_20_STUCK)
            Me.columnSTUFE_21_KUBATUR = New Global.System.Data.DataColumn("STUFE_21_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_21_KUBATUR)
            Me.columnPERCENT_STUFE_21_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_21_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_21_KUB)
            Me.columnSTUFE_21_STUCK = New Global.System.Data.DataColumn("STUFE_21_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_21_STUCK)
            Me.columnPERCENT_STUFE_21_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_21_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_21_STUCK)
            Me.columnSTUFE_22_KUBATUR = New Global.System.Data.DataColumn("STUFE_22_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_22_KUBATUR)
            Me.columnPERCENT_STUFE_22_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_22_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_22_KUB)
            Me.columnSTUFE_22_STUCK = New Global.System.Data.DataColumn("STUFE_22_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_22_STUCK)
            Me.columnPERCENT_STUFE_22_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_22_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_22_STUCK)
            Me.columnSTUFE_23_KUBATUR = New Global.System.Data.DataColumn("STUFE_23_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_23_KUBATUR)
            Me.columnPERCENT_STUFE_23_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_23_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_23_KUB)
            Me.columnSTUFE_23_STUCK = New Global.System.Data.DataColumn("STUFE_23_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_23_STUCK)
            Me.columnPERCENT_STUFE_23_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_23_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_23_STUCK)
            Me.columnSTUFE_24_KUBATUR = New Global.System.Data.DataColumn("STUFE_24_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_24_KUBATUR)
            Me.columnPERCENT_STUFE_24_KUB = New Global.System.Data.DataColumn("PERCENT_STUFE_24_KUB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_24_KUB)
            Me.columnSTUFE_24_STUCK = New Global.System.Data.DataColumn("STUFE_24_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_24_STUCK)
            Me.columnPERCENT_STUFE_24_STUCK = New Global.System.Data.DataColumn("PERCENT_STUFE_24_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUFE_24_STUCK)
            Me.columnSUM_STUCK_HA = New Global.System.Data.DataColumn("SUM_STUCK_HA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_STUCK_HA)
            Me.columnSUM_KUBATUR_HA = New Global.System.Data.DataColumn("SUM_KUBATUR_HA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_KUBATUR_HA)
            Me.columnPERCENT_STUCK_LNH = New Global.System.Data.DataColumn("PERCENT_STUCK_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUCK_LNH)
            Me.columnPERCENT_KUB_LNH = New Global.System.Data.DataColumn("PERCENT_KUB_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_KUB_LNH)
            Me.columnAVG_KUBATUR = New Global.System.Data.DataColumn("AVG_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_KUBATUR)
            Me.columnAVG_DM = New Global.System.Data.DataColumn("AVG_DM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_DM)
            Me.columnSUM_STUCK = New Global.System.Data.DataColumn("SUM_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_STUCK)
            Me.columnSUM_KUBATUR = New Global.System.Data.DataColumn("SUM_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_KUBATUR)
            Me.columnTOTAL_AVG_KUBATUR = New Global.System.Data.DataColumn("TOTAL_AVG_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL_AVG_KUBATUR)
            Me.columnTOTAL_AVG_DM = New Global.System.Data.DataColumn("TOTAL_AVG_DM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL_AVG_DM)
            Me.columnID_STEH_PROTOKOLL_KOPF.AllowDBNull = false
            Me.columnZUSAMMENZUG.ReadOnly = true
            Me.columnZUSAMMENZUG.MaxLength = 4
            Me.columnSTUFE_1_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_1_KUB.ReadOnly = true
            Me.columnSTUFE_1_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_1_STUCK.ReadOnly = true
            Me.columnSTUFE_2_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_2_KUB.ReadOnly = true
            Me.columnSTUFE_2_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_2_STUCK.ReadOnly = true
            Me.columnSTUFE_3_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_3_KUB.ReadOnly = true
            Me.columnSTUFE_3_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_3_STUCK.ReadOnly = true
            Me.columnSTUFE_4_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_4_KUB.ReadOnly = true
            Me.columnSTUFE_4_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_4_STUCK.ReadOnly = true
            Me.columnSTUFE_5_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_5_KUB.ReadOnly = true
            Me.columnSTUFE_5_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_5_STUCK.ReadOnly = true
            Me.columnSTUFE_6_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_6_KUB.ReadOnly = true
            Me.columnSTUFE_6_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_6_STUCK.ReadOnly = true
            Me.columnSTUFE_7_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_7_KUB.ReadOnly = true
            Me.columnSTUFE_7_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_7_STUCK.ReadOnly = true
            Me.columnSTUFE_8_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_8_KUB.ReadOnly = true
            Me.columnSTUFE_8_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_8_STUCK.ReadOnly = true
            Me.columnSTUFE_9_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_9_KUB.ReadOnly = true
            Me.columnSTUFE_9_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_9_STUCK.ReadOnly = true
            Me.columnSTUFE_10_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_10_KUB.ReadOnly = true
            Me.columnSTUFE_10_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_10_STUCK.ReadOnly = true
            Me.columnSTUFE_11_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_11_KUB.ReadOnly = true
            Me.columnSTUFE_11_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_11_STUCK.ReadOnly = true
            Me.columnSTUFE_12_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_12_KUB.ReadOnly = true
            Me.columnSTUFE_12_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_12_STUCK.ReadOnly = true
            Me.columnSTUFE_13_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_13_KUB.ReadOnly = true
            Me.columnSTUFE_13_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_13_STUCK.ReadOnly = true
            Me.columnSTUFE_14_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_14_KUB.ReadOnly = true
            Me.columnSTUFE_14_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_14_STUCK.ReadOnly = true
            Me.columnSTUFE_15_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_15_KUB.ReadOnly = true
            Me.columnSTUFE_15_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_15_STUCK.ReadOnly = true
            Me.columnSTUFE_16_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_16_KUB.ReadOnly = true
            Me.columnSTUFE_16_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_16_STUCK.ReadOnly = true
            Me.columnSTUFE_17_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_17_KUB.ReadOnly = true
            Me.columnSTUFE_17_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_17_STUCK.ReadOnly = true
            Me.columnSTUFE_18_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_18_KUB.ReadOnly = true
            Me.columnSTUFE_18_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_18_STUCK.ReadOnly = true
            Me.columnSTUFE_19_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_19_KUB.ReadOnly = true
            Me.columnSTUFE_19_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_19_STUCK.ReadOnly = true
            Me.columnSTUFE_20_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_20_KUB.ReadOnly = true
            Me.columnSTUFE_20_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_20_STUCK.ReadOnly = true
            Me.columnSTUFE_21_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_21_KUB.ReadOnly = true
            Me.columnSTUFE_21_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_21_STUCK.ReadOnly = true
            Me.columnSTUFE_22_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_22_KUB.ReadOnly = true
            Me.columnSTUFE_22_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_22_STUCK.ReadOnly = true
            Me.columnSTUFE_23_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_23_KUB.ReadOnly = true
            Me.columnSTUFE_23_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_23_STUCK.ReadOnly = true
            Me.columnSTUFE_24_KUBATUR.ReadOnly = true
            Me.columnPERCENT_STUFE_24_KUB.ReadOnly = true
            Me.columnSTUFE_24_STUCK.ReadOnly = true
            Me.columnPERCENT_STUFE_24_STUCK.ReadOnly = true
            Me.columnSUM_STUCK_HA.ReadOnly = true
            Me.columnSUM_KUBATUR_HA.ReadOnly = true
            Me.columnPERCENT_STUCK_LNH.ReadOnly = true
            Me.columnPERCENT_KUB_LNH.ReadOnly = true
            Me.columnAVG_KUBATUR.ReadOnly = true
            Me.columnAVG_DM.ReadOnly = true
            Me.columnSUM_STUCK.ReadOnly = true
            Me.columnSUM_KUBATUR.ReadOnly = true
            Me.columnTOTAL_AVG_KUBATUR.ReadOnly = true
            Me.columnTOTAL_AVG_DM.ReadOnly = true
        End Sub
        
    End Class
    
End Class
