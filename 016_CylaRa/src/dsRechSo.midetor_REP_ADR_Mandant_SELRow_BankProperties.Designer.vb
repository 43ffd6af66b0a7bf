Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_Mandant_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONENKURZ_INTER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONENKURZ_INTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_INTER' in table 'midetor_REP_ADR_Mandant_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONENKURZ_INTERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LANDKREISKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_LANDKREISKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_LANDKREISKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_INTER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONEN_LIKURZ_INTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_INTER' in table 'midetor_REP_ADR_Mandant_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONEN_LIKURZ_INTERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_DEBITORKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_KREDITORKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORKURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ORTTEIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ORTTEILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORTTEIL' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ORTTEILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UID_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.UID_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UID_NUMMER' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.UID_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IBAN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IBANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IBAN' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IBANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BIC() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BICColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BIC' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BICColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_LANG' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_KURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AKADEMISCHER_TITEL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.AKADEMISCHER_TITELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AKADEMISCHER_TITEL' in table 'midetor_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.AKADEMISCHER_TITELColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NAMENSZUSATZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.NAMENSZUSATZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAMENSZUSATZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.NAMENSZUSATZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RECHNUNG_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.RECHNUNG_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RECHNUNG_EMAIL' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.RECHNUNG_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TECH_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.TECH_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TECH_EMAIL' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.TECH_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STEUERNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.STEUERNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STEUERNUMMER' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.STEUERNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_KONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_KONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_KONTO' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_KONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_NUMMER' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_KAT_PREISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_KAT_PREISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_KAT_PREISE' in table 'midetor_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_KAT_PREISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KAT_PREISE_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_KAT_PREISE_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_KURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_KAT_PREISE_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KAT_PREISE_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_KAT_PREISE_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_LANG' in table 'midetor_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_KAT_PREISE_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_MWST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_MWSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_MWST' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_MWSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_MWST_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_MWST_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_KURZ' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_MWST_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_MWST_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_MWST_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_LANG' in table 'midetor_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_MWST_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ZAHLART_AUSGANGSRECH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_ZAHLART_AUSGANGSRECHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ZAHLART_AUSGANGSRECH' in table 'midetor_REP_ADR_Mandant_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_ZAHLART_AUSGANGSRECHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_AUSGANGSRECH_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_AUSGANGSRECH_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_AUSGANGSRECH_KURZ' in table 'midetor_REP_ADR_Mandant_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_AUSGANGSRECH_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_AUSGANGSRECH_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_AUSGANGSRECH_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_AUSGANGSRECH_LANG' in table 'midetor_REP_ADR_Mandant_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_AUSGANGSRECH_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ZAHLART_EINGANGSRECH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_ZAHLART_EINGANGSRECHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ZAHLART_EINGANGSRECH' in table 'midetor_REP_ADR_Mandant_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_T_ZAHLART_EINGANGSRECHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_EINGANGSRECH_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_EINGANGSRECH_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_EINGANGSRECH_KURZ' in table 'midetor_REP_ADR_Mandant_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_EINGANGSRECH_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_EINGANGSRECH_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_EINGANGSRECH_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_EINGANGSRECH_LANG' in table 'midetor_REP_ADR_Mandant_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_ZAHLART_EINGANGSRECH_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_LOGISTIKKOORDINATOR() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_LOGISTIKKOORDINATORColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_LOGISTIKKOORDINATORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_ANLIEFERBESTAETIGUNG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_ANLIEFERBESTAETIGUNGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_ANLIEFERBESTAETIGUNGColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
