Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow
            Get
                Return CType(Me.Rows(index),wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChanging As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChanged As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowDeleting As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowDeleted As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow(ByVal row As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow( _
                    ByVal ZUSAMMENZUG As String,  _
                    ByVal STUCK_I As Decimal,  _
                    ByVal KUBATUR_I As Decimal,  _
                    ByVal STUCK_II As Decimal,  _
                    ByVal KUBATUR_II As Decimal,  _
                    ByVal STUCK_III As Decimal,  _
                    ByVal KUBATUR_III As Decimal,  _
                    ByVal STUCK_IV As Decimal,  _
                    ByVal KUBATUR_IV As Decimal,  _
                    ByVal STUCK_V As Decimal,  _
                    ByVal KUBATUR_V As Decimal,  _
                    ByVal SUM_STUCK_LNH As Decimal,  _
                    ByVal SUM_KUBATUR_LNH As Decimal,  _
                    ByVal AVG_DM_LNH As Decimal,  _
                    ByVal AVG_KUBATUR_LNH As Decimal,  _
                    ByVal SUM_STUCK As Decimal,  _
                    ByVal SUM_KUBATUR As Decimal,  _
                    ByVal AVG_DM As Decimal,  _
                    ByVal AVG_KUBATUR As Decimal,  _
                    ByVal parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL As wfp_REP_STEH_PROTOKOLL_KOPF_SELRow,  _
                    ByVal IST_LNH As Integer,  _
                    ByVal PERCENT_STUCK_I As Decimal,  _
                    ByVal PERCENT_KUBATUR_I As Decimal,  _
                    ByVal PERCENT_STUCK_II As Decimal,  _
                    ByVal PERCENT_KUBATUR_II As Decimal,  _
                    ByVal PERCENT_STUCK_III As Decimal,  _
                    ByVal PERCENT_KUBATUR_III As Decimal,  _
                    ByVal PERCENT_STUCK_IV As Decimal,  _
                    ByVal PERCENT_KUBATUR_IV As Decimal,  _
                    ByVal PERCENT_STUCK_V As Decimal,  _
                    ByVal PERCENT_KUBATUR_V As Decimal,  _
                    ByVal PERCENT_STUCK_LNH As Decimal,  _
                    ByVal PERCENT_KUB_LNH As Decimal) As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow
            Dim rowwfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow = CType(Me.NewRow,wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow)
            Dim columnValuesArray() As Object = New Object() {ZUSAMMENZUG, STUCK_I, KUBATUR_I, STUCK_II, KUBATUR_II, STUCK_III, KUBATUR_III, STUCK_IV, KUBATUR_IV, STUCK_V, KUBATUR_V, SUM_STUCK_LNH, SUM_KUBATUR_LNH, AVG_DM_LNH, AVG_KUBATUR_LNH, SUM_STUCK, SUM_KUBATUR, AVG_DM, AVG_KUBATUR, Nothing, IST_LNH, PERCENT_STUCK_I, PERCENT_KUBATUR_I, PERCENT_STUCK_II, PERCENT_KUBATUR_II, PERCENT_STUCK_III, PERCENT_KUBATUR_III, PERCENT_STUCK_IV, PERCENT_KUBATUR_IV, PERCENT_STUCK_V, PERCENT_KUBATUR_V, PERCENT_STUCK_LNH, PERCENT_KUB_LNH}
            If (Not (parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL) Is Nothing) Then
                columnValuesArray(19) = parentwfp_REP_STEH_PROTOKOLL_KOPF_SELRowBywfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL(0)
            End If
            rowwfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow)
            Return rowwfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELDataTable = CType(MyBase.Clone,wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnZUSAMMENZUG = MyBase.Columns("ZUSAMMENZUG")
            Me.columnSTUCK_I = MyBase.Columns("STUCK_I")
            Me.columnKUBATUR_I = MyBase.Columns("KUBATUR_I")
            Me.columnSTUCK_II = MyBase.Columns("STUCK_II")
            Me.columnKUBATUR_II = MyBase.Columns("KUBATUR_II")
            Me.columnSTUCK_III = MyBase.Columns("STUCK_III")
            Me.columnKUBATUR_III = MyBase.Columns("KUBATUR_III")
            Me.columnSTUCK_IV = MyBase.Columns("STUCK_IV")
            Me.columnKUBATUR_IV = MyBase.Columns("KUBATUR_IV")
            Me.columnSTUCK_V = MyBase.Columns("STUCK_V")
            Me.columnKUBATUR_V = MyBase.Columns("KUBATUR_V")
            Me.columnSUM_STUCK_LNH = MyBase.Columns("SUM_STUCK_LNH")
            Me.columnSUM_KUBATUR_LNH = MyBase.Columns("SUM_KUBATUR_LNH")
            Me.columnAVG_DM_LNH = MyBase.Columns("AVG_DM_LNH")
            Me.columnAVG_KUBATUR_LNH = MyBase.Columns("AVG_KUBATUR_LNH")
            Me.columnSUM_STUCK = MyBase.Columns("SUM_STUCK")
            Me.columnSUM_KUBATUR = MyBase.Columns("SUM_KUBATUR")
            Me.columnAVG_DM = MyBase.Columns("AVG_DM")
            Me.columnAVG_KUBATUR = MyBase.Columns("AVG_KUBATUR")
            Me.columnID_STEH_PROTOKOLL_KOPF = MyBase.Columns("ID_STEH_PROTOKOLL_KOPF")
            Me.columnIST_LNH = MyBase.Columns("IST_LNH")
            Me.columnPERCENT_STUCK_I = MyBase.Columns("PERCENT_STUCK_I")
            Me.columnPERCENT_KUBATUR_I = MyBase.Columns("PERCENT_KUBATUR_I")
            Me.columnPERCENT_STUCK_II = MyBase.Columns("PERCENT_STUCK_II")
            Me.columnPERCENT_KUBATUR_II = MyBase.Columns("PERCENT_KUBATUR_II")
            Me.columnPERCENT_STUCK_III = MyBase.Columns("PERCENT_STUCK_III")
            Me.columnPERCENT_KUBATUR_III = MyBase.Columns("PERCENT_KUBATUR_III")
            Me.columnPERCENT_STUCK_IV = MyBase.Columns("PERCENT_STUCK_IV")
            Me.columnPERCENT_KUBATUR_IV = MyBase.Columns("PERCENT_KUBATUR_IV")
            Me.columnPERCENT_STUCK_V = MyBase.Columns("PERCENT_STUCK_V")
            Me.columnPERCENT_KUBATUR_V = MyBase.Columns("PERCENT_KUBATUR_V")
            Me.columnPERCENT_STUCK_LNH = MyBase.Columns("PERCENT_STUCK_LNH")
            Me.columnPERCENT_KUB_LNH = MyBase.Columns("PERCENT_KUB_LNH")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnZUSAMMENZUG = New Global.System.Data.DataColumn("ZUSAMMENZUG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUSAMMENZUG)
            Me.columnSTUCK_I = New Global.System.Data.DataColumn("STUCK_I", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUCK_I)
            Me.columnKUBATUR_I = New Global.System.Data.DataColumn("KUBATUR_I", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUBATUR_I)
            Me.columnSTUCK_II = New Global.System.Data.DataColumn("STUCK_II", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUCK_II)
            Me.columnKUBATUR_II = New Global.System.Data.DataColumn("KUBATUR_II", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUBATUR_II)
            Me.columnSTUCK_III = New Global.System.Data.DataColumn("STUCK_III", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUCK_III)
            Me.columnKUBATUR_III = New Global.System.Data.DataColumn("KUBATUR_III", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUBATUR_III)
            Me.columnSTUCK_IV = New Global.System.Data.DataColumn("STUCK_IV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUCK_IV)
            Me.columnKUBATUR_IV = New Global.System.Data.DataColumn("KUBATUR_IV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUBATUR_IV)
            Me.columnSTUCK_V = New Global.System.Data.DataColumn("STUCK_V", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUCK_V)
            Me.columnKUBATUR_V = New Global.System.Data.DataColumn("KUBATUR_V", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUBATUR_V)
            Me.columnSUM_STUCK_LNH = New Global.System.Data.DataColumn("SUM_STUCK_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_STUCK_LNH)
            Me.columnSUM_KUBATUR_LNH = New Global.System.Data.DataColumn("SUM_KUBATUR_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_KUBATUR_LNH)
            Me.columnAVG_DM_LNH = New Global.System.Data.DataColumn("AVG_DM_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_DM_LNH)
            Me.columnAVG_KUBATUR_LNH = New Global.System.Data.DataColumn("AVG_KUBATUR_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_KUBATUR_LNH)
            Me.columnSUM_STUCK = New Global.System.Data.DataColumn("SUM_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_STUCK)
            Me.columnSUM_KUBATUR = New Global.System.Data.DataColumn("SUM_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_KUBATUR)
            Me.columnAVG_DM = New Global.System.Data.DataColumn("AVG_DM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_DM)
            Me.columnAVG_KUBATUR = New Global.System.Data.DataColumn("AVG_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_KUBATUR)
            Me.columnID_STEH_PROTOKOLL_KOPF = New Global.System.Data.DataColumn("ID_STEH_PROTOKOLL_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_STEH_PROTOKOLL_KOPF)
            Me.columnIST_LNH = New Global.System.Data.DataColumn("IST_LNH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_LNH)
            Me.columnPERCENT_STUCK_I = New Global.System.Data.DataColumn("PERCENT_STUCK_I", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUCK_I)
            Me.columnPERCENT_KUBATUR_I = New Global.System.Data.DataColumn("PERCENT_KUBATUR_I", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_KUBATUR_I)
            Me.columnPERCENT_STUCK_II = New Global.System.Data.DataColumn("PERCENT_STUCK_II", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUCK_II)
            Me.columnPERCENT_KUBATUR_II = New Global.System.Data.DataColumn("PERCENT_KUBATUR_II", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_KUBATUR_II)
            Me.columnPERCENT_STUCK_III = New Global.System.Data.DataColumn("PERCENT_STUCK_III", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUCK_III)
            Me.columnPERCENT_KUBATUR_III = New Global.System.Data.DataColumn("PERCENT_KUBATUR_III", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_KUBATUR_III)
            Me.columnPERCENT_STUCK_IV = New Global.System.Data.DataColumn("PERCENT_STUCK_IV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUCK_IV)
            Me.columnPERCENT_KUBATUR_IV = New Global.System.Data.DataColumn("PERCENT_KUBATUR_IV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_KUBATUR_IV)
            Me.columnPERCENT_STUCK_V = New Global.System.Data.DataColumn("PERCENT_STUCK_V", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUCK_V)
            Me.columnPERCENT_KUBATUR_V = New Global.System.Data.DataColumn("PERCENT_KUBATUR_V", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_KUBATUR_V)
            Me.columnPERCENT_STUCK_LNH = New Global.System.Data.DataColumn("PERCENT_STUCK_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_STUCK_LNH)
            Me.columnPERCENT_KUB_LNH = New Global.System.Data.DataColumn("PERCENT_KUB_LNH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENT_KUB_LNH)
            Me.columnZUSAMMENZUG.ReadOnly = true
            Me.columnZUSAMMENZUG.MaxLength = 4
            Me.columnSTUCK_I.ReadOnly = true
            Me.columnKUBATUR_I.ReadOnly = true
            Me.columnSTUCK_II.ReadOnly = true
            Me.columnKUBATUR_II.ReadOnly = true
            Me.columnSTUCK_III.ReadOnly = true
            Me.columnKUBATUR_III.ReadOnly = true
            Me.columnSTUCK_IV.ReadOnly = true
            Me.columnKUBATUR_IV.ReadOnly = true
            Me.columnSTUCK_V.ReadOnly = true
            Me.columnKUBATUR_V.ReadOnly = true
            Me.columnSUM_STUCK_LNH.ReadOnly = true
            Me.columnSUM_KUBATUR_LNH.ReadOnly = true
            Me.columnAVG_DM_LNH.ReadOnly = true
            Me.columnAVG_KUBATUR_LNH.ReadOnly = true
            Me.columnSUM_STUCK.ReadOnly = true
            Me.columnSUM_KUBATUR.ReadOnly = true
            Me.columnAVG_DM.ReadOnly = true
            Me.columnAVG_KUBATUR.ReadOnly = true
            Me.columnIST_LNH.ReadOnly = true
            Me.columnPERCENT_STUCK_I.ReadOnly = true
            Me.columnPERCENT_KUBATUR_I.ReadOnly = true
            Me.columnPERCENT_STUCK_II.ReadOnly = true
            Me.columnPERCENT_KUBATUR_II.ReadOnly = true
            Me.columnPERCENT_STUCK_III.ReadOnly = true
            Me.columnPERCENT_KUBATUR_III.ReadOnly = true
            Me.columnPERCENT_STUCK_IV.ReadOnly = true
            Me.columnPERCENT_KUBATUR_IV.ReadOnly = true
            Me.columnPERCENT_STUCK_V.ReadOnly = true
            Me.columnPERCENT_KUBATUR_V.ReadOnly = true
            Me.columnPERCENT_STUCK_LNH.ReadOnly = true
            Me.columnPERCENT_KUB_LNH.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow() As wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow
            Return CType(Me.NewRow,wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChanged(Me, New wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SELRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
