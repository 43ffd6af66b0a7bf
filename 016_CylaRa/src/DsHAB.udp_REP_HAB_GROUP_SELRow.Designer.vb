Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_LOS_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tableudp_REP_HAB_LOS_KOPF_SEL As udp_REP_HAB_LOS_KOPF_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSTK_HABART3Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsKUB_HABART3Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetKUB_HABART3Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSTK_HABART4Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSTK_HABART4Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsKUB_HABART4Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetKUB_HABART4Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Getudp_REP_HAB_SELRows() As udp_REP_HAB_SELRow()
            If (Me.Table.ChildRelations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL") Is Nothing) Then
                Return New udp_REP_HAB_SELRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL")),udp_REP_HAB_SELRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Getudp_REP_HAB_GROUP_SELRows() As udp_REP_HAB_GROUP_SELRow()
            If (Me.Table.ChildRelations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL") Is Nothing) Then
                Return New udp_REP_HAB_GROUP_SELRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL")),udp_REP_HAB_GROUP_SELRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class udp_REP_HAB_GROUP_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tableudp_REP_HAB_GROUP_SEL As udp_REP_HAB_GROUP_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableudp_REP_HAB_GROUP_SEL = CType(Me.Table,udp_REP_HAB_GROUP_SELDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.IDColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'udp_REP_HAB_GROUP_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_HAB_KOPF() As Integer
            Get
                Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.ID_HAB_KOPFColumn),Integer)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.ID_HAB_KOPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_LOS_KOPF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.ID_LOS_KOPFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_LOS_KOPF' in table 'udp_REP_HAB_GROUP_SEL' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.ID_LOS_KOPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HOLZSORTE_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HOLZSORTE_KURZ' in table 'udp_REP_HAB_GROUP_SEL' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HOLZART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HOLZART_KURZ' in table 'udp_REP_HAB_GROUP_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_GKL_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.T_GKL_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_GKL_KURZ' in table 'udp_REP_HAB_GROUP_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.T_GKL_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_STKL_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.T_STKL_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_STKL_KURZ' in table 'udp_REP_HAB_GROUP_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.T_STKL_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SUM_MENGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.SUM_MENGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUM_MENGE' in table 'udp_REP_HAB_GROUP_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.SUM_MENGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ME_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_GROUP_SEL.T_ME_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ME_KURZ' in table 'udp_REP_HAB_GROUP_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_GROUP_SEL.T_ME_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property udp_REP_HAB_KOPF_SELRow() As udp_REP_HAB_KOPF_SELRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL")),udp_REP_HAB_KOPF_SELRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property udp_REP_HAB_LOS_KOPF_SELRow() As udp_REP_HAB_LOS_KOPF_SELRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL")),udp_REP_HAB_LOS_KOPF_SELRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIDNull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_LOS_KOPFNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.ID_LOS_KOPFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_LOS_KOPFNull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.ID_LOS_KOPFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_HOLZSORTE_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_HOLZSORTE_KURZNull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZSORTE_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_HOLZART_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZART_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_HOLZART_KURZNull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.T_HOLZART_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_GKL_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.T_GKL_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_GKL_KURZNull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.T_GKL_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_STKL_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.T_STKL_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_STKL_KURZNull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.T_STKL_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSUM_MENGENull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.SUM_MENGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSUM_MENGENull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.SUM_MENGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ME_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_GROUP_SEL.T_ME_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ME_KURZNull()
            Me(Me.tableudp_REP_HAB_GROUP_SEL.T_ME_KURZColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class udp_REP_HAB_JALVEVIA_IND_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableudp_REP_HAB_JALVEVIA_IND_SEL = CType(Me.Table,udp_REP_HAB_JALVEVIA_IND_SELDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_HAB_KOPF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.ID_HAB_KOPFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_HAB_KOPF' in table 'udp_REP_HAB_JALVEVIA_IND_SEL' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.ID_HAB_KOPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property POS_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POS_ID' in table 'udp_REP_HAB_JALVEVIA_IND_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HA_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HA_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HA_ID' in table 'udp_REP_HAB_JALVEVIA_IND_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HA_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Q_REG_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.Q_REG_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Q_REG_ID' in table 'udp_REP_HAB_JALVEVIA_IND_SEL' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.Q_REG_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property POS_MENGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_MENGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POS_MENGE' in table 'udp_REP_HAB_JALVEVIA_IND_SEL' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_MENGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EH_POS_MENGE() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.EH_POS_MENGEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EH_POS_MENGE' in table 'udp_REP_HAB_JALVEVIA_IND_SEL' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.EH_POS_MENGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HOLZ_SORTIMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HOLZ_SORTIMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HOLZ_SORTIMENT' in table 'udp_REP_HAB_JALVEVIA_IND_SEL' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HOLZ_SORTIMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property udp_REP_HAB_KOPF_SELRow() As udp_REP_HAB_KOPF_SELRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL")),udp_REP_HAB_KOPF_SELRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_HAB_KOPFNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.ID_HAB_KOPFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_HAB_KOPFNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.ID_HAB_KOPFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPOS_IDNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPOS_IDNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHA_IDNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HA_IDColumn)
        End Function
        
    End Class
    
End Class
