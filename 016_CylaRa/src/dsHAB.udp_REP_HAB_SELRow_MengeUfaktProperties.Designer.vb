Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_NA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_NAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_NA' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_NAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NA_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_NA_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NA_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_NA_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_NA_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_NA_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_NA_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_NA_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_KALAMITAET() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_KALAMITAETColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_KALAMITAET' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_KALAMITAETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KALAMITAET_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_KALAMITAET_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KALAMITAET_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_KALAMITAET_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_KALAMITAET_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_KALAMITAET_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_KALAMITAET_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_KALAMITAET_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_T_QUASATOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_T_QUASATORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_T_QUASATOR' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_T_QUASATORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property T_QUASATOR_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.T_QUASATOR_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_QUASATOR_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.T_QUASATOR_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_ACL() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_ACLColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACL_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ACL_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ACL_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ACL_LANG() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ACL_LANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_LANG' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ACL_LANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS() As Integer
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_USERSColumn),Integer)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_USERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERS_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.USERS_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.USERS_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_USERS_ANDERUNG() As Integer
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_USERS_ANDERUNGColumn),Integer)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_USERS_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property USERS_AND_KURZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.USERS_AND_KURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_AND_KURZ' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.USERS_AND_KURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM() As Date
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.DATUMColumn),Date)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.DATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DATUM_ANDERUNG() As Date
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.DATUM_ANDERUNGColumn),Date)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.DATUM_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_KAUFNR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_KAUFNRColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_KAUFNR' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_KAUFNRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NR_WERK() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.NR_WERKColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NR_WERK' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.NR_WERKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MENGE_RM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.MENGE_RMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MENGE_RM' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MENGE_RMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MENGE_ATTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.MENGE_ATTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MENGE_ATTO' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MENGE_ATTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MENGE_SRM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.MENGE_SRMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MENGE_SRM' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MENGE_SRMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MENGE_MWH() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.MENGE_MWHColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MENGE_MWH' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MENGE_MWHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MENGE_LUTRO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.MENGE_LUTROColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MENGE_LUTRO' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MENGE_LUTROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UFAKT_RM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.UFAKT_RMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFAKT_RM' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.UFAKT_RMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UFAKT_ATTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.UFAKT_ATTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFAKT_ATTO' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.UFAKT_ATTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UFAKT_SRM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.UFAKT_SRMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFAKT_SRM' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.UFAKT_SRMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UFAKT_MWH() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.UFAKT_MWHColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFAKT_MWH' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.UFAKT_MWHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UFAKT_LUTRO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.UFAKT_LUTROColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UFAKT_LUTRO' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.UFAKT_LUTROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MANUEL_RM_UFAKT() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.MANUEL_RM_UFAKTColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MANUEL_RM_UFAKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MANUEL_ATTO_UFAKT() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.MANUEL_ATTO_UFAKTColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MANUEL_ATTO_UFAKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MANUEL_SRM_UFAKT() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.MANUEL_SRM_UFAKTColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MANUEL_SRM_UFAKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MANUEL_MWH_UFAKT() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.MANUEL_MWH_UFAKTColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MANUEL_MWH_UFAKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MANUEL_LUTRO_UFAKT() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.MANUEL_LUTRO_UFAKTColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MANUEL_LUTRO_UFAKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MANUEL_KUBATUR_UFAKT() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.MANUEL_KUBATUR_UFAKTColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.MANUEL_KUBATUR_UFAKTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HAB_MANTEL_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.HAB_MANTEL_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HAB_MANTEL_ID' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.HAB_MANTEL_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ID_HAB_KLST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.ID_HAB_KLSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_HAB_KLST' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.ID_HAB_KLSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IMPORTIEREN() As Boolean
            Get
                Return CType(Me(Me.tableudp_REP_HAB_SEL.IMPORTIERENColumn),Boolean)
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.IMPORTIERENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TYP() As String
            Get
                Try 
                    Return CType(Me(Me.tableudp_REP_HAB_SEL.TYPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TYP' in table 'udp_REP_HAB_SEL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableudp_REP_HAB_SEL.TYPColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
