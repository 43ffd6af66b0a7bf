Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE11_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE11_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE11_KURZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE11_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE11_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE11_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE11_LANG' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE11_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE12_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE12_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE12_BESCHRIFTUNG' in table 'wfp_REP_STEH_PROTOKOLL_"& _ 
                            "KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE12_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE12_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE12_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE12_KURZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE12_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE12_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE12_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE12_LANG' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE12_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE13_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE13_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE13_BESCHRIFTUNG' in table 'wfp_REP_STEH_PROTOKOLL_"& _ 
                            "KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE13_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE13_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE13_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE13_KURZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE13_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE13_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE13_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE13_LANG' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE13_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE14_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE14_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE14_BESCHRIFTUNG' in table 'wfp_REP_STEH_PROTOKOLL_"& _ 
                            "KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE14_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE14_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE14_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE14_KURZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE14_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE14_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE14_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE14_LANG' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE14_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE15_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE15_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE15_BESCHRIFTUNG' in table 'wfp_REP_STEH_PROTOKOLL_"& _ 
                            "KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE15_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE15_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE15_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE15_KURZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE15_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE15_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE15_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE15_LANG' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE15_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE16_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE16_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE16_BESCHRIFTUNG' in table 'wfp_REP_STEH_PROTOKOLL_"& _ 
                            "KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE16_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE16_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE16_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE16_KURZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE16_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE16_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE16_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE16_LANG' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE16_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_NUMMER' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_KURZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_FIRMA' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_ANREDE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_ANREDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_ANREDE' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_ANREDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_VORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_VORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_VORNAME' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_VORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_NAME' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_STRASSE' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_PLZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_PLZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_PLZ' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_PLZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ADRWB_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRWB_ORT' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property BEMERKUNG_EXTERN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.BEMERKUNG_EXTERNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG_EXTERN' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.BEMERKUNG_EXTERNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NUTZUNGSART() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.NUTZUNGSARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUTZUNGSART' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.NUTZUNGSARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property KALAMITAET() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.KALAMITAETColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KALAMITAET' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.KALAMITAETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PARZELLEN() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.PARZELLENColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PARZELLEN' in table 'wfp_REP_STEH_PROTOKOLL_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.PARZELLENColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
