Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_15_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_15_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_15_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMM"& _ 
                            "E_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_15_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_16_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_16_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_16_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_16_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_16_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_16_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_16_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_16_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_16_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_16_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_16_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_16_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_16_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_16_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_16_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_16_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_17_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_17_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_17_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_17_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_17_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_17_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_17_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_17_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_17_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_17_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_17_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_17_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_17_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_17_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_17_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_17_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_18_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_18_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_18_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_18_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_18_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_18_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_18_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_18_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_18_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_18_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_18_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_18_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_18_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_18_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_18_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_18_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_19_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_19_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_19_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_19_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_19_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_19_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_19_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_19_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_19_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_19_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_19_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_19_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_19_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_19_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_19_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_19_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_20_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_20_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_20_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_20_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_20_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_20_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_20_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_20_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_20_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_20_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_20_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_20_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_20_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_20_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_20_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_20_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_21_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_21_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_21_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_21_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_21_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_21_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_21_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_21_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_21_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_21_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_21_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_21_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_21_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_21_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_21_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_21_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_22_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_22_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_22_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_22_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_22_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_22_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_22_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME"& _ 
                            "_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_22_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_22_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_22_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_22_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_22_STUCKColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
