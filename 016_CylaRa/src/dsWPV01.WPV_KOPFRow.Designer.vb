Partial Public Class dsWPV01
    Inherits Global.System.Data.DataSet
    Implements DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class T_GEMARKUNGRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHEKTARNull()
            Me(Me.tableT_GEMARKUNG.HEKTARColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class T_QUASATORRow
        Inherits Global.System.Data.DataRow
        
        Private tableT_QUASATOR As T_QUASATORDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableT_QUASATOR = CType(Me.Table,T_QUASATORDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableT_QUASATOR.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableT_QUASATOR.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WO1() As String
            Get
                Return CType(Me(Me.tableT_QUASATOR.WO1Column),String)
            End Get
            Set
                Me(Me.tableT_QUASATOR.WO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WO2() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_QUASATOR.WO2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WO2' in table 'T_QUASATOR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_QUASATOR.WO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WO3() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_QUASATOR.WO3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WO3' in table 'T_QUASATOR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_QUASATOR.WO3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WO4() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_QUASATOR.WO4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WO4' in table 'T_QUASATOR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_QUASATOR.WO4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WO5() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_QUASATOR.WO5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WO5' in table 'T_QUASATOR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_QUASATOR.WO5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WO6() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_QUASATOR.WO6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WO6' in table 'T_QUASATOR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_QUASATOR.WO6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ORTSNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_QUASATOR.ORTSNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORTSNAME' in table 'T_QUASATOR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_QUASATOR.ORTSNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HEKTAR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableT_QUASATOR.HEKTARColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HEKTAR' in table 'T_QUASATOR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_QUASATOR.HEKTARColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WPV_KOPF_ID() As Integer
            Get
                Return CType(Me(Me.tableT_QUASATOR.WPV_KOPF_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableT_QUASATOR.WPV_KOPF_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WPV_KOPFRow() As WPV_KOPFRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("T_QUASATOR")),WPV_KOPFRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("T_QUASATOR"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWO2Null() As Boolean
            Return Me.IsNull(Me.tableT_QUASATOR.WO2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWO2Null()
            Me(Me.tableT_QUASATOR.WO2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWO3Null() As Boolean
            Return Me.IsNull(Me.tableT_QUASATOR.WO3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWO3Null()
            Me(Me.tableT_QUASATOR.WO3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWO4Null() As Boolean
            Return Me.IsNull(Me.tableT_QUASATOR.WO4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWO4Null()
            Me(Me.tableT_QUASATOR.WO4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWO5Null() As Boolean
            Return Me.IsNull(Me.tableT_QUASATOR.WO5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWO5Null()
            Me(Me.tableT_QUASATOR.WO5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWO6Null() As Boolean
            Return Me.IsNull(Me.tableT_QUASATOR.WO6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWO6Null()
            Me(Me.tableT_QUASATOR.WO6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsORTSNAMENull() As Boolean
            Return Me.IsNull(Me.tableT_QUASATOR.ORTSNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetORTSNAMENull()
            Me(Me.tableT_QUASATOR.ORTSNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHEKTARNull() As Boolean
            Return Me.IsNull(Me.tableT_QUASATOR.HEKTARColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetHEKTARNull()
            Me(Me.tableT_QUASATOR.HEKTARColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class WPV_KOPFRow
        Inherits Global.System.Data.DataRow
        
        Private tableWPV_KOPF As WPV_KOPFDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableWPV_KOPF = CType(Me.Table,WPV_KOPFDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableWPV_KOPF.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableWPV_KOPF.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID_ADR() As Integer
            Get
                Return CType(Me(Me.tableWPV_KOPF.ID_ADRColumn),Integer)
            End Get
            Set
                Me(Me.tableWPV_KOPF.ID_ADRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUMMER() As String
            Get
                Return CType(Me(Me.tableWPV_KOPF.NUMMERColumn),String)
            End Get
            Set
                Me(Me.tableWPV_KOPF.NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID_T_FWJ() As Integer
            Get
                Return CType(Me(Me.tableWPV_KOPF.ID_T_FWJColumn),Integer)
            End Get
            Set
                Me(Me.tableWPV_KOPF.ID_T_FWJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_VORNAME' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_NAME' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_STRASSE' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_PLZ' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_ORT' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_TELEFON' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_EMAIL' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property T_FWJ_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.T_FWJ_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_FWJ_KURZ' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.T_FWJ_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_VORNAME' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_NAME' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_STRASSE' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_PLZ' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ORT' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID_ACL() As Integer
            Get
                Return CType(Me(Me.tableWPV_KOPF.ID_ACLColumn),Integer)
            End Get
            Set
                Me(Me.tableWPV_KOPF.ID_ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADR_ACL_LOGO() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.ADR_ACL_LOGOColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ACL_LOGO' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.ADR_ACL_LOGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BEMERKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tableWPV_KOPF.BEMERKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG' in table 'WPV_KOPF' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWPV_KOPF.BEMERKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsADR_ACL_VORNAMENull() As Boolean
            Return Me.IsNull(Me.tableWPV_KOPF.ADR_ACL_VORNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetADR_ACL_VORNAMENull()
            Me(Me.tableWPV_KOPF.ADR_ACL_VORNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsADR_ACL_NAMENull() As Boolean
            Return Me.IsNull(Me.tableWPV_KOPF.ADR_ACL_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetADR_ACL_NAMENull()
            Me(Me.tableWPV_KOPF.ADR_ACL_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsADR_ACL_STRASSENull() As Boolean
            Return Me.IsNull(Me.tableWPV_KOPF.ADR_ACL_STRASSEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetADR_ACL_STRASSENull()
            Me(Me.tableWPV_KOPF.ADR_ACL_STRASSEColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
