Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Partial Public Class udp_REP_HAB_JALVEVIA_IND_SELRow
        Inherits Global.System.Data.DataRow

        Private tableudp_REP_HAB_JALVEVIA_IND_SEL As udp_REP_HAB_JALVEVIA_IND_SELDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetHA_IDNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HA_IDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsQ_REG_IDNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.Q_REG_IDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetQ_REG_IDNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.Q_REG_IDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsPOS_MENGENull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_MENGEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetPOS_MENGENull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.POS_MENGEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsEH_POS_MENGENull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.EH_POS_MENGEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetEH_POS_MENGENull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.EH_POS_MENGEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsHOLZ_SORTIMENTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HOLZ_SORTIMENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetHOLZ_SORTIMENTNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.HOLZ_SORTIMENTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class udp_REP_HAB_JALVEVIA_ESTPRO_SELRow
        Inherits Global.System.Data.DataRow

        Private tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL As udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL = CType(Me.Table, udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.IDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ID_HAB_KOPF() As Integer
            Get
                Try
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.ID_HAB_KOPFColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_HAB_KOPF' in table 'udp_REP_HAB_JALVEVIA_ESTPRO_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.ID_HAB_KOPFColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property HA_ID() As String
            Get
                Try
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.HA_IDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HA_ID' in table 'udp_REP_HAB_JALVEVIA_ESTPRO_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.HA_IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Q_REG_ID() As String
            Get
                Try
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.Q_REG_IDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Q_REG_ID' in table 'udp_REP_HAB_JALVEVIA_ESTPRO_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.Q_REG_IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property LAENGE_GEM_VK() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.LAENGE_GEM_VKColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LAENGE_GEM_VK' in table 'udp_REP_HAB_JALVEVIA_ESTPRO_SEL' is" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.LAENGE_GEM_VKColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property MD_GER() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.MD_GERColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MD_GER' in table 'udp_REP_HAB_JALVEVIA_ESTPRO_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.MD_GERColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property FM_VOL_OR() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.FM_VOL_ORColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FM_VOL_OR' in table 'udp_REP_HAB_JALVEVIA_ESTPRO_SEL' is DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.FM_VOL_ORColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property udp_REP_HAB_KOPF_SELRow() As udp_REP_HAB_KOPF_SELRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL")), udp_REP_HAB_KOPF_SELRow)
            End Get
            Set(ByVal value As udp_REP_HAB_KOPF_SELRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL"))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsID_HAB_KOPFNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.ID_HAB_KOPFColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetID_HAB_KOPFNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.ID_HAB_KOPFColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsHA_IDNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.HA_IDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetHA_IDNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.HA_IDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsQ_REG_IDNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.Q_REG_IDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetQ_REG_IDNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.Q_REG_IDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsLAENGE_GEM_VKNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.LAENGE_GEM_VKColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetLAENGE_GEM_VKNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.LAENGE_GEM_VKColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsMD_GERNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.MD_GERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetMD_GERNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.MD_GERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsFM_VOL_ORNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.FM_VOL_ORColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetFM_VOL_ORNull()
            Me(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.FM_VOL_ORColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class wfp_REP_ADR_MANDANT_SELRow
        Inherits Global.System.Data.DataRow

        Private tablewfp_REP_ADR_MANDANT_SEL As wfp_REP_ADR_MANDANT_SELDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablewfp_REP_ADR_MANDANT_SEL = CType(Me.Table, wfp_REP_ADR_MANDANT_SELDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.GUIDColumn), Global.System.Guid)
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.GUIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property NUMMER() As String
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NUMMERColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NUMMERColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ID_ACL() As Integer
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_ACLColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_ACLColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ACL() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ACLKURZ() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLKURZColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLKURZ' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLKURZColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ACLLANG() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLLANGColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLLANG' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACLLANGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ID_ACL_ORG() As Integer
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_ACL_ORGColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL_ORG' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ID_ACL_ORGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ACL_ORGKURZ() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGKURZColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGKURZ' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGKURZColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property ACL_ORGLANG() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGLANGColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGLANG' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.ACL_ORGLANGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property USERSKURZ() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.USERSKURZColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERSKURZ' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.USERSKURZColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property USERS_ANDKURZ() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.USERS_ANDKURZColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_ANDKURZ' in table 'wfp_REP_ADR_MANDANT_SEL' is DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.USERS_ANDKURZColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property DATUM() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.DATUMColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.DATUMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property DATUM_ANDERUNG() As Date
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.DATUM_ANDERUNGColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.DATUM_ANDERUNGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property UNZULASSIG() As Boolean
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.UNZULASSIGColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.UNZULASSIGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property MATCHCODE() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.MATCHCODEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MATCHCODE' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.MATCHCODEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property AKADEMISCHER_TITEL() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.AKADEMISCHER_TITELColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AKADEMISCHER_TITEL' in table 'wfp_REP_ADR_MANDANT_SEL' is" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.AKADEMISCHER_TITELColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property NAMENSZUSATZ() As String
            Get
                Try
                    Return CType(Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NAMENSZUSATZColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAMENSZUSATZ' in table 'wfp_REP_ADR_MANDANT_SEL' is DBNull" & _
                            ".", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablewfp_REP_ADR_MANDANT_SEL.NAMENSZUSATZColumn) = value
            End Set
        End Property

    End Class

End Class
