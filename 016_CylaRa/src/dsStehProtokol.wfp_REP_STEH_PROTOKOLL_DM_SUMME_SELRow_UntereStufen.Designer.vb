Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL As wfp_REP_STEH_PROTOKOLL_DM_SUMME_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_1_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_1_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_1_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_S"& _ 
                            "UMME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_1_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_2_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_2_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_2_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_2_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_2_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_2_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_2_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_2_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_2_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_2_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_2_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_2_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_2_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_2_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_2_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_S"& _ 
                            "UMME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_2_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_3_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_3_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_3_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_3_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_3_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_3_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_3_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_3_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_3_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_3_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_3_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_3_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_3_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_3_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_3_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_S"& _ 
                            "UMME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_3_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_4_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_4_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_4_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_4_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_4_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_4_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_4_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_4_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_4_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_4_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_4_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_4_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_4_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_4_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_4_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_S"& _ 
                            "UMME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_4_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_5_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_5_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_5_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_5_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_5_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_5_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_5_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_5_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_5_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_5_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_5_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_5_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_5_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_5_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_5_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_S"& _ 
                            "UMME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_5_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_6_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_6_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_6_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_6_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_6_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_6_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_6_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_6_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_6_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_6_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_6_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_6_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_6_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_6_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_6_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_S"& _ 
                            "UMME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_6_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_7_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_7_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_7_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_7_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_7_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_7_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_7_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_7_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_7_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_7_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_7_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_7_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_7_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_7_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_7_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_S"& _ 
                            "UMME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_7_STUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_8_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_8_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_8_KUBATUR' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_S"& _ 
                            "EL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_8_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PERCENT_STUFE_8_KUB() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_8_KUBColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERCENT_STUFE_8_KUB' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUM"& _ 
                            "ME_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.PERCENT_STUFE_8_KUBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property STUFE_8_STUCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_8_STUCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STUFE_8_STUCK' in table 'wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.STUFE_8_STUCKColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
