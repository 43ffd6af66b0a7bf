Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_DM_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_STEH_PROTOKOLL_DM_SEL As wfp_REP_STEH_PROTOKOLL_DM_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_7_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_7_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_7_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_7_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_7_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_7_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_7_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_7_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_8_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_8_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_8_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_8_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_8_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_8_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_8_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_8_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_9_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_9_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_9_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_9_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_9_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_9_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_9_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_9_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_10_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_10_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_10_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_10_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_10_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_10_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_10_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_10_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_11_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_11_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_11_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_11_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_11_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_11_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_11_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_11_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_12_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_12_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_12_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_12_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_12_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_12_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_12_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_12_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_13_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_13_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_13_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_13_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_13_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_13_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_13_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_13_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_14_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_14_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_14_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_14_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_14_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_14_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_14_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_14_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_15_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_15_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_15_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_15_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_15_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_15_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_15_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_15_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_16_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_16_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_16_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_16_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_16_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_16_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_16_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_16_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_17_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_17_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_17_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_17_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_17_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_17_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_17_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_17_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_18_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_18_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_18_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_18_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_18_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_18_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_18_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_18_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_19_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_19_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_19_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_19_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_19_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_19_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_19_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_19_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_20_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_20_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_20_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_20_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_20_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_20_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_20_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_20_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_21_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_21_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_21_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_21_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_21_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_21_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_21_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SEL.STUFE_21_STUCKColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
