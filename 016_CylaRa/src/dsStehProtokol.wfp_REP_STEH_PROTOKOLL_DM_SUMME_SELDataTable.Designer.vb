Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow)
        
        Private columnID_STEH_PROTOKOLL_KOPF As Global.System.Data.DataColumn
        
        Private columnIST_LNH As Global.System.Data.DataColumn
        
        Private columnZUSAMMENZUG As Global.System.Data.DataColumn
        
        Private columnSTUFE_1_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_1_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_1_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_1_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_2_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_2_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_2_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_2_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_3_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_3_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_3_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_3_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_4_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_4_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_4_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_4_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_5_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_5_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_5_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_5_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_6_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_6_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_6_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_6_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_7_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_7_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_7_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_7_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_8_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_8_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_8_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_8_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_9_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_9_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_9_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_9_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_10_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_10_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_10_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_10_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_11_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_11_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_11_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_11_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_12_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_12_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_12_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_12_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_13_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_13_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_13_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_13_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_14_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_14_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_14_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_14_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_15_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_15_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_15_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_15_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_16_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_16_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_16_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_16_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_17_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_17_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_17_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_17_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_18_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_18_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_18_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_18_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_19_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_19_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_19_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_19_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_20_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_20_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_20_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_20_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_21_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_21_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_21_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_21_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_22_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_22_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_22_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_22_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_23_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_23_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_23_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_23_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_24_KUBATUR As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_24_KUB As Global.System.Data.DataColumn
        
        Private columnSTUFE_24_STUCK As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUFE_24_STUCK As Global.System.Data.DataColumn
        
        Private columnSUM_STUCK_HA As Global.System.Data.DataColumn
        
        Private columnSUM_KUBATUR_HA As Global.System.Data.DataColumn
        
        Private columnPERCENT_STUCK_LNH As Global.System.Data.DataColumn
        
        Private columnPERCENT_KUB_LNH As Global.System.Data.DataColumn
        
        Private columnAVG_KUBATUR As Global.System.Data.DataColumn
        
        Private columnAVG_DM As Global.System.Data.DataColumn
        
        Private columnSUM_STUCK As Global.System.Data.DataColumn
        
        Private columnSUM_KUBATUR As Global.System.Data.DataColumn
        
        Private columnTOTAL_AVG_KUBATUR As Global.System.Data.DataColumn
        
        Private columnTOTAL_AVG_DM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow(ByVal parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow, ByVal IST_LNH As Boolean, ByVal ZUSAMMENZUG As String, ByVal STUFE_1_KUBATUR As Decimal, ByVal PERCENT_STUFE_1_KUB As Decimal, ByVal STUFE_1_STUCK As Decimal, ByVal PERCENT_STUFE_1_STUCK As Decimal, ByVal STUFE_2_KUBATUR As Decimal, ByVal PERCENT_STUFE_2_KUB As Decimal, ByVal STUFE_2_STUCK As Decimal, ByVal PERCENT_STUFE_2_STUCK As Decimal, ByVal STUFE_3_KUBATUR As Decimal, ByVal PERCENT_STUFE_3_KUB As Decimal, ByVal STUFE_3_STUCK As Decimal, ByVal PERCENT_STUFE_3_STUCK As Decimal, ByVal STUFE_4_KUBATUR As Decimal, ByVal PERCENT_STUFE_4_KUB As Decimal, ByVal STUFE_4_STUCK As Decimal, ByVal PERCENT_STUFE_4_STUCK As Decimal, ByVal STUFE_5_KUBATUR As Decimal, ByVal PERCENT_STUFE_5_KUB As Decimal, ByVal STUFE_5_STUCK As Decimal, ByVal PERCENT_STUFE_5_STUCK As Decimal, ByVal STUFE_6_KUBATUR As Decimal, ByVal PERCENT_STUFE_6_KUB As Decimal, ByVal STUFE_6_STUCK As Decimal, ByVal PERCENT_STUFE_6_STUCK As Decimal, ByVal STUFE_7_KUBATUR As Decimal, ByVal PERCENT_STUFE_7_KUB As Decimal, ByVal STUFE_7_STUCK As Decimal, ByVal PERCENT_STUFE_7_STUCK As Decimal, ByVal STUFE_8_KUBATUR As Decimal, ByVal PERCENT_STUFE_8_KUB As Decimal, ByVal STUFE_8_STUCK As Decimal, ByVal PERCENT_STUFE_8_STUCK As Decimal, ByVal STUFE_9_KUBATUR As Decimal, ByVal PERCENT_STUFE_9_KUB As Decimal, ByVal STUFE_9_STUCK As Decimal, ByVal PERCENT_STUFE_9_STUCK As Decimal, ByVal STUFE_10_KUBATUR As Decimal, ByVal PERCENT_STUFE_10_KUB As Decimal, ByVal STUFE_10_STUCK As Decimal, ByVal PERCENT_STUFE_10_STUCK As Decimal, ByVal STUFE_11_KUBATUR As Decimal, ByVal PERCENT_STUFE_11_KUB As Decimal, ByVal STUFE_11_STUCK As Decimal, ByVal PERCENT_STUFE_11_STUCK As Decimal, ByVal STUFE_12_KUBATUR As Decimal, ByVal PERCENT_STUFE_12_KUB As Decimal, ByVal STUFE_12_STUCK As Decimal, ByVal PERCENT_STUFE_12_STUCK As Decimal, ByVal STUFE_13_KUBATUR As Decimal, ByVal PERCENT_STUFE_13_KUB As Decimal, ByVal STUFE_13_STUCK As Decimal, ByVal PERCENT_STUFE_13_STUCK As Decimal, ByVal STUFE_14_KUBATUR As Decimal, ByVal PERCENT_STUFE_14_KUB As Decimal, ByVal STUFE_14_STUCK As Decimal, ByVal PERCENT_STUFE_14_STUCK As Decimal, ByVal STUFE_15_KUBATUR As Decimal, ByVal PERCENT_STUFE_15_KUB As Decimal, ByVal STUFE_15_STUCK As Decimal, ByVal PERCENT_STUFE_15_STUCK As Decimal, ByVal STUFE_16_KUBATUR As Decimal, ByVal PERCENT_STUFE_16_KUB As Decimal, ByVal STUFE_16_STUCK As Decimal, ByVal PERCENT_STUFE_16_STUCK As Decimal, ByVal STUFE_17_KUBATUR As Decimal, ByVal PERCENT_STUFE_17_KUB As Decimal, ByVal STUFE_17_STUCK As Decimal, ByVal PERCENT_STUFE_17_STUCK As Decimal, ByVal STUFE_18_KUBATUR As Decimal, ByVal PERCENT_STUFE_18_KUB As Decimal, ByVal STUFE_18_STUCK As Decimal, ByVal PERCENT_STUFE_18_STUCK As Decimal, ByVal STUFE_19_KUBATUR As Decimal, ByVal PERCENT_STUFE_19_KUB As Decimal, ByVal STUFE_19_STUCK As Decimal, ByVal PERCENT_STUFE_19_STUCK As Decimal, ByVal STUFE_20_KUBATUR As Decimal, ByVal PERCENT_STUFE_20_KUB As Decimal, ByVal STUFE_20_STUCK As Decimal, ByVal PERCENT_STUFE_20_STUCK As Decimal, ByVal STUFE_21_KUBATUR As Decimal, ByVal PERCENT_STUFE_21_KUB As Decimal, ByVal STUFE_21_STUCK As Decimal, ByVal PERCENT_STUFE_21_STUCK As Decimal, ByVal STUFE_22_KUBATUR As Decimal, ByVal PERCENT_STUFE_22_KUB As Decimal, ByVal STUFE_22_STUCK As Decimal, ByVal PERCENT_STUFE_22_STUCK As Decimal, ByVal STUFE_23_KUBATUR As Decimal, ByVal PERCENT_STUFE_23_KUB As Decimal, ByVal STUFE_23_STUCK As Decimal, ByVal PERCENT_STUFE_23_STUCK As Decimal, ByVal STUFE_24_KUBATUR As Decimal, ByVal PERCENT_STUFE_24_KUB As Decimal, ByVal STUFE_24_STUCK As Decimal, ByVal PERCENT_STUFE_24_STUCK As Decimal, ByVal SUM_STUCK_HA As Decimal, ByVal SUM_KUBATUR_HA As Decimal, ByVal PERCENT_STUCK_LNH As Decimal, ByVal PERCENT_KUB_LNH As Decimal, ByVal AVG_KUBATUR As Decimal, ByVal AVG_DM As Decimal, ByVal SUM_STUCK As Decimal, ByVal SUM_KUBATUR As Decimal, ByVal TOTAL_AVG_KUBATUR As Decimal, ByVal TOTAL_AVG_DM As Decimal) As wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow
            Dim rowwfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow As wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow = CType(Me.NewRow,wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, IST_LNH, ZUSAMMENZUG, STUFE_1_KUBATUR, PERCENT_STUFE_1_KUB, STUFE_1_STUCK, PERCENT_STUFE_1_STUCK, STUFE_2_KUBATUR, PERCENT_STUFE_2_KUB, STUFE_2_STUCK, PERCENT_STUFE_2_STUCK, STUFE_3_KUBATUR, PERCENT_STUFE_3_KUB, STUFE_3_STUCK, PERCENT_STUFE_3_STUCK, STUFE_4_KUBATUR, PERCENT_STUFE_4_KUB, STUFE_4_STUCK, PERCENT_STUFE_4_STUCK, STUFE_5_KUBATUR, PERCENT_STUFE_5_KUB, STUFE_5_STUCK, PERCENT_STUFE_5_STUCK, STUFE_6_KUBATUR, PERCENT_STUFE_6_KUB, STUFE_6_STUCK, PERCENT_STUFE_6_STUCK, STUFE_7_KUBATUR, PERCENT_STUFE_7_KUB, STUFE_7_STUCK, PERCENT_STUFE_7_STUCK, STUFE_8_KUBATUR, PERCENT_STUFE_8_KUB, STUFE_8_STUCK, PERCENT_STUFE_8_STUCK, STUFE_9_KUBATUR, PERCENT_STUFE_9_KUB, STUFE_9_STUCK, PERCENT_STUFE_9_STUCK, STUFE_10_KUBATUR, PERCENT_STUFE_10_KUB, STUFE_10_STUCK, PERCENT_STUFE_10_STUCK, STUFE_11_KUBATUR, PERCENT_STUFE_11_KUB, STUFE_11_STUCK, PERCENT_STUFE_11_STUCK, STUFE_12_KUBATUR, PERCENT_STUFE_12_KUB, STUFE_12_STUCK, PERCENT_STUFE_12_STUCK, STUFE_13_KUBATUR, PERCENT_STUFE_13_KUB, STUFE_13_STUCK, PERCENT_STUFE_13_STUCK, STUFE_14_KUBATUR, PERCENT_STUFE_14_KUB, STUFE_14_STUCK, PERCENT_STUFE_14_STUCK, STUFE_15_KUBATUR, PERCENT_STUFE_15_KUB, STUFE_15_STUCK, PERCENT_STUFE_15_STUCK, STUFE_16_KUBATUR, PERCENT_STUFE_16_KUB, STUFE_16_STUCK, PERCENT_STUFE_16_STUCK, STUFE_17_KUBATUR, PERCENT_STUFE_17_KUB, STUFE_17_STUCK, PERCENT_STUFE_17_STUCK, STUFE_18_KUBATUR, PERCENT_STUFE_18_KUB, STUFE_18_STUCK, PERCENT_STUFE_18_STUCK, STUFE_19_KUBATUR, PERCENT_STUFE_19_KUB, STUFE_19_STUCK, PERCENT_STUFE_19_STUCK, STUFE_20_KUBATUR, PERCENT_STUFE_20_KUB, STUFE_20_STUCK, PERCENT_STUFE_20_STUCK, STUFE_21_KUBATUR, PERCENT_STUFE_21_KUB, STUFE_21_STUCK, PERCENT_STUFE_21_STUCK, STUFE_22_KUBATUR, PERCENT_STUFE_22_KUB, STUFE_22_STUCK, PERCENT_STUFE_22_STUCK, STUFE_23_KUBATUR, PERCENT_STUFE_23_KUB, STUFE_23_STUCK, PERCENT_STUFE_23_STUCK, STUFE_24_KUBATUR, PERCENT_STUFE_24_KUB, STUFE_24_STUCK, PERCENT_STUFE_24_STUCK, SUM_STUCK_HA, SUM_KUBATUR_HA, PERCENT_STUCK_LNH, PERCENT_KUB_LNH, AVG_KUBATUR, AVG_DM, SUM_STUCK, SUM_KUBATUR, TOTAL_AVG_KUBATUR, TOTAL_AVG_DM}
            If (parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL IsNot Nothing) Then
                columnValuesArray(0) = parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL(0)
            End If
            rowwfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow)
            Return rowwfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELDataTable = CType(MyBase.Clone,wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID_STEH_PROTOKOLL_KOPF = MyBase.Columns("ID_STEH_PROTOKOLL_KOPF")
            Me.columnIST_LNH = MyBase.Columns("IST_LNH")
            Me.columnZUSAMMENZUG = MyBase.Columns("ZUSAMMENZUG")
            Me.columnSTUFE_1_KUBATUR = MyBase.Columns("STUFE_1_KUBATUR")
            Me.columnPERCENT_STUFE_1_KUB = MyBase.Columns("PERCENT_STUFE_1_KUB")
            Me.columnSTUFE_1_STUCK = MyBase.Columns("STUFE_1_STUCK")
            Me.columnPERCENT_STUFE_1_STUCK = MyBase.Columns("PERCENT_STUFE_1_STUCK")
            Me.columnSTUFE_2_KUBATUR = MyBase.Columns("STUFE_2_KUBATUR")
            Me.columnPERCENT_STUFE_2_KUB = MyBase.Columns("PERCENT_STUFE_2_KUB")
            Me.columnSTUFE_2_STUCK = MyBase.Columns("STUFE_2_STUCK")
            Me.columnPERCENT_STUFE_2_STUCK = MyBase.Columns("PERCENT_STUFE_2_STUCK")
            Me.columnSTUFE_3_KUBATUR = MyBase.Columns("STUFE_3_KUBATUR")
            Me.columnPERCENT_STUFE_3_KUB = MyBase.Columns("PERCENT_STUFE_3_KUB")
            Me.columnSTUFE_3_STUCK = MyBase.Columns("STUFE_3_STUCK")
            Me.columnPERCENT_STUFE_3_STUCK = MyBase.Columns("PERCENT_STUFE_3_STUCK")
            Me.columnSTUFE_4_KUBATUR = MyBase.Columns("STUFE_4_KUBATUR")
            Me.columnPERCENT_STUFE_4_KUB = MyBase.Columns("PERCENT_STUFE_4_KUB")
            Me.columnSTUFE_4_STUCK = MyBase.Columns("STUFE_4_STUCK")
            Me.columnPERCENT_STUFE_4_STUCK = MyBase.Columns("PERCENT_STUFE_4_STUCK")
            Me.columnSTUFE_5_KUBATUR = MyBase.Columns("STUFE_5_KUBATUR")
            Me.columnPERCENT_STUFE_5_KUB = MyBase.Columns("PERCENT_STUFE_5_KUB")
            Me.columnSTUFE_5_STUCK = MyBase.Columns("STUFE_5_STUCK")
            Me.columnPERCENT_STUFE_5_STUCK = MyBase.Columns("PERCENT_STUFE_5_STUCK")
            Me.columnSTUFE_6_KUBATUR = MyBase.Columns("STUFE_6_KUBATUR")
            Me.columnPERCENT_STUFE_6_KUB = MyBase.Columns("PERCENT_STUFE_6_KUB")
            Me.columnSTUFE_6_STUCK = MyBase.Columns("STUFE_6_STUCK")
            Me.columnPERCENT_STUFE_6_STUCK = MyBase.Columns("PERCENT_STUFE_6_STUCK")
            Me.columnSTUFE_7_KUBATUR = MyBase.Columns("STUFE_7_KUBATUR")
            Me.columnPERCENT_STUFE_7_KUB = MyBase.Columns("PERCENT_STUFE_7_KUB")
            Me.columnSTUFE_7_STUCK = MyBase.Columns("STUFE_7_STUCK")
            Me.columnPERCENT_STUFE_7_STUCK = MyBase.Columns("PERCENT_STUFE_7_STUCK")
            Me.columnSTUFE_8_KUBATUR = MyBase.Columns("STUFE_8_KUBATUR")
            Me.columnPERCENT_STUFE_8_KUB = MyBase.Columns("PERCENT_STUFE_8_KUB")
            Me.columnSTUFE_8_STUCK = MyBase.Columns("STUFE_8_STUCK")
            Me.columnPERCENT_STUFE_8_STUCK = MyBase.Columns("PERCENT_STUFE_8_STUCK")
            Me.columnSTUFE_9_KUBATUR = MyBase.Columns("STUFE_9_KUBATUR")
            Me.columnPERCENT_STUFE_9_KUB = MyBase.Columns("PERCENT_STUFE_9_KUB")
            Me.columnSTUFE_9_STUCK = MyBase.Columns("STUFE_9_STUCK")
            Me.columnPERCENT_STUFE_9_STUCK = MyBase.Columns("PERCENT_STUFE_9_STUCK")
            Me.columnSTUFE_10_KUBATUR = MyBase.Columns("STUFE_10_KUBATUR")
            Me.columnPERCENT_STUFE_10_KUB = MyBase.Columns("PERCENT_STUFE_10_KUB")
            Me.columnSTUFE_10_STUCK = MyBase.Columns("STUFE_10_STUCK")
            Me.columnPERCENT_STUFE_10_STUCK = MyBase.Columns("PERCENT_STUFE_10_STUCK")
            Me.columnSTUFE_11_KUBATUR = MyBase.Columns("STUFE_11_KUBATUR")
            Me.columnPERCENT_STUFE_11_KUB = MyBase.Columns("PERCENT_STUFE_11_KUB")
            Me.columnSTUFE_11_STUCK = MyBase.Columns("STUFE_11_STUCK")
            Me.columnPERCENT_STUFE_11_STUCK = MyBase.Columns("PERCENT_STUFE_11_STUCK")
            Me.columnSTUFE_12_KUBATUR = MyBase.Columns("STUFE_12_KUBATUR")
            Me.columnPERCENT_STUFE_12_KUB = MyBase.Columns("PERCENT_STUFE_12_KUB")
            Me.columnSTUFE_12_STUCK = MyBase.Columns("STUFE_12_STUCK")
            Me.columnPERCENT_STUFE_12_STUCK = MyBase.Columns("PERCENT_STUFE_12_STUCK")
            Me.columnSTUFE_13_KUBATUR = MyBase.Columns("STUFE_13_KUBATUR")
            Me.columnPERCENT_STUFE_13_KUB = MyBase.Columns("PERCENT_STUFE_13_KUB")
            Me.columnSTUFE_13_STUCK = MyBase.Columns("STUFE_13_STUCK")
            Me.columnPERCENT_STUFE_13_STUCK = MyBase.Columns("PERCENT_STUFE_13_STUCK")
            Me.columnSTUFE_14_KUBATUR = MyBase.Columns("STUFE_14_KUBATUR")
            Me.columnPERCENT_STUFE_14_KUB = MyBase.Columns("PERCENT_STUFE_14_KUB")
            Me.columnSTUFE_14_STUCK = MyBase.Columns("STUFE_14_STUCK")
            Me.columnPERCENT_STUFE_14_STUCK = MyBase.Columns("PERCENT_STUFE_14_STUCK")
            Me.columnSTUFE_15_KUBATUR = MyBase.Columns("STUFE_15_KUBATUR")
            Me.columnPERCENT_STUFE_15_KUB = MyBase.Columns("PERCENT_STUFE_15_KUB")
            Me.columnSTUFE_15_STUCK = MyBase.Columns("STUFE_15_STUCK")
            Me.columnPERCENT_STUFE_15_STUCK = MyBase.Columns("PERCENT_STUFE_15_STUCK")
            Me.columnSTUFE_16_KUBATUR = MyBase.Columns("STUFE_16_KUBATUR")
            Me.columnPERCENT_STUFE_16_KUB = MyBase.Columns("PERCENT_STUFE_16_KUB")
            Me.columnSTUFE_16_STUCK = MyBase.Columns("STUFE_16_STUCK")
            Me.columnPERCENT_STUFE_16_STUCK = MyBase.Columns("PERCENT_STUFE_16_STUCK")
            Me.columnSTUFE_17_KUBATUR = MyBase.Columns("STUFE_17_KUBATUR")
            Me.columnPERCENT_STUFE_17_KUB = MyBase.Columns("PERCENT_STUFE_17_KUB")
            Me.columnSTUFE_17_STUCK = MyBase.Columns("STUFE_17_STUCK")
            Me.columnPERCENT_STUFE_17_STUCK = MyBase.Columns("PERCENT_STUFE_17_STUCK")
            Me.columnSTUFE_18_KUBATUR = MyBase.Columns("STUFE_18_KUBATUR")
            Me.columnPERCENT_STUFE_18_KUB = MyBase.Columns("PERCENT_STUFE_18_KUB")
            Me.columnSTUFE_18_STUCK = MyBase.Columns("STUFE_18_STUCK")
            Me.columnPERCENT_STUFE_18_STUCK = MyBase.Columns("PERCENT_STUFE_18_STUCK")
            Me.columnSTUFE_19_KUBATUR = MyBase.Columns("STUFE_19_KUBATUR")
            Me.columnPERCENT_STUFE_19_KUB = MyBase.Columns("PERCENT_STUFE_19_KUB")
            Me.columnSTUFE_19_STUCK = MyBase.Columns("STUFE_19_STUCK")
            Me.columnPERCENT_STUFE_19_STUCK = MyBase.Columns("PERCENT_STUFE_19_STUCK")
            Me.columnSTUFE_20_KUBATUR = MyBase.Columns("STUFE_20_KUBATUR")
            Me.columnPERCENT_STUFE_20_KUB = MyBase.Columns("PERCENT_STUFE_20_KUB")
            Me.columnSTUFE_20_STUCK = MyBase.Columns("STUFE_20_STUCK")
            Me.columnPERCENT_STUFE_20_STUCK = MyBase.Columns("PERCENT_STUFE_20_STUCK")
            Me.columnSTUFE_21_KUBATUR = MyBase.Columns("STUFE_21_KUBATUR")
            Me.columnPERCENT_STUFE_21_KUB = MyBase.Columns("PERCENT_STUFE_21_KUB")
            Me.columnSTUFE_21_STUCK = MyBase.Columns("STUFE_21_STUCK")
            Me.columnPERCENT_STUFE_21_STUCK = MyBase.Columns("PERCENT_STUFE_21_STUCK")
            Me.columnSTUFE_22_KUBATUR = MyBase.Columns("STUFE_22_KUBATUR")
            Me.columnPERCENT_STUFE_22_KUB = MyBase.Columns("PERCENT_STUFE_22_KUB")
            Me.columnSTUFE_22_STUCK = MyBase.Columns("STUFE_22_STUCK")
            Me.columnPERCENT_STUFE_22_STUCK = MyBase.Columns("PERCENT_STUFE_22_STUCK")
            Me.columnSTUFE_23_KUBATUR = MyBase.Columns("STUFE_23_KUBATUR")
            Me.columnPERCENT_STUFE_23_KUB = MyBase.Columns("PERCENT_STUFE_23_KUB")
            Me.columnSTUFE_23_STUCK = MyBase.Columns("STUFE_23_STUCK")
            Me.columnPERCENT_STUFE_23_STUCK = MyBase.Columns("PERCENT_STUFE_23_STUCK")
            Me.columnSTUFE_24_KUBATUR = MyBase.Columns("STUFE_24_KUBATUR")
            Me.columnPERCENT_STUFE_24_KUB = MyBase.Columns("PERCENT_STUFE_24_KUB")
            Me.columnSTUFE_24_STUCK = MyBase.Columns("STUFE_24_STUCK")
            Me.columnPERCENT_STUFE_24_STUCK = MyBase.Columns("PERCENT_STUFE_24_STUCK")
            Me.columnSUM_STUCK_HA = MyBase.Columns("SUM_STUCK_HA")
            Me.columnSUM_KUBATUR_HA = MyBase.Columns("SUM_KUBATUR_HA")
            Me.columnPERCENT_STUCK_LNH = MyBase.Columns("PERCENT_STUCK_LNH")
            Me.columnPERCENT_KUB_LNH = MyBase.Columns("PERCENT_KUB_LNH")
            Me.columnAVG_KUBATUR = MyBase.Columns("AVG_KUBATUR")
            Me.columnAVG_DM = MyBase.Columns("AVG_DM")
            Me.columnSUM_STUCK = MyBase.Columns("SUM_STUCK")
            Me.columnSUM_KUBATUR = MyBase.Columns("SUM_KUBATUR")
            Me.columnTOTAL_AVG_KUBATUR = MyBase.Columns("TOTAL_AVG_KUBATUR")
            Me.columnTOTAL_AVG_DM = MyBase.Columns("TOTAL_AVG_DM")
        End Sub
        
    End Class
    
End Class
