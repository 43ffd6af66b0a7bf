Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    
    Partial Public Class udp_REP_HAB_LOS_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_EINSCHLAGSART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_EINSCHLAGSARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_EINSCHLAGSART' in table 'udp_REP_HAB_LOS_KOPF_SEL' is" & _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_EINSCHLAGSARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_RUECKEART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_RUECKEARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_RUECKEART' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_RUECKEARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ABFUHR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ABFUHRColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ABFUHR' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ABFUHRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LAGERORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LAGERORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LAGERORT' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LAGERORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_PROJEKT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_PROJEKTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_PROJEKT' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_PROJEKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_OBJEKT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_OBJEKTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_OBJEKT' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_OBJEKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM_FREIGABE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_FREIGABEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_FREIGABE' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_FREIGABEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERS_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERS_AND_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_AND_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_AND_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_AND_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS_FREIGABE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_FREIGABEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_USERS_FREIGABE' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_FREIGABEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERS_FREIG_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_FREIG_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_FREIG_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_FREIG_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM_GESPERRT() As Date
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_GESPERRTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATUM_GESPERRT' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_GESPERRTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS_GESPERRT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_GESPERRTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_USERS_GESPERRT' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_GESPERRTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERS_GESP_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_GESP_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_GESP_KURZ' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_GESP_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STK_HABART1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STK_HABART1' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KUB_HABART1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KUB_HABART1' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STK_HABART2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STK_HABART2' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KUB_HABART2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KUB_HABART2' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STK_HABART3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STK_HABART3' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KUB_HABART3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KUB_HABART3' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property STK_HABART4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STK_HABART4' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property KUB_HABART4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KUB_HABART4' in table 'udp_REP_HAB_LOS_KOPF_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property udp_REP_HAB_KOPF_SELRow() As udp_REP_HAB_KOPF_SELRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL")),udp_REP_HAB_KOPF_SELRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUMNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUMNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_ANDERUNGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_ANDERUNGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_ANDERUNGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_ANDERUNGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_USERSNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_USERSNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_USERS_ANDERUNGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_ANDERUNGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_USERS_ANDERUNGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_ANDERUNGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ZUGANGSART_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ZUGANGSART_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ZUGANGSART_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ZUGANGSART_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ZUGANGSART_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_VK_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_VK_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_VK_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_VK_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_VK_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_EK_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_EK_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_EK_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_EK_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_LIEFERART_EK_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_EINSCHLAGSART_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_EINSCHLAGSART_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
