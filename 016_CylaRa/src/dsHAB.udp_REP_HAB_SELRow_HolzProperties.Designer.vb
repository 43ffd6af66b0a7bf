Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_KLST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_KLSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_KLST' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_KLSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KLST_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_KLST_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLST_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_KLST_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KLST_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_KLST_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KLST_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_KLST_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_KSTUCK() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.IST_KSTUCKColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_KSTUCK' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.IST_KSTUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IST_FSTUCK() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.IST_FSTUCKColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IST_FSTUCK' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.IST_FSTUCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_HOLZART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_HOLZARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_HOLZART' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_HOLZARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HOLZART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_HOLZART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HOLZART_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_HOLZART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HOLZART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_HOLZART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HOLZART_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_HOLZART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_HOLZSORTE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_HOLZSORTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_HOLZSORTE' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_HOLZSORTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HOLZSORTE_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_HOLZSORTE_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HOLZSORTE_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_HOLZSORTE_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HOLZSORTE_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_HOLZSORTE_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HOLZSORTE_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_HOLZSORTE_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_GKL() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_GKLColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_GKL' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_GKLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_GKL_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_GKL_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_GKL_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_GKL_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_GKL_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_GKL_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_GKL_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_GKL_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_STKL() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_STKLColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_STKL' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_STKLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_STKL_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_STKL_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_STKL_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_STKL_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_STKL_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_STKL_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_STKL_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_STKL_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_RINDENKENNZ() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_RINDENKENNZColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_RINDENKENNZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_RINDENKENNZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RINDENKENNZ_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_RINDENKENNZ_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RINDENKENNZ_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_RINDENKENNZ_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RINDENKENNZ_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_RINDENKENNZ_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RINDENKENNZ_LANG' in table 'udp_REP_HAB_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_RINDENKENNZ_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RINDE_WERT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.RINDE_WERTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RINDE_WERT' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.RINDE_WERTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RINDE_PROZENT() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.RINDE_PROZENTColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.RINDE_PROZENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RINDE_PROZENT_GRID() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.RINDE_PROZENT_GRIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RINDE_PROZENT_GRID' in table 'udp_REP_HAB_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.RINDE_PROZENT_GRIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LAENGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.LAENGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LAENGE' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.LAENGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.DMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DM' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.DMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.STKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STK' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.STKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TROCKEN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.TROCKENColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TROCKEN' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.TROCKENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WASSERGEHALT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.WASSERGEHALTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WASSERGEHALT' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.WASSERGEHALTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ZOPFDURCHMESSER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ZOPFDURCHMESSERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZOPFDURCHMESSER' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ZOPFDURCHMESSERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MENGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.MENGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MENGE' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MENGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_MEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ME' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_MEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ME_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_ME_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ME_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_ME_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ME_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_ME_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ME_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_ME_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UFAKT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.UFAKTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFAKT' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.UFAKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KUBATUR' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.KUBATURColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
