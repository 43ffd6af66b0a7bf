Option Strict Off
Option Explicit On

Partial Public Class dsAngebot
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_ADR_Kunde_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORLANG' in table 'wfp_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KONTO_KREDITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_KONTO_KREDITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_KREDITOR' in table 'wfp_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_KONTO_KREDITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORNUMMER' in table 'wfp_REP_ADR_Kunde_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORKURZ' in table 'wfp_REP_ADR_Kunde_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORLANG' in table 'wfp_REP_ADR_Kunde_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIBU_DEBITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_DEBITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_DEBITORKONTO' in table 'wfp_REP_ADR_Kunde_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_DEBITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIBU_KREDITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_KREDITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_KREDITORKONTO' in table 'wfp_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_KREDITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE1' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTO1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTO1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO1' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE2' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTO2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTO2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO2' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NETTOTAGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.NETTOTAGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NETTOTAGE' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.NETTOTAGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LOGO() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.LOGOColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOGO' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.LOGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_USERS() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERSColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_USERS_ANDERUNG() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERS_ANDERUNGColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERS_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UID_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.UID_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UID_NUMMER' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.UID_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STEUERNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.STEUERNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STEUERNUMMER' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.STEUERNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BANK_KONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_KONTO' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IBAN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IBANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IBAN' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IBANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BIC() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BICColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BIC' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BICColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BANK_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_NUMMER' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BANK_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_LANG' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BANK_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_KURZ' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BANK_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTF_BERICHTINFO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.RTF_BERICHTINFOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RTF_BERICHTINFO' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.RTF_BERICHTINFOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property AKADEMISCHER_TITEL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.AKADEMISCHER_TITELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AKADEMISCHER_TITEL' in table 'wfp_REP_ADR_Kunde_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.AKADEMISCHER_TITELColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAMENSZUSATZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.NAMENSZUSATZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAMENSZUSATZ' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.NAMENSZUSATZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RECHNUNG_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.RECHNUNG_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RECHNUNG_EMAIL' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.RECHNUNG_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TECH_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.TECH_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TECH_EMAIL' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.TECH_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_KAT_PREISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_KAT_PREISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_KAT_PREISE' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_KAT_PREISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_KAT_PREISE_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_KURZ' in table 'wfp_REP_ADR_Kunde_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_KAT_PREISE_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KAT_PREISE_LANG' in table 'wfp_REP_ADR_Kunde_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_KAT_PREISE_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_MWST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_MWSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_MWST' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_MWSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_MWST_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_KURZ' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_MWST_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_MWST_LANG' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_MWST_LANGColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
