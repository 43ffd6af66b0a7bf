Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_MANDANT_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_ADR_MANDANT_SEL As midetor_REP_ADR_MANDANT_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENKURZ_NATIO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENKURZ_NATIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_NATIO' in table 'midetor_REP_ADR_MANDANT_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENKURZ_NATIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENLANG' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONENLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_BUNDESLAND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_BUNDESLANDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_BUNDESLAND' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_BUNDESLANDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_BUNDESLANDKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDKURZ' in table 'midetor_REP_ADR_MANDANT_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_BUNDESLANDLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDLANG' in table 'midetor_REP_ADR_MANDANT_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_BUNDESLANDLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_LANDKREIS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_LANDKREISColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_LANDKREIS' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_LANDKREISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISNUMMER' in table 'midetor_REP_ADR_MANDANT_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISKURZ' in table 'midetor_REP_ADR_MANDANT_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISLANG' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_LANDKREISLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STRASSE_LI() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.STRASSE_LIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STRASSE_LI' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.STRASSE_LIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PLZ_LI() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.PLZ_LIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ_LI' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.PLZ_LIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ORT_LI() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ORT_LIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT_LI' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ORT_LIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_NATIONEN_LI() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_NATIONEN_LIColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NATIONEN_LI' in table 'midetor_REP_ADR_MANDANT_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_T_NATIONEN_LIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_INTER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_INTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_INTER' in table 'midetor_REP_ADR_MANDANT_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_INTERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_NATIO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_NATIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_NATIO' in table 'midetor_REP_ADR_MANDANT_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LIKURZ_NATIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LILANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LILANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LILANG' in table 'midetor_REP_ADR_MANDANT_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.T_NATIONEN_LILANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFON' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TELEFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.TELEFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFAX' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.TELEFAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MOBIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.MOBILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MOBIL' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.MOBILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EMAIL' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property INTERNET() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.INTERNETColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'INTERNET' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.INTERNETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SOCIALMEDIA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.SOCIALMEDIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SOCIALMEDIA' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.SOCIALMEDIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VOIP() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.VOIPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOIP' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.VOIPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GEBURTSDATUM() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.GEBURTSDATUMColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEBURTSDATUM' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.GEBURTSDATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.BEMERKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG' in table 'midetor_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.BEMERKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANKEINZUG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_BANKEINZUG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_BANKEINZUG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_RECHNUNG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_RECHNUNG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_RECHNUNG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_EINZUG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_BANK_EINZUGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_BANK_EINZUGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_UEBERW() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_BANK_UEBERWColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_BANK_UEBERWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_KLEINMENGEN() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_KLEINMENGENColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IST_KLEINMENGENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NL_GUID_WEBFIRMA() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NL_GUID_WEBFIRMAColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NL_GUID_WEBFIRMA' in table 'midetor_REP_ADR_MANDANT_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NL_GUID_WEBFIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KONTO_DEBITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_KONTO_DEBITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_DEBITOR' in table 'midetor_REP_ADR_MANDANT_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_KONTO_DEBITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.KONTO_DEBITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORNUMMER' in table 'midetor_REP_ADR_MANDANT_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.KONTO_DEBITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.KONTO_DEBITORKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORKURZ' in table 'midetor_REP_ADR_MANDANT_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.KONTO_DEBITORKURZColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
