Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class midetor_REP_VERTRAG_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_VERTRAG_KOPF_SEL As midetor_REP_VERTRAG_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STRASSE_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STRASSE_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PLZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ORT_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRESSE_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ADRESSE_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRESSE_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ADRESSE_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FULL_ADR_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FULL_ADR_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FULL_ADR_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.FULL_ADR_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_NATIONEN_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NATIONEN_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENKURZ_INTER_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_INTER_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_INTER_KUNDE' in table 'midetor_REP_VERTRAG_KOPF"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_INTER_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENKURZ_NATIO_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_NATIO_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENKURZ_NATIO_KUNDE' in table 'midetor_REP_VERTRAG_KOPF"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENKURZ_NATIO_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONENLANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENLANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONENLANG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONENLANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_BUNDESLAND_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_BUNDESLAND_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_BUNDESLAND_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_BUNDESLAND_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_BUNDESLANDKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDKURZ_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_BUNDESLANDLANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDLANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_BUNDESLANDLANG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_BUNDESLANDLANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_LANDKREIS_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_LANDKREIS_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_LANDKREIS_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_LANDKREIS_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISNUMMER_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISNUMMER_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISNUMMER_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISNUMMER_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISKURZ_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISKURZ_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISKURZ_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISKURZ_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_LANDKREISLANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISLANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LANDKREISLANG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_LANDKREISLANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STRASSE_LI_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_LI_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STRASSE_LI_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.STRASSE_LI_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PLZ_LI_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_LI_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLZ_LI_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.PLZ_LI_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ORT_LI_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_LI_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORT_LI_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ORT_LI_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_NATIONEN_LI_KUNDE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_LI_KUNDEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NATIONEN_LI_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_T_NATIONEN_LI_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_INTER_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_INTER_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_INTER_KUNDE' in table 'midetor_REP_VERTRAG_KO"& _ 
                            "PF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_INTER_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LIKURZ_NATIO_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_NATIO_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LIKURZ_NATIO_KUNDE' in table 'midetor_REP_VERTRAG_KO"& _ 
                            "PF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LIKURZ_NATIO_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_NATIONEN_LILANG_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LILANG_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NATIONEN_LILANG_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.T_NATIONEN_LILANG_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TELEFON_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFON_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFON_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFON_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TELEFAX_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFAX_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TELEFAX_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.TELEFAX_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MOBIL_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MOBIL_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MOBIL_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.MOBIL_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property EMAIL_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.EMAIL_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EMAIL_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.EMAIL_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property INTERNET_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.INTERNET_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'INTERNET_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.INTERNET_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SOCIALMEDIA_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SOCIALMEDIA_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SOCIALMEDIA_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.SOCIALMEDIA_KUNDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VOIP_KUNDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VOIP_KUNDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOIP_KUNDE' in table 'midetor_REP_VERTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_VERTRAG_KOPF_SEL.VOIP_KUNDEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
