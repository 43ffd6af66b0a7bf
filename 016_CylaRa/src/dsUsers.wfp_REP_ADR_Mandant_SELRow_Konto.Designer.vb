Partial Public Class dsUsers
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class wfp_REP_ADR_Mandant_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RECHNUNG_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.RECHNUNG_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RECHNUNG_EMAIL' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.RECHNUNG_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TECH_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.TECH_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TECH_EMAIL' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.TECH_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GEBURTSDATUM() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.GEBURTSDATUMColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEBURTSDATUM' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.GEBURTSDATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANKEINZUG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANKEINZUG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANKEINZUG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_RECHNUNG_BEITRAG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_RECHNUNG_BEITRAGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_RECHNUNG_BEITRAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_EINZUG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_EINZUGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_EINZUGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_UEBERW() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_UEBERWColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_BANK_UEBERWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_KLEINMENGEN() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_KLEINMENGENColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IST_KLEINMENGENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NL_GUID_WEBFIRMA() As Global.System.Guid
            Get
                Try 
                    Dim vTmp As Object
                    vTmp = Me(Me.tablewfp_REP_ADR_Mandant_SEL.NL_GUID_WEBFIRMAColumn)
                    If (vTmp Is Nothing) Then
                        Return New Global.System.Guid()
                    Else
                        Return CType(vTmp,Global.System.Guid)
                    End If
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NL_GUID_WEBFIRMA' in table 'wfp_REP_ADR_Mandant_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.NL_GUID_WEBFIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KONTO_DEBITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_DEBITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_DEBITOR' in table 'wfp_REP_ADR_Mandant_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_DEBITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORNUMMER' in table 'wfp_REP_ADR_Mandant_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORKURZ' in table 'wfp_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORLANG' in table 'wfp_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_DEBITORLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KONTO_KREDITOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_KREDITORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_KREDITOR' in table 'wfp_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_KONTO_KREDITORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORNUMMER' in table 'wfp_REP_ADR_Mandant_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORKURZ' in table 'wfp_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORLANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORLANG' in table 'wfp_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.KONTO_KREDITORLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIBU_DEBITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_DEBITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_DEBITORKONTO' in table 'wfp_REP_ADR_Mandant_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_DEBITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIBU_KREDITORKONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_KREDITORKONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_KREDITORKONTO' in table 'wfp_REP_ADR_Mandant_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.FIBU_KREDITORKONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE1' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE2' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.SKONTOTAGE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_USERS() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERSColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_USERS_ANDERUNG() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERS_ANDERUNGColumn),Integer)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.ID_USERS_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UID_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.UID_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UID_NUMMER' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.UID_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STEUERNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.STEUERNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STEUERNUMMER' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.STEUERNUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BANK_KONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_KONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_KONTO' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_KONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IBAN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.IBANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IBAN' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.IBANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BIC() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BICColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BIC' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BICColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BANK_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BANK_NUMMER' in table 'wfp_REP_ADR_Mandant_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Mandant_SEL.BANK_NUMMERColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
