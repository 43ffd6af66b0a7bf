Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_ADR_Kunde_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SOCIALMEDIA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.SOCIALMEDIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SOCIALMEDIA' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.SOCIALMEDIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VOIP() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.VOIPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOIP' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.VOIPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GEBURTSDATUM() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.GEBURTSDATUMColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEBURTSDATUM' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.GEBURTSDATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BEMERKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.BEMERKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.BEMERKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_BANKEINZUG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_BANKEINZUG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_BANKEINZUG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_RECHNUNG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_RECHNUNG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_RECHNUNG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_BANK_EINZUG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_BANK_EINZUGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_BANK_EINZUGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_BANK_UEBERW() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_BANK_UEBERWColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_BANK_UEBERWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_KLEINMENGEN() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_KLEINMENGENColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_KLEINMENGENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NL_GUID_WEBFIRMA() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.NL_GUID_WEBFIRMAColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NL_GUID_WEBFIRMA' in table 'wfp_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.NL_GUID_WEBFIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_KONTO_DEBITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_KONTO_DEBITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_DEBITOR' in table 'wfp_REP_ADR_Kunde_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_KONTO_DEBITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_DEBITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORNUMMER' in table 'wfp_REP_ADR_Kunde_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_DEBITORLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORLANG' in table 'wfp_REP_ADR_Kunde_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_KONTO_KREDITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_KONTO_KREDITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_KREDITOR' in table 'wfp_REP_ADR_Kunde_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_KONTO_KREDITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_KREDITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORNUMMER' in table 'wfp_REP_ADR_Kunde_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_KREDITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FIBU_DEBITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_DEBITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_DEBITORKONTO' in table 'wfp_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_DEBITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FIBU_KREDITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_KREDITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_KREDITORKONTO' in table 'wfp_REP_ADR_Kunde_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FIBU_KREDITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTOTAGE1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE1' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SKONTOTAGE2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE2' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.SKONTOTAGE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERSColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS_ANDERUNG() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERS_ANDERUNGColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_USERS_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ADRESSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ADRESSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRESSE' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ADRESSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FULL_ADR() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FULL_ADRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FULL_ADR' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FULL_ADRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ACLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONENKURZ_INTER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONENKURZ_INTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_INTER' in table 'wfp_REP_ADR_Kunde_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONENKURZ_INTERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LANDKREISKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_LANDKREISKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISKURZ' in table 'wfp_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_LANDKREISKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_INTER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONEN_LIKURZ_INTERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_INTER' in table 'wfp_REP_ADR_Kunde_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_NATIONEN_LIKURZ_INTERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KONTO_DEBITORKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORKURZ' in table 'wfp_REP_ADR_Kunde_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.KONTO_DEBITORKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ORTTEIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ORTTEILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORTTEIL' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ORTTEILColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
