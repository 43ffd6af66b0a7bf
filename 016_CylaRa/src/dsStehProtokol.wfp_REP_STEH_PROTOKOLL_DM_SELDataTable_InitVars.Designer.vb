Option Strict Off
Option Explicit On

Imports System

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_DM_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_STEH_PROTOKOLL_DM_SELRow)
        
        Private columnID_STEH_PROTOKOLL_KOPF As Global.System.Data.DataColumn
        
        Private columnHA As Global.System.Data.DataColumn
        
        Private columnSTUFE_1_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_1_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_2_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_2_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_3_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_3_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_4_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_4_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_5_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_5_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_6_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_6_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_7_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_7_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_8_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_8_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_9_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_9_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_10_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_10_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_11_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_11_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_12_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_12_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_13_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_13_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_14_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_14_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_15_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_15_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_16_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_16_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_17_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_17_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_18_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_18_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_19_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_19_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_20_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_20_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_21_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_21_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_22_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_22_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_23_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_23_STUCK As Global.System.Data.DataColumn
        
        Private columnSTUFE_24_KUBATUR As Global.System.Data.DataColumn
        
        Private columnSTUFE_24_STUCK As Global.System.Data.DataColumn
        
        Private columnSUM_STUCK As Global.System.Data.DataColumn
        
        Private columnSUM_KUBATUR As Global.System.Data.DataColumn
        
        Private columnAVG_KUBATUR As Global.System.Data.DataColumn
        
        Private columnAVG_DM As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_DM_SELRowDeleting As wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_DM_SELRowDeleted As wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_STEH_PROTOKOLL_DM_SELRow(ByVal row As wfp_REP_STEH_PROTOKOLL_DM_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_STEH_PROTOKOLL_DM_SELRow( _
                    ByVal parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SEL As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow,  _
                    ByVal HA As String,  _
                    ByVal STUFE_1_KUBATUR As Decimal,  _
                    ByVal STUFE_1_STUCK As Decimal,  _
                    ByVal STUFE_2_KUBATUR As Decimal,  _
                    ByVal STUFE_2_STUCK As Decimal,  _
                    ByVal STUFE_3_KUBATUR As Decimal,  _
                    ByVal STUFE_3_STUCK As Decimal,  _
                    ByVal STUFE_4_KUBATUR As Decimal,  _
                    ByVal STUFE_4_STUCK As Decimal,  _
                    ByVal STUFE_5_KUBATUR As Decimal,  _
                    ByVal STUFE_5_STUCK As Decimal,  _
                    ByVal STUFE_6_KUBATUR As Decimal,  _
                    ByVal STUFE_6_STUCK As Decimal,  _
                    ByVal STUFE_7_KUBATUR As Decimal,  _
                    ByVal STUFE_7_STUCK As Decimal,  _
                    ByVal STUFE_8_KUBATUR As Decimal,  _
                    ByVal STUFE_8_STUCK As Decimal,  _
                    ByVal STUFE_9_KUBATUR As Decimal,  _
                    ByVal STUFE_9_STUCK As Decimal,  _
                    ByVal STUFE_10_KUBATUR As Decimal,  _
                    ByVal STUFE_10_STUCK As Decimal,  _
                    ByVal STUFE_11_KUBATUR As Decimal,  _
                    ByVal STUFE_11_STUCK As Decimal,  _
                    ByVal STUFE_12_KUBATUR As Decimal,  _
                    ByVal STUFE_12_STUCK As Decimal,  _
                    ByVal STUFE_13_KUBATUR As Decimal,  _
                    ByVal STUFE_13_STUCK As Decimal,  _
                    ByVal STUFE_14_KUBATUR As Decimal,  _
                    ByVal STUFE_14_STUCK As Decimal,  _
                    ByVal STUFE_15_KUBATUR As Decimal,  _
                    ByVal STUFE_15_STUCK As Decimal,  _
                    ByVal STUFE_16_KUBATUR As Decimal,  _
                    ByVal STUFE_16_STUCK As Decimal,  _
                    ByVal STUFE_17_KUBATUR As Decimal,  _
                    ByVal STUFE_17_STUCK As Decimal,  _
                    ByVal STUFE_18_KUBATUR As Decimal,  _
                    ByVal STUFE_18_STUCK As Decimal,  _
                    ByVal STUFE_19_KUBATUR As Decimal,  _
                    ByVal STUFE_19_STUCK As Decimal,  _
                    ByVal STUFE_20_KUBATUR As Decimal,  _
                    ByVal STUFE_20_STUCK As Decimal,  _
                    ByVal STUFE_21_KUBATUR As Decimal,  _
                    ByVal STUFE_21_STUCK As Decimal,  _
                    ByVal STUFE_22_KUBATUR As Decimal,  _
                    ByVal STUFE_22_STUCK As Decimal,  _
                    ByVal STUFE_23_KUBATUR As Decimal,  _
                    ByVal STUFE_23_STUCK As Decimal,  _
                    ByVal STUFE_24_KUBATUR As Decimal,  _
                    ByVal STUFE_24_STUCK As Decimal,  _
                    ByVal SUM_STUCK As Decimal,  _
                    ByVal SUM_KUBATUR As Decimal,  _
                    ByVal AVG_KUBATUR As Decimal,  _
                    ByVal AVG_DM As Decimal) As wfp_REP_STEH_PROTOKOLL_DM_SELRow
            Dim rowwfp_REP_STEH_PROTOKOLL_DM_SELRow As wfp_REP_STEH_PROTOKOLL_DM_SELRow = CType(Me.NewRow,wfp_REP_STEH_PROTOKOLL_DM_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, HA, STUFE_1_KUBATUR, STUFE_1_STUCK, STUFE_2_KUBATUR, STUFE_2_STUCK, STUFE_3_KUBATUR, STUFE_3_STUCK, STUFE_4_KUBATUR, STUFE_4_STUCK, STUFE_5_KUBATUR, STUFE_5_STUCK, STUFE_6_KUBATUR, STUFE_6_STUCK, STUFE_7_KUBATUR, STUFE_7_STUCK, STUFE_8_KUBATUR, STUFE_8_STUCK, STUFE_9_KUBATUR, STUFE_9_STUCK, STUFE_10_KUBATUR, STUFE_10_STUCK, STUFE_11_KUBATUR, STUFE_11_STUCK, STUFE_12_KUBATUR, STUFE_12_STUCK, STUFE_13_KUBATUR, STUFE_13_STUCK, STUFE_14_KUBATUR, STUFE_14_STUCK, STUFE_15_KUBATUR, STUFE_15_STUCK, STUFE_16_KUBATUR, STUFE_16_STUCK, STUFE_17_KUBATUR, STUFE_17_STUCK, STUFE_18_KUBATUR, STUFE_18_STUCK, STUFE_19_KUBATUR, STUFE_19_STUCK, STUFE_20_KUBATUR, STUFE_20_STUCK, STUFE_21_KUBATUR, STUFE_21_STUCK, STUFE_22_KUBATUR, STUFE_22_STUCK, STUFE_23_KUBATUR, STUFE_23_STUCK, STUFE_24_KUBATUR, STUFE_24_STUCK, SUM_STUCK, SUM_KUBATUR, AVG_KUBATUR, AVG_DM}
            If (Not (parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SEL) Is Nothing) Then
                columnValuesArray(0) = parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_DM_SEL(0)
            End If
            rowwfp_REP_STEH_PROTOKOLL_DM_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_STEH_PROTOKOLL_DM_SELRow)
            Return rowwfp_REP_STEH_PROTOKOLL_DM_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_STEH_PROTOKOLL_DM_SELDataTable = CType(MyBase.Clone,wfp_REP_STEH_PROTOKOLL_DM_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_STEH_PROTOKOLL_DM_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID_STEH_PROTOKOLL_KOPF = MyBase.Columns("ID_STEH_PROTOKOLL_KOPF")
            Me.columnHA = MyBase.Columns("HA")
            Me.columnSTUFE_1_KUBATUR = MyBase.Columns("STUFE_1_KUBATUR")
            Me.columnSTUFE_1_STUCK = MyBase.Columns("STUFE_1_STUCK")
            Me.columnSTUFE_2_KUBATUR = MyBase.Columns("STUFE_2_KUBATUR")
            Me.columnSTUFE_2_STUCK = MyBase.Columns("STUFE_2_STUCK")
            Me.columnSTUFE_3_KUBATUR = MyBase.Columns("STUFE_3_KUBATUR")
            Me.columnSTUFE_3_STUCK = MyBase.Columns("STUFE_3_STUCK")
            Me.columnSTUFE_4_KUBATUR = MyBase.Columns("STUFE_4_KUBATUR")
            Me.columnSTUFE_4_STUCK = MyBase.Columns("STUFE_4_STUCK")
            Me.columnSTUFE_5_KUBATUR = MyBase.Columns("STUFE_5_KUBATUR")
            Me.columnSTUFE_5_STUCK = MyBase.Columns("STUFE_5_STUCK")
            Me.columnSTUFE_6_KUBATUR = MyBase.Columns("STUFE_6_KUBATUR")
            Me.columnSTUFE_6_STUCK = MyBase.Columns("STUFE_6_STUCK")
            Me.columnSTUFE_7_KUBATUR = MyBase.Columns("STUFE_7_KUBATUR")
            Me.columnSTUFE_7_STUCK = MyBase.Columns("STUFE_7_STUCK")
            Me.columnSTUFE_8_KUBATUR = MyBase.Columns("STUFE_8_KUBATUR")
            Me.columnSTUFE_8_STUCK = MyBase.Columns("STUFE_8_STUCK")
            Me.columnSTUFE_9_KUBATUR = MyBase.Columns("STUFE_9_KUBATUR")
            Me.columnSTUFE_9_STUCK = MyBase.Columns("STUFE_9_STUCK")
            Me.columnSTUFE_10_KUBATUR = MyBase.Columns("STUFE_10_KUBATUR")
            Me.columnSTUFE_10_STUCK = MyBase.Columns("STUFE_10_STUCK")
            Me.columnSTUFE_11_KUBATUR = MyBase.Columns("STUFE_11_KUBATUR")
            Me.columnSTUFE_11_STUCK = MyBase.Columns("STUFE_11_STUCK")
            Me.columnSTUFE_12_KUBATUR = MyBase.Columns("STUFE_12_KUBATUR")
            Me.columnSTUFE_12_STUCK = MyBase.Columns("STUFE_12_STUCK")
            Me.columnSTUFE_13_KUBATUR = MyBase.Columns("STUFE_13_KUBATUR")
            Me.columnSTUFE_13_STUCK = MyBase.Columns("STUFE_13_STUCK")
            Me.columnSTUFE_14_KUBATUR = MyBase.Columns("STUFE_14_KUBATUR")
            Me.columnSTUFE_14_STUCK = MyBase.Columns("STUFE_14_STUCK")
            Me.columnSTUFE_15_KUBATUR = MyBase.Columns("STUFE_15_KUBATUR")
            Me.columnSTUFE_15_STUCK = MyBase.Columns("STUFE_15_STUCK")
            Me.columnSTUFE_16_KUBATUR = MyBase.Columns("STUFE_16_KUBATUR")
            Me.columnSTUFE_16_STUCK = MyBase.Columns("STUFE_16_STUCK")
            Me.columnSTUFE_17_KUBATUR = MyBase.Columns("STUFE_17_KUBATUR")
            Me.columnSTUFE_17_STUCK = MyBase.Columns("STUFE_17_STUCK")
            Me.columnSTUFE_18_KUBATUR = MyBase.Columns("STUFE_18_KUBATUR")
            Me.columnSTUFE_18_STUCK = MyBase.Columns("STUFE_18_STUCK")
            Me.columnSTUFE_19_KUBATUR = MyBase.Columns("STUFE_19_KUBATUR")
            Me.columnSTUFE_19_STUCK = MyBase.Columns("STUFE_19_STUCK")
            Me.columnSTUFE_20_KUBATUR = MyBase.Columns("STUFE_20_KUBATUR")
            Me.columnSTUFE_20_STUCK = MyBase.Columns("STUFE_20_STUCK")
            Me.columnSTUFE_21_KUBATUR = MyBase.Columns("STUFE_21_KUBATUR")
            Me.columnSTUFE_21_STUCK = MyBase.Columns("STUFE_21_STUCK")
            Me.columnSTUFE_22_KUBATUR = MyBase.Columns("STUFE_22_KUBATUR")
            Me.columnSTUFE_22_STUCK = MyBase.Columns("STUFE_22_STUCK")
            Me.columnSTUFE_23_KUBATUR = MyBase.Columns("STUFE_23_KUBATUR")
            Me.columnSTUFE_23_STUCK = MyBase.Columns("STUFE_23_STUCK")
            Me.columnSTUFE_24_KUBATUR = MyBase.Columns("STUFE_24_KUBATUR")
            Me.columnSTUFE_24_STUCK = MyBase.Columns("STUFE_24_STUCK")
            Me.columnSUM_STUCK = MyBase.Columns("SUM_STUCK")
            Me.columnSUM_KUBATUR = MyBase.Columns("SUM_KUBATUR")
            Me.columnAVG_KUBATUR = MyBase.Columns("AVG_KUBATUR")
            Me.columnAVG_DM = MyBase.Columns("AVG_DM")
        End Sub
        
    End Class
    
End Class
