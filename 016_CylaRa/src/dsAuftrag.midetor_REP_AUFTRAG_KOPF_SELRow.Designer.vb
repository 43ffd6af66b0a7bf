Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_AUFTRAG_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_AUFTRAG_KOPF_SEL As midetor_REP_AUFTRAG_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FREINUM5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM5' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.FREINUM5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_AUFTRAG_PRIORITAT_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_PRIORITAT_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_AUFTRAG_PRIORITAT_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_PRIORITAT_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_AUFTRAG_PRIORITAT_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_PRIORITAT_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_AUFTRAG_PRIORITAT_LANG' in table 'midetor_REP_AUFTRAG_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_PRIORITAT_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_AUFTRAG_STATUS_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_STATUS_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_AUFTRAG_STATUS_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_STATUS_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property T_AUFTRAG_STATUS_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_STATUS_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_AUFTRAG_STATUS_LANG' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.T_AUFTRAG_STATUS_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ERLEDIGUNG_PROZENT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ERLEDIGUNG_PROZENTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ERLEDIGUNG_PROZENT' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ERLEDIGUNG_PROZENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ZUSTEXT1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ZUSTEXT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZUSTEXT1' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ZUSTEXT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ZUSTEXT2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ZUSTEXT2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZUSTEXT2' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ZUSTEXT2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_AUFTRAGGEBER_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_AUFTRAGGEBER_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_AUFTRAGGEBER_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_AUFTRAGGEBER_FIRMA' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_AUFTRAGGEBER_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_AUFTRAGGEBER_NAME' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_AUFTRAGGEBER_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_AUFTRAGGEBER_STRASSE' in table 'midetor_REP_AUFTRAG_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_AUFTRAGGEBER_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_AUFTRAGGEBER_ORT' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_AUFTRAGGEBER_FREINUM1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_FREINUM1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_AUFTRAGGEBER_FREINUM1' in table 'midetor_REP_AUFTRAG_KOPF_SEL'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_AUFTRAGGEBER_FREINUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_ANSPRECH_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ANSPRECH_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_ANSPRECH_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ANSPRECH_FIRMA' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_ANSPRECH_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ANSPRECH_NAME' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_ANSPRECH_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ANSPRECH_STRASSE' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_ANSPRECH_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ANSPRECH_ORT' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_ANSPRECH_FREINUM1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_FREINUM1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_ANSPRECH_FREINUM1' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_ANSPRECH_FREINUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_RECHNUNG_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_RECHNUNG_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_RECHNUNG_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_RECHNUNG_FIRMA' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_RECHNUNG_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_RECHNUNG_NAME' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_RECHNUNG_STRASSE() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_STRASSEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_RECHNUNG_STRASSE' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_STRASSEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_RECHNUNG_ORT() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_ORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_RECHNUNG_ORT' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_ORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_RECHNUNG_FREINUM1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_FREINUM1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_RECHNUNG_FREINUM1' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_RECHNUNG_FREINUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_INTER_ZUSTAND_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_INTER_ZUSTAND_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_INTER_ZUSTAND_NUMMER' in table 'midetor_REP_AUFTRAG_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_INTER_ZUSTAND_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_INTER_ZUSTAND_FIRMA() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_INTER_ZUSTAND_FIRMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_INTER_ZUSTAND_FIRMA' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_INTER_ZUSTAND_FIRMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ADR_INTER_ZUSTAND_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_INTER_ZUSTAND_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_INTER_ZUSTAND_NAME' in table 'midetor_REP_AUFTRAG_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_AUFTRAG_KOPF_SEL.ADR_INTER_ZUSTAND_NAMEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
