Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_ADR_Mandant_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_ADR_Mandant_SEL As wfp_REP_ADR_Mandant_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_NATIO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONEN_LIKURZ_NATIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_NATIO' in table 'wfp_REP_ADR_Mandant_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONEN_LIKURZ_NATIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONEN_LILANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONEN_LILANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LILANG' in table 'wfp_REP_ADR_Mandant_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.T_NATIONEN_LILANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFON' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TELEFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.TELEFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFAX' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.TELEFAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MOBIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.MOBILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MOBIL' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.MOBILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EMAIL' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property INTERNET() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.INTERNETColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'INTERNET' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.INTERNETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SOCIALMEDIA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.SOCIALMEDIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SOCIALMEDIA' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.SOCIALMEDIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VOIP() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.VOIPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOIP' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.VOIPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GEBURTSDATUM() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.GEBURTSDATUMColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEBURTSDATUM' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.GEBURTSDATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BEMERKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BEMERKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BEMERKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_BANKEINZUG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANKEINZUG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANKEINZUG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_RECHNUNG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_RECHNUNG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_RECHNUNG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_BANK_EINZUG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_EINZUGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_EINZUGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_BANK_UEBERW() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_UEBERWColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_UEBERWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_KLEINMENGEN() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_KLEINMENGENColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_KLEINMENGENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NL_GUID_WEBFIRMA() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.NL_GUID_WEBFIRMAColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NL_GUID_WEBFIRMA' in table 'wfp_REP_ADR_Mandant_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.NL_GUID_WEBFIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_KONTO_DEBITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_DEBITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_DEBITOR' in table 'wfp_REP_ADR_Mandant_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_DEBITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_DEBITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORNUMMER' in table 'wfp_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_DEBITORLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORLANG' in table 'wfp_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_KONTO_KREDITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_KREDITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_KREDITOR' in table 'wfp_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_KREDITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_KREDITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORNUMMER' in table 'wfp_REP_ADR_Mandant_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_KREDITORLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORLANG' in table 'wfp_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FIBU_DEBITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_DEBITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_DEBITORKONTO' in table 'wfp_REP_ADR_Mandant_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_DEBITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FIBU_KREDITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_KREDITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_KREDITORKONTO' in table 'wfp_REP_ADR_Mandant_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_KREDITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTOTAGE1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE1' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTO1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTO1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO1' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTO1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTOTAGE2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE2' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTO2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTO2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO2' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTO2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NETTOTAGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.NETTOTAGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NETTOTAGE' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.NETTOTAGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LOGO() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.LOGOColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOGO' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.LOGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERSColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS_ANDERUNG() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERS_ANDERUNGColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERS_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ADRESSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ADRESSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRESSE' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ADRESSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FULL_ADR() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.FULL_ADRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FULL_ADR' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.FULL_ADRColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
