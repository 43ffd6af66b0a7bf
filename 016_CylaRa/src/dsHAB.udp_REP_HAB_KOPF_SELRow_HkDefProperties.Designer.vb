Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Partial Public Class udp_REP_HAB_KOPF_SELRow
        Inherits Global.System.Data.DataRow

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.ID1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID1' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.ID1Column) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_ADR_WB() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_ADR_WBColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_ADR_WB' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_ADR_WBColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ADRNUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.ADRNUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRNUMMER' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.ADRNUMMERColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ADRKURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.ADRKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADRKURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.ADRKURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_BEMERKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_BEMERKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_BEMERKUNG' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_BEMERKUNGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_ZUGANGSART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ZUGANGSARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_ZUGANGSART' in table 'udp_REP_HAB_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ZUGANGSARTColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZUGANGSART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZUGANGSART_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZUGANGSART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZUGANGSART_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_LIEFERART_VK() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_VKColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_LIEFERART_VK' in table 'udp_REP_HAB_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_VKColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_VK_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_VK_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_VK_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_VK_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_LIEFERART_EK() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_EKColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_LIEFERART_EK' in table 'udp_REP_HAB_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_EKColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_EK_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_EK_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_EK_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_EK_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_EINSCHLAGSART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_EINSCHLAGSARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_EINSCHLAGSART' in table 'udp_REP_HAB_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_EINSCHLAGSARTColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_EINSCHLAGSART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_EINSCHLAGSART_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_EINSCHLAGSART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_EINSCHLAGSART_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_RUECKEART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_RUECKEARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_RUECKEART' in table 'udp_REP_HAB_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_RUECKEARTColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RUECKEART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RUECKEART_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RUECKEART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RUECKEART_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_ABFUHR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ABFUHRColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_ABFUHR' in table 'udp_REP_HAB_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ABFUHRColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ABFUHR_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ABFUHR_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ABFUHR_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ABFUHR_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_LAGERORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_LAGERORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_LAGERORT' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_LAGERORTColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_PROJEKT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_PROJEKTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_PROJEKT' in table 'udp_REP_HAB_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_PROJEKTColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_PROJEKT_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_PROJEKT_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_PROJEKT_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_PROJEKT_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HK_DEF_ID_T_OBJEKT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_OBJEKTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HK_DEF_ID_T_OBJEKT' in table 'udp_REP_HAB_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_OBJEKTColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_OBJEKT_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_OBJEKT_KURZ' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_KURZColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_OBJEKT_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_OBJEKT_LANG' in table 'udp_REP_HAB_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_LANGColumn) = value
            End Set
        End Property

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsGUIDNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.GUIDColumn)
        End Function

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetGUIDNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.GUIDColumn) = Global.System.Convert.DBNull
        End Sub

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_ACLNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ID_ACLColumn)
        End Function

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_ACLNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ID_ACLColumn) = Global.System.Convert.DBNull
        End Sub

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACLKURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ACLKURZColumn)
        End Function

    End Class


End Class
