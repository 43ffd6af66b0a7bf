Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class midetor_REP_VERTRAG_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ACL_MANDANT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_MANDANTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACLKURZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLKURZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLKURZ_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLKURZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACLLANG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLLANG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLLANG_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACLLANG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ACL_MANDANT1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_MANDANT1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL_MANDANT1' in table 'midetor_REP_VERTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_ACL_MANDANT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_ORGKURZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGKURZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGKURZ_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGKURZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_ORGLANG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGLANG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGLANG_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ACL_ORGLANG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property USERSKURZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERSKURZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERSKURZ_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERSKURZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property USERS_ANDKURZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERS_ANDKURZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_ANDKURZ_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.USERS_ANDKURZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_MANDANT() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_MANDANTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ANDERUNG_MANDANT() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_ANDERUNG_MANDANTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_ANDERUNG_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.DATUM_ANDERUNG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UNZULASSIG_MANDANT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.UNZULASSIG_MANDANTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UNZULASSIG_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.UNZULASSIG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MATCHCODE_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MATCHCODE_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MATCHCODE_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MATCHCODE_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KURZBEZEICHNUNG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KURZBEZEICHNUNG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KURZBEZEICHNUNG_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_"& _ 
                            "SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KURZBEZEICHNUNG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIRMA_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIRMA_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIRMA_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIRMA_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ANREDE_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ANREDE_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANREDE_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ANREDE_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VORNAME_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VORNAME_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VORNAME_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VORNAME_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NAME_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAME_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NAME_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STRASSE_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STRASSE_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PLZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ORT_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRESSE_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ADRESSE_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRESSE_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ADRESSE_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FULL_ADR_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FULL_ADR_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FULL_ADR_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FULL_ADR_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_NATIONEN_MANDANT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_MANDANTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NATIONEN_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENKURZ_INTER_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_INTER_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_INTER_MANDANT' in table 'midetor_REP_VERTRAG_KO"& _ 
                            "PF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_INTER_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENKURZ_NATIO_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_NATIO_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_NATIO_MANDANT' in table 'midetor_REP_VERTRAG_KO"& _ 
                            "PF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_NATIO_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENLANG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENLANG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENLANG_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENLANG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_BUNDESLAND_MANDANT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_BUNDESLAND_MANDANTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_BUNDESLAND_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_BUNDESLAND_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_BUNDESLANDKURZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDKURZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDKURZ_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_"& _ 
                            "SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDKURZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_BUNDESLANDLANG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDLANG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDLANG_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_"& _ 
                            "SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDLANG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_LANDKREIS_MANDANT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_LANDKREIS_MANDANTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_LANDKREIS_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_LANDKREIS_MANDANTColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
