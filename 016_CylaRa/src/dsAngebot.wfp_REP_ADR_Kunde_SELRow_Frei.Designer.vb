Option Strict Off
Option Explicit On

Partial Public Class dsAngebot
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_ADR_Kunde_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_ZAHLART_AUSGANGSRECH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_AUSGANGSRECHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ZAHLART_AUSGANGSRECH' in table 'wfp_REP_ADR_Kunde_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_AUSGANGSRECHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_ZAHLART_AUSGANGSRECH_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_AUSGANGSRECH_KURZ' in table 'wfp_REP_ADR_Kunde_SE"& _ 
                            "L' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_ZAHLART_AUSGANGSRECH_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_AUSGANGSRECH_LANG' in table 'wfp_REP_ADR_Kunde_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_AUSGANGSRECH_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_T_ZAHLART_EINGANGSRECH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_EINGANGSRECHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ZAHLART_EINGANGSRECH' in table 'wfp_REP_ADR_Kunde_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.ID_T_ZAHLART_EINGANGSRECHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_ZAHLART_EINGANGSRECH_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_EINGANGSRECH_KURZ' in table 'wfp_REP_ADR_Kunde_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property T_ZAHLART_EINGANGSRECH_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZAHLART_EINGANGSRECH_LANG' in table 'wfp_REP_ADR_Kunde_SEL"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.T_ZAHLART_EINGANGSRECH_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_LOGISTIKKOORDINATOR() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_LOGISTIKKOORDINATORColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_LOGISTIKKOORDINATORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property IST_ANLIEFERBESTAETIGUNG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_ANLIEFERBESTAETIGUNGColumn),Boolean)
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.IST_ANLIEFERBESTAETIGUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM1() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM1' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM2() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM2' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM3() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM3' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM4() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM4Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM4' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIDATUM5() As Date
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM5Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIDATUM5' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIDATUM5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT1() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT1' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT2() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT2' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT3() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT3' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT4() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT4' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREITEXT5() As String
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREITEXT5' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREITEXT5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM1' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM2' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM3' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM4' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM5' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM6' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM7' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM8' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM9' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREINUM10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREINUM10' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREINUM10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIBIT1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIBIT1' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIBIT2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIBIT2' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIBIT3() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT3Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIBIT3' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIBIT4() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT4Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIBIT4' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FREIBIT5() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT5Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FREIBIT5' in table 'wfp_REP_ADR_Kunde_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_Kunde_SEL.FREIBIT5Column) = value
            End Set
        End Property
        
    End Class
    
End Class
