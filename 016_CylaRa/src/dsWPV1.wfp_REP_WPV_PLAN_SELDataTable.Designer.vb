Option Strict Off
Option Explicit On

Partial Public Class dsWPV1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_WPV_PLAN_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_WPV_PLAN_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_WPV_KOPF As Global.System.Data.DataColumn
        
        Private columnORTSNAME As Global.System.Data.DataColumn
        
        Private columnID_T_MASSNAHME As Global.System.Data.DataColumn
        
        Private columnT_MASSNAHME_LANG As Global.System.Data.DataColumn
        
        Private columnBESCHREIBUNG As Global.System.Data.DataColumn
        
        Private columnID_T_NA As Global.System.Data.DataColumn
        
        Private columnT_NA_KURZ As Global.System.Data.DataColumn
        
        Private columnID_TSM_HAG_WPV As Global.System.Data.DataColumn
        
        Private columnTSM_HAG_WPV_KURZ As Global.System.Data.DataColumn
        
        Private columnID_TSM_HSG_WPV As Global.System.Data.DataColumn
        
        Private columnTSM_HSG_WPV_KURZ As Global.System.Data.DataColumn
        
        Private columnMENGE_PLAN As Global.System.Data.DataColumn
        
        Private columnHEKTAR As Global.System.Data.DataColumn
        
        Private columnMENGE_IST As Global.System.Data.DataColumn
        
        Private columnID_T_ME As Global.System.Data.DataColumn
        
        Private columnT_ME_KURZ As Global.System.Data.DataColumn
        
        Private columnMENGE_PLAN1 As Global.System.Data.DataColumn
        
        Private columnMENGE_IST1 As Global.System.Data.DataColumn
        
        Private columnAUSFUEHRUNG As Global.System.Data.DataColumn
        
        Private columnDATUM_ERLEDIGT As Global.System.Data.DataColumn
        
        Private columnERLEDIGT As Global.System.Data.DataColumn
        
        Private columnT_MASSNAHME_NUMMER As Global.System.Data.DataColumn
        
        Private columnT_MASSNAHME_KURZ As Global.System.Data.DataColumn
        
        Private columnT_NA_NUMMER As Global.System.Data.DataColumn
        
        Private columnT_NA_LANG As Global.System.Data.DataColumn
        
        Private columnTSM_HAG_WPV_NUMMER As Global.System.Data.DataColumn
        
        Private columnTSM_HAG_WPV_LANG As Global.System.Data.DataColumn
        
        Private columnTSM_HSG_WPV_NUMMER As Global.System.Data.DataColumn
        
        Private columnTSM_HSG_WPV_LANG As Global.System.Data.DataColumn
        
        Private columnT_ME_NUMMER As Global.System.Data.DataColumn
        
        Private columnT_ME_LANG As Global.System.Data.DataColumn
        
        Private columnERLEDIGT_TEXT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property T_MASSNAHME_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_MASSNAHME_KURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property T_NA_NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NA_NUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property T_NA_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NA_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property TSM_HAG_WPV_NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTSM_HAG_WPV_NUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property TSM_HAG_WPV_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTSM_HAG_WPV_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property TSM_HSG_WPV_NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTSM_HSG_WPV_NUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property TSM_HSG_WPV_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTSM_HSG_WPV_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property T_ME_NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ME_NUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property T_ME_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ME_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ERLEDIGT_TEXTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnERLEDIGT_TEXT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As wfp_REP_WPV_PLAN_SELRow
            Get
                Return CType(Me.Rows(index),wfp_REP_WPV_PLAN_SELRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_WPV_PLAN_SELRowChanging As wfp_REP_WPV_PLAN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_WPV_PLAN_SELRowChanged As wfp_REP_WPV_PLAN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_WPV_PLAN_SELRowDeleting As wfp_REP_WPV_PLAN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_WPV_PLAN_SELRowDeleted As wfp_REP_WPV_PLAN_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_WPV_PLAN_SELRow(ByVal row As wfp_REP_WPV_PLAN_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function Addwfp_REP_WPV_PLAN_SELRow(ByVal parentwfp_REP_WPV_KOPF_SELRowBywfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL As wfp_REP_WPV_KOPF_SELRow, ByVal ORTSNAME As String, ByVal ID_T_MASSNAHME As Integer, ByVal T_MASSNAHME_LANG As String, ByVal BESCHREIBUNG As String, ByVal ID_T_NA As Integer, ByVal T_NA_KURZ As String, ByVal ID_TSM_HAG_WPV As Integer, ByVal TSM_HAG_WPV_KURZ As String, ByVal ID_TSM_HSG_WPV As Integer, ByVal TSM_HSG_WPV_KURZ As String, ByVal MENGE_PLAN As Decimal, ByVal HEKTAR As Decimal, ByVal MENGE_IST As Decimal, ByVal ID_T_ME As Integer, ByVal T_ME_KURZ As String, ByVal MENGE_PLAN1 As Decimal, ByVal MENGE_IST1 As Decimal, ByVal AUSFUEHRUNG As String, ByVal DATUM_ERLEDIGT As Date, ByVal ERLEDIGT As Integer, ByVal T_MASSNAHME_NUMMER As String, ByVal T_MASSNAHME_KURZ As String, ByVal T_NA_NUMMER As String, ByVal T_NA_LANG As String, ByVal TSM_HAG_WPV_NUMMER As String, ByVal TSM_HAG_WPV_LANG As String, ByVal TSM_HSG_WPV_NUMMER As String, ByVal TSM_HSG_WPV_LANG As String, ByVal T_ME_NUMMER As String, ByVal T_ME_LANG As String, ByVal ERLEDIGT_TEXT As String) As wfp_REP_WPV_PLAN_SELRow
            Dim rowwfp_REP_WPV_PLAN_SELRow As wfp_REP_WPV_PLAN_SELRow = CType(Me.NewRow,wfp_REP_WPV_PLAN_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, ORTSNAME, ID_T_MASSNAHME, T_MASSNAHME_LANG, BESCHREIBUNG, ID_T_NA, T_NA_KURZ, ID_TSM_HAG_WPV, TSM_HAG_WPV_KURZ, ID_TSM_HSG_WPV, TSM_HSG_WPV_KURZ, MENGE_PLAN, HEKTAR, MENGE_IST, ID_T_ME, T_ME_KURZ, MENGE_PLAN1, MENGE_IST1, AUSFUEHRUNG, DATUM_ERLEDIGT, ERLEDIGT, T_MASSNAHME_NUMMER, T_MASSNAHME_KURZ, T_NA_NUMMER, T_NA_LANG, TSM_HAG_WPV_NUMMER, TSM_HAG_WPV_LANG, TSM_HSG_WPV_NUMMER, TSM_HSG_WPV_LANG, T_ME_NUMMER, T_ME_LANG, ERLEDIGT_TEXT}
            If (Not (parentwfp_REP_WPV_KOPF_SELRowBywfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL) Is Nothing) Then
                columnValuesArray(1) = parentwfp_REP_WPV_KOPF_SELRowBywfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL(0)
            End If
            rowwfp_REP_WPV_PLAN_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_WPV_PLAN_SELRow)
            Return rowwfp_REP_WPV_PLAN_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As wfp_REP_WPV_PLAN_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),wfp_REP_WPV_PLAN_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_WPV_PLAN_SELDataTable = CType(MyBase.Clone,wfp_REP_WPV_PLAN_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_WPV_PLAN_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_WPV_KOPF = MyBase.Columns("ID_WPV_KOPF")
            Me.columnORTSNAME = MyBase.Columns("ORTSNAME")
            Me.columnID_T_MASSNAHME = MyBase.Columns("ID_T_MASSNAHME")
            Me.columnT_MASSNAHME_LANG = MyBase.Columns("T_MASSNAHME_LANG")
            Me.columnBESCHREIBUNG = MyBase.Columns("BESCHREIBUNG")
            Me.columnID_T_NA = MyBase.Columns("ID_T_NA")
            Me.columnT_NA_KURZ = MyBase.Columns("T_NA_KURZ")
            Me.columnID_TSM_HAG_WPV = MyBase.Columns("ID_TSM_HAG_WPV")
            Me.columnTSM_HAG_WPV_KURZ = MyBase.Columns("TSM_HAG_WPV_KURZ")
            Me.columnID_TSM_HSG_WPV = MyBase.Columns("ID_TSM_HSG_WPV")
            Me.columnTSM_HSG_WPV_KURZ = MyBase.Columns("TSM_HSG_WPV_KURZ")
            Me.columnMENGE_PLAN = MyBase.Columns("MENGE_PLAN")
            Me.columnHEKTAR = MyBase.Columns("HEKTAR")
            Me.columnMENGE_IST = MyBase.Columns("MENGE_IST")
            Me.columnID_T_ME = MyBase.Columns("ID_T_ME")
            Me.columnT_ME_KURZ = MyBase.Columns("T_ME_KURZ")
            Me.columnMENGE_PLAN1 = MyBase.Columns("MENGE_PLAN1")
            Me.columnMENGE_IST1 = MyBase.Columns("MENGE_IST1")
            Me.columnAUSFUEHRUNG = MyBase.Columns("AUSFUEHRUNG")
            Me.columnDATUM_ERLEDIGT = MyBase.Columns("DATUM_ERLEDIGT")
            Me.columnERLEDIGT = MyBase.Columns("ERLEDIGT")
            Me.columnT_MASSNAHME_NUMMER = MyBase.Columns("T_MASSNAHME_NUMMER")
            Me.columnT_MASSNAHME_KURZ = MyBase.Columns("T_MASSNAHME_KURZ")
            Me.columnT_NA_NUMMER = MyBase.Columns("T_NA_NUMMER")
            Me.columnT_NA_LANG = MyBase.Columns("T_NA_LANG")
            Me.columnTSM_HAG_WPV_NUMMER = MyBase.Columns("TSM_HAG_WPV_NUMMER")
            Me.columnTSM_HAG_WPV_LANG = MyBase.Columns("TSM_HAG_WPV_LANG")
            Me.columnTSM_HSG_WPV_NUMMER = MyBase.Columns("TSM_HSG_WPV_NUMMER")
            Me.columnTSM_HSG_WPV_LANG = MyBase.Columns("TSM_HSG_WPV_LANG")
            Me.columnT_ME_NUMMER = MyBase.Columns("T_ME_NUMMER")
            Me.columnT_ME_LANG = MyBase.Columns("T_ME_LANG")
            Me.columnERLEDIGT_TEXT = MyBase.Columns("ERLEDIGT_TEXT")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_WPV_KOPF = New Global.System.Data.DataColumn("ID_WPV_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_WPV_KOPF)
            Me.columnORTSNAME = New Global.System.Data.DataColumn("ORTSNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORTSNAME)
            Me.columnID_T_MASSNAHME = New Global.System.Data.DataColumn("ID_T_MASSNAHME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_MASSNAHME)
            Me.columnT_MASSNAHME_LANG = New Global.System.Data.DataColumn("T_MASSNAHME_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MASSNAHME_LANG)
            Me.columnBESCHREIBUNG = New Global.System.Data.DataColumn("BESCHREIBUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBESCHREIBUNG)
            Me.columnID_T_NA = New Global.System.Data.DataColumn("ID_T_NA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NA)
            Me.columnT_NA_KURZ = New Global.System.Data.DataColumn("T_NA_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_KURZ)
            Me.columnID_TSM_HAG_WPV = New Global.System.Data.DataColumn("ID_TSM_HAG_WPV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_TSM_HAG_WPV)
            Me.columnTSM_HAG_WPV_KURZ = New Global.System.Data.DataColumn("TSM_HAG_WPV_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HAG_WPV_KURZ)
            Me.columnID_TSM_HSG_WPV = New Global.System.Data.DataColumn("ID_TSM_HSG_WPV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_TSM_HSG_WPV)
            Me.columnTSM_HSG_WPV_KURZ = New Global.System.Data.DataColumn("TSM_HSG_WPV_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HSG_WPV_KURZ)
            Me.columnMENGE_PLAN = New Global.System.Data.DataColumn("MENGE_PLAN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_PLAN)
            Me.columnHEKTAR = New Global.System.Data.DataColumn("HEKTAR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHEKTAR)
            Me.columnMENGE_IST = New Global.System.Data.DataColumn("MENGE_IST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_IST)
            Me.columnID_T_ME = New Global.System.Data.DataColumn("ID_T_ME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ME)
            Me.columnT_ME_KURZ = New Global.System.Data.DataColumn("T_ME_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_KURZ)
            Me.columnMENGE_PLAN1 = New Global.System.Data.DataColumn("MENGE_PLAN1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_PLAN1)
            Me.columnMENGE_IST1 = New Global.System.Data.DataColumn("MENGE_IST1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_IST1)
            Me.columnAUSFUEHRUNG = New Global.System.Data.DataColumn("AUSFUEHRUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUSFUEHRUNG)
            Me.columnDATUM_ERLEDIGT = New Global.System.Data.DataColumn("DATUM_ERLEDIGT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ERLEDIGT)
            Me.columnERLEDIGT = New Global.System.Data.DataColumn("ERLEDIGT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnERLEDIGT)
            Me.columnT_MASSNAHME_NUMMER = New Global.System.Data.DataColumn("T_MASSNAHME_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MASSNAHME_NUMMER)
            Me.columnT_MASSNAHME_KURZ = New Global.System.Data.DataColumn("T_MASSNAHME_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MASSNAHME_KURZ)
            Me.columnT_NA_NUMMER = New Global.System.Data.DataColumn("T_NA_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_NUMMER)
            Me.columnT_NA_LANG = New Global.System.Data.DataColumn("T_NA_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_LANG)
            Me.columnTSM_HAG_WPV_NUMMER = New Global.System.Data.DataColumn("TSM_HAG_WPV_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HAG_WPV_NUMMER)
            Me.columnTSM_HAG_WPV_LANG = New Global.System.Data.DataColumn("TSM_HAG_WPV_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HAG_WPV_LANG)
            Me.columnTSM_HSG_WPV_NUMMER = New Global.System.Data.DataColumn("TSM_HSG_WPV_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HSG_WPV_NUMMER)
            Me.columnTSM_HSG_WPV_LANG = New Global.System.Data.DataColumn("TSM_HSG_WPV_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HSG_WPV_LANG)
            Me.columnT_ME_NUMMER = New Global.System.Data.DataColumn("T_ME_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_NUMMER)
            Me.columnT_ME_LANG = New Global.System.Data.DataColumn("T_ME_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_LANG)
            Me.columnERLEDIGT_TEXT = New Global.System.Data.DataColumn("ERLEDIGT_TEXT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnERLEDIGT_TEXT)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnID_WPV_KOPF.AllowDBNull = false
            Me.columnORTSNAME.MaxLength = 50
            Me.columnID_T_MASSNAHME.AllowDBNull = false
            Me.columnT_MASSNAHME_LANG.MaxLength = 40
            Me.columnBESCHREIBUNG.MaxLength = 50
            Me.columnT_NA_KURZ.MaxLength = 10
            Me.columnTSM_HAG_WPV_KURZ.MaxLength = 10
            Me.columnTSM_HSG_WPV_KURZ.MaxLength = 10
            Me.columnMENGE_PLAN.AllowDBNull = false
            Me.columnMENGE_IST.ReadOnly = true
            Me.columnID_T_ME.AllowDBNull = false
            Me.columnT_ME_KURZ.MaxLength = 10
            Me.columnMENGE_PLAN1.AllowDBNull = false
            Me.columnMENGE_IST1.ReadOnly = true
            Me.columnAUSFUEHRUNG.MaxLength = 50
            Me.columnERLEDIGT.ReadOnly = true
            Me.columnT_MASSNAHME_NUMMER.MaxLength = 10
            Me.columnT_MASSNAHME_KURZ.MaxLength = 10
            Me.columnT_NA_NUMMER.MaxLength = 10
            Me.columnT_NA_LANG.MaxLength = 40
            Me.columnTSM_HAG_WPV_NUMMER.MaxLength = 10
            Me.columnTSM_HAG_WPV_LANG.MaxLength = 40
            Me.columnTSM_HSG_WPV_NUMMER.MaxLength = 10
            Me.columnTSM_HSG_WPV_LANG.MaxLength = 40
            Me.columnT_ME_NUMMER.MaxLength = 10
            Me.columnT_ME_LANG.MaxLength = 40
            Me.columnERLEDIGT_TEXT.ReadOnly = true
            Me.columnERLEDIGT_TEXT.MaxLength = 4
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Newwfp_REP_WPV_PLAN_SELRow() As wfp_REP_WPV_PLAN_SELRow
            Return CType(Me.NewRow,wfp_REP_WPV_PLAN_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_WPV_PLAN_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_WPV_PLAN_SELRow)
        End Function
        
    End Class
    
End Class
