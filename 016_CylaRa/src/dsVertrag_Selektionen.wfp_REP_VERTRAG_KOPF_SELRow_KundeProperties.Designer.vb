Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class wfp_REP_VERTRAG_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_VERTRAG_KOPF_SEL As wfp_REP_VERTRAG_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE1_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE1_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_KURZ' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE1_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE1_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE1_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_LANG' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE1_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE2_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_ID' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE2_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE2_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_KURZ' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE2_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE2_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_LANG' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE2_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE3_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_ID' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE3_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE3_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_KURZ' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE3_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE3_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_LANG' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_RELTABLE3_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_EXTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_EXTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_EXTERN' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_EXTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_INTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_INTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_INTERN' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_INTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GUID_KUNDE() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GUID_KUNDEColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GUID_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GUID_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NUMMER_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NUMMER_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUMMER_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NUMMER_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ACL_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACLKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLKURZ_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACLLANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLLANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLLANG_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLLANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ACL_KUNDE1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_KUNDE1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL_KUNDE1' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_KUNDE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_ORGKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGKURZ_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_ORGLANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGLANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGLANG_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGLANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property USERSKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERSKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERSKURZ_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERSKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property USERS_ANDKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERS_ANDKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_ANDKURZ_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERS_ANDKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_KUNDE() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_KUNDEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ANDERUNG_KUNDE() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_ANDERUNG_KUNDEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_ANDERUNG_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_ANDERUNG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UNZULASSIG_KUNDE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.UNZULASSIG_KUNDEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UNZULASSIG_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.UNZULASSIG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MATCHCODE_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MATCHCODE_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MATCHCODE_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MATCHCODE_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZBEZEICHNUNG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KURZBEZEICHNUNG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZBEZEICHNUNG_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KURZBEZEICHNUNG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIRMA_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIRMA_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIRMA_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIRMA_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANREDE_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ANREDE_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANREDE_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ANREDE_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VORNAME_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VORNAME_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VORNAME_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VORNAME_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NAME_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAME_KUNDE' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NAME_KUNDEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
