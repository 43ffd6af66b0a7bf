Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class wfp_REP_VERTRAG_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISNUMMER_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISNUMMER_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISNUMMER_MANDANT' in table 'wfp_REP_VERTRAG_K"& _ 
                            "OPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISNUMMER_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISKURZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISKURZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISKURZ_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_"& _ 
                            "SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISKURZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISLANG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISLANG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISLANG_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_"& _ 
                            "SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISLANG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STRASSE_LI_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_LI_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STRASSE_LI_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_LI_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PLZ_LI_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_LI_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ_LI_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_LI_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ORT_LI_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_LI_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT_LI_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_LI_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_NATIONEN_LI_MANDANT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_LI_MANDANTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NATIONEN_LI_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_"& _ 
                            "SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_LI_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_INTER_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_INTER_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_INTER_MANDANT' in table 'wfp_REP_VERTRAG"& _ 
                            "_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_INTER_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_NATIO_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_NATIO_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_NATIO_MANDANT' in table 'wfp_REP_VERTRAG"& _ 
                            "_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_NATIO_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LILANG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LILANG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LILANG_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_"& _ 
                            "SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LILANG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TELEFON_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFON_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFON_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFON_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TELEFAX_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFAX_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFAX_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFAX_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MOBIL_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MOBIL_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MOBIL_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MOBIL_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property EMAIL_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.EMAIL_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EMAIL_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.EMAIL_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property INTERNET_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.INTERNET_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'INTERNET_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.INTERNET_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SOCIALMEDIA_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SOCIALMEDIA_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SOCIALMEDIA_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SOCIALMEDIA_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VOIP_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VOIP_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOIP_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VOIP_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GEBURTSDATUM_MANDANT() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GEBURTSDATUM_MANDANTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEBURTSDATUM_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.GEBURTSDATUM_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.BEMERKUNG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANKEINZUG_BEITRAG_MANDANT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANKEINZUG_BEITRAG_MANDANTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_BANKEINZUG_BEITRAG_MANDANT' in table 'wfp_REP_VERTRAG_"& _ 
                            "KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANKEINZUG_BEITRAG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_RECHNUNG_BEITRAG_MANDANT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_RECHNUNG_BEITRAG_MANDANTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_RECHNUNG_BEITRAG_MANDANT' in table 'wfp_REP_VERTRAG_KO"& _ 
                            "PF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_RECHNUNG_BEITRAG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_EINZUG_MANDANT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_EINZUG_MANDANTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_BANK_EINZUG_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_EINZUG_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_BANK_UEBERW_MANDANT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_UEBERW_MANDANTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_BANK_UEBERW_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_BANK_UEBERW_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_KLEINMENGEN_MANDANT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_KLEINMENGEN_MANDANTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_KLEINMENGEN_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.IST_KLEINMENGEN_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NL_GUID_WEBFIRMA_MANDANT() As Global.System.Guid
            Get
                Try 
                    Dim _temp_Column As Object = Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NL_GUID_WEBFIRMA_MANDANTColumn)
                    If (_temp_Column Is Nothing) Then
                        Return CType(CType(Nothing,Global.System.Guid),Global.System.Guid)
                    Else
                        Return CType(_temp_Column,Global.System.Guid)
                    End If
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NL_GUID_WEBFIRMA_MANDANT' in table 'wfp_REP_VERTRAG_KOPF"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.NL_GUID_WEBFIRMA_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_KONTO_DEBITOR_MANDANT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KONTO_DEBITOR_MANDANTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KONTO_DEBITOR_MANDANT' in table 'wfp_REP_VERTRAG_KOPF_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KONTO_DEBITOR_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORNUMMER_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORNUMMER_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORNUMMER_MANDANT' in table 'wfp_REP_VERTRAG_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORNUMMER_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORKURZ_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORKURZ_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORKURZ_MANDANT' in table 'wfp_REP_VERTRAG_KOPF"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORKURZ_MANDANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KONTO_DEBITORLANG_MANDANT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORLANG_MANDANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KONTO_DEBITORLANG_MANDANT' in table 'wfp_REP_VERTRAG_KOPF"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.KONTO_DEBITORLANG_MANDANTColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
