Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class midetor_REP_VERTRAG_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GEBURTSDATUM_KUNDE() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GEBURTSDATUM_KUNDEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEBURTSDATUM_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GEBURTSDATUM_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANKEINZUG_BEITRAG_KUNDE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANKEINZUG_BEITRAG_KUNDEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_BANKEINZUG_BEITRAG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANKEINZUG_BEITRAG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_RECHNUNG_BEITRAG_KUNDE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_RECHNUNG_BEITRAG_KUNDEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_RECHNUNG_BEITRAG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_RECHNUNG_BEITRAG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_EINZUG_KUNDE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_EINZUG_KUNDEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_BANK_EINZUG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_EINZUG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_UEBERW_KUNDE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_UEBERW_KUNDEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_BANK_UEBERW_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_UEBERW_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_KLEINMENGEN_KUNDE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_KLEINMENGEN_KUNDEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_KLEINMENGEN_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_KLEINMENGEN_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NL_GUID_WEBFIRMA_KUNDE() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NL_GUID_WEBFIRMA_KUNDEColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NL_GUID_WEBFIRMA_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NL_GUID_WEBFIRMA_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KONTO_DEBITOR_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KONTO_DEBITOR_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_DEBITOR_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KONTO_DEBITOR_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORNUMMER_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORNUMMER_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORNUMMER_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORNUMMER_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORKURZ_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORLANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORLANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORLANG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORLANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KONTO_KREDITOR_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KONTO_KREDITOR_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_KREDITOR_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KONTO_KREDITOR_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORNUMMER_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_KREDITORNUMMER_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORNUMMER_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_KREDITORNUMMER_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_KREDITORKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORKURZ_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_KREDITORKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_KREDITORLANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_KREDITORLANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_KREDITORLANG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_KREDITORLANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIBU_DEBITORKONTO_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIBU_DEBITORKONTO_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_DEBITORKONTO_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIBU_DEBITORKONTO_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIBU_KREDITORKONTO_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIBU_KREDITORKONTO_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIBU_KREDITORKONTO_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FIBU_KREDITORKONTO_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE1_KUNDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTOTAGE1_KUNDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE1_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTOTAGE1_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTO1_KUNDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTO1_KUNDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO1_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTO1_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTOTAGE2_KUNDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTOTAGE2_KUNDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTOTAGE2_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTOTAGE2_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SKONTO2_KUNDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTO2_KUNDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SKONTO2_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SKONTO2_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NETTOTAGE_KUNDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NETTOTAGE_KUNDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NETTOTAGE_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NETTOTAGE_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LOGO_KUNDE() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.LOGO_KUNDEColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOGO_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.LOGO_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_USERS_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_USERS_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_USERS_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_USERS_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_USERS_ANDERUNG_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_USERS_ANDERUNG_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_USERS_ANDERUNG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_USERS_ANDERUNG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_MANDANT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_MANDANTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GUID_MANDANT() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GUID_MANDANTColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GUID_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GUID_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NUMMER_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NUMMER_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUMMER_MANDANT' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NUMMER_MANDANTColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
