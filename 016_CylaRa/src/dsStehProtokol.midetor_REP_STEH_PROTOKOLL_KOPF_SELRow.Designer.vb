Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_STEH_PROTOKOLL_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL As midetor_REP_STEH_PROTOKOLL_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE1_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE1_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE1_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE1_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE2_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE2_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE3_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE3_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE3_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE3_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE3_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE3_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE3_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE3_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE4_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE4_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE4_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE4_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE4_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE4_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE4_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE4_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE4_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE4_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE4_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE4_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE5_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE5_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE5_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE5_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE5_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE5_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE5_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE5_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE5_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE5_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE5_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE5_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE6_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE6_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE6_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE6_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE6_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE6_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE6_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE6_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE6_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE6_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE6_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE6_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE7_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE7_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE7_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE7_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE7_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE7_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE7_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE7_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE7_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE7_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE7_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE7_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE8_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE8_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE8_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE8_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE8_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE8_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE8_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE8_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE8_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE8_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE8_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE8_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE9_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE9_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE9_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE9_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE9_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE9_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE9_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE9_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE9_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE9_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE9_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE9_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE10_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE10_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE10_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE10_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE10_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE10_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE10_KURZ' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE10_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE10_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE10_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE10_LANG' in table 'midetor_REP_STEH_PROTOKOLL_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE10_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_RELTABLE11_BESCHRIFTUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE11_BESCHRIFTUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RELTABLE11_BESCHRIFTUNG' in table 'midetor_REP_STEH_PROTOKOLL_KOP"& _ 
                            "F_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE11_BESCHRIFTUNGColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
