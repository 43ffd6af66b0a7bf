Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_Mandant_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_ADR_Mandant_SEL As midetor_REP_ADR_Mandant_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablewfp_REP_ADR_Mandant_SEL = CType(Me.Table,midetor_REP_ADR_Mandant_SELDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IDColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NUMMER() As String
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.NUMMERColumn),String)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_ACL() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_ACLColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACLKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACLKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACLKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACLLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACLLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLLANG' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACLLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_ACL_ORG() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_ACL_ORGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL_ORG' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_ACL_ORGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACL_ORGKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACL_ORGKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACL_ORGKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACL_ORGLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACL_ORGLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGLANG' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACL_ORGLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERSKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.USERSKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERSKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.USERSKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERS_ANDKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.USERS_ANDKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_ANDKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.USERS_ANDKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.DATUMColumn),Date)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.DATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM_ANDERUNG() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.DATUM_ANDERUNGColumn),Date)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.DATUM_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UNZULASSIG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.UNZULASSIGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.UNZULASSIGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MATCHCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.MATCHCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MATCHCODE' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.MATCHCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KURZBEZEICHNUNG() As String
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KURZBEZEICHNUNGColumn),String)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KURZBEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIRMA' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ANREDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ANREDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ANREDE' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ANREDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VORNAME' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAME' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STRASSE' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_NATIONEN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_NATIONENColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NATIONEN' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_NATIONENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONENKURZ_NATIO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONENKURZ_NATIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_NATIO' in table 'midetor_REP_ADR_Mandant_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONENKURZ_NATIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONENLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONENLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENLANG' in table 'midetor_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONENLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_BUNDESLAND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_BUNDESLANDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_BUNDESLAND' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_BUNDESLANDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_BUNDESLANDKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_BUNDESLANDKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_BUNDESLANDKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_BUNDESLANDLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_BUNDESLANDLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDLANG' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_BUNDESLANDLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_LANDKREIS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_LANDKREISColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_LANDKREIS' in table 'midetor_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_LANDKREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LANDKREISNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_LANDKREISNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISNUMMER' in table 'midetor_REP_ADR_Mandant_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_LANDKREISNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LANDKREISLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_LANDKREISLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISLANG' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_LANDKREISLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STRASSE_LI() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.STRASSE_LIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STRASSE_LI' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.STRASSE_LIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PLZ_LI() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.PLZ_LIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ_LI' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.PLZ_LIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ORT_LI() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ORT_LIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT_LI' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ORT_LIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_NATIONEN_LI() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_NATIONEN_LIColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NATIONEN_LI' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_NATIONEN_LIColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
