Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_LOS_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM() As Date
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUMColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM_ANDERUNG() As Date
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_ANDERUNGColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_ANDERUNG' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_USERS' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS_ANDERUNG() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_ANDERUNGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_USERS_ANDERUNG' in table 'udp_REP_HAB_LOS_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZUGANGSART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZUGANGSART_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ZUGANGSART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ZUGANGSART_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_VK_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_VK_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_VK_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_VK_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_EK_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_EK_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_LIEFERART_EK_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_LIEFERART_EK_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_EINSCHLAGSART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_EINSCHLAGSART_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_EINSCHLAGSART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_EINSCHLAGSART_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RUECKEART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RUECKEART_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_RUECKEART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_RUECKEART_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ABFUHR_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ABFUHR_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ABFUHR_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ABFUHR_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_PROJEKT_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_PROJEKT_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_PROJEKT_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_PROJEKT_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_OBJEKT_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_OBJEKT_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_OBJEKT_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_OBJEKT_LANG' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_HAB_KOPF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_HAB_KOPFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_HAB_KOPF' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_HAB_KOPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LOSNR() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LOSNRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOSNR' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LOSNRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM_LOS() As Date
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_LOSColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_LOS' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_LOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_ADR_WB() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_ADR_WBColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ADR_WB' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_ADR_WBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ADR_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ADR_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADR_NUMMER' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SUM_HAB_KUBATUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_KUBATURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUM_HAB_KUBATUR' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_KUBATURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SUM_HAB_STK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_STKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUM_HAB_STK' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_STKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ZUGANGSART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ZUGANGSARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ZUGANGSART' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ZUGANGSARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_LIEFERART_VK() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_VKColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_LIEFERART_VK' in table 'udp_REP_HAB_LOS_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_VKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_LIEFERART_EK() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_EKColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_LIEFERART_EK' in table 'udp_REP_HAB_LOS_KOPF_SEL' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_EKColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
