Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RUECKEART_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RUECKEART_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RUECKEART_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RUECKEART_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_RUECKEART_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_ABFUHRNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ABFUHRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_ABFUHRNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ABFUHRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ABFUHR_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ABFUHR_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ABFUHR_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ABFUHR_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ABFUHR_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_LAGERORTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_LAGERORTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_LAGERORTNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_LAGERORTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_PROJEKTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_PROJEKTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_PROJEKTNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_PROJEKTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_PROJEKT_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_PROJEKT_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_PROJEKT_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_PROJEKT_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_PROJEKT_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_OBJEKTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_OBJEKTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_OBJEKTNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_OBJEKTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_OBJEKT_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_OBJEKT_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_OBJEKT_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_OBJEKT_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_OBJEKT_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Getudp_REP_HAB_SELRows() As udp_REP_HAB_SELRow()
            If (Me.Table.ChildRelations("wfp_REP_HAB_KOPF_SEL_wfp_REP_HAB_SEL") Is Nothing) Then
                Return New udp_REP_HAB_SELRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("wfp_REP_HAB_KOPF_SEL_wfp_REP_HAB_SEL")),udp_REP_HAB_SELRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Getudp_REP_HAB_LOS_KOPF_SELRows() As udp_REP_HAB_LOS_KOPF_SELRow()
            If (Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL") Is Nothing) Then
                Return New udp_REP_HAB_LOS_KOPF_SELRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL")),udp_REP_HAB_LOS_KOPF_SELRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Getudp_REP_HAB_GROUP_SELRows() As udp_REP_HAB_GROUP_SELRow()
            If (Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL") Is Nothing) Then
                Return New udp_REP_HAB_GROUP_SELRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL")),udp_REP_HAB_GROUP_SELRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Getudp_REP_HAB_JALVEVIA_IND_SELRows() As udp_REP_HAB_JALVEVIA_IND_SELRow()
            If (Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL") Is Nothing) Then
                Return New udp_REP_HAB_JALVEVIA_IND_SELRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL")),udp_REP_HAB_JALVEVIA_IND_SELRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Getudp_REP_HAB_JALVEVIA_ESTPRO_SELRows() As udp_REP_HAB_JALVEVIA_ESTPRO_SELRow()
            If (Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL") Is Nothing) Then
                Return New udp_REP_HAB_JALVEVIA_ESTPRO_SELRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL")),udp_REP_HAB_JALVEVIA_ESTPRO_SELRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class udp_REP_HAB_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tableudp_REP_HAB_SEL As udp_REP_HAB_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableudp_REP_HAB_SEL = CType(Me.Table,udp_REP_HAB_SELDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property BEMERKUNG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.BEMERKUNGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEMERKUNG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.BEMERKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_HAB_KOPF() As Integer
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_HAB_KOPFColumn),Integer)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_HAB_KOPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_HABART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_HABARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_HABART' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_HABARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HABART_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_HABART_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HABART_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_HABART_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_HABART_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_HABART_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_HABART_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_HABART_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_ERFASSUNGSART() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_ERFASSUNGSARTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_ERFASSUNGSART' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_ERFASSUNGSARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ERFASUNG_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_ERFASUNG_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ERFASUNG_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_ERFASUNG_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_ERFASUNG_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_ERFASUNG_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_ERFASUNG_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_ERFASUNG_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EINZELSTAMM_CALC() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.EINZELSTAMM_CALCColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EINZELSTAMM_CALC' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.EINZELSTAMM_CALCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_LOS_KOPF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_LOS_KOPFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_LOS_KOPF' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_LOS_KOPFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HAB_LK_LOSNR() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.HAB_LK_LOSNRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HAB_LK_LOSNR' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.HAB_LK_LOSNRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_POLTER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_POLTERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_POLTER' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_POLTERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property POLTER_NUMMER() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.POLTER_NUMMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'POLTER_NUMMER' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.POLTER_NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NUMMER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.NUMMERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUMMER' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_FARBE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_FARBEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_FARBE' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_FARBEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_FARBE_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_FARBE_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_FARBE_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_FARBE_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_FARBE_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_FARBE_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_FARBE_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_FARBE_LANGColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
