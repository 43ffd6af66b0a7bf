Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_Kunde_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_ADR_Kunde_SEL As midetor_REP_ADR_Kunde_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UID_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.UID_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UID_NUMMER' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.UID_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IBAN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IBANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IBAN' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IBANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BIC() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BICColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BIC' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BICColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_LANG' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_KURZ' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STEUERNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.STEUERNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STEUERNUMMER' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.STEUERNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_KONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_KONTO' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BANK_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_NUMMER' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RTF_BERICHTINFO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.RTF_BERICHTINFOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RTF_BERICHTINFO' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.RTF_BERICHTINFOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AKADEMISCHER_TITEL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.AKADEMISCHER_TITELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AKADEMISCHER_TITEL' in table 'midetor_REP_ADR_Kunde_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.AKADEMISCHER_TITELColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NAMENSZUSATZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.NAMENSZUSATZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAMENSZUSATZ' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.NAMENSZUSATZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RECHNUNG_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.RECHNUNG_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RECHNUNG_EMAIL' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.RECHNUNG_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TECH_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.TECH_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TECH_EMAIL' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.TECH_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_KAT_PREISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_KAT_PREISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_KAT_PREISE' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_KAT_PREISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KAT_PREISE_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_KURZ' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KAT_PREISE_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_LANG' in table 'midetor_REP_ADR_Kunde_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_MWST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_MWSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_MWST' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_MWSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_MWST_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_KURZ' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_MWST_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_LANG' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ZAHLART_AUSGANGSRECH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_AUSGANGSRECHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ZAHLART_AUSGANGSRECH' in table 'midetor_REP_ADR_Kunde_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_AUSGANGSRECHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_AUSGANGSRECH_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_AUSGANGSRECH_KURZ' in table 'midetor_REP_ADR_Kunde_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_AUSGANGSRECH_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_AUSGANGSRECH_LANG' in table 'midetor_REP_ADR_Kunde_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ZAHLART_EINGANGSRECH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_EINGANGSRECHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ZAHLART_EINGANGSRECH' in table 'midetor_REP_ADR_Kunde_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_EINGANGSRECHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_EINGANGSRECH_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_EINGANGSRECH_KURZ' in table 'midetor_REP_ADR_Kunde_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZAHLART_EINGANGSRECH_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_EINGANGSRECH_LANG' in table 'midetor_REP_ADR_Kunde_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_LOGISTIKKOORDINATOR() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_LOGISTIKKOORDINATORColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_LOGISTIKKOORDINATORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_ANLIEFERBESTAETIGUNG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_ANLIEFERBESTAETIGUNGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_ANLIEFERBESTAETIGUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FREIDATUM1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM1' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FREIDATUM2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM2' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FREIDATUM3() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM3' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FREIDATUM4() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM4Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM4' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FREIDATUM5() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM5Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM5' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FREITEXT1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT1' in table 'midetor_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT1Column) = value
            End Set
        End Property
        
    End Class
    
End Class
