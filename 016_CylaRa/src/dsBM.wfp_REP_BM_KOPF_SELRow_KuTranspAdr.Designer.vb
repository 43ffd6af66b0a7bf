Option Strict Off
Option Explicit On

Partial Public Class dsBM
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_BM_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_BM_KOPF_SEL As wfp_REP_BM_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_NAME' in table 'wfp_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_STRASSE' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_PLZ' in table 'wfp_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_ORT' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_TELEFON' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_TELEFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_TELEFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_TELEFAX' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_TELEFAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_MOBIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_MOBILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_MOBIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_MOBILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIEFER_ADR_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIEFER_ADR_EMAIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.LIEFER_ADR_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_KURZBEZEICHNUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_KURZBEZEICHNUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_KURZBEZEICHNUNG' in table 'wfp_REP_BM_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_KURZBEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_FIRMA' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_ANREDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_ANREDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_ANREDE' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_ANREDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_VORNAME' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_NAME' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_STRASSE' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_PLZ' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_ORT' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_TELEFON' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_TELEFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_TELEFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_TELEFAX' in table 'wfp_REP_BM_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_TELEFAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_MOBIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_MOBILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_MOBIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_MOBILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KU_ADR_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KU_ADR_EMAIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.KU_ADR_EMAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_KURZBEZEICHNUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_KURZBEZEICHNUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_KURZBEZEICHNUNG' in table 'wfp_REP_BM_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_KURZBEZEICHNUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_FIRMA' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_ANREDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_ANREDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_ANREDE' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_ANREDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_VORNAME' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_NAME' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_STRASSE' in table 'wfp_REP_BM_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_PLZ' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_ORT' in table 'wfp_REP_BM_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_TELEFON() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_TELEFONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_TELEFON' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_TELEFONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_TELEFAX() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_TELEFAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_TELEFAX' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_TELEFAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_MOBIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_MOBILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_MOBIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_MOBILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TRANSP_ADR_EMAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_EMAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TRANSP_ADR_EMAIL' in table 'wfp_REP_BM_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_BM_KOPF_SEL.TRANSP_ADR_EMAILColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
