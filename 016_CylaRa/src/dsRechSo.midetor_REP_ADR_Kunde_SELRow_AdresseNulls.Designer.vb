Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_Kunde_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_RELTABLE4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_RELTABLE4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_RELTABLE4' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_RELTABLE4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RELTABLE4_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE4_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE4_KURZ' in table 'midetor_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE4_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RELTABLE4_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE4_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE4_LANG' in table 'midetor_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE4_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_RELTABLE5() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_RELTABLE5Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_RELTABLE5' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_RELTABLE5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RELTABLE5_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE5_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE5_KURZ' in table 'midetor_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE5_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RELTABLE5_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE5_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE5_LANG' in table 'midetor_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_RELTABLE5_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACLKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ACLKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACLKURZNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ACLKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACLLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ACLLANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACLLANGNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ACLLANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_ACL_ORGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ID_ACL_ORGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_ACL_ORGNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_ACL_ORGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACL_ORGKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ACL_ORGKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACL_ORGKURZNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ACL_ORGKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACL_ORGLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ACL_ORGLANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACL_ORGLANGNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ACL_ORGLANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERSKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.USERSKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERSKURZNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.USERSKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_ANDKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.USERS_ANDKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_ANDKURZNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.USERS_ANDKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMATCHCODENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.MATCHCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMATCHCODENull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.MATCHCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFIRMANull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.FIRMAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFIRMANull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIRMAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsANREDENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ANREDEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetANREDENull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ANREDEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsVORNAMENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.VORNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetVORNAMENull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.VORNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSTRASSENull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.STRASSEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSTRASSENull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.STRASSEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPLZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.PLZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPLZNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.PLZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsORTNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ORTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetORTNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ORTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_NATIONENNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_NATIONENColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_NATIONENNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_NATIONENColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_NATIONENKURZ_NATIONull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONENKURZ_NATIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_NATIONENKURZ_NATIONull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONENKURZ_NATIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_NATIONENLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONENLANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_NATIONENLANGNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONENLANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_BUNDESLANDNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_BUNDESLANDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_BUNDESLANDNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_BUNDESLANDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_BUNDESLANDKURZNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_BUNDESLANDKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_BUNDESLANDKURZNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_BUNDESLANDKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_BUNDESLANDLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_BUNDESLANDLANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_BUNDESLANDLANGNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_BUNDESLANDLANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_LANDKREISNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_LANDKREISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_LANDKREISNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_LANDKREISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LANDKREISNUMMERNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_LANDKREISNUMMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LANDKREISNUMMERNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_LANDKREISNUMMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LANDKREISLANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_LANDKREISLANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LANDKREISLANGNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_LANDKREISLANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSTRASSE_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.STRASSE_LIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSTRASSE_LINull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.STRASSE_LIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPLZ_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.PLZ_LIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPLZ_LINull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.PLZ_LIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsORT_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ORT_LIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetORT_LINull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ORT_LIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_NATIONEN_LINull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_NATIONEN_LIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_NATIONEN_LINull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_NATIONEN_LIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_NATIONEN_LIKURZ_NATIONull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONEN_LIKURZ_NATIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_NATIONEN_LIKURZ_NATIONull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONEN_LIKURZ_NATIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_NATIONEN_LILANGNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONEN_LILANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_NATIONEN_LILANGNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONEN_LILANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTELEFONNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.TELEFONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTELEFONNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.TELEFONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTELEFAXNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.TELEFAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTELEFAXNull()
            Me(Me.tablewfp_REP_ADR_Kunde_SEL.TELEFAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMOBILNull() As Boolean
            Return Me.IsNull(Me.tablewfp_REP_ADR_Kunde_SEL.MOBILColumn)
        End Function
        
    End Class
    
End Class
